' Builds a grouped statistics report of student records on a WinForms screen, shown either as a
' C1FlexGrid table or as a C1Chart, and passes the result on to printed report templates or an
' Excel export. The statistics button creates a fresh HoSoSinhVienThongke for HeKhoaKhoaLop1.ID_he
' and asks it for a DataView. That view is bound to the grid, the grid headers are reshaped, and
' chart series are built from the same view. The fields clsDiemCore and dvThongKe carry that
' result between handlers, so the chart, the F5 timing message, printing and export all reflect
' the most recent run. Print and export also read the semester and year combos at the moment they
' are clicked.
Imports GarviLin.MarkCore.Business
Imports GarviLin.Machine.DatabaseHelper
Imports GarviLin.Machine.DateTimeHelper
Imports GarviLin.UniLibrary
Imports GarviLin.BLL.Business

Public Class frmThongKeHoSoSinhVienTheoNhom
    ''' <summary>
    ''' Replaced by a new instance on every successful statistics run; until then F5 reports the
    ''' timings of this initial instance.
    ''' </summary>
    Private clsDiemCore As New HoSoSinhVienThongke
    ''' <summary>
    ''' Holds the result of the last run; FormatChart_ThongKeXepLoai reads it directly rather than
    ''' through a parameter, so it must be assigned before the chart is built.
    ''' </summary>
    Private dvThongKe As DataView
    Private Sub LoadComboBox()
        Try
            Add_Hocky(cmbHoc_ky)
            Add_Namhoc(cmbNam_hoc)
            ' Both selections end at -1, so nothing is chosen until the user picks; that state
            ' sends semester 0 to the query, gives the whole-course title when printing or
            ' exporting, and blocks statistic types 6 and 7.
            cmbHoc_ky.SelectedIndex = -1
            cmbHoc_ky.SelectedIndex = -1
            cmbNam_hoc.SelectedIndex = -1
            cmbNam_hoc.SelectedIndex = -1
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Turns the bound table into a three-row header layout: every data column is hidden, then only
    ''' the group name, the total, one count and one percent column per row of dtDM, the date and
    ''' the note columns are shown again. The columns Tong_so_svN and Tong_pt_svN for N from 1 to
    ''' dtDM.Rows.Count are looked up by name, so the bound table must supply them.
    ''' </summary>
    Private Sub FormatFlexGrid_ThongKeXepLoai(ByVal clsDiemCore As HoSoSinhVienThongke, ByVal dtThongKe As DataTable, ByVal Phan_loai As String, ByVal dtDM As DataTable, ByVal Ten_loai As String)
        ' With Custom merging, only rows and columns flagged AllowMerging join adjacent fixed
        ' cells holding equal text, which is why each header text is written into all three header
        ' rows.
        fgKetQuaThongKe.AllowMergingFixed = C1.Win.C1FlexGrid.AllowMergingEnum.Custom
        fgKetQuaThongKe.Cols.Fixed = 1  '---- Cố định tên nhóm ----
        fgKetQuaThongKe.Rows.Fixed = 3  '-----Cố định các dòng tiêu đề ( 3 dòng ) ----
        ' Format_fix_region below sets the default row height again to 25, and that is the value
        ' that remains.
        fgKetQuaThongKe.Rows.DefaultSize = 20
        '----------Thiết lập merge cell -----------
        fgKetQuaThongKe.Rows(0).AllowMerging = True
        fgKetQuaThongKe.Rows(1).AllowMerging = True
        fgKetQuaThongKe.Rows(2).AllowMerging = True
        fgKetQuaThongKe.Cols(0).Width = 30
        '--------------Thiết lập dạng hiển thị-------
        Format_fix_region(fgKetQuaThongKe)
        '----------Tiêu đề cột-------
        '----Ẩn toàn bộ---
        For iCol As Integer = 0 To dtThongKe.Columns.Count - 1
            ' Columns are addressed by the data table's column names, which are also the keys of
            ' the grid columns created by binding.
            fgKetQuaThongKe.Cols.Item(dtThongKe.Columns.Item(iCol).ColumnName.ToString).Visible = False
        Next
        fgKetQuaThongKe.Item(0, 0) = "STT"
        fgKetQuaThongKe.Item(1, 0) = "STT"
        fgKetQuaThongKe.Item(2, 0) = "STT"
        fgKetQuaThongKe.Cols(0).Width = 40
        fgKetQuaThongKe.Cols(0).AllowMerging = True
        ' Numbers the data rows from 1: with three fixed rows, grid row 3 gets 1 and row 4 gets 2.
        For iRow As Integer = fgKetQuaThongKe.Rows.Fixed To fgKetQuaThongKe.Rows.Count - 1
            fgKetQuaThongKe.Item(iRow, 0) = iRow - fgKetQuaThongKe.Rows.Fixed + 1
        Next

        fgKetQuaThongKe.Item(0, "Ten_lop") = cmbNhomTheo.Text
        fgKetQuaThongKe.Item(1, "Ten_lop") = cmbNhomTheo.Text
        fgKetQuaThongKe.Item(2, "Ten_lop") = cmbNhomTheo.Text
        ' Grouping option 0 gets a narrower name column (150) than every other grouping (400).
        If cmbNhomTheo.SelectedIndex = 0 Then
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
        fgKetQuaThongKe.Cols.Item("Tong_so_sv").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols.Item("Tong_so_sv").AllowMerging = True
        fgKetQuaThongKe.Cols.Item("Tong_so_sv").Visible = True
        '-----Tạo thêm các cột mới--------
        For iCol As Integer = 0 To dtDM.Rows.Count - 1
            'Add thêm cột số lượng
            fgKetQuaThongKe.Item(0, "Tong_so_sv" & (iCol + 1).ToString) = Phan_loai
            ' Example: with two categories in dtDM, row 0 carries Phan_loai over Tong_so_sv1,
            ' Tong_pt_sv1, Tong_so_sv2 and Tong_pt_sv2, row 1 carries each category name over its
            ' count and percent pair, and row 2 labels them "Số lượng" and "%"; equal texts merge
            ' only where those columns sit next to each other.
            fgKetQuaThongKe.Item(1, "Tong_so_sv" & (iCol + 1).ToString) = dtDM.Rows(iCol).Item(Ten_loai).ToString
            fgKetQuaThongKe.Item(2, "Tong_so_sv" & (iCol + 1).ToString) = "Số lượng"

            fgKetQuaThongKe.Cols.Item("Tong_so_sv" & (iCol + 1).ToString).Width = 65
            fgKetQuaThongKe.Cols.Item("Tong_so_sv" & (iCol + 1).ToString).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fgKetQuaThongKe.Cols.Item("Tong_so_sv" & (iCol + 1).ToString).Visible = True

            'Add thêm cột tỷ lệ
            fgKetQuaThongKe.Item(0, "Tong_pt_sv" & (iCol + 1).ToString) = Phan_loai
            ' Percent column for the same category; its values are the ones the chart plots.
            fgKetQuaThongKe.Item(1, "Tong_pt_sv" & (iCol + 1).ToString) = dtDM.Rows(iCol).Item(Ten_loai).ToString
            fgKetQuaThongKe.Item(2, "Tong_pt_sv" & (iCol + 1).ToString) = "%"

            fgKetQuaThongKe.Cols.Item("Tong_pt_sv" & (iCol + 1).ToString).Width = 50
            fgKetQuaThongKe.Cols.Item("Tong_pt_sv" & (iCol + 1).ToString).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fgKetQuaThongKe.Cols.Item("Tong_pt_sv" & (iCol + 1).ToString).Visible = True
        Next
        fgKetQuaThongKe.Item(0, "Ngay_tong_hop") = "Ngày tổng hợp"
        fgKetQuaThongKe.Item(1, "Ngay_tong_hop") = "Ngày tổng hợp"
        fgKetQuaThongKe.Item(2, "Ngay_tong_hop") = "Ngày tổng hợp"
        fgKetQuaThongKe.Cols.Item("Ngay_tong_hop").Width = 80
        fgKetQuaThongKe.Cols.Item("Ngay_tong_hop").AllowMerging = True
        fgKetQuaThongKe.Cols.Item("Ngay_tong_hop").Visible = True
        fgKetQuaThongKe.Cols.Item("Ngay_tong_hop").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        ' The note header text comes from the project resources rather than a literal.
        fgKetQuaThongKe.Item(0, "Ghi_chu") = My.Resources.Ghi_chu
        fgKetQuaThongKe.Item(1, "Ghi_chu") = My.Resources.Ghi_chu
        fgKetQuaThongKe.Item(2, "Ghi_chu") = My.Resources.Ghi_chu
        fgKetQuaThongKe.Cols.Item("Ghi_chu").Width = 100
        fgKetQuaThongKe.Cols.Item("Ghi_chu").AllowMerging = True
        fgKetQuaThongKe.Cols.Item("Ghi_chu").Visible = True
    End Sub
    ''' <summary>
    ''' Builds one chart series per row of dtDM, using xNameChart as the X values and the
    ''' Tong_pt_svN column of every row in dvThongKe as the Y values. Example: three categories and
    ''' five result rows give three series of five points each. When xNameChart is empty the old
    ''' series are still cleared, so the chart is left empty.
    ''' </summary>
    Private Sub FormatChart_ThongKeXepLoai(ByVal clsDiemCore As HoSoSinhVienThongke, ByVal Phan_loai As String, ByVal dtDM As DataTable, ByVal Ten_loai As String)
        C1Chart1.ChartGroups(0).ChartData.SeriesList.Clear()

        If clsDiemCore.xNameChart.Count > 0 Then
            For iPhanLoai As Integer = 0 To dtDM.Rows.Count - 1
                Dim ysData As New List(Of Double)()
                For iItem As Integer = 0 To dvThongKe.Count - 1
                    ysData.Add(dvThongKe(iItem).Item("Tong_pt_sv" & (iPhanLoai + 1).ToString))
                Next
                Dim cs As C1.Win.C1Chart.ChartDataSeries = C1Chart1.ChartGroups(0).ChartData.SeriesList.AddNewSeries
                cs.Label = dtDM.Rows(iPhanLoai).Item(Ten_loai).ToString
                cs.X.CopyDataIn(clsDiemCore.xNameChart.ToArray)
                cs.Y.CopyDataIn(ysData.ToArray)
            Next
        End If
        ' Fixes the Y axis lower bound at 0 instead of letting it follow the data.
        C1Chart1.ChartArea.AxisY.Min = 0
        ' The legend reads "THỐNG KÊ <statistic type> THEO <grouping>" in upper case, taken from
        ' the two combos' current text.
        C1Chart1.Legend.Text = ("Thống kê " + cmbLoaiThongKe.Text + " theo " + cmbNhomTheo.Text).ToUpper
        C1Chart1.Legend.Visible = True
    End Sub
    ''' <summary>
    ''' Applies the shared look: fixed cells get bold 10-point Times New Roman on the system control
    ''' color, normal cells regular 11-point on white, both with sandy-brown borders and centered
    ''' text.
    ''' </summary>
    Private Sub Format_fix_region(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        fg.Rows.DefaultSize = 25
        fg.Styles.Fixed.BackColor = System.Drawing.Color.FromName("Control")
        fg.Styles.Fixed.Border.Color = System.Drawing.Color.SandyBrown
        fg.Styles.Fixed.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        fg.Styles.Fixed.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        fg.Styles.Normal.BackColor = System.Drawing.Color.White
        fg.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Flat
        fg.Styles.Normal.Border.Color = System.Drawing.Color.SandyBrown
        fg.Styles.Normal.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Regular)
        fg.Styles.Normal.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
    End Sub

    ''' <summary>
    ''' Registers a named cell style "ThiLai_Style" (red text on light gray, gray border) on the
    ''' given grid; cells take it only once code assigns that style name to them, and being Shared
    ''' it needs no form instance.
    ''' </summary>
    Public Shared Sub Flexgrid_setup(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim font_light As New Font("Times New Roman", 11, FontStyle.Regular, GraphicsUnit.Point)
        Dim cs As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("ThiLai_Style")
        cs.BackColor = Color.LightGray
        cs.Border.Color = Color.Gray
        cs.ForeColor = Color.Red
        cs.Font = font_light
        cs.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
    End Sub

    ''' <summary>
    ''' Order matters: the combos are filled and cleared first, then HeKhoaKhoaLop1 loads its lists,
    ''' and only then are defaults set; when cmbHienThi's index changes to 0 its handler runs,
    ''' showing the grid and hiding the chart.
    ''' </summary>
    Private Sub frmThongKeXepLoaiTheoLop_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadComboBox()
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        cmbNhomTheo.SelectedIndex = 0
        cmbHienThi.SelectedIndex = 0
        cmbLoaiThongKe.SelectedIndex = 0
        ThietLapHienThiBaoCao(cmdPrint, Nothing)
    End Sub

    Private Sub frmThongKeXepLoaiTheoLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rec As Rectangle
        rec = New Rectangle(0, 0, Me.Width, Me.Height)
        Dim brush As System.Drawing.Brush
        ' An angle of 90 degrees makes the gradient run top to bottom from gBgColor1 to gBgColor2;
        ' a new brush is made on every paint and disposed right after.
        brush = New System.Drawing.Drawing2D.LinearGradientBrush(rec, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()
    End Sub

    Private Sub frmThongKeXepLoaiTheoLop_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        ' Reports the timings held by the current clsDiemCore, split into database query time and
        ' processing time.
        If e.KeyCode = Keys.F5 Then
            Thongbao("Tổng thời gian xử lý là: " & clsDiemCore.TotalSeconds.ToString & " giây" & " - Trong đó Truy vấn dữ liệu: " & clsDiemCore.TotalSeconds_Database.ToString & " giây; Xử lý nghiệp vụ: " & clsDiemCore.TotalSeconds_Process.ToString & " giây", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    Private Sub cmdThongKe_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThongKe.Click
        Try
            ' A positive ID_he is required; any other value shows the message instead of running.
            If HeKhoaKhoaLop1.ID_he > 0 Then
                ' The combo's SelectedIndex is cast straight to the LoaiThongke enum, so the item
                ' order in cmbLoaiThongKe must match the enum values; the same holds for
                ' cmbNhomTheo and NhomThongke below.
                clsDiemCore = New HoSoSinhVienThongke(HeKhoaKhoaLop1.ID_he, CType(cmbLoaiThongKe.SelectedIndex, HoSoSinhVienThongke.LoaiThongke))
                If cmbLoaiThongKe.SelectedIndex = 6 Or cmbLoaiThongKe.SelectedIndex = 7 Then 'Theo đơn vị, đối tượng thì cần phải chọn năm học & học kỳ
                    ' Both a semester and a non-empty year are needed; the empty Then branch lets
                    ' the run continue, while the Else stops it.
                    If cmbHoc_ky.SelectedIndex >= 0 And cmbNam_hoc.Text <> "" Then
                    Else
                        Thongbao("Bạn phải chọn học kỳ, năm học để thống kê đối tượng !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                End If
                ' The semester is passed as SelectedIndex + 1, so no selection sends 0 and the
                ' first item sends 1.
                dvThongKe = clsDiemCore.ThongKeHoSoSinhVien(CType(cmbLoaiThongKe.SelectedIndex, HoSoSinhVienThongke.LoaiThongke), cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop, CType(cmbNhomTheo.SelectedIndex, HoSoSinhVienThongke.NhomThongke))
                ' The grid is bound before formatting because the formatter addresses the columns
                ' this binding creates.
                fgKetQuaThongKe.DataSource = dvThongKe
                FormatFlexGrid_ThongKeXepLoai(clsDiemCore, dvThongKe.Table, cmbLoaiThongKe.Text, clsDiemCore.DMLoaiThongKe, "Ten_loai")
                ' Reuses the same category table, so chart series and grid column pairs line up by
                ' the same position N.
                FormatChart_ThongKeXepLoai(clsDiemCore, "Nội dung vi phạm", clsDiemCore.DMLoaiThongKe, "Ten_loai")
            Else
                Thongbao("Bạn phải chọn hệ đào tạo !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbHienThi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHienThi.SelectedIndexChanged
        ' Index 0 shows the grid and every other choice shows the chart; BringToFront keeps the
        ' visible control above the other.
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
    ''' One handler serves four print buttons; the late-bound sender.Name picks the report template
    ''' name passed to frmReportView.
    ''' </summary>
    Private Sub cmdPrintMau1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintMau1.Click, cmdPrintMau2.Click, cmdPrintMau3.Click, cmdPrintMau4.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The inner Try catches report errors, so the cursor reset below still runs.
            Try
                Dim sFilePath As String = ""
                Select Case sender.Name
                    Case "cmdPrintMau1"
                        sFilePath = "ThongKeHoSoSinhVienTheoNhomMau1"
                    Case "cmdPrintMau2"
                        sFilePath = "ThongKeHoSoSinhVienTheoNhomMau2"
                    Case "cmdPrintMau3"
                        sFilePath = "ThongKeHoSoSinhVienTheoNhomMau3"
                    Case "cmdPrintMau4"
                        sFilePath = "ThongKeHoSoSinhVienTheoNhomMau4"
                End Select

                ' Printing uses whatever view the grid is bound to, so the data reflects the last
                ' statistics run, while the title follows the combos as they are now.
                If fgKetQuaThongKe.DataSource IsNot Nothing Then
                    Dim dv As DataView = fgKetQuaThongKe.DataSource
                    Dim Tieu_de As String
                    ' Title rule: a semester plus a year gives a semester title, for example "HỌC
                    ' KỲ 2 NĂM HỌC …" for the second item; a year alone gives the year-only title;
                    ' with no year the whole-course title is used even if a semester is chosen.
                    ' cmdXuatExcel_Click repeats this rule, so both must change together.
                    If cmbHoc_ky.SelectedIndex + 1 > 0 And cmbNam_hoc.Text <> "" Then
                        Tieu_de = "THỐNG KÊ HỒ SƠ SINH VIÊN HỌC KỲ " & (cmbHoc_ky.SelectedIndex + 1).ToString & " NĂM HỌC " & cmbNam_hoc.Text
                    ElseIf cmbNam_hoc.Text <> "" Then
                        Tieu_de = "THỐNG KÊ HỒ SƠ SINH VIÊN NĂM HỌC " & cmbNam_hoc.Text
                    Else
                        Tieu_de = "THỐNG KÊ HỒ SƠ SINH VIÊN TOÀN KHÓA"
                    End If

                    Dim Tieu_de_khoa As String = HeKhoaKhoaLop1.Tieu_de
                    Dim f As New frmReportView
                    f.ShowDialog(sFilePath, dv, Tieu_de, Tieu_de_khoa, Nothing, "", False)
                Else
                    Thongbao("Không có dữ liệu thống kê", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Exports the grid as shown, with title cells above it: the first BaoCaoTieuDe entry built
    ''' from gobjUser.ID_dv and UserID fills A1:B1 and A2:B2, and the report title and
    ''' HeKhoaKhoaLop1.Tieu_de fill A3:N3 and A4:N4.
    ''' </summary>
    Private Sub cmdXuatExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXuatExcel.Click
        Try
            Dim newDoiTuong As New ExportToExcel
            Dim objBaoCao As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            Dim arr As New ArrayList
            ' When there are no title entries, the first two title rows are left out and the
            ' remaining titles keep their fixed cells.
            If objBaoCao.Count > 0 Then
                arr.Add(New Xls_title("A1", "B1", objBaoCao.get_BaoCaoTieuDe(0).Tieu_de_ten_bo, New Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
                arr.Add(New Xls_title("A2", "B2", objBaoCao.get_BaoCaoTieuDe(0).Tieu_de_Ten_truong, New Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
            End If
            Dim Tieu_de As String
            If cmbHoc_ky.SelectedIndex + 1 > 0 And cmbNam_hoc.Text <> "" Then
                Tieu_de = "THỐNG KÊ HỒ SƠ SINH VIÊN HỌC KỲ " & (cmbHoc_ky.SelectedIndex + 1).ToString & " NĂM HỌC " & cmbNam_hoc.Text
            ElseIf cmbNam_hoc.Text <> "" Then
                Tieu_de = "THỐNG KÊ HỒ SƠ SINH VIÊN NĂM HỌC " & cmbNam_hoc.Text
            Else
                Tieu_de = "THỐNG KÊ HỒ SƠ SINH VIÊN TOÀN KHÓA"
            End If
            arr.Add(New Xls_title("A3", "N3", Tieu_de, New Font("Times New Roman", 16, FontStyle.Bold), Color.Black))
            arr.Add(New Xls_title("A4", "N4", HeKhoaKhoaLop1.Tieu_de, New Font("Times New Roman", 14, FontStyle.Bold), Color.Black))
            newDoiTuong.ExportFromC1flexgridToExcel(fgKetQuaThongKe, arr, 6, 1, False, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub


End Class
