' Defines a form that shows admission statistics for a chosen academic year and training system,
' either as a grid or as a chart. Two formatting routines build the display. One hides every data
' column and re-shows only the ones it labels under a three-row merged header. The other builds
' one chart series per category from the dvThongKe view, so that view and the category table must
' already be filled before it runs. Other handlers switch between grid and chart, export the grid
' to Excel under title rows, print it as a report, and show processing times on F5.
Imports C1.Win.C1FlexGrid
Imports GarviLin.MarkCore.Business
Public Class frmThongKeTuyenSinh
    ''' <summary>
    ''' Holds the statistics and its timing figures, which the F5 handler reads.
    ''' </summary>
    Private clsDiemCore As New TuyenSinhThongke
    ''' <summary>
    ''' Rows for the chart; the percentage column for category n is read by name, so the view must
    ''' carry Tong_pt_sv_XL1 through the category count.
    ''' </summary>
    Private dvThongKe As DataView

#Region "Members"
    Private Sub LoadComboBox()
        Try
            Add_Namhoc(cmbNam_hoc)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a three-row banded header: the row number, class name, total, date and note columns
    ''' repeat one caption in all three fixed rows so they merge vertically. Each category gets a
    ''' count and a percent column whose top cell is Phan_loai, so those cells merge horizontally
    ''' across every category. Example: dtDM with 2 rows yields Tong_so_sv_XL1, Tong_pt_sv_XL1,
    ''' Tong_so_sv_XL2 and Tong_pt_sv_XL2.
    ''' </summary>
    Private Sub FormatFlexGrid_ThongKeXepLoai(ByVal clsDiemCore As TuyenSinhThongke, ByVal dtThongKe As DataTable, ByVal Phan_loai As String, ByVal dtDM As DataTable, ByVal Ten_loai As String)
        fgKetQuaThongKe.AllowMergingFixed = AllowMergingEnum.FixedOnly
        fgKetQuaThongKe.Cols.Fixed = 1
        fgKetQuaThongKe.Rows.Fixed = 3
        ' Format_fix_region below sets the default row height to 25, so this 20 does not last.
        fgKetQuaThongKe.Rows.DefaultSize = 20
        fgKetQuaThongKe.Rows.Item(0).AllowMerging = True
        fgKetQuaThongKe.Rows.Item(1).AllowMerging = True
        fgKetQuaThongKe.Rows.Item(2).AllowMerging = True


        fgKetQuaThongKe.Cols.Item(0).Width = 30
        ' Runs before the per-column TextAlign settings below, which override the style alignment
        ' for those columns.
        Format_fix_region(fgKetQuaThongKe)

        '✔✔✔✔ Dữ liệu thực, định dạng cho việc hiển thị
        For i As Integer = 0 To dtThongKe.Columns.Count - 1
            ' Each data column is looked up in the grid by name, so the grid's columns must be
            ' named after the table's columns; everything is hidden first and only the columns
            ' labelled below are shown again.
            fgKetQuaThongKe.Cols.Item(dtThongKe.Columns(i).ColumnName.ToString).Visible = False
        Next

        'Đánh số tăng dần
        fgKetQuaThongKe.Item(0, 0) = "STT"
        fgKetQuaThongKe.Item(1, 0) = "STT"
        fgKetQuaThongKe.Item(2, 0) = "STT"


        ' Overrides the width of 30 set above.
        fgKetQuaThongKe.Cols.Item(0).Width = 40
        fgKetQuaThongKe.Cols.Item(0).AllowMerging = True
        For i As Integer = fgKetQuaThongKe.Rows.Fixed To fgKetQuaThongKe.Rows.Count - 1
            ' Numbers the data rows from 1: with 3 fixed rows and 5 rows in all, rows 3 and 4 get
            ' 1 and 2.
            fgKetQuaThongKe.Item(i, 0) = i - fgKetQuaThongKe.Rows.Fixed + 1
        Next
        fgKetQuaThongKe.Item(0, "Ten_lop") = cmbID_he.Text
        fgKetQuaThongKe.Item(1, "Ten_lop") = cmbID_he.Text
        fgKetQuaThongKe.Item(2, "Ten_lop") = cmbID_he.Text
        ' The first system entry gets a narrow class column (150); any other selection gets 400.
        If cmbID_he.SelectedIndex = 0 Then
            fgKetQuaThongKe.Cols.Item("Ten_lop").Width = 150
        Else
            fgKetQuaThongKe.Cols.Item("Ten_lop").Width = 400
        End If

        fgKetQuaThongKe.Cols.Item("Ten_lop").AllowMerging = True
        fgKetQuaThongKe.Cols.Item("Ten_lop").Visible = True

        fgKetQuaThongKe.Item(0, "Tong_so_sv") = "Tổng số SV"
        fgKetQuaThongKe.Item(1, "Tong_so_sv") = "Tổng số SV"
        fgKetQuaThongKe.Item(2, "Tong_so_sv") = "Tổng số SV"
        fgKetQuaThongKe.Cols.Item("Tong_so_sv").Width = 50
        fgKetQuaThongKe.Cols.Item("Tong_so_sv").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols.Item("Tong_so_sv").AllowMerging = True
        fgKetQuaThongKe.Cols.Item("Tong_so_sv").Visible = True

        'Hiển thị các loại thí sinh
        For j As Integer = 0 To dtDM.Rows.Count - 1
            'Số lượng
            fgKetQuaThongKe.Item(0, "Tong_so_sv_XL" & (j + 1).ToString) = Phan_loai
            ' Row 1 holds the category's name, taken from the Ten_loai column of dtDM, so the
            ' count and percent columns of one category share a merged label.
            fgKetQuaThongKe.Item(1, "Tong_so_sv_XL" & (j + 1).ToString) = dtDM.Rows(j)(Ten_loai).ToString()
            fgKetQuaThongKe.Item(2, "Tong_so_sv_XL" & (j + 1).ToString) = "Số lượng"
            fgKetQuaThongKe.Cols.Item("Tong_so_sv_XL" & (j + 1).ToString).Width = 65
            fgKetQuaThongKe.Cols.Item("Tong_so_sv_XL" & (j + 1).ToString).TextAlign = TextAlignEnum.CenterCenter
            fgKetQuaThongKe.Cols.Item("Tong_so_sv_XL" & (j + 1).ToString).Visible = True

            'Tỷ lệ phần trăm
            fgKetQuaThongKe.Item(0, "Tong_pt_sv_XL" & (j + 1).ToString) = Phan_loai
            fgKetQuaThongKe.Item(1, "Tong_pt_sv_XL" & (j + 1).ToString) = dtDM.Rows(j)(Ten_loai).ToString()
            fgKetQuaThongKe.Item(2, "Tong_pt_sv_XL" & (j + 1).ToString) = "%"
            fgKetQuaThongKe.Cols.Item("Tong_pt_sv_XL" & (j + 1).ToString).Width = 50
            fgKetQuaThongKe.Cols.Item("Tong_pt_sv_XL" & (j + 1).ToString).TextAlign = TextAlignEnum.CenterCenter
            fgKetQuaThongKe.Cols.Item("Tong_pt_sv_XL" & (j + 1).ToString).Visible = True

        Next


        'Ngày tổng hợp
        fgKetQuaThongKe.Item(0, "Ngay_tong_hop") = "Ngày tổng hợp"
        fgKetQuaThongKe.Item(1, "Ngay_tong_hop") = "Ngày tổng hợp"
        fgKetQuaThongKe.Item(2, "Ngay_tong_hop") = "Ngày tổng hợp"
        fgKetQuaThongKe.Cols.Item("Ngay_tong_hop").Width = 80
        fgKetQuaThongKe.Cols.Item("Ngay_tong_hop").AllowMerging = True
        fgKetQuaThongKe.Cols.Item("Ngay_tong_hop").Visible = True
        fgKetQuaThongKe.Cols.Item("Ngay_tong_hop").TextAlign = TextAlignEnum.CenterCenter

        'Ghi chú
        fgKetQuaThongKe.Item(0, "Ghi_chu") = My.Resources.Ghi_chu
        fgKetQuaThongKe.Item(1, "Ghi_chu") = My.Resources.Ghi_chu
        fgKetQuaThongKe.Item(2, "Ghi_chu") = My.Resources.Ghi_chu
        fgKetQuaThongKe.Cols.Item("Ghi_chu").Width = 100
        fgKetQuaThongKe.Cols.Item("Ghi_chu").AllowMerging = True
        fgKetQuaThongKe.Cols.Item("Ghi_chu").Visible = True

    End Sub
    ''' <summary>
    ''' Rebuilds the chart from scratch: it clears existing series, then adds one series per row of
    ''' dtDM, labelled by that row's Ten_loai value.
    ''' </summary>
    Private Sub FormatChart_ThongKeXepLoai(ByVal clsDiemCore As TuyenSinhThongke, ByVal Phan_loai As String, ByVal dtDM As DataTable, ByVal Ten_loai As String)
        C1Chart1.ChartGroups(0).ChartData.SeriesList.Clear()

        ' With no X labels no series is added, but the axis minimum and legend are still set.
        If clsDiemCore.xNameChart.Count > 0 Then
            For i As Integer = 0 To dtDM.Rows.Count - 1
                Dim dataList As New List(Of Double)
                For j As Integer = 0 To dvThongKe.Count - 1
                    ' Takes category i's percentage from every row of dvThongKe; each value must
                    ' convert to Double or the loop throws.
                    dataList.Add(CDbl(dvThongKe.Item(j).Item("Tong_pt_sv_XL" & (i + 1).ToString)))
                Next

                'Add series với dữ liệu trên và set thuộc tính label hiển thị
                Dim serie As C1.Win.C1Chart.ChartDataSeries = C1Chart1.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                serie.Label = dtDM.Rows(i)(Ten_loai).ToString()

                ' X and Y arrays are paired by position, so the order of xNameChart must match the
                ' row order of dvThongKe.
                serie.X.CopyDataIn(clsDiemCore.xNameChart.ToArray)
                serie.Y.CopyDataIn(dataList.ToArray)
            Next
        End If

        C1Chart1.ChartArea.AxisY.Min = 0
        C1Chart1.Legend.Visible = True
    End Sub
    ''' <summary>
    ''' Sets header cells (Fixed style) bold at size 10 and body cells (Normal style) regular at
    ''' size 11, with sandy-brown borders and centred text in both.
    ''' </summary>
    Private Sub Format_fix_region(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        fg.Rows.DefaultSize = 25
        fg.Styles.Fixed.BackColor = Color.FromName("Control")
        fg.Styles.Fixed.Border.Color = Color.SandyBrown
        fg.Styles.Fixed.Font = New Font("Times New Roman", 10, FontStyle.Bold)
        fg.Styles.Fixed.TextAlign = TextAlignEnum.CenterCenter

        fg.Styles.Normal.BackColor = Color.White
        fg.Styles.Normal.Border.Style = BorderStyleEnum.Flat
        fg.Styles.Normal.Border.Color = Color.SandyBrown
        fg.Styles.Normal.Font = New Font("Times New Roman", 11, FontStyle.Regular)
        fg.Styles.Normal.TextAlign = TextAlignEnum.CenterCenter

    End Sub
    ''' <summary>
    ''' Adds a named style with red text on light gray; it changes nothing until a cell or range is
    ''' assigned "ThiLai_Style".
    ''' </summary>
    Public Shared Sub Flexgrid_setup(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim thiLaiStyle As CellStyle
        Dim myFont As Font = New Font("Times New Roman", 11, FontStyle.Regular, GraphicsUnit.Point)

        'ThiLai_Style
        thiLaiStyle = fg.Styles.Add("ThiLai_Style")
        thiLaiStyle.BackColor = Color.LightGray
        thiLaiStyle.Border.Color = Color.Gray
        thiLaiStyle.ForeColor = Color.Red
        thiLaiStyle.Font = myFont
        thiLaiStyle.TextAlign = TextAlignEnum.CenterCenter
    End Sub
#End Region

#Region " Controls Events "

    Private Sub frmThongKeXepLoaiTheoLop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadComboBox()
        ' Selecting index 0 in cmbHienThi raises its SelectedIndexChanged handler, which starts
        ' the form in grid view.
        cmbID_he.SelectedIndex = 0
        cmbHienThi.SelectedIndex = 0
    End Sub
    Private Sub frmThongKeXepLoaiTheoLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim r As New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 makes the gradient run from gBgColor1 at the top to gBgColor2 at the
        ' bottom, over the whole form.
        Using b As Drawing.Brush = New Drawing.Drawing2D.LinearGradientBrush(r, gBgColor1, gBgColor2, 90)
            e.Graphics.FillRectangle(b, 0, 0, Width, Height)
        End Using
    End Sub
    Private Sub frmThongKeXepLoaiTheoLop_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

        If e.KeyCode = Keys.F5 Then
            Dim tongthoigian As Double
            Dim xldulieu As Double
            Dim xl As Double

            tongthoigian = clsDiemCore.TotalSeconds
            xldulieu = clsDiemCore.TotalSeconds_Database
            xl = clsDiemCore.TotalSeconds_Process

            ' Shows the total time, split into query time and processing time, as recorded by the
            ' statistics object.
            Thongbao("Tổng thời gian xử lý là: " & tongthoigian.ToString() + " giây - Trong đó Truy vấn dữ liệu: " & xldulieu.ToString() + " giây; Xử lý nghiệp vụ: " & xl.ToString() + " giây", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End If

    End Sub

    Private Sub cmdThongKe_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThongKe.Click
        Try
            If cmbID_he.SelectedValue > 0 Then
            Else
                Thongbao("Bạn phải chọn hệ đào tạo !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbHienThi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHienThi.SelectedIndexChanged
        ' Grid and chart share the form; the one shown is also brought to the front so it is drawn
        ' above the hidden one.
        If cmbHienThi.SelectedIndex = 0 Then
            fgKetQuaThongKe.Visible = True
            fgKetQuaThongKe.BringToFront()
            C1Chart1.Visible = False
        Else
            fgKetQuaThongKe.Visible = False
            C1Chart1.Visible = True
            C1Chart1.BringToFront()
        End If
    End Sub
    Private Sub cmdPrintMau1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Cursor = Cursors.WaitCursor
            Try
                Dim ReportName As String
                ReportName = "ThongKeTuyenSinhMau1"

                ' The report is fed whatever view is bound to the grid; with nothing bound, only a
                ' message is shown.
                If Not fgKetQuaThongKe.DataSource Is Nothing Then
                    Dim _Data As DataView = fgKetQuaThongKe.DataSource
                    Dim Title1 As String = "THỐNG KÊ TUYỂN SINH NĂM HỌC " + cmbNam_hoc.Text
                    Dim Title2 As String = cmbID_he.Text

                    Dim dlg As New frmReportView
                    dlg.ShowDialog(ReportName, _Data, Title1, Title2, "", "", False)
                Else
                    Thongbao("Không có dữ liệu thống kê", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If

            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
            Cursor = Cursors.Default
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdXuatExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXuatExcel.Click
        Try
            Dim Excel As New GarviLin.UniLibrary.ExportToExcel
            Dim clsTitle As GarviLin.BLL.Business.BaoCaoTieuDe_BLL = New GarviLin.BLL.Business.BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            Dim List_xls_title As New ArrayList


            'Xác định Title cho báo cáo
            If clsTitle.Count > 0 Then
                List_xls_title.Add(New GarviLin.UniLibrary.Xls_title("A1", "B1", clsTitle.BaoCaoTieuDe(0).Tieu_de_ten_bo, New Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
                List_xls_title.Add(New GarviLin.UniLibrary.Xls_title("A2", "B2", clsTitle.BaoCaoTieuDe(0).Tieu_de_Ten_truong, New Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
            End If

            Dim tieude As String
            tieude = "THỐNG KÊ TUYỂN SINH NĂM HỌC " & cmbNam_hoc.Text
            ' The year title and the system name span A to N on rows 3 and 4 and are always
            ' written.
            List_xls_title.Add(New GarviLin.UniLibrary.Xls_title("A3", "N3", tieude, New Font("Times New Roman", 16, FontStyle.Bold), Color.Black))
            List_xls_title.Add(New GarviLin.UniLibrary.Xls_title("A4", "N4", cmbID_he.Text, New Font("Times New Roman", 14, FontStyle.Bold), Color.Black))

            '5 dòng đầu cho phần thiết kế ở trên, dòng thứ 6 là cột
            Excel.ExportFromC1flexgridToExcel(fgKetQuaThongKe, List_xls_title, 6, 1, False, "Times New Roman", 12, "", "")


        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#End Region


End Class
