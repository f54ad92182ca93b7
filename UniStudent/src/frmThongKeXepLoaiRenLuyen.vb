' Builds conduct-classification statistics for a chosen training system, grouping and period, then
' shows them as a grid or as a percentage chart, and prints or exports them. The caller passes
' starting filters through ShowDialog, and Load preselects the combo boxes from them. The
' statistics button asks a DiemRenLuyenThongKe for a DataView, binds it to the grid, and formats
' both grid and chart from that same instance's classification list. The instance, the view, and
' mHoc_ky and mNam_hoc (rewritten on each run) are the state that the print buttons, the Excel
' export and the F5 timing message later read, so those reflect the most recent run.
Imports GarviLin.BLL.Business
Imports GarviLin.MarkCore.Business
Imports GarviLin.UniLibrary

Public Class frmThongKeXepLoaiRenLuyen
    ''' <summary>
    ''' Result of the last statistics run; Nothing until the first run, and the chart builder reads
    ''' its rows, so the chart can only be built after a run has set it.
    ''' </summary>
    Dim mdvLop As DataView
    ''' <summary>
    ''' Starting filters from ShowDialog. Each run later overwrites mHoc_ky and mNam_hoc, with 0 and
    ''' an empty string meaning that the term or year was not part of the period, which is how the
    ''' report titles pick their wording.
    ''' </summary>
    Dim mID_he, mHoc_ky As Integer, mNam_hoc As String, mTich_luy As Boolean = False, mKyThongKe As Integer = 0
    ''' <summary>
    ''' Created at declaration so the F5 timing message reads from an object rather than Nothing
    ''' before any run; each run replaces it with one built for the chosen training system.
    ''' </summary>
    Dim clsDiemCore As New DiemRenLuyenThongKe
    Private Sub LoadComboBox()
        Try
            ' Fills the term and year lists so that Load can then set their SelectedIndex and Text
            ' from the stored filters.
            Call mdlCommon.Add_Hocky(cmbHoc_ky)
            Call mdlCommon.Add_Namhoc(cmbNam_hoc)
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Lays out three merged header rows over the bound view: every data column is first hidden,
    ''' then only the serial, group name, total, per-classification count and percentage, date and
    ''' note columns are shown again. Fixed cells merge when adjacent texts are equal, so repeating
    ''' a label makes one spanning cell. With two classifications, row 0 spans four columns under
    ''' one heading, row 1 spans each classification's count and % pair, and row 2 keeps separate
    ''' count and % labels.
    ''' </summary>
    Private Sub FormatFlexGrid_ThongKeXepLoai(ByVal clsDiemCore As DiemRenLuyenThongKe, ByVal dtThongKe As DataTable)
        fgKetQuaThongKe.AllowMergingFixed = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly
        fgKetQuaThongKe.Cols.Fixed = 1
        fgKetQuaThongKe.Rows.Fixed = 3
        fgKetQuaThongKe.Rows.DefaultSize = 20
        fgKetQuaThongKe.Rows(0).AllowMerging = True
        fgKetQuaThongKe.Rows(1).AllowMerging = True
        fgKetQuaThongKe.Rows(2).AllowMerging = True
        fgKetQuaThongKe.Cols(0).Width = 30
        ' Runs after the size set above, so rows end at the default height of 25 that it sets,
        ' along with the header and body fonts and borders.
        Call Format_fix_region(fgKetQuaThongKe)
        ' Hides by DataTable column name, so any column the statistics add stays invisible unless
        ' it is shown again below.
        For i As Integer = 0 To dtThongKe.Columns.Count - 1
            fgKetQuaThongKe.Cols.Item(dtThongKe.Columns.Item(i).ColumnName.ToString).Visible = False
        Next
        Dim i_stt As Integer
        fgKetQuaThongKe(0, 0) = My.Resources.STT
        fgKetQuaThongKe(1, 0) = My.Resources.STT
        fgKetQuaThongKe(2, 0) = My.Resources.STT
        fgKetQuaThongKe.Cols(0).Width = 40
        fgKetQuaThongKe.Cols(0).AllowMerging = True
        ' Numbers data rows from 1: the first row below the three fixed rows has index 3 and gets
        ' 3 - 3 + 1 = 1.
        For i_stt = fgKetQuaThongKe.Rows.Fixed To fgKetQuaThongKe.Rows.Count - 1
            'Số thứ tự
            fgKetQuaThongKe(i_stt, 0) = i_stt - fgKetQuaThongKe.Rows.Fixed + 1
        Next

        'Nhom ten lop  
        fgKetQuaThongKe(0, "Ten_lop") = cmbNhomTheo.Text
        fgKetQuaThongKe(1, "Ten_lop") = cmbNhomTheo.Text
        fgKetQuaThongKe(2, "Ten_lop") = cmbNhomTheo.Text
        ' Grouping index 0 gets a narrow name column; any other grouping gets 400 pixels.
        If cmbNhomTheo.SelectedIndex = 0 Then
            fgKetQuaThongKe.Cols("Ten_lop").Width = 150
        Else
            fgKetQuaThongKe.Cols("Ten_lop").Width = 400
        End If

        fgKetQuaThongKe.Cols("Ten_lop").AllowMerging = True
        fgKetQuaThongKe.Cols("Ten_lop").Visible = True

        'Tổng số sinh viên
        fgKetQuaThongKe(0, "Tong_so_sv") = My.Resources.Tong_so
        fgKetQuaThongKe(1, "Tong_so_sv") = My.Resources.Tong_so
        fgKetQuaThongKe(2, "Tong_so_sv") = My.Resources.Tong_so
        fgKetQuaThongKe.Cols("Tong_so_sv").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv").AllowMerging = True
        fgKetQuaThongKe.Cols("Tong_so_sv").Visible = True


        ' Columns are looked up as Tong_so_sv_XL1, Tong_pt_sv_XL1 and so on up to the number of
        ' classifications, so the view must carry one count and one percentage column per entry of
        ' XepLoaiRenLuyen, numbered in the same order.
        For i_tong_so_sv_XL As Integer = 0 To clsDiemCore.XepLoaiRenLuyen.Count - 1
            'Tong_so_sv_XL
            fgKetQuaThongKe(0, "Tong_so_sv_XL" & (i_tong_so_sv_XL + 1).ToString) = My.Resources.Phan_loai_ren_luyen
            fgKetQuaThongKe(1, "Tong_so_sv_XL" & (i_tong_so_sv_XL + 1).ToString) = clsDiemCore.XepLoaiRenLuyen.XepLoaiRenLuyenChiTiet(i_tong_so_sv_XL).Xep_loai
            fgKetQuaThongKe(2, "Tong_so_sv_XL" & (i_tong_so_sv_XL + 1).ToString) = My.Resources.So_luong
            fgKetQuaThongKe.Cols("Tong_so_sv_XL" & (i_tong_so_sv_XL + 1).ToString).Width = 65
            fgKetQuaThongKe.Cols("Tong_so_sv_XL" & (i_tong_so_sv_XL + 1).ToString).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fgKetQuaThongKe.Cols("Tong_so_sv_XL" & (i_tong_so_sv_XL + 1).ToString).Visible = True

            'Phần trăm
            fgKetQuaThongKe(0, "Tong_pt_sv_XL" & (i_tong_so_sv_XL + 1).ToString) = My.Resources.Phan_loai_ren_luyen
            fgKetQuaThongKe(1, "Tong_pt_sv_XL" & (i_tong_so_sv_XL + 1).ToString) = clsDiemCore.XepLoaiRenLuyen.XepLoaiRenLuyenChiTiet(i_tong_so_sv_XL).Xep_loai
            fgKetQuaThongKe(2, "Tong_pt_sv_XL" & (i_tong_so_sv_XL + 1).ToString) = "%"
            fgKetQuaThongKe.Cols("Tong_pt_sv_XL" & (i_tong_so_sv_XL + 1).ToString).Width = 50
            fgKetQuaThongKe.Cols("Tong_pt_sv_XL" & (i_tong_so_sv_XL + 1).ToString).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fgKetQuaThongKe.Cols("Tong_pt_sv_XL" & (i_tong_so_sv_XL + 1).ToString).Visible = True
         Next

        'Ngày tổng hợp điểm
        fgKetQuaThongKe(0, "Ngay_tong_hop") = "Ngày tổng hợp điểm"
        fgKetQuaThongKe(1, "Ngay_tong_hop") = "Ngày tổng hợp điểm"
        fgKetQuaThongKe(2, "Ngay_tong_hop") = "Ngày tổng hợp điểm"
        fgKetQuaThongKe.Cols("Ngay_tong_hop").Width = 80
        fgKetQuaThongKe.Cols("Ngay_tong_hop").AllowMerging = True
        fgKetQuaThongKe.Cols("Ngay_tong_hop").Visible = True
        fgKetQuaThongKe.Cols("Ngay_tong_hop").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        'Ghi chú
        fgKetQuaThongKe(0, "Ghi_chu") = My.Resources.Ghi_chu
        fgKetQuaThongKe(1, "Ghi_chu") = My.Resources.Ghi_chu
        fgKetQuaThongKe(2, "Ghi_chu") = My.Resources.Ghi_chu
        fgKetQuaThongKe.Cols("Ghi_chu").Width = 100
        fgKetQuaThongKe.Cols("Ghi_chu").AllowMerging = True
        fgKetQuaThongKe.Cols("Ghi_chu").Visible = True
    End Sub
    ''' <summary>
    ''' Rebuilds the chart with one series per classification. Each series' Y values are that
    ''' classification's percentage in each row of mdvLop, and its X values come from xNameChart, so
    ''' both lists must have one entry per row in the same order. A null percentage makes CDbl
    ''' throw, which the statistics button's handler turns into a message.
    ''' </summary>
    Private Sub FormatChart_ThongKeXepLoai(ByVal clsDiemCore As DiemRenLuyenThongKe)
        Dim cd As C1.Win.C1Chart.ChartDataSeries
        Dim i_Xep_loai As Integer
        Dim i_Phan_loai_SV As Integer, ListDiem As List(Of Double)

        ' Clearing first keeps series from an earlier run off the chart.
        C1Chart1.ChartGroups(0).ChartData.SeriesList.Clear()
        For i_Xep_loai = 0 To clsDiemCore.XepLoaiRenLuyen.Count - 1
            ListDiem = New List(Of Double)
            For i_Phan_loai_SV = 0 To mdvLop.Count - 1
                ListDiem.Add(CDbl(mdvLop(i_Phan_loai_SV)("Tong_pt_sv_XL" & (i_Xep_loai + 1).ToString)))
            Next

            cd = C1Chart1.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
            cd.Label = clsDiemCore.XepLoaiRenLuyen.XepLoaiRenLuyenChiTiet(i_Xep_loai).Xep_loai
            cd.X.CopyDataIn(clsDiemCore.xNameChart.ToArray) 'Gán tên lớp
            cd.Y.CopyDataIn(ListDiem.ToArray)

        Next
        C1Chart1.ChartArea.AxisY.Min = 0
        C1Chart1.Legend.Visible = True
    End Sub

    ''' <summary>
    ''' Shared look for both grid regions: bold centred header cells and regular centred body cells,
    ''' all with sandy-brown borders.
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
    ''' Registers a named cell style, ThiLai_Style, on the given grid with red text on light grey; a
    ''' cell shows it only when code assigns that style name to it.
    ''' </summary>
    Public Shared Sub Flexgrid_setup(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)

        ' font cho the he normal style
        Dim fontNormal As Font = New Font("Times New Roman", 11, FontStyle.Regular, GraphicsUnit.Point)

        ' create new style for highlight scheduled lesson
        Dim thiLaiStyle As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("ThiLai_Style")
        ' set style's properties
        thiLaiStyle.BackColor = System.Drawing.Color.LightGray
        thiLaiStyle.Border.Color = System.Drawing.Color.Gray
        thiLaiStyle.ForeColor = System.Drawing.Color.Red
        thiLaiStyle.Font = fontNormal
        thiLaiStyle.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

    End Sub

    ''' <summary>
    ''' Values are only stored here for Load to preselect the filters, and Show is used rather than
    ''' ShowDialog, so this call returns at once. Each statistics run then sets mHoc_ky and mNam_hoc
    ''' to the values it used, and the report and Excel titles read them.
    ''' </summary>
    Public Shadows Sub ShowDialog(ByVal ID_he As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, Optional ByVal KyThongKe As Integer = 0, Optional ByVal Tich_luy As Boolean = False)
        mID_he = ID_he
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        mKyThongKe = KyThongKe
        Me.Show()
    End Sub
#Region " Sub Main "
    ''' <summary>
    ''' Order matters here. The lists are filled before the stored values select in them, and
    ''' setting cmbKyThongKe fires its handler, which enables or disables the term and year combos
    ''' to match the period.
    ''' </summary>
    Private Sub frmThongKeXepLoaiTheoLop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Me.LoadComboBox()
        Call HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        HeKhoaKhoaLop1.cmbID_he.SelectedValue = mID_he
        ' Terms are stored 1-based and listed from index 0, so term 2 selects index 1; a term of 0
        ' gives -1 and leaves no term selected.
        cmbHoc_ky.SelectedIndex = mHoc_ky - 1
        cmbNam_hoc.Text = mNam_hoc
        cmbNhomTheo.SelectedIndex = 0
        ' Index 0 fires the display handler, which shows the grid and hides the chart.
        cmbHienThi.SelectedIndex = 0
        cmbKyThongKe.SelectedIndex = mKyThongKe
        ThietLapHienThiBaoCao(cmdPrint, Nothing)
    End Sub

    Private Sub frmThongKeXepLoaiTheoLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim drawBrush As Brush
        Dim drawRect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' Angle 90 makes the gradient run top to bottom from the first background colour to the
        ' second over the whole form; the brush is disposed right after painting.
        drawBrush = New Drawing2D.LinearGradientBrush(drawRect, mdlCommon.gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(drawBrush, 0, 0, Me.Width, Me.Height)
        drawBrush.Dispose()
    End Sub

    Private Sub frmThongKeXepLoaiTheoLop_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            Call mdlCommon.HandleCombo_Delkey(Me)
        End If
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.F5 Then
            ' Timings come from whichever DiemRenLuyenThongKe ran last, so before any run they are
            ' whatever a fresh instance holds.
            Call mdlMsg.Thongbao("Tổng thời gian xử lý là: " & clsDiemCore.TotalSeconds.ToString & " giây" & " - Trong đó Truy vấn dữ liệu: " & clsDiemCore.TotalSeconds_Database.ToString & " giây; Xử lý nghiệp vụ: " & clsDiemCore.TotalSeconds_Process.ToString & " giây", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub
    Private Sub cmdThongKe_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThongKe.Click
        Try
            ' If no training system is selected, nothing runs and the previous results stay on
            ' screen.
            If HeKhoaKhoaLop1.ID_he > 0 Then
                ' A new instance per run, so the classification list, chart names and timings all
                ' belong to this training system.
                clsDiemCore = New DiemRenLuyenThongKe(HeKhoaKhoaLop1.ID_he)
                mdvLop = clsDiemCore.ThongKeXepLoaiRenLuyen(cmbKyThongKe.SelectedIndex, cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop, cmbNhomTheo.SelectedIndex)
                fgKetQuaThongKe.DataSource = mdvLop
                ' Period index 0 keeps term and year, 1 keeps only the year, and 2 keeps neither.
                ' For example, index 1 gives mHoc_ky = 0 and mNam_hoc = the year text, so titles
                ' use the year-only wording.
                mHoc_ky = If(cmbKyThongKe.SelectedIndex = 0, cmbHoc_ky.SelectedIndex + 1, 0)
                mNam_hoc = If(cmbKyThongKe.SelectedIndex <= 1, cmbNam_hoc.Text, "")
                ' Formatting runs after binding because it addresses the grid's columns by the
                ' view's column names.
                Call FormatFlexGrid_ThongKeXepLoai(clsDiemCore, mdvLop.Table)
                Call FormatChart_ThongKeXepLoai(clsDiemCore)
            Else
                Call mdlMsg.Thongbao("Bạn phải chọn hệ đào tạo !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub cmbKyThongKe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbKyThongKe.SelectedIndexChanged
        ' Enables only the filters the chosen period uses, matching how the statistics run keeps
        ' term and year.
        Select Case cmbKyThongKe.SelectedIndex
            Case 0
                cmbHoc_ky.Enabled = True
                cmbNam_hoc.Enabled = True
            Case 1
                cmbHoc_ky.Enabled = False
                cmbNam_hoc.Enabled = True
            Case 2
                cmbHoc_ky.Enabled = False
                cmbNam_hoc.Enabled = False
        End Select
    End Sub

    Private Sub cmbHienThi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHienThi.SelectedIndexChanged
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
    ''' One handler for the four print buttons: the clicked control's Name picks the report layout,
    ''' and an unmatched name leaves the report name empty.
    ''' </summary>
    Private Sub cmdPrintMau1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintMau1.Click, cmdPrintMau2.Click, cmdPrintMau3.Click, cmdPrintMau4.Click
        Dim frm As frmReportView, strReportName As String = ""
        Try
            Cursor = Cursors.WaitCursor
            Try
                Select Case sender.Name
                    Case "cmdPrintMau1"
                        strReportName = "PhanLoaiRenLuyen"
                    Case "cmdPrintMau2"
                        strReportName = "PhanLoaiRenLuyenMau2"
                    Case "cmdPrintMau3"
                        strReportName = "PhanLoaiRenLuyenMau3"
                    Case "cmdPrintMau4"
                        strReportName = "PhanLoaiRenLuyenMau4"
                End Select

                Dim dv As DataView
                ' The grid has no data source until a statistics run, which is how printing before
                ' any run is caught.
                If fgKetQuaThongKe.DataSource IsNot Nothing Then
                    Dim ParamValue, ReportName, TieuDe As String
                    dv = CType(fgKetQuaThongKe.DataSource, DataView)
                    ' Title wording uses term and year when both are set, the year alone when only
                    ' it is set, and otherwise the whole course. The Excel export repeats this
                    ' logic, so a change belongs in both places.
                    If mHoc_ky > 0 And mNam_hoc <> "" Then
                        ReportName = "THỐNG KÊ XẾP LOẠI HỌC TẬP" & " HỌC KỲ " & mHoc_ky.ToString & " NĂM HỌC " & mNam_hoc
                    ElseIf mNam_hoc <> "" Then
                        ReportName = "THỐNG KÊ XẾP LOẠI HỌC TẬP NĂM HỌC " & mNam_hoc
                    Else
                        ReportName = "THỐNG KÊ XẾP LOẠI HỌC TẬP TOÀN KHÓA"
                    End If
                    TieuDe = HeKhoaKhoaLop1.Tieu_de
                    ' The classification table comes from the same instance that produced the
                    ' view, so its classifications match the view's numbered columns.
                    Call mdlBaoCaoTongHop.TaoBaoCaoPhanLoaiDiemRenLuyen(C1Report1, strReportName, dv, clsDiemCore.dtXepLoaiRenLuyen, ReportName, TieuDe, ParamValue, "")
                    frm = New frmReportView
                    frm.mReportName = strReportName
                    frm.mdtData = dv
                    frm.ShowDialog(C1Report1)
                    Cursor = Cursors.Default
                Else
                    Call mdlMsg.Thongbao("Không có dữ liệu thống kê", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Catch ex As Exception
                Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
            ' Restores the cursor even when the inner block caught an error.
            Cursor = Cursors.Default
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub cmdXuatExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXuatExcel.Click
        Dim objExcel As ExportToExcel
        Dim clsTieuDe As BaoCaoTieuDe_BLL
        Dim alTieuDe As ArrayList, strReportName As String
        Try
            objExcel = New ExportToExcel
            clsTieuDe = New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            alTieuDe = New ArrayList
            ' Organisation headings from the first title record go in rows 1 and 2 only when the
            ' current user's unit has one; rows 3 and 4 always get the report title and the
            ' selection heading.
            If clsTieuDe.Count > 0 Then
                alTieuDe.Add(New Xls_title("A1", "B1", clsTieuDe.BaoCaoTieuDe(0).Tieu_de_ten_bo, New Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
                alTieuDe.Add(New Xls_title("A2", "B2", clsTieuDe.BaoCaoTieuDe(0).Tieu_de_Ten_truong, New Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
            End If
            If mHoc_ky > 0 And mNam_hoc <> "" Then
                strReportName = "THỐNG KÊ XẾP LOẠI HỌC TẬP" & " HỌC KỲ " & mHoc_ky.ToString & " NĂM HỌC " & mNam_hoc
            ElseIf mNam_hoc <> "" Then
                strReportName = "THỐNG KÊ XẾP LOẠI HỌC TẬP NĂM HỌC " & mNam_hoc
            Else
                strReportName = "THỐNG KÊ XẾP LOẠI HỌC TẬP TOÀN KHÓA"
            End If
            alTieuDe.Add(New Xls_title("A3", "N3", strReportName, New Font("Times New Roman", 16, FontStyle.Bold), Color.Black))
            alTieuDe.Add(New Xls_title("A4", "N4", HeKhoaKhoaLop1.Tieu_de, New Font("Times New Roman", 14, FontStyle.Bold), Color.Black))

            ' Reads the grid rather than mdvLop, so what is exported is the grid's current
            ' content.
            objExcel.ExportFromC1flexgridToExcel(fgKetQuaThongKe, alTieuDe, 6, 1, False, "Times New Roman", 12, "", "")
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#End Region
End Class
