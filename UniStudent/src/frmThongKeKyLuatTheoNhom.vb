' Computes discipline statistics for the training system picked in HeKhoaKhoaLop1, optionally
' limited by semester and school year and grouped by the choice in cmbNhomTheo. It shows the
' result as a grid or a chart, prints it to one of four report templates and exports it to Excel.
' The statistics button creates a new KyLuatThongke, stores the returned DataView in dvThongKe and
' binds it to the grid. It then builds the grid headers and chart series from the category table
' that matches the chosen statistic type. Printing and export read the grid's data source and the
' current combo values, and F5 shows timings from the latest KyLuatThongke instance.
Imports GarviLin.MarkCore.Business
Imports GarviLin.MarkCore.SQLScript_MARK
Imports GarviLin.UniLibrary.ClientControlList
Imports GarviLin.UniLibrary.CreateGrid.C1Flex
Imports GarviLin.UniLibrary.Font
Imports GarviLin.UniLibrary.MsgBox
Imports GarviLin.UniLibrary.MSWord
Imports GarviLin.UniLibrary.ClassBase
Imports GarviLin.UniLibrary.CommonDialog
Imports GarviLin.UniLibrary.ClientProgramCommonFunctions
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Chart
Imports GarviLin.UniLibrary
Imports GarviLin.BLL.Business

Public Class frmThongKeKyLuatTheoNhom
    ''' <summary>
    ''' Đối tượng thống kê
    ''' </summary>
    ''' <remarks></remarks>
    Dim clsDiemCore As New KyLuatThongke
#Region "Common function"
    ''' <summary>
    ''' Load hk, nh
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadComboBox()
        ' Fills the semester and year combos and leaves both unselected. With nothing chosen, the
        ' query receives semester 0 and an empty year, and the print and export titles fall back
        ' to the whole-course wording.
        Try
            Add_Hocky(cmbHoc_ky)
            Add_Namhoc(cmbNam_hoc)
            cmbHoc_ky.SelectedIndex = -1
            cmbHoc_ky.SelectedIndex = -1
            cmbNam_hoc.SelectedIndex = -1
            cmbNam_hoc.SelectedIndex = -1
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Holds the result of the last statistics run. FormatChart_ThongKeXepLoai reads its rows, so
    ''' it must be assigned before the chart is formatted.
    ''' </summary>
    Dim dvThongKe As DataView
    ''' <summary>
    ''' Đinh dạng lưới theo từng loại thống kê
    ''' </summary>
    ''' <param name="Phan_loai">Tiêu đề cột phân loại (Loại thống kê)</param>
    ''' <remarks></remarks>
    Private Sub FormatFlexGrid_ThongKeXepLoai(ByVal clsDiemCore As KyLuatThongke, ByVal dtThongKe As DataTable, ByVal Phan_loai As String, ByVal dtDM As DataTable, ByVal Ten_loai As String)

        ' Builds a three-row header whose equal neighbouring captions merge. STT, group, total,
        ' date and note span all three rows, and each category gets a count and a percent column
        ' under a shared Phan_loai caption. dtThongKe must contain every column named below, or
        ' Cols(name) throws and the caller's Try reports the error.
        fgKetQuaThongKe.AllowMergingFixed = AllowMergingEnum.FixedOnly

        fgKetQuaThongKe.Cols.Fixed = 1
        fgKetQuaThongKe.Rows.Fixed = 3
        fgKetQuaThongKe.Rows.DefaultSize = 20

        fgKetQuaThongKe.Rows(0).AllowMerging = True
        fgKetQuaThongKe.Rows(1).AllowMerging = True
        fgKetQuaThongKe.Rows(2).AllowMerging = True

        fgKetQuaThongKe.Cols(0).Width = 30

        ' This runs after the row size is set to 20 above and resets DefaultSize to 25, so 25 is
        ' the height that takes effect.
        Format_fix_region(fgKetQuaThongKe)

        Dim i As Integer
        ' Hides every bound column first, so only the columns made visible again below are shown.
        For i = 0 To dtThongKe.Columns.Count - 1
            fgKetQuaThongKe.Cols(dtThongKe.Columns(i).ColumnName.ToString).Visible = False
        Next

        ' Writing the same caption into all three fixed rows lets the merge join them into one
        ' tall cell.
        fgKetQuaThongKe(0, 0) = "STT"
        fgKetQuaThongKe(1, 0) = "STT"
        fgKetQuaThongKe(2, 0) = "STT"
        fgKetQuaThongKe.Cols(0).Width = 40
        fgKetQuaThongKe.Cols(0).AllowMerging = True

        ' Numbers the data rows from 1 after the three fixed rows: grid row 3 shows 1 and row 4
        ' shows 2.
        Dim idxRow As Integer
        For idxRow = fgKetQuaThongKe.Rows.Fixed To fgKetQuaThongKe.Rows.Count - 1
            fgKetQuaThongKe(idxRow, 0) = idxRow - fgKetQuaThongKe.Rows.Fixed + 1
        Next

        fgKetQuaThongKe(0, "Ten_lop") = cmbNhomTheo.Text
        fgKetQuaThongKe(1, "Ten_lop") = cmbNhomTheo.Text
        fgKetQuaThongKe(2, "Ten_lop") = cmbNhomTheo.Text
        ' The first grouping option gets a 150-wide name column, and every other option gets 400.
        If cmbNhomTheo.SelectedIndex = 0 Then
            fgKetQuaThongKe.Cols("Ten_lop").Width = 150
        Else
            fgKetQuaThongKe.Cols("Ten_lop").Width = 400
        End If
        fgKetQuaThongKe.Cols("Ten_lop").AllowMerging = True
        fgKetQuaThongKe.Cols("Ten_lop").Visible = True

        fgKetQuaThongKe(0, "Tong_so_sv") = "Tổng số SV"
        fgKetQuaThongKe(1, "Tong_so_sv") = "Tổng số SV"
        fgKetQuaThongKe(2, "Tong_so_sv") = "Tổng số SV"
        fgKetQuaThongKe.Cols("Tong_so_sv").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv").AllowMerging = True
        fgKetQuaThongKe.Cols("Tong_so_sv").Visible = True

        ' Category columns are numbered from 1 in the row order of dtDM. With two categories, row
        ' 0 fills Tong_so_sv_XL1 and Tong_pt_sv_XL1, and row 1 fills Tong_so_sv_XL2 and
        ' Tong_pt_sv_XL2. Each pair shares the category name on header row 1.
        For i = 0 To dtDM.Rows.Count - 1
            fgKetQuaThongKe(0, "Tong_so_sv_XL" & (i + 1).ToString) = Phan_loai
            fgKetQuaThongKe(1, "Tong_so_sv_XL" & (i + 1).ToString) = dtDM.Rows(i).Item(Ten_loai).ToString
            fgKetQuaThongKe(2, "Tong_so_sv_XL" & (i + 1).ToString) = "Số lượng"

            fgKetQuaThongKe.Cols("Tong_so_sv_XL" & (i + 1).ToString).Width = 65
            fgKetQuaThongKe.Cols("Tong_so_sv_XL" & (i + 1).ToString).TextAlign = TextAlignEnum.CenterCenter
            fgKetQuaThongKe.Cols("Tong_so_sv_XL" & (i + 1).ToString).Visible = True
            ' Tỷ lệ
            fgKetQuaThongKe(0, "Tong_pt_sv_XL" & (i + 1).ToString) = Phan_loai
            fgKetQuaThongKe(1, "Tong_pt_sv_XL" & (i + 1).ToString) = dtDM.Rows(i).Item(Ten_loai).ToString
            fgKetQuaThongKe(2, "Tong_pt_sv_XL" & (i + 1).ToString) = "%"

            fgKetQuaThongKe.Cols("Tong_pt_sv_XL" & (i + 1).ToString).Width = 50
            fgKetQuaThongKe.Cols("Tong_pt_sv_XL" & (i + 1).ToString).TextAlign = TextAlignEnum.CenterCenter
            fgKetQuaThongKe.Cols("Tong_pt_sv_XL" & (i + 1).ToString).Visible = True
        Next

        fgKetQuaThongKe(0, "Ngay_tong_hop") = "Ngày tổng hợp"
        fgKetQuaThongKe(1, "Ngay_tong_hop") = "Ngày tổng hợp"
        fgKetQuaThongKe(2, "Ngay_tong_hop") = "Ngày tổng hợp"
        fgKetQuaThongKe.Cols("Ngay_tong_hop").Width = 80
        fgKetQuaThongKe.Cols("Ngay_tong_hop").AllowMerging = True
        fgKetQuaThongKe.Cols("Ngay_tong_hop").Visible = True
        fgKetQuaThongKe.Cols("Ngay_tong_hop").TextAlign = TextAlignEnum.CenterCenter

        fgKetQuaThongKe(0, "Ghi_chu") = My.Resources.Ghi_chu
        fgKetQuaThongKe(1, "Ghi_chu") = My.Resources.Ghi_chu
        fgKetQuaThongKe(2, "Ghi_chu") = My.Resources.Ghi_chu
        fgKetQuaThongKe.Cols("Ghi_chu").Width = 100
        fgKetQuaThongKe.Cols("Ghi_chu").AllowMerging = True
        fgKetQuaThongKe.Cols("Ghi_chu").Visible = True

    End Sub

    ''' <summary>
    ''' Clears old series so a repeated run does not stack them, then adds one series per category
    ''' row in dtDM. X values come from xNameChart, and Y values are that category's percentage
    ''' column read down dvThongKe. If xNameChart is empty, the chart stays blank.
    ''' </summary>
    Private Sub FormatChart_ThongKeXepLoai(ByVal clsDiemCore As KyLuatThongke, ByVal Phan_loai As String, ByVal dtDM As DataTable, ByVal Ten_loai As String)
        C1Chart1.ChartGroups(0).ChartData.SeriesList.Clear()
        If clsDiemCore.xNameChart.Count > 0 Then
            Dim dataSerirs As C1.Win.C1Chart.ChartDataSeries
            For i As Integer = 0 To dtDM.Rows.Count - 1
                Dim lstDataY As New List(Of Double)
                For iRow As Integer = 0 To dvThongKe.Count - 1
                    ' The cell value is converted implicitly to Double, so a DBNull value throws,
                    ' and the exception surfaces through the caller's Try.
                    lstDataY.Add(dvThongKe(iRow).Item("Tong_pt_sv_XL" & (i + 1).ToString))
                Next
                dataSerirs = C1Chart1.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                dataSerirs.Label = dtDM.Rows(i).Item(Ten_loai).ToString
                dataSerirs.X.CopyDataIn(clsDiemCore.xNameChart.ToArray())
                dataSerirs.Y.CopyDataIn(lstDataY.ToArray())
            Next
        End If
        C1Chart1.ChartArea.AxisY.Min = 0
        C1Chart1.Legend.Visible = True
    End Sub

    ''' <summary>
    ''' Shared styling for fixed and normal cells: bold 10-point header, 11-point body, sandy-brown
    ''' borders and centered text everywhere.
    ''' </summary>
    Private Sub Format_fix_region(ByVal fg As C1FlexGrid)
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
    ''' Thiết lập thiết kế cho lưới (check pass, thi lại)
    ''' </summary>
    ''' <remarks></remarks>
    Shared Sub Flexgrid_setup(ByVal fg As C1FlexGrid)
        ' Adds a named cell style, "ThiLai_Style", with a grey background, red centered text and
        ' an 11-point font, which callers can assign to individual cells.
        Dim fontX As Font = New Font("Times New Roman", 11, FontStyle.Regular, GraphicsUnit.Point)
        Dim cs As CellStyle = fg.Styles.Add("ThiLai_Style")
        cs.BackColor = Color.LightGray
        cs.Border.Color = Color.Gray
        cs.ForeColor = Color.Red
        cs.Font = fontX
        cs.TextAlign = TextAlignEnum.CenterCenter
    End Sub
#End Region
#Region "Event"
    ''' <summary>
    ''' Combos are filled before their default indexes are set. Setting cmbHienThi to 0 raises its
    ''' SelectedIndexChanged handler, which shows the grid and hides the chart.
    ''' </summary>
    Private Sub frmThongKeXepLoaiTheoLop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadComboBox()
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        cmbNhomTheo.SelectedIndex = 0
        cmbHienThi.SelectedIndex = 0
        cmbLoaiThongKe.SelectedIndex = 0
        ThietLapHienThiBaoCao(cmdPrint, Nothing)
    End Sub
    ''' <summary>
    ''' Paints a vertical gradient, at an angle of 90 degrees, over the whole form from gBgColor1 to
    ''' gBgColor2. The brush is disposed after each paint.
    ''' </summary>
    Private Sub frmThongKeXepLoaiTheoLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim linearBrush As System.Drawing.Brush
        Dim gradientRectangle As New System.Drawing.Rectangle(0, 0, Me.Width, Me.Height)
        linearBrush = New System.Drawing.Drawing2D.LinearGradientBrush(gradientRectangle, gBgColor1, gBgColor2, 90.0!)
        e.Graphics.FillRectangle(linearBrush, 0, 0, Me.Width, Me.Height)
        linearBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Delete goes to HandleCombo_Delkey and Escape closes the form. F5 reports total, database and
    ''' processing seconds from clsDiemCore, which is the instance created by the last statistics
    ''' run.
    ''' </summary>
    Private Sub frmThongKeXepLoaiTheoLop_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.F5 Then
            Thongbao("Tổng thời gian xử lý là: " & clsDiemCore.TotalSeconds.ToString & " giây - Trong đó Truy vấn dữ liệu: " & clsDiemCore.TotalSeconds_Database.ToString & " giây; Xử lý nghiệp vụ: " & clsDiemCore.TotalSeconds_Process.ToString & " giây", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub
#End Region
#Region "Button"
    ''' <summary>
    ''' Thực hiện thống kê
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdThongKe_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThongKe.Click
        ' A training system must be chosen (ID_he above 0). Each run replaces clsDiemCore, so the
        ' category tables, chart labels and F5 timings all belong to the latest query.
        Try
            If HeKhoaKhoaLop1.ID_he > 0 Then
                clsDiemCore = New KyLuatThongke(HeKhoaKhoaLop1.ID_he)
                ' The semester is sent as SelectedIndex + 1, so no selection (-1) sends 0 and the
                ' first item sends 1. The two enum casts rely on the combo item order matching the
                ' enum member order.
                dvThongKe = clsDiemCore.ThongKeXepLoaiHocTap(CType(cmbLoaiThongKe.SelectedIndex, KyLuatThongke.LoaiThongke), cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop, CType(cmbNhomTheo.SelectedIndex, KyLuatThongke.NhomThongke))

                ' Binding comes before formatting because the format routine looks up grid columns
                ' by the DataView's column names.
                fgKetQuaThongKe.DataSource = dvThongKe
                ' Each statistic type pairs a category table with its name column. The grid
                ' caption is the combo text, but for the behaviour type the chart receives the
                ' fixed label "Nội dung vi phạm" instead.
                Select Case cmbLoaiThongKe.SelectedIndex
                    Case 0 'Theo hành vi
                        Call FormatFlexGrid_ThongKeXepLoai(clsDiemCore, dvThongKe.Table, cmbLoaiThongKe.Text, clsDiemCore.DMHanhVi, "Hanh_vi")
                        Call FormatChart_ThongKeXepLoai(clsDiemCore, "Nội dung vi phạm", clsDiemCore.DMHanhVi, "Hanh_vi")
                    Case 1 'Theo xử lý
                        Call FormatFlexGrid_ThongKeXepLoai(clsDiemCore, dvThongKe.Table, cmbLoaiThongKe.Text, clsDiemCore.DMXuLy, "Xu_ly")
                        Call FormatChart_ThongKeXepLoai(clsDiemCore, cmbLoaiThongKe.Text, clsDiemCore.DMXuLy, "Xu_ly")
                    Case 2 'Theo cấp độ
                        Call FormatFlexGrid_ThongKeXepLoai(clsDiemCore, dvThongKe.Table, cmbLoaiThongKe.Text, clsDiemCore.DMCapKyLuat, "Ten_cap")
                        Call FormatChart_ThongKeXepLoai(clsDiemCore, cmbLoaiThongKe.Text, clsDiemCore.DMCapKyLuat, "Ten_cap")
                End Select
            Else
                Thongbao("Bạn phải chọn hệ đào tạo !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Return
    End Sub
    ''' <summary>
    ''' Thay đổi kiểu hiển thị kết quả thống kê
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbHienThi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHienThi.SelectedIndexChanged
        ' Index 0 shows the grid, and any other index shows the chart. Only one of the two is
        ' visible at a time, and it is brought to the front.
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
    ''' <summary>
    ''' A single handler serves the four print buttons and picks the report template from the
    ''' sender's control name. An unmatched name leaves RepName empty.
    ''' </summary>
    Private Sub cmdPrintMau1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintMau1.Click, cmdPrintMau2.Click, cmdPrintMau3.Click, cmdPrintMau4.Click
        Try
            Cursor = Cursors.WaitCursor
            Try
                Dim RepName As String = ""
                Select Case sender.Name
                    Case "cmdPrintMau1"
                        RepName = "ThongKeKyLuatTheoNhomMau1"
                    Case "cmdPrintMau2"
                        RepName = "ThongKeKyLuatTheoNhomMau2"
                    Case "cmdPrintMau3"
                        RepName = "ThongKeKyLuatTheoNhomMau3"
                    Case "cmdPrintMau4"
                        RepName = "ThongKeKyLuatTheoNhomMau4"
                End Select
                ' Prints the DataView bound to the grid, so the current statistics must be run
                ' first or the no-data message appears.
                If Not fgKetQuaThongKe.DataSource Is Nothing Then
                    Dim dsCom As DataView = CType(fgKetQuaThongKe.DataSource, DataView)
                    Dim Tile As String = ""

                    ' Title rule: semester index 1 with a year gives "HỌC KỲ 2 NĂM HỌC <year>",
                    ' and a year with no semester gives the year title. A semester without a year
                    ' falls through to the whole-course title, because the year test fails.
                    If cmbHoc_ky.SelectedIndex + 1 > 0 And Not cmbNam_hoc.Text = "" Then
                        Tile = "THỐNG KÊ KỶ LUẬT HỌC KỲ " & (cmbHoc_ky.SelectedIndex + 1).ToString & " NĂM HỌC " & cmbNam_hoc.Text
                    ElseIf Not cmbNam_hoc.Text = "" Then
                        Tile = "THỐNG KÊ KỶ LUẬT NĂM HỌC " & cmbNam_hoc.Text
                    Else
                        Tile = "THỐNG KÊ KỶ LUẬT TOÀN KHÓA"
                    End If
                    Dim he_dao_tao As String = HeKhoaKhoaLop1.Tieu_de
                    Dim fReportViewer As New frmReportView

                    fReportViewer.ShowDialog(RepName, dsCom, Tile, he_dao_tao, Nothing, "", False)
                Else
                    Call Thongbao("Không có dữ liệu thống kê", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Catch ex As Exception
                Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
            ' The inner Try catches errors from building and showing the report, so control still
            ' reaches this reset of the wait cursor.
            Cursor = Cursors.Default
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Exports the grid as it is currently shown, with title rows above it. The ministry and school
    ''' names go into A1 and A2 only when BaoCaoTieuDe_BLL returns a record for the current user's
    ''' unit.
    ''' </summary>
    Private Sub cmdXuatExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXuatExcel.Click
        Try
            Dim objExcel As New GarviLin.UniLibrary.ExportToExcel
            Dim objBaoCaoTieuDe As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            Dim lstTieuDe As New ArrayList
            If objBaoCaoTieuDe.Count > 0 Then
                lstTieuDe.Add(New Xls_title("A1", "B1", objBaoCaoTieuDe(0).Tieu_de_ten_bo, New Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
                lstTieuDe.Add(New Xls_title("A2", "B2", objBaoCaoTieuDe(0).Tieu_de_Ten_truong, New Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
            End If
            Dim Tieu_de As String
            ' Same title rule as printing, so the two outputs agree on wording. A change to one
            ' should be mirrored in the other.
            If cmbHoc_ky.SelectedIndex + 1 > 0 And Not cmbNam_hoc.Text = "" Then
                Tieu_de = "THỐNG KÊ KỶ LUẬT HỌC KỲ " & (cmbHoc_ky.SelectedIndex + 1).ToString & " NĂM HỌC " & cmbNam_hoc.Text
            ElseIf Not cmbNam_hoc.Text = "" Then
                Tieu_de = "THỐNG KÊ KỶ LUẬT NĂM HỌC " & cmbNam_hoc.Text
            Else
                Tieu_de = "THỐNG KÊ KỶ LUẬT TOÀN KHÓA"
            End If
            ' The statistics title and the training-system caption are laid across A3:N3 and
            ' A4:N4, above the grid data written by ExportFromC1flexgridToExcel.
            lstTieuDe.Add(New Xls_title("A3", "N3", Tieu_de, New Font("Times New Roman", 16, FontStyle.Bold), Color.Black))
            lstTieuDe.Add(New Xls_title("A4", "N4", HeKhoaKhoaLop1.Tieu_de, New Font("Times New Roman", 14, FontStyle.Bold), Color.Black))
            objExcel.ExportFromC1flexgridToExcel(Me.fgKetQuaThongKe, lstTieuDe, 6, , , , , , )
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
        Return
    End Sub
    ''' <summary>
    ''' Closes the form, the same as pressing Escape.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
#End Region
End Class
