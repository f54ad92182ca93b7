' Maps the columns of an Excel sheet onto the fields of the student record table, then either
' loads the sheet into the temporary record store or updates existing student records. Opening a
' file fills the sheet combo, and choosing a sheet loads its data into dtSrc and its columns into
' tbSrc, while tbGoal holds the target fields read at load. Fields are paired in lsvTruong_anh_xa,
' either by hand, from the saved ImportData.XML or automatically by matching names. cmdImportData
' and cmdUpdate turn that list into the parallel Arr* arrays and strFields, and pass them with
' dtSrc to ChuyenDuLieu_BLL.ChuyenSrcToDes. The flagConvert flag makes the font conversion of
' dtSrc run once per loaded sheet.
Imports System
Imports System.IO
Imports System.Data
Imports System.Data.SqlClient
Imports System.Xml
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Web.Mail
Imports System.Runtime.InteropServices
Imports ADODB
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1ReportDesigner
Imports C1.Win.C1Report
Imports GarviLin.UniLibrary
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Windows.Forms
Imports GarviLin.BLL.Business
Imports GarviLin.BLL.System
Imports GarviLin.Client.Extractor
Imports GarviLin.Client.Masters
Imports GarviLin.Client.Main
Imports GarviLin.Client.Reports
Imports GarviLin.Machine
Public Class frmChuyenDuLieu

#Region "Declare Trực Tiếp "

    ''' <summary>
    ''' Target field schema read at load: one row per field, with COLUMN_NAME, NameVietNam,
    ''' DATA_TYPE and DATA_LENGTH, which is the layout Show_fields and btnDel read.
    ''' </summary>
    Private tbGoal As DataTable
    ''' <summary>
    ''' Source schema built from the sheet's columns in the same four-column layout as tbGoal, so
    ''' the same Show_fields and btnDel lookups work on both.
    ''' </summary>
    Private tbSrc As DataTable
    ''' <summary>
    ''' Rows of the chosen sheet; font conversion changes this table in place, and the viewer, the
    ''' import and the update all read it.
    ''' </summary>
    Private dtSrc As DataTable
    Private dtGoal As DataTable
    Private tblSrcName As String = ""
    Private tblGoalName As String = ""
    ''' <summary>
    ''' Cleared to False after an import or update finishes.
    ''' </summary>
    Private Open As Boolean = False
    Private Index1 As Integer = -1
    Private Index2 As Integer = -1
    Private Index3 As Integer = -1
    Private Index4 As Integer = -1
    ''' <summary>
    ''' Guard for cmbChonSheet_SelectedIndexChanged: while False the handler returns at once, which
    ''' stops it from running during Load or while it is already loading a sheet.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' True once Convert_font has run on the current dtSrc; loading a sheet resets it so each new
    ''' table is converted exactly once.
    ''' </summary>
    Private flagConvert As Boolean = False
    ''' <summary>
    ''' Comma-joined list of mapped target names, each wrapped in doubled single quotes, which is
    ''' passed to ChuyenSrcToDes.
    ''' </summary>
    Private strFields As String
    ''' <summary>
    ''' Parallel arrays with one slot per mapping row: target name, target type and target size, all
    ''' taken from the mapping list's four subitems.
    ''' </summary>
    Private ArrGoal() As String
    Private ArrGoalType() As String
    Private ArrGoalSize() As String
    ''' <summary>
    ''' Source column names per mapping, one row per mapping and one column per "+"-joined source
    ''' name; slots past a mapping's own count stay Nothing.
    ''' </summary>
    Private ArrSource(,) As String
    ''' <summary>
    ''' Highest zero-based source-column index used for ArrSource; it is never reset, so it keeps
    ''' the widest mapping seen in any earlier click.
    ''' </summary>
    Private numColumn As Integer = 0
    ''' <summary>
    ''' Holds only the message of the last failed UPDATE, which is shown with the failure count.
    ''' </summary>
    Private MsgErr As String = ""
    Private DTable As String = ""
    ''' <summary>
    ''' Path of the saved mapping file (ImportData.XML beside the executable), written by btnLuu_TL
    ''' and read by Show_thietlap.
    ''' </summary>
    Private FileName As String = ""
    Private mPathOld As String = ""
    ''' <summary>
    ''' Path of the workbook picked in cmdOpenFile; the sheet handler does nothing while it is
    ''' blank.
    ''' </summary>
    Private xlsFile As String = ""

#End Region

#Region "Form Event"

    Private Sub frmChuyenDuLieu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles Me.KeyDown
        ' HandleCombo_Delkey sets the text of each combo with no selected item to blank spaces.
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub

    Private Sub frmChuyenDuLieu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load
        Try

            ' The source list gets check boxes because btnAdd takes its source fields from the
            ' checked items; the target list is picked by selection instead.
            lsvFormat_field(lsvTen_truong_ODBC, True)
            lsvFormat_field(lsvTen_truong_SQL, False)
            lsvFormat_Result(lsvTruong_anh_xa)
            Call getFont(cmbFont)
            Dim svCDL_BLL As New GarviLin.BLL.Business.ChuyenDuLieu_BLL
            ' The target schema comes from the temporary record table, and its columns must be
            ' trimmed by XoaTruongTheoDonViSuDung before Show_fields lists them.
            tbGoal = svCDL_BLL.getDataSource("svHoSoSinhVienTemp")
            XoaTruongTheoDonViSuDung()
            Call Show_fields(lsvTen_truong_SQL, tbGoal)
            FileName = Application.StartupPath & "\ImportData.XML"
            Call SetQuyenTruyCap(cmdImportData, Nothing, Nothing, Nothing)
            ' Set last, so sheet-combo events raised while the form is being built are ignored.
            Loader = True
        Catch ex As Exception
            Throw ex
        End Try

    End Sub


    Private Sub frmChuyenDuLieu_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
    Handles Me.Paint

        Dim myRectangle As Rectangle
        Dim myBrush As Brush
        With myRectangle
            .X = 0
            .Y = 0
            .Width = Me.Width
            .Height = Me.Height
        End With
        ' The 90-degree angle makes the gradient run from top to bottom, from gBgColor1 to
        ' gBgColor2, across the form's full size.
        myBrush = New Drawing2D.LinearGradientBrush(myRectangle, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(myBrush, 0, 0, Me.Width, Me.Height)
        myBrush.Dispose()

    End Sub

#End Region

#Region "Event Change"

    Private Sub cmdOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenFile.Click
        With OpenFile
            .Filter = "Tệp file Excel|*.xlsx"
            .FilterIndex = 1
        End With
        If OpenFile.ShowDialog() = DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            xlsFile = OpenFile.FileName
            Try
                Dim svDuLieu As New GarviLin.UniLibrary.ExportToExcel
                ' Reads the workbook's sheet names; any read failure goes to the Catch below and
                ' leaves the previous sheet list and data in place.
                Dim dtSheetName As DataTable = svDuLieu.GetSheetNameTable(xlsFile)
                FillCombo(cmbChonSheet, dtSheetName.DefaultView, "SheetName", "SheetName1")
                ' Because Loader is already True from Load, this selection can run the sheet
                ' handler, which loads the first sheet's columns.
                cmbChonSheet.SelectedIndex = 0
                Loader = True
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
            Me.Cursor = Cursors.Default
        End If

    End Sub

    Private Sub cmbChonSheet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChonSheet.SelectedIndexChanged
        ' Each sheet load rebuilds tbSrc and the mapping list, so the guard keeps this from
        ' running before Load has finished.
        If Not Loader Then Exit Sub
        Dim dr As DataRow
        If cmbChonSheet.SelectedIndex >= 0 Then
            Me.Cursor = Cursors.WaitCursor
            If xlsFile.Trim <> "" Then
                Try
                    ' Cleared for the duration of the load so that any nested index change is
                    ' ignored; both the normal path and the Catch set it back to True.
                    Loader = False
                    Dim svDuLieu As New GarviLin.UniLibrary.ExportToExcel
                    dtSrc = svDuLieu.GetDataTable(xlsFile, cmbChonSheet.Text, 1)
                    ' New data has not been font-converted yet, and the earlier target selection
                    ' no longer applies once the lists are rebuilt.
                    flagConvert = False
                    Index4 = -1
                    ' tbSrc is rebuilt only when the sheet has columns; otherwise it keeps
                    ' whatever it held before.
                    If dtSrc.Columns.Count > 0 Then
                        tbSrc = New DataTable
                        tbSrc.Columns.Add("NameVietNam")
                        tbSrc.Columns.Add("COLUMN_NAME")
                        tbSrc.Columns.Add("DATA_TYPE")
                        tbSrc.Columns.Add("DATA_LENGTH")
                        For i As Integer = 0 To dtSrc.Columns.Count - 1
                            dr = tbSrc.NewRow()
                            dr("NameVietNam") = dtSrc.Columns(i).ColumnName
                            dr("COLUMN_NAME") = dtSrc.Columns(i).ColumnName
                            ' DATA_TYPE and DATA_LENGTH are stored as text; MaxLength is -1 for
                            ' columns that set no limit.
                            dr("DATA_TYPE") = dtSrc.Columns(i).DataType
                            dr("DATA_LENGTH") = dtSrc.Columns(i).MaxLength
                            tbSrc.Rows.Add(dr)
                        Next
                    End If

                    Call Show_fields(lsvTen_truong_ODBC, tbSrc)
                    ' Automatic setup pairs fields by equal names; otherwise the mapping saved in
                    ' ImportData.XML is reloaded.
                    If chkTu_dong_thiet_lap_truong.Checked Then
                        Show_thietlap_tudong()
                    Else
                        Show_thietlap()
                    End If
                    Loader = True
                Catch ex As Exception
                    Loader = True
                    Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End Try
            End If
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub cmbFont_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFont.SelectedIndexChanged
    End Sub

#End Region

#Region "Event Command"

    Private Sub cmdImportData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportData.Click

        Try
            ' Needs loaded sheet data and at least one mapping row; an empty sheet gets a message,
            ' and the other two cases return silently.
            If dtSrc Is Nothing Or lsvTruong_anh_xa.Items.Count = 0 Then Exit Sub
            If dtSrc.Rows.Count <= 0 Then
                Call Thongbao("Không có dữ liệu để chuyển đổi", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Convert_font returning False cancels the import and leaves flagConvert False, so the
            ' next click tries the conversion again.
            If flagConvert = False Then
                If Convert_font(cmbFont.Text, dtSrc) = False Then Exit Sub
                flagConvert = True
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim ChiSo, k As Integer
            Dim strResult1, strResult2 As String
            ChiSo = 0
            k = 0
            strResult1 = ""
            strResult2 = ""
            strFields = ""
            ReDim ArrGoal(0 To lsvTruong_anh_xa.Items.Count - 1)
            ReDim ArrGoalType(0 To lsvTruong_anh_xa.Items.Count - 1)
            ReDim ArrGoalSize(0 To lsvTruong_anh_xa.Items.Count - 1)
            ArrSource = Nothing
            For ChiSo = 0 To lsvTruong_anh_xa.Items.Count - 1
                ' Each mapping adds a quoted name and a comma, and the final comma is cut below;
                ' for targets Ma_sv and Ho_ten this gives "''Ma_sv'',''Ho_ten''".
                strFields &= "''" & lsvTruong_anh_xa.Items(ChiSo).SubItems(0).Text & "'',"
                strResult1 &= lsvTruong_anh_xa.Items(ChiSo).SubItems(0).Text & ","
                ArrGoal(ChiSo) = lsvTruong_anh_xa.Items(ChiSo).SubItems(0).Text
                ' Subitem 2 holds the target's type and subitem 3 its size, the order in which
                ' btnAdd and Show_thietlap_tudong add them.
                ArrGoalType(ChiSo) = lsvTruong_anh_xa.Items(ChiSo).SubItems(2).Text
                ArrGoalSize(ChiSo) = lsvTruong_anh_xa.Items(ChiSo).SubItems(3).Text
                ' A mapping built from several columns joins their names with "+"; for "Ho+Ten"
                ' arr is {"Ho", "Ten"}, numColumn becomes at least 1, and ArrSource(i, 0) = "Ho"
                ' and ArrSource(i, 1) = "Ten".
                Dim arr() As String = Split(lsvTruong_anh_xa.Items(ChiSo).SubItems(1).Text, "+")
                If numColumn < (arr.Length - 1) Then numColumn = arr.Length - 1
                ' ReDim Preserve can grow only the last dimension, which is why the source names
                ' form the second index; the first bound stays the mapping count.
                ReDim Preserve ArrSource(0 To lsvTruong_anh_xa.Items.Count - 1, 0 To numColumn)
                For k = 0 To arr.Length - 1
                    ArrSource(ChiSo, k) = arr(k)
                Next
            Next
            If strFields.Length > 0 Then strFields = strFields.Substring(0, strFields.Length - 1)
            ' ImportHoSoTemp shows its own errors and does not rethrow them, so the form closes
            ' below even when the import stopped part way through.
            ImportHoSoTemp()
            Open = False
            Me.Close()
            Me.Tag = 1
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same mapping and conversion steps as cmdImportData, but writes the converted rows
    ''' straight into svHoSoSinhVien with one UPDATE per row, keyed on Ma_sv.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click

        Try
            If dtSrc Is Nothing Or lsvTruong_anh_xa.Items.Count = 0 Then Exit Sub
            If dtSrc.Rows.Count <= 0 Then
                Call Thongbao("Không có dữ liệu để chuyển đổi", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If flagConvert = False Then
                If Convert_font(cmbFont.Text, dtSrc) = False Then Exit Sub
                flagConvert = True
            End If
            Dim ChiSo, k As Integer
            Dim strResult1, strResult2 As String
            ChiSo = 0
            k = 0
            strResult1 = ""
            strResult2 = ""
            strFields = ""
            ReDim ArrGoal(0 To lsvTruong_anh_xa.Items.Count - 1)
            ReDim ArrGoalType(0 To lsvTruong_anh_xa.Items.Count - 1)
            ReDim ArrGoalSize(0 To lsvTruong_anh_xa.Items.Count - 1)
            ArrSource = Nothing
            For ChiSo = 0 To lsvTruong_anh_xa.Items.Count - 1
                strFields &= "''" & lsvTruong_anh_xa.Items(ChiSo).SubItems(0).Text & "'',"
                strResult1 &= lsvTruong_anh_xa.Items(ChiSo).SubItems(0).Text & ","
                ArrGoal(ChiSo) = lsvTruong_anh_xa.Items(ChiSo).SubItems(0).Text
                ArrGoalType(ChiSo) = lsvTruong_anh_xa.Items(ChiSo).SubItems(2).Text
                ArrGoalSize(ChiSo) = lsvTruong_anh_xa.Items(ChiSo).SubItems(3).Text
                Dim arr() As String = Split(lsvTruong_anh_xa.Items(ChiSo).SubItems(1).Text, "+")
                If numColumn < (arr.Length - 1) Then numColumn = arr.Length - 1
                ReDim Preserve ArrSource(0 To lsvTruong_anh_xa.Items.Count - 1, 0 To numColumn)
                For k = 0 To arr.Length - 1
                    ArrSource(ChiSo, k) = arr(k)
                Next
            Next
            If strFields.Length > 0 Then strFields = strFields.Substring(0, strFields.Length - 1)
            'BLL
            Dim svCDL_BLL As New GarviLin.BLL.Business.ChuyenDuLieu_BLL
            Dim dt As DataTable = Nothing
            ' dt starts as Nothing and is read right after this call, so ChuyenSrcToDes hands back
            ' through it the rows that the error viewer shows; the returned table holds the rows
            ' to apply.
            Dim tbErr As DataTable = svCDL_BLL.ChuyenSrcToDes(dtSrc, strFields, ArrGoal, ArrSource, ArrGoalType, ArrGoalSize, numColumn, gobjUser.UserID, dt)
            'Err
            If dt.Rows.Count > 0 Then
                'Hiển thị lỗi
                Dim frmViewErr As New frmChuyenDuLieuErr(dt)
                frmViewErr.ShowDialog()
                ' Answering No stops before any row is written; Yes goes on with the returned
                ' rows, which the message says skip the rows in error.
                If Thongbao("Có dữ liệu bị lỗi, bạn có tiếp tục cập nhật dữ liệu không ( Bỏ qua các dữ liệu lỗi ) !", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Exit Sub
            End If
            'Update
            If tbErr.Rows.Count <= 0 Then Exit Sub
            Dim strSql, strMa_sv As String
            strMa_sv = ""
            Me.ToolStripProgressBar.Visible = True
            Me.ToolStripProgressBar.Minimum = 0
            ' The bar counts rows; because Value is set before each row is processed, its last
            ' value is Count - 1.
            Me.ToolStripProgressBar.Maximum = tbErr.Rows.Count
            Me.ToolStripProgressBar.Step = 1
            Me.ToolStripProgressBar.Value = 0
            Dim dr As DataRow = Nothing
            Dim _Current As Integer = 0
            Dim soLoi As Integer = 0
            For Each dr In tbErr.Rows
                Me.ToolStripProgressBar.Value = _Current
                strSql = " UPDATE svHoSoSinhVien SET "
                With dr
                    strMa_sv = .Item("Ma_sv").ToString()
                    ' A row with a blank Ma_sv leaves strSql at its bare prefix, so the check
                    ' below skips it.
                    If Trim(strMa_sv) <> "" Then
                        For i As Integer = 0 To ArrGoal.Length - 1
                            If Not ArrGoal(i) Is Nothing Then
                                ' Ma_sv is left out because it is the key in the WHERE clause, and
                                ' empty cells are left out so they do not overwrite stored values.
                                If (ArrGoal(i).ToString() <> "Ma_sv") And .Item(ArrGoal(i)).ToString() <> "" Then
                                    If ArrGoal(i).ToString() = "Ngay_sinh" Or ArrGoal(i).ToString() = "Ngay_vao_doan" Or ArrGoal(i).ToString() = "Ngay_vao_dang" Or ArrGoal(i).ToString() = "Ngay_nhap_hoc" Then
                                        ' FomartDate rejoins the first three "/" parts of a date;
                                        ' a value with fewer than two slashes makes it throw,
                                        ' which ends the whole update through the outer Catch.
                                        strSql += QuoteColumnName(ArrGoal(i)) & "=N'" & FomartDate(.Item(ArrGoal(i)).ToString().Trim()).Replace("'", "''") & "',"
                                    Else
                                        ' Doubling quotes keeps values literal; for Ma_sv "SV01"
                                        ' and Ho_ten "O'Hara" the statement is " UPDATE
                                        ' svHoSoSinhVien SET [Ho_ten]=N'O''Hara' WHERE
                                        ' Ma_sv=N'SV01'".
                                        strSql += QuoteColumnName(ArrGoal(i)) & "=N'" & .Item(ArrGoal(i)).ToString().Trim().Replace("'", "''") & "',"
                                    End If
                                End If
                            End If
                        Next
                        ' If no column was added, the prefix is unchanged and no WHERE is
                        ' appended, so the same comparison below skips the row.
                        If strSql <> " UPDATE svHoSoSinhVien SET " Then
                            strSql = strSql.Substring(0, strSql.Length - 1)
                            strSql &= " WHERE Ma_sv=N'" & strMa_sv.Replace("'", "''") & "'"
                        End If
                    End If
                End With
                If strSql <> " UPDATE svHoSoSinhVien SET " Then
                    Try
                        ' A failing statement is counted and the loop moves on to the next row.
                        svCDL_BLL.Update_HoSo(strSql)
                    Catch ex As Exception
                        soLoi += 1
                        MsgErr = ex.Message
                    End Try
                End If
                _Current += 1
            Next
            Me.ToolStripProgressBar.Visible = False
            'End Update
            If soLoi > 0 Then
                ' soLoi counts the failed rows, but only the last error text is shown.
                Call Thongbao("Có " & soLoi & " dòng dữ liệu cập nhật không thành công: " & MsgErr, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Call Thongbao("Bạn đã cập nhật dữ liệu thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            Open = False

        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Wraps a column name in brackets after trimming it and doubling any "]"; for example "a]b"
    ''' becomes "[a]]b]".
    ''' </summary>
    Private Shared Function QuoteColumnName(ByVal name As String) As String
        Return "[" & name.Trim().Replace("]", "]]") & "]"
    End Function

    Private Sub cmdFileMau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFileMau.Click
        Try
            With dlgSaveFile
                .Filter = "Tệp file Excel|*.xlsx"
                .FilterIndex = 1
                .FileName = "HoSoSinhVienFileMauNhapKhau"
            End With
            If dlgSaveFile.ShowDialog() = DialogResult.OK Then
                Dim dest As String = dlgSaveFile.FileName
                ' The template workbook is stored in the program's resources as bytes and copied
                ' unchanged to the chosen path; File.Create overwrites any existing file there.
                Dim mem As New MemoryStream(My.Resources.HoSoSinhVienFileMauNhapKhau)
                Dim fsDest As FileStream = File.Create(dest)
                mem.WriteTo(fsDest)
                fsDest.Close()
                If Thongbao("Đã tải file mẫu thành công, bạn có muốn mở file không?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                    ' Opens the saved file with whatever program the system associates with its
                    ' extension.
                    System.Diagnostics.Process.Start(dest)
                End If
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewData.Click
        Try
            If dtSrc Is Nothing Then Exit Sub
            ' The viewer shows converted text, so it runs the same one-time font conversion as the
            ' import and update.
            If flagConvert = False Then
                If Convert_font(cmbFont.Text, dtSrc) = False Then Exit Sub
                flagConvert = True
            End If
            Dim frm As New frmChuyenDuLieuView
            ' The viewer is bound to dtSrc's own DefaultView and is not modal, so it shows the
            ' same table this form imports from.
            frm.grdDanhSachSinhVien.DataSource = dtSrc.DefaultView
            frm.Show()
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim i As Integer, s As String = ""
        ' Index4 is the target picked in lsvTen_truong_SQL_SelectedIndexChanged; -1 means none is
        ' picked.
        If Index4 < 0 Then
            Call Thongbao("Bạn phải chọn trường đích", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        If lsvTen_truong_ODBC.Items.Count > 0 Then
            For i = 0 To lsvTen_truong_ODBC.Items.Count - 1
                If lsvTen_truong_ODBC.Items(i).Checked = True Then
                    ' Checked source names are joined in list order with a trailing "+", which is
                    ' cut below; checking A and C gives "A+C".
                    s = s & lsvTen_truong_ODBC.Items(i).SubItems(0).Text & "+"
                End If
            Next
            ' Removal runs from the end so the indexes of the items still to be checked do not
            ' shift.
            For i = lsvTen_truong_ODBC.Items.Count - 1 To 0 Step -1
                If lsvTen_truong_ODBC.Items(i).Checked = True Then
                    lsvTen_truong_ODBC.Items(i).Remove()
                End If
            Next
            If Trim(s) = "" Then
                Call Thongbao("Bạn phải đánh dấu chọn trường gốc", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            s = s.Substring(0, s.Length - 1)
            lsvTruong_anh_xa.Items.Add(lsvTen_truong_SQL.Items(Index4).SubItems(0).Text)
            lsvTruong_anh_xa.Items(lsvTruong_anh_xa.Items.Count - 1).SubItems.Add(s)
            ' The target's DATA_TYPE (subitem 3) becomes mapping subitem 2 and DATA_LENGTH
            ' (subitem 2) becomes mapping subitem 3, the order that the import, update and save
            ' code read.
            lsvTruong_anh_xa.Items(lsvTruong_anh_xa.Items.Count - 1).SubItems.Add(lsvTen_truong_SQL.Items(Index4).SubItems(3).Text)
            lsvTruong_anh_xa.Items(lsvTruong_anh_xa.Items.Count - 1).SubItems.Add(lsvTen_truong_SQL.Items(Index4).SubItems(2).Text)
            ' Removing the target means each field can be mapped only once; Index4 is reset
            ' because the item it pointed to is gone.
            lsvTen_truong_SQL.Items(Index4).Remove()

            Index4 = -1

        Else
            Call Thongbao("Chưa có danh sách các trường gốc", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    ''' <summary>
    ''' Undoes mappings: for each checked mapping row, it puts the target field and its source
    ''' fields back in their lists from tbGoal and tbSrc, then drops the row.
    ''' </summary>
    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        Dim i As Integer
        Dim j As Integer
        If lsvTruong_anh_xa.Items.Count > 0 Then
            ' Runs from the end because checked rows are removed inside the loop.
            For i = lsvTruong_anh_xa.Items.Count - 1 To 0 Step -1
                If lsvTruong_anh_xa.Items(i).Checked = True Then
                    If Not (tbGoal Is Nothing) Then
                        If tbGoal.Rows.Count > 0 Then
                            For j = 0 To tbGoal.Rows.Count - 1
                                ' Target names are matched without regard to case; the restored
                                ' item goes to the end of the list, not back to its old position.
                                If tbGoal.Rows(j)("COLUMN_NAME").ToString.ToUpper() = lsvTruong_anh_xa.Items(i).SubItems(0).Text.ToUpper() Then
                                    lsvTen_truong_SQL.Items.Add(tbGoal.Rows(j)("COLUMN_NAME"))
                                    lsvTen_truong_SQL.Items(lsvTen_truong_SQL.Items.Count - 1).SubItems.Add(tbGoal.Rows(j)("NameVietNam").ToString())
                                    lsvTen_truong_SQL.Items(lsvTen_truong_SQL.Items.Count - 1).SubItems.Add(tbGoal.Rows(j)("DATA_LENGTH"))
                                    lsvTen_truong_SQL.Items(lsvTen_truong_SQL.Items.Count - 1).SubItems.Add(tbGoal.Rows(j)("DATA_TYPE"))
                                End If
                            Next
                        End If
                    End If
                    If Not (tbSrc Is Nothing) Then
                        If tbSrc.Rows.Count > 0 Then
                            Dim arrNguon() As String = Split(lsvTruong_anh_xa.Items(i).SubItems(1).Text, "+")
                            For j = 0 To tbSrc.Rows.Count - 1
                                For Each tenNguon As String In arrNguon
                                    ' StrComp with CompareMethod.Text also ignores case; Exit For
                                    ' stops at the first matching source name, so each tbSrc row
                                    ' is restored at most once.
                                    If StrComp(tbSrc.Rows(j)("COLUMN_NAME").ToString, tenNguon, CompareMethod.Text) = 0 Then
                                        lsvTen_truong_ODBC.Items.Add(tbSrc.Rows(j)("COLUMN_NAME"))
                                        lsvTen_truong_ODBC.Items(lsvTen_truong_ODBC.Items.Count - 1).SubItems.Add(tbSrc.Rows(j)("NameVietNam").ToString())
                                        lsvTen_truong_ODBC.Items(lsvTen_truong_ODBC.Items.Count - 1).SubItems.Add(tbSrc.Rows(j)("DATA_LENGTH"))
                                        lsvTen_truong_ODBC.Items(lsvTen_truong_ODBC.Items.Count - 1).SubItems.Add(tbSrc.Rows(j)("DATA_TYPE"))
                                        Exit For
                                    End If
                                Next
                            Next
                        End If
                    End If
                    lsvTruong_anh_xa.Items(i).Remove()
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Saves the current mapping to FileName as a one-table DataSet in XML with its schema, so
    ''' Show_thietlap can read it back by column position.
    ''' </summary>
    Private Sub btnLuu_TL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLuu_TL.Click
        Try
            Dim ds As New DataSet
            Dim tb As New DataTable
            Dim FieldGoal As New DataColumn("FieldGoal", GetType(String))
            Dim FieldSource As New DataColumn("FieldSource", GetType(String))
            Dim FieldType As New DataColumn("FieldType", GetType(String))
            Dim FieldSize As New DataColumn("FieldSize", GetType(String))
            ' Default values of "" keep every cell a string.
            FieldGoal.DefaultValue = ""
            FieldSource.DefaultValue = ""
            FieldType.DefaultValue = ""
            FieldSize.DefaultValue = ""
            tb.Columns.Add(FieldGoal)
            tb.Columns.Add(FieldSource)
            tb.Columns.Add(FieldType)
            tb.Columns.Add(FieldSize)
            Dim ChiSo As Integer
            Dim dr As DataRow
            If lsvTruong_anh_xa.Items.Count > 0 Then
                For ChiSo = 0 To lsvTruong_anh_xa.Items.Count - 1
                    dr = tb.NewRow
                    dr("FieldGoal") = lsvTruong_anh_xa.Items(ChiSo).SubItems(0).Text
                    dr("FieldSource") = lsvTruong_anh_xa.Items(ChiSo).SubItems(1).Text
                    dr("FieldType") = lsvTruong_anh_xa.Items(ChiSo).SubItems(2).Text
                    dr("FieldSize") = lsvTruong_anh_xa.Items(ChiSo).SubItems(3).Text
                    tb.Rows.Add(dr)
                Next
            End If
            tb.AcceptChanges()
            ds.Tables.Add(tb)
            ' An empty mapping list still writes a table with no rows, which Show_thietlap then
            ' ignores, leaving the list it finds in place.
            ds.WriteXml(FileName, XmlWriteMode.WriteSchema)
            tb.Dispose()
            ds.Dispose()

            Call Thongbao("Đã lưu các thiết lập chuyển đổi", vbInformation + vbOKOnly, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            ' Any failure while building or writing the file shows its own message.
            Call Thongbao(ex.Message, vbInformation + vbOKOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

#Region "Thu tuc tu viet"
    ''' <summary>
    ''' For unit "CTBP" it keeps only the twelve fields named below in tbGoal and deletes every
    ''' other target field.
    ''' </summary>
    Private Sub XoaTruongTheoDonViSuDung()
        'Xóa các trường
        If gDon_vi_su_dung = "CTBP" Then
            Dim chiso As Integer = tbGoal.Rows.Count - 1
            ' Rows are walked from last to first; Delete only marks a row, and a deleted row
            ' cannot be read again.
            While chiso >= 0
                If tbGoal.Rows(chiso)("COLUMN_NAME") <> "Ma_sv" And _
                 tbGoal.Rows(chiso)("COLUMN_NAME") <> "Ho_ten" And _
                 tbGoal.Rows(chiso)("COLUMN_NAME") <> "Ngay_sinh" And _
                 tbGoal.Rows(chiso)("COLUMN_NAME") <> "ID_gioi_tinh" And _
                 tbGoal.Rows(chiso)("COLUMN_NAME") <> "ID_dan_toc" And _
                 tbGoal.Rows(chiso)("COLUMN_NAME") <> "ID_tinh_ns" And _
                 tbGoal.Rows(chiso)("COLUMN_NAME") <> "Co_quan_cong_tac" And _
                 tbGoal.Rows(chiso)("COLUMN_NAME") <> "Email" And _
                 tbGoal.Rows(chiso)("COLUMN_NAME") <> "Dienthoai_canhan" And _
                 tbGoal.Rows(chiso)("COLUMN_NAME") <> "Lop" And _
                 tbGoal.Rows(chiso)("COLUMN_NAME") <> "SBD" And _
                 tbGoal.Rows(chiso)("COLUMN_NAME") <> "Ghi_chu" Then

                    tbGoal.Rows(chiso).Delete()

                End If
                chiso -= 1
            End While
            ' AcceptChanges removes the marked rows for good; Show_fields reads every row and
            ' would fail on a row that is only marked deleted.
            tbGoal.AcceptChanges()
        End If
    End Sub

    ''' <summary>
    ''' Sets a list up with one table-name column and no header.
    ''' </summary>
    Private Sub lsvFormat_table(ByVal lsv As ListView)
        lsv.Clear()
        lsv.View = View.Details
        lsv.HeaderStyle = ColumnHeaderStyle.None
        lsv.Columns.Add("Tên bảng", 340, HorizontalAlignment.Left)
    End Sub

    ''' <summary>
    ''' The four columns match the subitem order that Show_fields adds: name, Vietnamese name, size,
    ''' type.
    ''' </summary>
    Private Sub lsvFormat_field(ByVal lsv As ListView, ByVal chkBox As Boolean)
        lsv.Clear()
        lsv.View = View.Details
        lsv.HeaderStyle = ColumnHeaderStyle.Nonclickable
        lsv.CheckBoxes = chkBox
        lsv.Columns.Add("Tên trường", 200, HorizontalAlignment.Left)
        lsv.Columns.Add("Tên", 200, HorizontalAlignment.Left)
        lsv.Columns.Add("Cỡ", 40, HorizontalAlignment.Center)
        lsv.Columns.Add("Kiểu DL", 100, HorizontalAlignment.Left)
    End Sub

    ''' <summary>
    ''' Columns 2 and 3 have zero width, so they are hidden, yet they carry the target's type and
    ''' size for the import, the update and the save.
    ''' </summary>
    Private Sub lsvFormat_Result(ByVal lsv As ListView)
        lsv.Clear()
        lsv.View = View.Details
        lsv.HeaderStyle = ColumnHeaderStyle.Nonclickable
        lsv.Columns.Add("Trường đích", 150, HorizontalAlignment.Left)
        lsv.Columns.Add("Các trường gốc", 220, HorizontalAlignment.Left)
        lsv.Columns.Add("Kieu truong dich", 0, HorizontalAlignment.Left)
        lsv.Columns.Add("Co truong dich", 0, HorizontalAlignment.Left)
    End Sub

    ''' <summary>
    ''' Rebuilds the mapping list from the saved file and removes the mapped fields from both field
    ''' lists; errors are rethrown to the sheet handler, which shows them.
    ''' </summary>
    Private Sub Show_thietlap()
        Try
            Dim ds As New DataSet
            Dim x, j, f As Integer
            If IO.File.Exists(FileName) = True Then
                ds.ReadXml(FileName)
                If ds.Tables.Count <= 0 Then Exit Sub
                If lsvTruong_anh_xa.Items.Count > 0 Then
                End If
                ' The list is replaced only when the saved table has rows; saved mappings are
                ' shown even if their source names are not in the current sheet.
                If ds.Tables(0).Rows.Count > 0 Then
                    lsvTruong_anh_xa.Items.Clear()
                    Dim dr As DataRow
                    For x = 0 To ds.Tables(0).Rows.Count - 1
                        dr = ds.Tables(0).Rows(x)
                        lsvTruong_anh_xa.Items.Add(dr(0))
                        lsvTruong_anh_xa.Items(lsvTruong_anh_xa.Items.Count - 1).SubItems.Add(dr(1))
                        lsvTruong_anh_xa.Items(lsvTruong_anh_xa.Items.Count - 1).SubItems.Add(dr(2))
                        lsvTruong_anh_xa.Items(lsvTruong_anh_xa.Items.Count - 1).SubItems.Add(dr(3))

                        If lsvTen_truong_ODBC.Items.Count > 0 Then
                            ' Walks backwards because matching items are removed; each source name
                            ' in the "+"-joined list is compared without regard to case.
                            For j = lsvTen_truong_ODBC.Items.Count - 1 To 0 Step -1
                                Dim arrField() As String = Split(dr(1), "+")
                                For f = 0 To arrField.Length - 1
                                    If StrComp(lsvTen_truong_ODBC.Items(j).SubItems(0).Text, arrField(f), CompareMethod.Text) = 0 Then
                                        lsvTen_truong_ODBC.Items(j).Remove()
                                        Exit For
                                    End If
                                Next
                            Next
                        End If
                        If lsvTen_truong_SQL.Items.Count > 0 Then
                            ' Removes at most one target item, the first whose name matches the
                            ' mapping's target.
                            For j = 0 To lsvTen_truong_SQL.Items.Count - 1
                                If StrComp(lsvTen_truong_SQL.Items(j).SubItems(0).Text, CType(dr(0), String), CompareMethod.Text) = 0 Then
                                    lsvTen_truong_SQL.Items(j).Remove()
                                    Exit For
                                End If
                            Next
                        End If
                        dr = Nothing
                    Next
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Maps automatically: each target field gets a one-column mapping from every sheet column
    ''' whose name matches it without regard to case, for example Ho_ten from a sheet column
    ''' "HO_TEN".
    ''' </summary>
    Private Sub Show_thietlap_tudong()
        Try
            Dim j As Integer
            ' Old mappings are cleared first; the field lists are not reset here, so they rely on
            ' the sheet handler having just refilled them.
            lsvTruong_anh_xa.Items.Clear()

            For Each dr As DataRow In tbGoal.Rows
                For i As Integer = 0 To dtSrc.Columns.Count - 1
                    If dr("COLUMN_NAME").ToString.ToUpper = dtSrc.Columns(i).ColumnName.ToUpper Then
                        lsvTruong_anh_xa.Items.Add(dr("COLUMN_NAME"))
                        lsvTruong_anh_xa.Items(lsvTruong_anh_xa.Items.Count - 1).SubItems.Add(dtSrc.Columns(i).ColumnName)
                        ' DATA_TYPE goes before DATA_LENGTH so that subitems 2 and 3 hold type and
                        ' size, as in the other mapping rows.
                        lsvTruong_anh_xa.Items(lsvTruong_anh_xa.Items.Count - 1).SubItems.Add(dr("DATA_TYPE"))
                        lsvTruong_anh_xa.Items(lsvTruong_anh_xa.Items.Count - 1).SubItems.Add(dr("DATA_LENGTH"))

                        If lsvTen_truong_ODBC.Items.Count > 0 Then
                            For j = lsvTen_truong_ODBC.Items.Count - 1 To 0 Step -1

                                If StrComp(lsvTen_truong_ODBC.Items(j).SubItems(0).Text, dtSrc.Columns(i).ColumnName, CompareMethod.Text) = 0 Then
                                    lsvTen_truong_ODBC.Items(j).Remove()
                                    Exit For
                                End If

                            Next
                        End If
                        If lsvTen_truong_SQL.Items.Count > 0 Then
                            For j = 0 To lsvTen_truong_SQL.Items.Count - 1
                                If StrComp(lsvTen_truong_SQL.Items(j).SubItems(0).Text, dr("COLUMN_NAME"), CompareMethod.Text) = 0 Then
                                    lsvTen_truong_SQL.Items(j).Remove()
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                Next
            Next

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Lists one item per row of a schema table, which must have COLUMN_NAME, NameVietNam,
    ''' DATA_LENGTH and DATA_TYPE; since the list is cleared first, item indexes equal row indexes.
    ''' </summary>
    Private Sub Show_fields(ByVal lsv As ListView, ByVal dt As DataTable)
        Dim ChiSo As Integer = 0
        Dim Vi_tri As Single = 0
        lsv.Items.Clear()
        For ChiSo = 0 To dt.Rows.Count - 1
            lsv.Items.Add(dt.Rows(ChiSo)("COLUMN_NAME"))
            lsv.Items(ChiSo).SubItems.Add(dt.Rows(ChiSo)("NameVietNam").ToString())
            lsv.Items(ChiSo).SubItems.Add(dt.Rows(ChiSo)("DATA_LENGTH"))
            lsv.Items(ChiSo).SubItems.Add(dt.Rows(ChiSo)("DATA_TYPE"))
        Next

    End Sub

    ''' <summary>
    ''' Lists a Recordset's fields as name, defined size and a type name from AccDispType when State
    ''' is True or from SQLDispType when it is False; this layout has three columns, not the four of
    ''' the DataTable overload.
    ''' </summary>
    Private Sub Show_fields(ByVal lsv As ListView, ByVal Rs As Recordset, ByVal State As Boolean)
        Dim ChiSo As Integer = 0
        Dim Vi_tri As Single = 0
        lsv.Items.Clear()
        If Rs.Fields.Count > 0 Then
            For ChiSo = 0 To Rs.Fields.Count - 1
                lsv.Items.Add(Rs.Fields(ChiSo).Name)
                lsv.Items(ChiSo).SubItems.Add(Rs.Fields(ChiSo).DefinedSize.ToString)
                If State = True Then
                    lsv.Items(ChiSo).SubItems.Add(AccDispType(Rs.Fields(ChiSo).Type))
                Else
                    lsv.Items(ChiSo).SubItems.Add(SQLDispType(Rs.Fields(ChiSo).Type))
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same three-column layout as the Recordset overload, built from a DataTable's columns, with
    ''' each .NET type converted by TranslateType before its name is looked up.
    ''' </summary>
    Private Sub Show_fields_foxpro(ByVal lsv As ListView, ByVal dt As DataTable, ByVal State As Boolean)
        Dim ChiSo As Integer = 0
        Dim Vi_tri As Single = 0
        lsv.Items.Clear()
        If dt.Columns.Count > 0 Then
            For ChiSo = 0 To dt.Columns.Count - 1
                lsv.Items.Add(dt.Columns(ChiSo).ColumnName)
                lsv.Items(ChiSo).SubItems.Add(dt.Columns(ChiSo).MaxLength.ToString)
                If State = True Then
                    lsv.Items(ChiSo).SubItems.Add(AccDispType(TranslateType(dt.Columns(ChiSo).DataType)))
                Else
                    lsv.Items(ChiSo).SubItems.Add(SQLDispType(TranslateType(dt.Columns(ChiSo).DataType)))
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Maps a .NET column type to an ADODB type by its full name, for example System.Decimal to
    ''' adCurrency and System.String to adVarChar; a type not listed, or an error that is caught and
    ''' shown, returns the enum's default value of zero.
    ''' </summary>
    Public Function TranslateType(ByVal columnType As System.Type) As ADODB.DataTypeEnum
        Try
            If columnType.UnderlyingSystemType.ToString() = "System.Boolean" Then
                Return DataTypeEnum.adBoolean
            Else
                If columnType.UnderlyingSystemType.ToString() = "System.Byte" Then
                    Return DataTypeEnum.adUnsignedTinyInt
                Else
                    If columnType.UnderlyingSystemType.ToString() = "System.Char" Then
                        Return DataTypeEnum.adChar
                    Else
                        If columnType.UnderlyingSystemType.ToString() = "System.DateTime" Then
                            Return DataTypeEnum.adDate
                        Else
                            If columnType.UnderlyingSystemType.ToString() = "System.Decimal" Then
                                Return DataTypeEnum.adCurrency
                            Else
                                If columnType.UnderlyingSystemType.ToString() = "System.Double" Then
                                    Return DataTypeEnum.adDouble
                                Else
                                    If columnType.UnderlyingSystemType.ToString() = "System.Int16" Then
                                        Return DataTypeEnum.adSmallInt
                                    Else
                                        If columnType.UnderlyingSystemType.ToString() = "System.Int32" Then
                                            Return DataTypeEnum.adInteger
                                        Else
                                            If columnType.UnderlyingSystemType.ToString() = "System.Int64" Then
                                                Return DataTypeEnum.adBigInt
                                            Else
                                                If columnType.UnderlyingSystemType.ToString() = "System.SByte" Then
                                                    Return DataTypeEnum.adTinyInt
                                                Else
                                                    If columnType.UnderlyingSystemType.ToString() = "System.Single" Then
                                                        Return DataTypeEnum.adSingle
                                                    Else
                                                        If columnType.UnderlyingSystemType.ToString() = "System.UInt16" Then
                                                            Return DataTypeEnum.adUnsignedSmallInt
                                                        Else
                                                            If columnType.UnderlyingSystemType.ToString() = "System.UInt32" Then
                                                                Return DataTypeEnum.adUnsignedInt
                                                            Else
                                                                If columnType.UnderlyingSystemType.ToString() = "System.UInt64" Then
                                                                    Return DataTypeEnum.adUnsignedBigInt
                                                                Else
                                                                    If columnType.UnderlyingSystemType.ToString() = "System.String" Then
                                                                        Return DataTypeEnum.adVarChar
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function

    ''' <summary>
    ''' Runs the conversion in the BLL and inserts each converted row into the temporary record
    ''' store; all errors are shown here and not rethrown.
    ''' </summary>
    Private Sub ImportHoSoTemp()
        Try

            Dim svDanhMuc_BLL As New GarviLin.BLL.Business.DanhMuc_BLL
            Dim svCDL_BLL As New GarviLin.BLL.Business.ChuyenDuLieu_BLL
            Dim dr As DataRow = Nothing
            Dim dv1, dv2, dv3, dv4 As DataView
            Dim dt As DataTable = Nothing

            ' dt comes back holding the rows shown as errors, and tbErr holds the rows to insert,
            ' as in cmdUpdate.
            Dim tbErr As DataTable = svCDL_BLL.ChuyenSrcToDes(dtSrc, strFields, ArrGoal, ArrSource, ArrGoalType, ArrGoalSize, numColumn, gobjUser.UserID, dt)
            'Err        'Hiển thị lỗi
            If dt.Rows.Count > 0 Then
                Dim frm As New frmChuyenDuLieuErr(dt)
                frm.ShowDialog()
                If Thongbao("Có dữ liệu bị lỗi, bạn có tiếp tục chuyển dữ liệu không ( Bỏ qua các dữ liệu lỗi ) !", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Exit Sub
            End If
            'chuyen
            If tbErr.Rows.Count <= 0 Then Exit Sub
            Dim strMa_sv As String
            strMa_sv = ""
            Me.ToolStripProgressBar.Visible = True
            Me.ToolStripProgressBar.Minimum = 0
            Me.ToolStripProgressBar.Maximum = tbErr.Rows.Count
            Me.ToolStripProgressBar.Step = 1
            Me.ToolStripProgressBar.Value = 0
            dr = Nothing
            Dim _Current As Integer = 0
            ' The four lookup tables are loaded once, before the loop, and their views are
            ' filtered again for each row in Convert_IDHeKhoaNganhChuyenNganh.
            dv1 = svDanhMuc_BLL.LoadDanhMuc("SELECT * FROM svHe").DefaultView
            dv2 = svDanhMuc_BLL.LoadDanhMuc("SELECT * FROM svKhoa").DefaultView
            dv3 = svDanhMuc_BLL.LoadDanhMuc("SELECT * FROM svNganh").DefaultView
            dv4 = svDanhMuc_BLL.LoadDanhMuc("SELECT * FROM svChuyenNganh").DefaultView
            Dim _objSVTemp As GarviLin.Entity.Entity.HoSo
            For Each dr In tbErr.Rows

                Me.ToolStripProgressBar.Value = _Current
                ' Resolves the names to IDs in the row itself before Converting reads it.
                Call Convert_IDHeKhoaNganhChuyenNganh(dr, dv1, dv2, dv3, dv4)
                _objSVTemp = svCDL_BLL.Converting(dr)
                ' Rows with an empty name, or whose name is the literal header text "Họ và tên",
                ' are skipped, so a header line copied into the data is not inserted.
                If _objSVTemp.Ho_ten.ToString() <> "" And _objSVTemp.Ho_ten <> "Họ và tên" Then svCDL_BLL.Insert_HoSoTemp(_objSVTemp)
                _Current += 1

            Next
            'Hoan thanh
            Me.ToolStripProgressBar.Visible = False
            Call Thongbao("Bạn đã nhập khẩu dữ liệu tạm !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Fills each ID column from its matching name column by looking the text up in a lookup view
    ''' by code or by name; a column pair only counts when both columns exist, and with no match the
    ''' ID keeps its value.
    ''' </summary>
    Private Sub Convert_IDHeKhoaNganhChuyenNganh(ByVal dr As DataRow, ByVal dvHe As DataView, ByVal dvKhoa As DataView, ByVal dvNganh As DataView, ByVal dvChuyenNganh As DataView)
        'Chuyen doi to dr
        If dr.Table.Columns.Contains("He_nhap_hoc") And dr.Table.Columns.Contains("ID_he_nhap_hoc") Then
            ' Quotes are doubled for the RowFilter expression; for "Chính quy" the filter is
            ' "Ma_he='Chính quy' OR Ten_he='Chính quy'", and the first matching row gives ID_he.
            dvHe.RowFilter = "Ma_he='" & dr("He_nhap_hoc").ToString.Trim.Replace("'", "''") & "' OR Ten_he='" & dr("He_nhap_hoc").ToString.Trim.Replace("'", "''") & "'"
            If dvHe.Count > 0 Then dr("ID_he_nhap_hoc") = dvHe(0)("ID_he")
        End If
        If dr.Table.Columns.Contains("Khoa_nhap_hoc") And dr.Table.Columns.Contains("ID_khoa_nhap_hoc") Then
            dvKhoa.RowFilter = "Ma_khoa='" & dr("Khoa_nhap_hoc").ToString.Trim.Replace("'", "''") & "' OR Ten_khoa='" & dr("Khoa_nhap_hoc").ToString.Trim.Replace("'", "''") & "'"
            If dvKhoa.Count > 0 Then dr("ID_khoa_nhap_hoc") = dvKhoa(0)("ID_khoa")
        End If
        If dr.Table.Columns.Contains("Nganh_nhap_hoc") And dr.Table.Columns.Contains("ID_nganh_nhap_hoc") Then
            dvNganh.RowFilter = "Ma_nganh='" & dr("Nganh_nhap_hoc").ToString.Trim.Replace("'", "''") & "' OR Ten_nganh='" & dr("Nganh_nhap_hoc").ToString.Trim.Replace("'", "''") & "'"
            If dvNganh.Count > 0 Then dr("ID_nganh_nhap_hoc") = dvNganh(0)("ID_nganh")
        End If
        ' This block writes to the same ID_nganh_nhap_hoc as the one above and runs after it, so a
        ' match on Nganh_tuyen_sinh replaces the ID found from Nganh_nhap_hoc.
        If dr.Table.Columns.Contains("Nganh_tuyen_sinh") And dr.Table.Columns.Contains("ID_nganh_nhap_hoc") Then
            dvNganh.RowFilter = "Ma_nganh='" & dr("Nganh_tuyen_sinh").ToString.Trim.Replace("'", "''") & "' OR Ten_nganh='" & dr("Nganh_tuyen_sinh").ToString.Trim.Replace("'", "''") & "'"
            If dvNganh.Count > 0 Then dr("ID_nganh_nhap_hoc") = dvNganh(0)("ID_nganh")
        End If
        If dr.Table.Columns.Contains("Chuyen_nganh_nhap_hoc") And dr.Table.Columns.Contains("ID_Chuyen_nganh_nhap_hoc") Then
            dvChuyenNganh.RowFilter = "Ma_chuyen_nganh='" & dr("Chuyen_nganh_nhap_hoc").ToString.Trim.Replace("'", "''") & "' OR Chuyen_nganh='" & dr("Chuyen_nganh_nhap_hoc").ToString.Trim.Replace("'", "''") & "'"
            If dvChuyenNganh.Count > 0 Then dr("ID_Chuyen_nganh_nhap_hoc") = dvChuyenNganh(0)("ID_chuyen_nganh")
        End If
    End Sub

    ''' <summary>
    ''' Records the picked target field in Index4 for btnAdd, colors it gold, sets the previous pick
    ''' back to white and shows its name in the group caption.
    ''' </summary>
    Private Sub lsvTen_truong_SQL_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsvTen_truong_SQL.SelectedIndexChanged
        If lsvTen_truong_SQL.FocusedItem Is Nothing Then Exit Sub
        If lsvTen_truong_SQL.FocusedItem.Index < 0 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ' ErrPro is disposed whenever it is set.
        If Not (Me.ErrPro Is Nothing) Then Me.ErrPro.Dispose()
        ' Index4 is set to -1 whenever its item is removed or the lists are rebuilt, so this
        ' recolors only an item that still exists.
        If Index4 >= 0 Then lsvTen_truong_SQL.Items(Index4).BackColor = Color.White
        Index4 = lsvTen_truong_SQL.FocusedItem.Index
        lsvTen_truong_SQL.Items(Index4).BackColor = Color.Gold
        Me.grpTen_truong_SQL.Text = "Tên trường: " & lsvTen_truong_SQL.Items(Index4).SubItems(0).Text
        Me.Cursor = Cursors.Default
    End Sub

#End Region
End Class
