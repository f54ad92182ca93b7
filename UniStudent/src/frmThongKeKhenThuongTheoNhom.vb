' Builds reward statistics grouped by a chosen grouping and shows them as a grid or a chart. When
' the statistics button is clicked, the form creates a KhenThuongThongke for the selected training
' system and gets back a DataView of counts and percentages. It binds that view to the grid, then
' builds a three-row merged header and one chart series per category, taken from the category
' table that matches the statistics-type combo. The fields clsDiemCore and dvThongKe hold the
' results of the last run: the chart reads that view, and F5 reports that object's timings.
' Printing and Excel export reuse whatever the grid is showing and build their title from the
' semester and school-year combos.
#Region "Option - Import"
Option Explicit On

Imports System.Data
Imports Janus.Windows.GridEX
Imports C1.Win.C1Report
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports GarviLin.UniLibrary.TCVNConvertCodingUTF8_UNICODE
Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary
#End Region

#Region "frmKyLuatTheoHocKy"
Public Class frmThongKeKhenThuongTheoNhom
    ''' <summary>
    ''' Created with the parameterless constructor, so F5 has an object to read timings from even
    ''' before any statistics run. Each run with a valid training system replaces it.
    ''' </summary>
    Dim clsDiemCore As New GarviLin.MarkCore.Business.KhenThuongThongke
    ''' <summary>
    ''' Stays Nothing until the first statistics run. FormatChart_ThongKeXepLoai reads it, so the
    ''' chart may only be formatted after cmdThongKe_Click_1 has assigned it.
    ''' </summary>
    Dim dvThongKe As DataView
    
#Region "Method - Function"

#Region "Private Methods"

#Region "Load dữ liệu vào Combobox"
    ''' <summary>
    ''' Load ComboBox
    ''' </summary>
    Private Sub LoadComboBox()
        ' Fills both combos and then leaves them with no selection. An unselected semester gives
        ' SelectedIndex + 1 = 0, which the title code treats as a whole-year or whole-course
        ' report.
        Try
            Add_Hocky(cmbHoc_ky)
            Add_Namhoc(cmbNam_hoc)
            cmbHoc_ky.SelectedIndex = -1
            cmbHoc_ky.SelectedIndex = -1
            cmbNam_hoc.SelectedIndex = -1
            cmbNam_hoc.SelectedIndex = -1
        Catch ex As Exception
            ' A failure while filling the combos only shows a message, so the form still opens.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region   

#End Region

#Region "XepLoai Format FlexGrid"
    ''' <summary>
    ''' Format FlexGrid Thống Kê Kết Quả Học Tập
    ''' </summary>
    ''' <param name="clsDiemCore"></param>
    ''' <param name="dtThongKe"></param>
    Private Sub FormatFlexGrid_ThongKeXepLoai(ByVal clsDiemCore As GarviLin.MarkCore.Business.KhenThuongThongke, ByVal dtThongKe As DataTable, _
                                     ByVal Phan_loai As String, ByVal dtDM As DataTable, ByVal Ten_loai As String)
        ' The three fixed rows form a header of statistic type, category name and measure. Merging
        ' fixed cells lets identical adjacent captions join into a single cell.
        fgKetQuaThongKe.AllowMergingFixed = C1.Win.C1FlexGrid.AllowMergingEnum.Fixed
        fgKetQuaThongKe.Cols.Fixed = 1
        fgKetQuaThongKe.Rows.Fixed = 3
        fgKetQuaThongKe.Rows.DefaultSize = 20
        fgKetQuaThongKe.Rows(0).AllowMerging = True
        fgKetQuaThongKe.Rows(1).AllowMerging = True
        fgKetQuaThongKe.Rows(2).AllowMerging = True

        fgKetQuaThongKe.Cols(0).Width = 30

        ' This call sets the default row height to 25, so the earlier value of 20 does not last.
        Format_fix_region(fgKetQuaThongKe)
        Dim i As Integer
        ' Hides every bound column first, so only the columns made visible below appear. Any extra
        ' columns in the data stay hidden.
        For i = 0 To dtThongKe.Columns.Count - 1
            fgKetQuaThongKe.Cols(dtThongKe.Columns(i).ColumnName.ToString).Visible = False
        Next

        ' The same caption is written in all three header rows so they merge into one tall cell.
        ' The same applies to Ten_lop, Tong_so_sv, Ngay_tong_hop and Ghi_chu below.
        fgKetQuaThongKe.Item(0, 0) = "STT" : fgKetQuaThongKe.Item(1, 0) = "STT" : fgKetQuaThongKe.Item(2, 0) = "STT"
        fgKetQuaThongKe.Cols(0).Width = 40
        fgKetQuaThongKe.Cols(0).AllowMerging = True
        Dim j As Integer
        ' Numbers the data rows from 1 as j - 3 + 1. For example, grid row 3 shows 1 and row 5
        ' shows 3.
        For j = fgKetQuaThongKe.Rows.Fixed To fgKetQuaThongKe.Rows.Count - 1
            fgKetQuaThongKe.Item(j, 0) = j - fgKetQuaThongKe.Rows.Fixed + 1
        Next

        ' The group column is headed by the text of the grouping choice. It is 150 wide for the
        ' first grouping option and 400 for any other.
        fgKetQuaThongKe.Item(0, "Ten_lop") = cmbNhomTheo.Text : fgKetQuaThongKe.Item(1, "Ten_lop") = cmbNhomTheo.Text : fgKetQuaThongKe.Item(2, "Ten_lop") = cmbNhomTheo.Text
        If cmbNhomTheo.SelectedIndex = 0 Then
            fgKetQuaThongKe.Cols("Ten_lop").Width = 150
        Else
            fgKetQuaThongKe.Cols("Ten_lop").Width = 400
        End If

        fgKetQuaThongKe.Cols("Ten_lop").AllowMerging = True
        fgKetQuaThongKe.Cols("Ten_lop").Visible = True
        fgKetQuaThongKe.Item(0, "Tong_so_sv") = "Tổng số SV" : fgKetQuaThongKe.Item(1, "Tong_so_sv") = "Tổng số SV" : fgKetQuaThongKe.Item(2, "Tong_so_sv") = "Tổng số SV"
        fgKetQuaThongKe.Cols("Tong_so_sv").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv").AllowMerging = True
        fgKetQuaThongKe.Cols("Tong_so_sv").Visible = True

        Dim K As Integer
        ' Each category row K expects a pair of data columns, Tong_so_sv_XL{K+1} and
        ' Tong_pt_sv_XL{K+1}. With two categories, this gives XL1 and XL2, each with a count and a
        ' percentage. Row 0 repeats Phan_loai over all pairs. Row 1 repeats the category name from
        ' column Ten_loai over its pair. Row 2 tells the count apart from the %.
        For K = 0 To dtDM.Rows.Count - 1
            fgKetQuaThongKe.Item(0, "Tong_so_sv_XL" + (K + 1).ToString) = Phan_loai : fgKetQuaThongKe.Item(1, "Tong_so_sv_XL" + (K + 1).ToString) = dtDM.Rows(K)(Ten_loai).ToString : fgKetQuaThongKe.Item(2, "Tong_so_sv_XL" + (K + 1).ToString) = "Số lượng"
            fgKetQuaThongKe.Cols("Tong_so_sv_XL" + (K + 1).ToString).Width = 65
            fgKetQuaThongKe.Cols("Tong_so_sv_XL" + (K + 1).ToString).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fgKetQuaThongKe.Cols("Tong_so_sv_XL" + (K + 1).ToString).Visible = True

            fgKetQuaThongKe.Item(0, "Tong_pt_sv_XL" + (K + 1).ToString) = Phan_loai : fgKetQuaThongKe.Item(1, "Tong_pt_sv_XL" + (K + 1).ToString) = dtDM.Rows(K)(Ten_loai).ToString : fgKetQuaThongKe.Item(2, "Tong_pt_sv_XL" + (K + 1).ToString) = "%"
            fgKetQuaThongKe.Cols("Tong_pt_sv_XL" + (K + 1).ToString).Width = 50
            fgKetQuaThongKe.Cols("Tong_pt_sv_XL" + (K + 1).ToString).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fgKetQuaThongKe.Cols("Tong_pt_sv_XL" + (K + 1).ToString).Visible = True
        Next
        fgKetQuaThongKe.Item(0, "Ngay_tong_hop") = "Ngày tổng hợp" : fgKetQuaThongKe.Item(1, "Ngay_tong_hop") = "Ngày tổng hợp" : fgKetQuaThongKe.Item(2, "Ngay_tong_hop") = "Ngày tổng hợp"
        fgKetQuaThongKe.Cols("Ngay_tong_hop").Width = 80
        fgKetQuaThongKe.Cols("Ngay_tong_hop").AllowMerging = True
        fgKetQuaThongKe.Cols("Ngay_tong_hop").Visible = True
        fgKetQuaThongKe.Cols("Ngay_tong_hop").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        ' The note header comes from a project resource, not a literal.
        fgKetQuaThongKe.Item(0, "Ghi_chu") = My.Resources.Ghi_chu : fgKetQuaThongKe.Item(1, "Ghi_chu") = My.Resources.Ghi_chu : fgKetQuaThongKe.Item(2, "Ghi_chu") = My.Resources.Ghi_chu
        fgKetQuaThongKe.Cols("Ghi_chu").Width = 100
        fgKetQuaThongKe.Cols("Ghi_chu").AllowMerging = True
        fgKetQuaThongKe.Cols("Ghi_chu").Visible = True
    End Sub
#End Region

#Region "XepLoai Format Chart"

    ''' <summary>
    ''' Format C1Chart
    ''' </summary>
    ''' <param name="clsDiemCore"></param>
    Private Sub FormatChart_ThongKeXepLoai(ByVal clsDiemCore As GarviLin.MarkCore.Business.KhenThuongThongke, ByVal Phan_loai As String, ByVal dtDM As DataTable, ByVal Ten_loai As String)

        ' The series list is cleared before any check, so a rerun never adds to old series. When
        ' xNameChart is empty, the chart stays blank but the axis minimum and legend are still
        ' set.
        Dim ser1 As C1.Win.C1Chart.ChartDataSeries
        Dim listYAxis As List(Of Double)

        'Kiem tra xem da Get du lieu ve chua
        'clsDiemCore.xNameChart.Count = 0 -> Da tim kiem nhung khong co du lieu
        C1Chart1.ChartGroups(0).ChartData.SeriesList.Clear()

        If clsDiemCore.xNameChart.Count > 0 Then
            'Them du lieu vao bieu do
            Dim i As Integer
            Dim j As Integer
            ' Builds one series per category. Its Y values are that category's percentage column
            ' read down dvThongKe, so category 2 reads Tong_pt_sv_XL2 for every group row. CDbl
            ' raises on a DBNull cell, and the caller's handler shows that error.
            For i = 0 To dtDM.Rows.Count - 1
                listYAxis = New List(Of Double)
                For j = 0 To dvThongKe.Count - 1
                    listYAxis.Add(CDbl(dvThongKe.Item(j)("Tong_pt_sv_XL" + (i + 1).ToString)))
                Next
                ser1 = C1Chart1.ChartGroups(0).ChartData.SeriesList.AddNewSeries

                ser1.Label = dtDM.Rows(i)(Ten_loai).ToString
                ' X labels come from xNameChart and pair with the Y values by position. Both lists
                ' need one entry per group row for the points to line up.
                ser1.X.CopyDataIn(clsDiemCore.xNameChart.ToArray())
                ser1.Y.CopyDataIn(listYAxis.ToArray())
            Next
        End If

        ' Set the Min and Max values
        C1Chart1.ChartArea.AxisY.Min = 0
        ' Show chart legend
        C1Chart1.Legend.Visible = True
    End Sub

    ''' <summary>
    ''' Fixed cells get bold 10-point text on the system control colour. Normal cells get 11-point
    ''' regular text on white. Both are centred with sandy-brown borders.
    ''' </summary>
    Private Sub Format_fix_region(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        fg.Rows.DefaultSize = 25
        fg.Styles.Fixed.BackColor = Color.FromName("Control")
        fg.Styles.Fixed.Border.Color = Color.SandyBrown
        fg.Styles.Fixed.Font = New Font("Times New Roman", 10, FontStyle.Bold)
        fg.Styles.Fixed.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Styles.Normal.BackColor = Color.White
        fg.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Flat
        fg.Styles.Normal.Border.Color = Color.SandyBrown
        fg.Styles.Normal.Font = New Font("Times New Roman", 11, FontStyle.Regular)
        fg.Styles.Normal.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
    End Sub
    ''' <summary>
    ''' Adds a named cell style, "ThiLai_Style", to the given grid. Cells can then be given that
    ''' style by name: red text on light grey, centred.
    ''' </summary>
    Public Shared Sub Flexgrid_setup(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim fontNormal As New Font("Times New Roman", 11, FontStyle.Regular, GraphicsUnit.Point)

        Dim ThiLai_Style As C1.Win.C1FlexGrid.CellStyle
        ThiLai_Style = fg.Styles.Add("ThiLai_Style")
        ThiLai_Style.BackColor = Color.LightGray
        ThiLai_Style.Border.Color = Color.Gray
        ThiLai_Style.ForeColor = Color.Red
        ThiLai_Style.Font = fontNormal
        ThiLai_Style.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

    End Sub
#End Region

#End Region

#Region "Event Handles"

#Region "Form Init Load"

    ''' <summary>
    ''' Form Init Load
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub frmThongKeXepLoaiTheoLop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Load Combobox Hoc ky/ Nam hoc
        LoadComboBox()

        'Load Combo He/ Khoa
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()

        'Set Default
        cmbNhomTheo.SelectedIndex = 0
        ' Setting these indexes fires the change handlers. For cmbHienThi, index 0 makes the grid
        ' the visible view.
        cmbHienThi.SelectedIndex = 0
        cmbLoaiThongKe.SelectedIndex = 0

        ThietLapHienThiBaoCao(cmdPrint, Nothing)
    End Sub

#End Region

#Region "Set color background for form"
    ''' <summary>
    ''' set color background for form
    ''' </summary>
    Private Sub frmThongKeXepLoaiTheoLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Paints a vertical gradient (90 degrees) from gBgColor1 to gBgColor2 over the whole form.
        ' The brush is disposed right after filling to free its GDI resource.
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim b As Brush = New Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub
#End Region

#Region "Form Key Down"
    ''' <summary>
    ''' Form Key Down
    ''' </summary>
    Private Sub frmThongKeXepLoaiTheoLop_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Delete is passed to HandleCombo_Delkey for this form. Escape closes the form, and F5
        ' shows the timings recorded by the last KhenThuongThongke.
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
        If e.KeyCode = Keys.Escape Then Me.Close()

        If e.KeyCode = Keys.F5 Then
            Thongbao("Tổng thời gian xử lý là: " & clsDiemCore.TotalSeconds.ToString & " giây - Trong đó Truy vấn dữ liệu: " & clsDiemCore.TotalSeconds_Database.ToString & " giây; Xử lý nghiệp vụ: " & clsDiemCore.TotalSeconds_Process.ToString + " giây", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

#End Region

#Region "Bự Kiện cớm mắm Thống kê"
    Private Sub cmdThongKe_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThongKe.Click
        Try
            ' A training system must be chosen (ID_he > 0). Otherwise no query is run and the
            ' previous results stay bound.
            If HeKhoaKhoaLop1.ID_he > 0 Then
                clsDiemCore = New GarviLin.MarkCore.Business.KhenThuongThongke(HeKhoaKhoaLop1.ID_he)
                ' Passes the statistics-type index, the semester as SelectedIndex + 1 (0 when none
                ' is chosen), the school-year text, the selected class object and the grouping
                ' index.
                dvThongKe = clsDiemCore.ThongKeXepLoaiHocTap(cmbLoaiThongKe.SelectedIndex, cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop, cmbNhomTheo.SelectedIndex)
                ' The view is bound before formatting because the formatting looks up grid columns
                ' by data column name.
                fgKetQuaThongKe.DataSource = dvThongKe
                ' Index 0 uses the DMLoaiKhenThuong list captioned from Loai_khen_thuong. Index 1
                ' uses DMCapKhenThuong captioned from Ten_cap. Any other index leaves the grid
                ' bound but unformatted and the chart unchanged.
                Select Case cmbLoaiThongKe.SelectedIndex
                    Case 0
                        FormatFlexGrid_ThongKeXepLoai(clsDiemCore, dvThongKe.Table, cmbLoaiThongKe.Text, clsDiemCore.DMLoaiKhenThuong, "Loai_khen_thuong")
                        FormatChart_ThongKeXepLoai(clsDiemCore, cmbLoaiThongKe.Text, clsDiemCore.DMLoaiKhenThuong, "Loai_khen_thuong")
                    Case 1
                        FormatFlexGrid_ThongKeXepLoai(clsDiemCore, dvThongKe.Table, cmbLoaiThongKe.Text, clsDiemCore.DMCapKhenThuong, "Ten_cap")
                        FormatChart_ThongKeXepLoai(clsDiemCore, cmbLoaiThongKe.Text, clsDiemCore.DMCapKhenThuong, "Ten_cap")
                End Select
            Else
                Thongbao("Bạn phải chọn hệ đào tạo !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "Bự kiện chọn hiển thị dưới dạng Biểu đồ hay FlexGrid"
    ''' <summary>
    ''' Index 0 shows the grid and any other index shows the chart. The shown control is brought to
    ''' the front of the z-order.
    ''' </summary>
    Private Sub cmbHienThi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHienThi.SelectedIndexChanged
        If cmbHienThi.SelectedIndex = 0 Then
            fgKetQuaThongKe.Visible = True : fgKetQuaThongKe.BringToFront()
            C1Chart1.Visible = False
        Else
            fgKetQuaThongKe.Visible = False
            C1Chart1.Visible = True : C1Chart1.BringToFront()
        End If
    End Sub
#End Region

#Region "In ấn trên FlexGrid / c1Report"

#Region "Button Click - In"
    ''' <summary>
    ''' Print danh sach thong ke len Report
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cmdPrintMau1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintMau1.Click, cmdPrintMau2.Click, cmdPrintMau3.Click, cmdPrintMau4.Click
        ' One handler serves four print buttons. The sender's Name, read late-bound, picks the
        ' report template, and an unknown name leaves Report_name empty.
        Try
            Me.Cursor = Cursors.WaitCursor
            Try
                Dim Report_name As String = ""
                Select Case sender.Name
                    Case "cmdPrintMau1"
                        Report_name = "ThongKeKyLuatTheoNhomMau1"
                    Case "cmdPrintMau2"
                        Report_name = "ThongKeKyLuatTheoNhomMau2"
                    Case "cmdPrintMau3"
                        Report_name = "ThongKeKyLuatTheoNhomMau3"
                    Case "cmdPrintMau4"
                        Report_name = "ThongKeKyLuatTheoNhomMau4"
                End Select

                ' Prints the view currently bound to the grid, so the report matches the last
                ' statistics run.
                If Not fgKetQuaThongKe.DataSource Is Nothing Then
                    Dim dv As DataView
                    dv = fgKetQuaThongKe.DataSource

                    Dim Tieu_de_bao_cao_ky_luat_hoc_ky As String

                    ' The title depends on what is selected. For example, with the second semester
                    ' and a year chosen, it reads "HỌC KỲ 2 NĂM HỌC" plus the year text. With only
                    ' a year chosen, the semester is left out. With neither, it becomes the
                    ' whole-course title.
                    If cmbHoc_ky.SelectedIndex + 1 > 0 And cmbNam_hoc.Text <> "" Then
                        Tieu_de_bao_cao_ky_luat_hoc_ky = "THỐNG KÊ KHEN THƯỞNG HỌC KỲ " & (cmbHoc_ky.SelectedIndex + 1).ToString & " NĂM HỌC " & cmbNam_hoc.Text
                    ElseIf cmbNam_hoc.Text <> "" Then
                        Tieu_de_bao_cao_ky_luat_hoc_ky = "THỐNG KÊ KHEN THƯỞNG NĂM HỌC " & cmbNam_hoc.Text
                    Else
                        Tieu_de_bao_cao_ky_luat_hoc_ky = "THỐNG KÊ KHEN THƯỞNG TOÀN KHÓA"
                    End If
                    Dim Tieu_de_he_khoa_lop As String
                    Tieu_de_he_khoa_lop = HeKhoaKhoaLop1.Tieu_de
                    Dim frm As New frmReportView
                    frm.ShowDialog(Report_name, dv, Tieu_de_bao_cao_ky_luat_hoc_ky, Tieu_de_he_khoa_lop, Nothing, "", False)
                Else
                    Thongbao("Không có dữ liệu thống kê", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
            ' Runs after the inner Try, so the wait cursor is reset even when the report step
            ' fails.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#End Region

#Region "Xuat excel"
    Private Sub cmdXuatExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXuatExcel.Click
        Try
            Dim exportToExcel As New ExportToExcel
            ' Title records are loaded for the current user's unit and user ID. When at least one
            ' exists, its first record supplies the two heading lines in A1:B1 and A2:B2.
            Dim clsBC_Tieu_de As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)

            Dim arrTieu_de As New ArrayList
            If clsBC_Tieu_de.Count > 0 Then
                arrTieu_de.Add(New Xls_title("A1", "B1", clsBC_Tieu_de.get_BaoCaoTieuDe(0).Tieu_de_ten_bo, New Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
                arrTieu_de.Add(New Xls_title("A2", "B2", clsBC_Tieu_de.get_BaoCaoTieuDe(0).Tieu_de_Ten_truong, New Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
            End If
            Dim Tieu_de_bao_cao_ky_luat_hoc_ky As String
            ' Uses the same three-way title rule as printing, so the exported and printed titles
            ' match.
            If cmbHoc_ky.SelectedIndex + 1 > 0 And cmbNam_hoc.Text <> "" Then
                Tieu_de_bao_cao_ky_luat_hoc_ky = "THỐNG KÊ KHEN THƯỞNG HỌC KỲ " & (cmbHoc_ky.SelectedIndex + 1).ToString & " NĂM HỌC " & cmbNam_hoc.Text
            ElseIf cmbNam_hoc.Text <> "" Then
                Tieu_de_bao_cao_ky_luat_hoc_ky = "THỐNG KÊ KHEN THƯỞNG NĂM HỌC " & cmbNam_hoc.Text
            Else
                Tieu_de_bao_cao_ky_luat_hoc_ky = "THỐNG KÊ KHEN THƯỞNG TOÀN KHÓA"
            End If
            ' Rows 3 and 4 hold the report title and the class-selection title, each merged across
            ' columns A to N.
            arrTieu_de.Add(New Xls_title("A3", "N3", Tieu_de_bao_cao_ky_luat_hoc_ky, New Font("Times New Roman", 16, FontStyle.Bold), Color.Black))
            arrTieu_de.Add(New Xls_title("A4", "N4", HeKhoaKhoaLop1.Tieu_de, New Font("Times New Roman", 14, FontStyle.Bold), Color.Black))
            ' Exports the grid as it is shown, including its merged header and hidden columns
            ' state, below the title rows in Times New Roman 12.
            exportToExcel.ExportFromC1flexgridToExcel(fgKetQuaThongKe, arrTieu_de, 6, 1, False, "Times New Roman", 12, "", "")
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "Close form"
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
#End Region

#End Region


End Class
#End Region
