' Loads one of two statistical templates for a chosen year and date range into a C1FlexGrid,
' builds a multi-row header for it, and lets the user print or export the result to Excel.
' cmdThongKe_Click fetches a table from ThongKeBieuMauTheoQDBLDTBXH_BLL and binds its DefaultView
' to the grid. It records the template in mBieuMauDaTai and then runs the matching FormatFlexGrid
' routine, which calls Format_fix_region for fonts, colours and borders. Each print button acts
' only when its own template is the one loaded. The Excel export always writes whatever the grid
' shows, and adds a heading chosen by mBieuMauDaTai. The year in cmbNam is parsed with CInt when
' loading, in the grid headings and in the Excel title, so non-numeric text surfaces as an error
' message.
#Region "Imports"

Imports C1.Win.C1FlexGrid
Imports System.Drawing
Imports System.Data
Imports System.Windows.Forms
Imports GarviLin.BLL.Business

#End Region

Public Class frmThongKeBieuMauTheoBLDTBXH

    ''' <summary>
    ''' Index of the template currently bound to the grid: 0 for form 01, 1 for form 02, and -1
    ''' until the first successful load. It is assigned only after the DataSource assignment
    ''' succeeds, so a failed fetch leaves the previous value and data in place. The print handlers
    ''' compare against it to refuse a mismatched report, and cmdXuatExcel_Click uses it to pick the
    ''' title row.
    ''' </summary>
    Private mBieuMauDaTai As Integer = -1

#Region "Form Event"
    ''' <summary>
    ''' Calls Add_Nam with the year combo, then selects the first entry of cmbBieu_mau so form 01 is
    ''' the default case for cmdThongKe_Click; setting index 0 throws if the combo has no items.
    ''' </summary>
    Private Sub frmThongKeBieuMauTheoQDBLDTBXH_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Add_Nam(cmbNam)
        cmbBieu_mau.SelectedIndex = 0
    End Sub

    'Skin du lieu form
    Private Sub frmThongKeBieuMauTheoQDBLDTBXH_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Paints a vertical gradient (angle 90) from gBgColor1 to gBgColor2 over the whole client
        ' area on every repaint.
        Dim bgBrush As Brush
        Dim bgRect As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        bgBrush = New System.Drawing.Drawing2D.LinearGradientBrush(bgRect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(bgBrush, 0, 0, Me.Width, Me.Height)
        ' The brush wraps a GDI resource created on each paint, so it is disposed immediately
        ' instead of waiting for collection.
        bgBrush.Dispose()
    End Sub

    'Xu ly phim tat
    Private Sub frmThongKeBieuMauTheoQDBLDTBXH_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        'Delete-Khoa xu ly phim Delete
        If e.KeyCode = Keys.Delete Then
            ' A form-level KeyDown sees keys typed into child controls only when the form's
            ' KeyPreview is enabled; the form itself is passed so HandleCombo_Delkey can act on
            ' its controls.
            Call HandleCombo_Delkey(Me)
        End If

        'Esc
        If e.KeyCode = Keys.Escape Then
            ' Escape closes the form the same way as cmdClose.
            Me.Close()
        End If
    End Sub

#End Region

#Region "Process Button"
    ''' <summary>
    ''' Loads the selected template: the year comes from cmbNam and the range from the two date
    ''' pickers, and any exception from parsing, the business layer or formatting is shown as a
    ''' message instead of propagating.
    ''' </summary>
    Private Sub cmdThongKe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThongKe.Click
        Try
            Dim objThongKeBieuMauTheoQDBLDTBXH_BLL As New ThongKeBieuMauTheoQDBLDTBXH_BLL()
            Select Case cmbBieu_mau.SelectedIndex
                Case 0  'Bieu mau so 01
                    ' CInt on cmbNam.Text throws for empty or non-numeric text; the Catch then
                    ' reports it and the grid keeps its earlier contents.
                    fgKetQuaThongKe.DataSource = objThongKeBieuMauTheoQDBLDTBXH_BLL.ThongKe_BieuMauSo01_Load_List(CInt(cmbNam.Text), dtpTu_ngay.Value, dtpDen_ngay.Value).DefaultView
                    ' The order matters: the data must be bound before formatting, because the
                    ' formatter addresses columns by name such as "Ten_nganh" that exist only once
                    ' the table is bound. The index is set before formatting, so it already
                    ' matches the bound data even if formatting later throws.
                    mBieuMauDaTai = 0
                    FormatFlexGrid_BieuMauSo01()
                Case 1  'Bieu mau so 02
                    fgKetQuaThongKe.DataSource = objThongKeBieuMauTheoQDBLDTBXH_BLL.ThongKe_BieuMauSo02_Load_List(CInt(cmbNam.Text), dtpTu_ngay.Value, dtpDen_ngay.Value).DefaultView
                    mBieuMauDaTai = 1
                    FormatFlexGrid_BieuMauSo02()
                ' Indexes 2 to 4 have no branch body, so choosing them changes neither the grid
                ' nor mBieuMauDaTai.
                Case 2
                Case 3
                Case 4
            End Select
        Catch ex As Exception
            ' All failures end here with the exception text in an informational message box.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the admission report, and only when form 01 is the template currently shown.
    ''' </summary>
    Private Sub cmdPrintBaocaoTuyenSinh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintBaocaoTuyenSinh.Click
        Try
            If fgKetQuaThongKe.DataSource Is Nothing Then Exit Sub
            ' This guard keeps form 02 data from being sent to the form 01 report layout.
            If mBieuMauDaTai <> 0 Then Exit Sub
            ' The cast holds because cmdThongKe_Click only ever binds a DefaultView.
            Dim dtData As DataView = CType(fgKetQuaThongKe.DataSource, DataView)
            ' The wait cursor is restored on both the normal path and the Catch path, so an error
            ' in the report viewer does not leave it stuck.
            Me.Cursor = Cursors.WaitCursor
            Dim objView As New frmReportView
            Dim TitleReport As String = "KẾT QUẢ TUYỂN SINH"
            Dim fileName As String = "ThongkeTuyenSinhTheoBLDTBXHBieuMau01"
            Dim TDate As String = ""
            Dim strFacultyName As String = " "

            ' Opens the report viewer modally with the report file name, the bound view, the title
            ' and an empty date string; the faculty argument is a single space rather than empty.
            ' Because the dialog is modal, the cursor reset below runs only after the viewer
            ' closes.
            objView.ShowDialog(fileName, _
                                dtData, _
                                TitleReport, _
                                TDate, _
                                strFacultyName, _
                                "", _
                                False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the graduation and employment report, and only when form 02 is the template currently
    ''' shown.
    ''' </summary>
    Private Sub cmdPrintBaocoTotNghiepViecLam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintBaocoTotNghiepViecLam.Click
        Try
            If fgKetQuaThongKe.DataSource Is Nothing Then Exit Sub
            ' Requires the form 02 data; with form 01 or nothing loaded the click does nothing.
            If mBieuMauDaTai <> 1 Then Exit Sub
            ' Same cast as the admission print: the source is always a DataView set by
            ' cmdThongKe_Click.
            Dim dtData As DataView = CType(fgKetQuaThongKe.DataSource, DataView)
            Me.Cursor = Cursors.WaitCursor
            Dim objView As New frmReportView
            Dim TitleReport As String = "KẾT QUẢ TỐT NGHIỆP VÀ VIỆC LÀM"
            Dim fileName As String = "ThongkeTuyenSinhTheoBLDTBXHBieuMau02"
            Dim TDate As String = ""
            Dim strFacultyName As String = " "

            ' Same modal viewer call as the form 01 print, differing only in the report file name
            ' and title.
            objView.ShowDialog(fileName, _
                                dtData, _
                                TitleReport, _
                                TDate, _
                                strFacultyName, _
                                "", _
                                False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a list of Excel title rows, then exports the grid starting below them.
    ''' </summary>
    Private Sub cmdXuatExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdXuatExcel.Click
        Try
            Dim objExcel As New GarviLin.UniLibrary.ExportToExcel()
            ' The heading lookup is scoped to the current user's unit and user ID from gobjUser.
            Dim objBaoCaoTieuDe_BLL As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            Dim arrTitles As New ArrayList()

            ' The ministry and school rows (A1:B1 and A2:B2) are added only when at least one
            ' heading record exists, and they always come from the first record.
            If objBaoCaoTieuDe_BLL.Count > 0 Then
                arrTitles.Add(New GarviLin.UniLibrary.Xls_title("A1", "B1", objBaoCaoTieuDe_BLL.BaoCaoTieuDe(0).Tieu_de_ten_bo, New Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
                arrTitles.Add(New GarviLin.UniLibrary.Xls_title("A2", "B2", objBaoCaoTieuDe_BLL.BaoCaoTieuDe(0).Tieu_de_Ten_truong, New Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
            End If
            ' With mBieuMauDaTai at -1 or 2 to 4, no third title is added and the export carries
            ' only the heading rows, if any.
            Select Case mBieuMauDaTai
                Case 0  'Bieu mau so 01
                    ' For form 01 the title spans A3:S3 and names two years: if cmbNam reads N, it
                    ' names N as the result year and N+1 as the plan year, matching the grid's
                    ' last plan group.
                    arrTitles.Add(New GarviLin.UniLibrary.Xls_title("A3", "S3", "KẾT QUẢ TUYỂN SINH NĂM " & cmbNam.Text & " VÀ KẾ HOẠCH TUYỂN SINH NĂM " & (CInt(cmbNam.Text) + 1).ToString(), New Font("Times New Roman", 16, FontStyle.Bold), Color.Black))
                Case 1  'Bieu mau so 02
                    ' For form 02 the title spans A3:O3 and names only the selected year.
                    arrTitles.Add(New GarviLin.UniLibrary.Xls_title("A3", "O3", "KẾT QUẢ HỌC SINH, SINH VIÊN TỐT NGHIỆP NĂM " & cmbNam.Text, New Font("Times New Roman", 16, FontStyle.Bold), Color.Black))
                Case 2
                Case 3
                Case 4
            End Select
            ' Exports what the grid currently shows, and the titles above follow the template
            ' that was last loaded.
            objExcel.ExportFromC1flexgridToExcel(Me.fgKetQuaThongKe, arrTitles, 5, 1, False, "Times New Roman", 12, "", "")
        Catch ex As Exception
            ' Errors from the heading lookup, the CInt on the year or the export itself are all
            ' reported here.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    ''' <summary>
    ''' Closes the form, the same as pressing Escape.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#End Region

#Region "Common Function"

    ''' <summary>
    ''' Lays out form 01 with four fixed header rows. Each data column repeats a label in adjacent
    ''' header cells, so that cells with equal text can merge into one spanning cell where merging
    ''' is enabled. For example, "Ten_nganh" carries the same text in rows 0 to 3 and becomes one
    ''' tall cell. "Tong_CDTM_TS_KQ" shows the shared result-year label in row 0, "Chia theo trình
    ''' độ" in row 1, "Cao đẳng" in row 2 and "Tuyển mới" in row 3. Every named column must exist in
    ''' the bound table, or the indexer throws.
    ''' </summary>
    Private Sub FormatFlexGrid_BieuMauSo01()
        fgKetQuaThongKe.Cols.Fixed = 1
        fgKetQuaThongKe.Rows.Fixed = 4
        fgKetQuaThongKe.Rows.DefaultSize = 20
        fgKetQuaThongKe.Rows(0).AllowMerging = True
        fgKetQuaThongKe.Rows(1).AllowMerging = True
        fgKetQuaThongKe.Rows(2).AllowMerging = True
        fgKetQuaThongKe.Rows(2).Height = 20
        fgKetQuaThongKe.Rows(3).Height = 60
        fgKetQuaThongKe.Cols(0).Width = 30
        ' Applies the fixed-row and normal-cell styles shared by both templates.
        Format_fix_region(fgKetQuaThongKe)

        fgKetQuaThongKe(0, 0) = "STT"
        fgKetQuaThongKe(1, 0) = "STT"
        fgKetQuaThongKe(2, 0) = "STT"
        fgKetQuaThongKe(3, 0) = "STT"
        fgKetQuaThongKe.Cols(0).Width = 40
        fgKetQuaThongKe.Cols(0).AllowMerging = True

        ' Numbers the data rows in column 0 starting at 1. With 4 fixed rows, row 4 gets 4 - 4 + 1
        ' = 1 and row 5 gets 2; an empty result leaves the loop with no iterations.
        For i As Integer = fgKetQuaThongKe.Rows.Fixed To fgKetQuaThongKe.Rows.Count - 1
            fgKetQuaThongKe(i, 0) = i - fgKetQuaThongKe.Rows.Fixed + 1
        Next

        ' The industry-name column carries the same text in all four header rows, so it can merge
        ' vertically; it is widened to 300 for long names.
        fgKetQuaThongKe(0, "Ten_nganh") = "Tên ngành nghề đào tạo"
        fgKetQuaThongKe(1, "Ten_nganh") = "Tên ngành nghề đào tạo"
        fgKetQuaThongKe(2, "Ten_nganh") = "Tên ngành nghề đào tạo"
        fgKetQuaThongKe(3, "Ten_nganh") = "Tên ngành nghề đào tạo"
        fgKetQuaThongKe.Cols("Ten_nganh").Width = 300
        fgKetQuaThongKe.Cols("Ten_nganh").AllowMerging = True

        ' The four plan columns for the selected year share this row 0 label, which can merge
        ' horizontally above them. Repeating each column's own label in rows 1 to 3 makes each one
        ' a single tall cell.
        fgKetQuaThongKe(0, "Tong_so_TS_KH") = "Kế hoạch tuyển sinh năm " & cmbNam.Text
        fgKetQuaThongKe(1, "Tong_so_TS_KH") = "Tổng số"
        fgKetQuaThongKe(2, "Tong_so_TS_KH") = "Tổng số"
        fgKetQuaThongKe(3, "Tong_so_TS_KH") = "Tổng số"
        fgKetQuaThongKe.Cols("Tong_so_TS_KH").Width = 60
        fgKetQuaThongKe.Cols("Tong_so_TS_KH").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_TS_KH").AllowMerging = True

        fgKetQuaThongKe(0, "Tong_CD_TS_KH") = "Kế hoạch tuyển sinh năm " & cmbNam.Text
        fgKetQuaThongKe(1, "Tong_CD_TS_KH") = "Cao đẳng"
        fgKetQuaThongKe(2, "Tong_CD_TS_KH") = "Cao đẳng"
        fgKetQuaThongKe(3, "Tong_CD_TS_KH") = "Cao đẳng"
        fgKetQuaThongKe.Cols("Tong_CD_TS_KH").Width = 60
        fgKetQuaThongKe.Cols("Tong_CD_TS_KH").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_CD_TS_KH").AllowMerging = True

        fgKetQuaThongKe(0, "Tong_TC_TS_KH") = "Kế hoạch tuyển sinh năm " & cmbNam.Text
        fgKetQuaThongKe(1, "Tong_TC_TS_KH") = "Trung cấp"
        fgKetQuaThongKe(2, "Tong_TC_TS_KH") = "Trung cấp"
        fgKetQuaThongKe(3, "Tong_TC_TS_KH") = "Trung cấp"
        fgKetQuaThongKe.Cols("Tong_TC_TS_KH").Width = 60
        fgKetQuaThongKe.Cols("Tong_TC_TS_KH").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_TC_TS_KH").AllowMerging = True

        fgKetQuaThongKe(0, "Tong_SC_TS_KH") = "Kế hoạch tuyển sinh năm " & cmbNam.Text
        fgKetQuaThongKe(1, "Tong_SC_TS_KH") = "Sơ cấp và đào tạo nghề nghiệp khác"
        fgKetQuaThongKe(2, "Tong_SC_TS_KH") = "Sơ cấp và đào tạo nghề nghiệp khác"
        fgKetQuaThongKe(3, "Tong_SC_TS_KH") = "Sơ cấp và đào tạo nghề nghiệp khác"
        fgKetQuaThongKe.Cols("Tong_SC_TS_KH").Width = 60
        fgKetQuaThongKe.Cols("Tong_SC_TS_KH").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_SC_TS_KH").AllowMerging = True

        ' The result columns share the result-year label in row 0. The overall total repeats "Tổng
        ' số" below it, while the level columns share "Chia theo trình độ" in row 1. Row 2 groups
        ' them by level and row 3 names the specific count.
        fgKetQuaThongKe(0, "Tong_so_TS_KQ") = "Kết quả tuyển sinh năm " & cmbNam.Text
        fgKetQuaThongKe(1, "Tong_so_TS_KQ") = "Tổng số"
        fgKetQuaThongKe(2, "Tong_so_TS_KQ") = "Tổng số"
        fgKetQuaThongKe(3, "Tong_so_TS_KQ") = "Tổng số"
        fgKetQuaThongKe.Cols("Tong_so_TS_KQ").Width = 60
        fgKetQuaThongKe.Cols("Tong_so_TS_KQ").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_TS_KQ").AllowMerging = True

        fgKetQuaThongKe(0, "Tong_CD_TS_KQ") = "Kết quả tuyển sinh năm " & cmbNam.Text
        fgKetQuaThongKe(1, "Tong_CD_TS_KQ") = "Chia theo trình độ"
        fgKetQuaThongKe(2, "Tong_CD_TS_KQ") = "Cao đẳng"
        fgKetQuaThongKe(3, "Tong_CD_TS_KQ") = "Tổng số"
        fgKetQuaThongKe.Cols("Tong_CD_TS_KQ").Width = 60
        fgKetQuaThongKe.Cols("Tong_CD_TS_KQ").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_CD_TS_KQ").AllowMerging = True

        fgKetQuaThongKe(0, "Tong_CDTM_TS_KQ") = "Kết quả tuyển sinh năm " & cmbNam.Text
        fgKetQuaThongKe(1, "Tong_CDTM_TS_KQ") = "Chia theo trình độ"
        fgKetQuaThongKe(2, "Tong_CDTM_TS_KQ") = "Cao đẳng"
        fgKetQuaThongKe(3, "Tong_CDTM_TS_KQ") = "Tuyển mới"
        fgKetQuaThongKe.Cols("Tong_CDTM_TS_KQ").Width = 60
        fgKetQuaThongKe.Cols("Tong_CDTM_TS_KQ").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_CDTM_TS_KQ").AllowMerging = True

        fgKetQuaThongKe(0, "Tong_CDLT_TS_KQ") = "Kết quả tuyển sinh năm " & cmbNam.Text
        fgKetQuaThongKe(1, "Tong_CDLT_TS_KQ") = "Chia theo trình độ"
        fgKetQuaThongKe(2, "Tong_CDLT_TS_KQ") = "Cao đẳng"
        fgKetQuaThongKe(3, "Tong_CDLT_TS_KQ") = "Liên thông"
        fgKetQuaThongKe.Cols("Tong_CDLT_TS_KQ").Width = 60
        fgKetQuaThongKe.Cols("Tong_CDLT_TS_KQ").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_CDLT_TS_KQ").AllowMerging = True

        fgKetQuaThongKe(0, "Tong_TC_TS_KQ") = "Kết quả tuyển sinh năm " & cmbNam.Text
        fgKetQuaThongKe(1, "Tong_TC_TS_KQ") = "Chia theo trình độ"
        fgKetQuaThongKe(2, "Tong_TC_TS_KQ") = "Trung cấp"
        fgKetQuaThongKe(3, "Tong_TC_TS_KQ") = "Tổng số"
        fgKetQuaThongKe.Cols("Tong_TC_TS_KQ").Width = 60
        fgKetQuaThongKe.Cols("Tong_TC_TS_KQ").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_TC_TS_KQ").AllowMerging = True

        fgKetQuaThongKe(0, "Tong_TCTHCS_TS_KQ") = "Kết quả tuyển sinh năm " & cmbNam.Text
        fgKetQuaThongKe(1, "Tong_TCTHCS_TS_KQ") = "Chia theo trình độ"
        fgKetQuaThongKe(2, "Tong_TCTHCS_TS_KQ") = "Trung cấp"
        fgKetQuaThongKe(3, "Tong_TCTHCS_TS_KQ") = "Tốt nghiệp THCS"
        fgKetQuaThongKe.Cols("Tong_TCTHCS_TS_KQ").Width = 60
        fgKetQuaThongKe.Cols("Tong_TCTHCS_TS_KQ").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_TCTHCS_TS_KQ").AllowMerging = True

        fgKetQuaThongKe(0, "Tong_TCTHPT_TS_KQ") = "Kết quả tuyển sinh năm " & cmbNam.Text
        fgKetQuaThongKe(1, "Tong_TCTHPT_TS_KQ") = "Chia theo trình độ"
        fgKetQuaThongKe(2, "Tong_TCTHPT_TS_KQ") = "Trung cấp"
        fgKetQuaThongKe(3, "Tong_TCTHPT_TS_KQ") = "Tốt nghiệp THPT"
        fgKetQuaThongKe.Cols("Tong_TCTHPT_TS_KQ").Width = 60
        fgKetQuaThongKe.Cols("Tong_TCTHPT_TS_KQ").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_TCTHPT_TS_KQ").AllowMerging = True

        ' The short-course results column repeats its label in rows 2 and 3 so it can merge
        ' vertically, and it is made wider (80) than its neighbours.
        fgKetQuaThongKe(0, "Tong_SC_TS_KQ") = "Kết quả tuyển sinh năm " & cmbNam.Text
        fgKetQuaThongKe(1, "Tong_SC_TS_KQ") = "Chia theo trình độ"
        fgKetQuaThongKe(2, "Tong_SC_TS_KQ") = "Sơ cấp và đào tạo nghề nghiệp khác"
        fgKetQuaThongKe(3, "Tong_SC_TS_KQ") = "Sơ cấp và đào tạo nghề nghiệp khác"
        fgKetQuaThongKe.Cols("Tong_SC_TS_KQ").Width = 80
        fgKetQuaThongKe.Cols("Tong_SC_TS_KQ").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_SC_TS_KQ").AllowMerging = True

        ' The following year's plan uses CInt(cmbNam.Text) + 1. If the combo reads N, these four
        ' columns are headed with N+1, which matches the plan year in the Excel title.
        fgKetQuaThongKe(0, "Tong_so_TS_KH1") = "Kế hoạch tuyển sinh năm " & (CInt(cmbNam.Text) + 1).ToString()
        fgKetQuaThongKe(1, "Tong_so_TS_KH1") = "Tổng số"
        fgKetQuaThongKe(2, "Tong_so_TS_KH1") = "Tổng số"
        fgKetQuaThongKe(3, "Tong_so_TS_KH1") = "Tổng số"
        fgKetQuaThongKe.Cols("Tong_so_TS_KH1").Width = 60
        fgKetQuaThongKe.Cols("Tong_so_TS_KH1").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_TS_KH1").AllowMerging = True

        fgKetQuaThongKe(0, "Tong_CD_TS_KH1") = "Kế hoạch tuyển sinh năm " & (CInt(cmbNam.Text) + 1).ToString()
        fgKetQuaThongKe(1, "Tong_CD_TS_KH1") = "Cao đẳng"
        fgKetQuaThongKe(2, "Tong_CD_TS_KH1") = "Cao đẳng"
        fgKetQuaThongKe(3, "Tong_CD_TS_KH1") = "Cao đẳng"
        fgKetQuaThongKe.Cols("Tong_CD_TS_KH1").Width = 60
        fgKetQuaThongKe.Cols("Tong_CD_TS_KH1").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_CD_TS_KH1").AllowMerging = True

        fgKetQuaThongKe(0, "Tong_TC_TS_KH1") = "Kế hoạch tuyển sinh năm " & (CInt(cmbNam.Text) + 1).ToString()
        fgKetQuaThongKe(1, "Tong_TC_TS_KH1") = "Trung cấp"
        fgKetQuaThongKe(2, "Tong_TC_TS_KH1") = "Trung cấp"
        fgKetQuaThongKe(3, "Tong_TC_TS_KH1") = "Trung cấp"
        fgKetQuaThongKe.Cols("Tong_TC_TS_KH1").Width = 60
        fgKetQuaThongKe.Cols("Tong_TC_TS_KH1").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_TC_TS_KH1").AllowMerging = True

        fgKetQuaThongKe(0, "Tong_SC_TS_KH1") = "Kế hoạch tuyển sinh năm " & (CInt(cmbNam.Text) + 1).ToString()
        fgKetQuaThongKe(1, "Tong_SC_TS_KH1") = "Sơ cấp và đào tạo nghề nghiệp khác"
        fgKetQuaThongKe(2, "Tong_SC_TS_KH1") = "Sơ cấp và đào tạo nghề nghiệp khác"
        fgKetQuaThongKe(3, "Tong_SC_TS_KH1") = "Sơ cấp và đào tạo nghề nghiệp khác"
        fgKetQuaThongKe.Cols("Tong_SC_TS_KH1").Width = 60
        fgKetQuaThongKe.Cols("Tong_SC_TS_KH1").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_SC_TS_KH1").AllowMerging = True

        ' The notes column spans all four header rows, like the industry-name column.
        fgKetQuaThongKe(0, "Ghi_chu") = "Ghi chú"
        fgKetQuaThongKe(1, "Ghi_chu") = "Ghi chú"
        fgKetQuaThongKe(2, "Ghi_chu") = "Ghi chú"
        fgKetQuaThongKe(3, "Ghi_chu") = "Ghi chú"
        fgKetQuaThongKe.Cols("Ghi_chu").Width = 100
        fgKetQuaThongKe.Cols("Ghi_chu").AllowMerging = True

        ' These columns are hidden only in the grid; they remain in the DataView that the print
        ' handlers pass to the report.
        fgKetQuaThongKe.Cols("Nam").Visible = False
        fgKetQuaThongKe.Cols("Tu_ngay").Visible = False
        fgKetQuaThongKe.Cols("Den_ngay").Visible = False
    End Sub

    ''' <summary>
    ''' Lays out form 02 with three fixed header rows. Row 0 groups the level columns under "Chia
    ''' theo trình độ", row 1 names the level and row 2 names the measure. The total-graduates,
    ''' industry-name and notes columns repeat one label in all three rows.
    ''' </summary>
    Private Sub FormatFlexGrid_BieuMauSo02()
        fgKetQuaThongKe.Cols.Fixed = 1
        fgKetQuaThongKe.Rows.Fixed = 3
        fgKetQuaThongKe.Rows.DefaultSize = 20
        fgKetQuaThongKe.Rows(0).AllowMerging = True
        fgKetQuaThongKe.Rows(1).AllowMerging = True
        fgKetQuaThongKe.Rows(2).AllowMerging = True
        ' Row 2 holds the longest measure labels, so it is given the extra height (80).
        fgKetQuaThongKe.Rows(2).Height = 80
        fgKetQuaThongKe.Cols(0).Width = 30
        Format_fix_region(fgKetQuaThongKe)

        fgKetQuaThongKe(0, 0) = "STT"
        fgKetQuaThongKe(1, 0) = "STT"
        fgKetQuaThongKe(2, 0) = "STT"
        fgKetQuaThongKe.Cols(0).Width = 40
        fgKetQuaThongKe.Cols(0).AllowMerging = True

        ' Same numbering as form 01, offset by 3 fixed rows: row 3 shows 1, row 4 shows 2.
        For i As Integer = fgKetQuaThongKe.Rows.Fixed To fgKetQuaThongKe.Rows.Count - 1
            fgKetQuaThongKe(i, 0) = i - fgKetQuaThongKe.Rows.Fixed + 1
        Next

        fgKetQuaThongKe(0, "Ten_nganh") = "Tên ngành nghề đào tạo"
        fgKetQuaThongKe(1, "Ten_nganh") = "Tên ngành nghề đào tạo"
        fgKetQuaThongKe(2, "Ten_nganh") = "Tên ngành nghề đào tạo"
        fgKetQuaThongKe.Cols("Ten_nganh").Width = 300
        fgKetQuaThongKe.Cols("Ten_nganh").AllowMerging = True


        ' A single total column whose label fills all three header rows, set apart from the
        ' per-level breakdown that follows.
        fgKetQuaThongKe(0, "Tong_so_tot_nghiep") = "Tổng số người học tốt nghiệp"
        fgKetQuaThongKe(1, "Tong_so_tot_nghiep") = "Tổng số người học tốt nghiệp"
        fgKetQuaThongKe(2, "Tong_so_tot_nghiep") = "Tổng số người học tốt nghiệp"
        fgKetQuaThongKe.Cols("Tong_so_tot_nghiep").Width = 60
        fgKetQuaThongKe.Cols("Tong_so_tot_nghiep").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_tot_nghiep").AllowMerging = True

        ' Each level contributes four columns: intake at course start, eligible for graduation
        ' exams, graduates, and the rate of good or excellent graduates. Cao đẳng and Trung cấp
        ' follow this pattern; the short-course level has no rate column.
        fgKetQuaThongKe(0, "Tong_so_CD_nhap_hoc") = "Chia theo trình độ"
        fgKetQuaThongKe(1, "Tong_so_CD_nhap_hoc") = "Cao đẳng"
        fgKetQuaThongKe(2, "Tong_so_CD_nhap_hoc") = "Số SV nhập học đầu khóa"
        fgKetQuaThongKe.Cols("Tong_so_CD_nhap_hoc").Width = 60
        fgKetQuaThongKe.Cols("Tong_so_CD_nhap_hoc").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_CD_nhap_hoc").AllowMerging = True

        fgKetQuaThongKe(0, "Tong_so_CD_Dudk_tot_nghiep") = "Chia theo trình độ"
        fgKetQuaThongKe(1, "Tong_so_CD_Dudk_tot_nghiep") = "Cao đẳng"
        fgKetQuaThongKe(2, "Tong_so_CD_Dudk_tot_nghiep") = "Số SV đủ điều kiện thi, xét TN"
        fgKetQuaThongKe.Cols("Tong_so_CD_Dudk_tot_nghiep").Width = 60
        fgKetQuaThongKe.Cols("Tong_so_CD_Dudk_tot_nghiep").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_CD_Dudk_tot_nghiep").AllowMerging = True

        fgKetQuaThongKe(0, "Tong_so_CD_tot_nghiep") = "Chia theo trình độ"
        fgKetQuaThongKe(1, "Tong_so_CD_tot_nghiep") = "Cao đẳng"
        fgKetQuaThongKe(2, "Tong_so_CD_tot_nghiep") = "Số SV tốt nghiệp"
        fgKetQuaThongKe.Cols("Tong_so_CD_tot_nghiep").Width = 60
        fgKetQuaThongKe.Cols("Tong_so_CD_tot_nghiep").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_CD_tot_nghiep").AllowMerging = True

        fgKetQuaThongKe(0, "Tong_so_CD_kha_gioi") = "Chia theo trình độ"
        fgKetQuaThongKe(1, "Tong_so_CD_kha_gioi") = "Cao đẳng"
        fgKetQuaThongKe(2, "Tong_so_CD_kha_gioi") = "Tỷ lệ TN khá, giỏi (%)"
        fgKetQuaThongKe.Cols("Tong_so_CD_kha_gioi").Width = 60
        fgKetQuaThongKe.Cols("Tong_so_CD_kha_gioi").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_CD_kha_gioi").AllowMerging = True

        fgKetQuaThongKe(0, "Tong_so_TC_nhap_hoc") = "Chia theo trình độ"
        fgKetQuaThongKe(1, "Tong_so_TC_nhap_hoc") = "Trung cấp"
        fgKetQuaThongKe(2, "Tong_so_TC_nhap_hoc") = "Số SV nhập học đầu khóa"
        fgKetQuaThongKe.Cols("Tong_so_TC_nhap_hoc").Width = 60
        fgKetQuaThongKe.Cols("Tong_so_TC_nhap_hoc").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_TC_nhap_hoc").AllowMerging = True

        fgKetQuaThongKe(0, "Tong_so_TC_Dudk_tot_nghiep") = "Chia theo trình độ"
        fgKetQuaThongKe(1, "Tong_so_TC_Dudk_tot_nghiep") = "Trung cấp"
        fgKetQuaThongKe(2, "Tong_so_TC_Dudk_tot_nghiep") = "Số SV đủ điều kiện thi, xét TN"
        fgKetQuaThongKe.Cols("Tong_so_TC_Dudk_tot_nghiep").Width = 60
        fgKetQuaThongKe.Cols("Tong_so_TC_Dudk_tot_nghiep").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_TC_Dudk_tot_nghiep").AllowMerging = True

        fgKetQuaThongKe(0, "Tong_so_TC_tot_nghiep") = "Chia theo trình độ"
        fgKetQuaThongKe(1, "Tong_so_TC_tot_nghiep") = "Trung cấp"
        fgKetQuaThongKe(2, "Tong_so_TC_tot_nghiep") = "Số SV tốt nghiệp"
        fgKetQuaThongKe.Cols("Tong_so_TC_tot_nghiep").Width = 60
        fgKetQuaThongKe.Cols("Tong_so_TC_tot_nghiep").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_TC_tot_nghiep").AllowMerging = True

        fgKetQuaThongKe(0, "Tong_so_TC_kha_gioi") = "Chia theo trình độ"
        fgKetQuaThongKe(1, "Tong_so_TC_kha_gioi") = "Trung cấp"
        fgKetQuaThongKe(2, "Tong_so_TC_kha_gioi") = "Tỷ lệ TN khá, giỏi (%)"
        fgKetQuaThongKe.Cols("Tong_so_TC_kha_gioi").Width = 60
        fgKetQuaThongKe.Cols("Tong_so_TC_kha_gioi").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_TC_kha_gioi").AllowMerging = True

        fgKetQuaThongKe(0, "Tong_so_SC_nhap_hoc") = "Chia theo trình độ"
        fgKetQuaThongKe(1, "Tong_so_SC_nhap_hoc") = "Sơ cấp và đào tạo nghề khác"
        fgKetQuaThongKe(2, "Tong_so_SC_nhap_hoc") = "Số SV nhập học đầu khóa"
        fgKetQuaThongKe.Cols("Tong_so_SC_nhap_hoc").Width = 60
        fgKetQuaThongKe.Cols("Tong_so_SC_nhap_hoc").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_SC_nhap_hoc").AllowMerging = True

        fgKetQuaThongKe(0, "Tong_so_SC_Dudk_tot_nghiep") = "Chia theo trình độ"
        fgKetQuaThongKe(1, "Tong_so_SC_Dudk_tot_nghiep") = "Sơ cấp và đào tạo nghề khác"
        fgKetQuaThongKe(2, "Tong_so_SC_Dudk_tot_nghiep") = "Số SV đủ điều kiện thi, xét TN"
        fgKetQuaThongKe.Cols("Tong_so_SC_Dudk_tot_nghiep").Width = 60
        fgKetQuaThongKe.Cols("Tong_so_SC_Dudk_tot_nghiep").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_SC_Dudk_tot_nghiep").AllowMerging = True

        fgKetQuaThongKe(0, "Tong_so_SC_tot_nghiep") = "Chia theo trình độ"
        fgKetQuaThongKe(1, "Tong_so_SC_tot_nghiep") = "Sơ cấp và đào tạo nghề khác"
        fgKetQuaThongKe(2, "Tong_so_SC_tot_nghiep") = "Số SV tốt nghiệp"
        fgKetQuaThongKe.Cols("Tong_so_SC_tot_nghiep").Width = 60
        fgKetQuaThongKe.Cols("Tong_so_SC_tot_nghiep").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_SC_tot_nghiep").AllowMerging = True

        fgKetQuaThongKe(0, "Ghi_chu") = "Ghi chú"
        fgKetQuaThongKe(1, "Ghi_chu") = "Ghi chú"
        fgKetQuaThongKe(2, "Ghi_chu") = "Ghi chú"
        fgKetQuaThongKe.Cols("Ghi_chu").Width = 100
        fgKetQuaThongKe.Cols("Ghi_chu").AllowMerging = True

        ' Hidden in the grid but kept in the bound view, as in form 01.
        fgKetQuaThongKe.Cols("Nam").Visible = False
        fgKetQuaThongKe.Cols("Tu_ngay").Visible = False
        fgKetQuaThongKe.Cols("Den_ngay").Visible = False
    End Sub

    ''' <summary>
    ''' Sets grid-wide styles: fixed cells get a bold 10-point font on the system control colour,
    ''' and normal cells get an 11-point regular font on white. Both are centred with sandy-brown
    ''' borders. It changes the grid's Fixed and Normal styles, so it affects every header and data
    ''' cell and not just the current template. A new Font object is created on each call.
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
    ''' Registers a named cell style "ThiLai_Style" on the given grid: red 11-point text on light
    ''' grey with a gray border, centred. Being Shared, it can be called for any grid without a form
    ''' instance. The style only shows on cells or ranges that are assigned to it separately.
    ''' </summary>
    Public Shared Sub Flexgrid_setup(ByVal fg As C1FlexGrid)
        Dim Fontt As New Font("Times New Roman", 11, FontStyle.Regular, GraphicsUnit.Point)

        Dim style1 As CellStyle = fg.Styles.Add("ThiLai_Style")
        style1.BackColor = Color.LightGray
        style1.Border.Color = Color.Gray
        style1.ForeColor = Color.Red
        style1.Font = Fontt

        style1.TextAlign = TextAlignEnum.CenterCenter
    End Sub

#End Region

End Class
