' Imports scores and notes for a list of students from one sheet of an .xlsx workbook. The caller
' passes term, year, type IDs and a student table through the ShowDialog overload. The user then
' opens a file, which fills the sheet list, and picks a sheet, which loads it into the grid and
' fills the three column pickers. Saving validates the pickers, matches each row's code against
' the supplied student table, and inserts or updates records through the business layer, writing
' one log entry at the end.
Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary

Public Class frmDiemRenLuyen_Excel
    ''' <summary>
    ''' Upper bound read only by the save loop: a row whose score exceeds it is skipped before any
    ''' write.
    ''' </summary>
    Public Diem_rl As Double
    ''' <summary>
    ''' Gates the sheet-change handler; it is False until Load finishes and while a sheet is being
    ''' reloaded, so selection events raised during that work are ignored.
    ''' </summary>
    Private Loader As Boolean = False

    Private xlsFileName As String = ""
    Private mHoc_ky, mID_cap_rl, mID_loai_rl As Integer
    Private mNam_hoc As String
    Private mdtSinhVien As DataTable
    Private clsCTDT As ChuongTrinhDaoTao_BLL

    Private dt As DataTable

    ''' <summary>
    ''' Stores the import context in fields that the save loop reads. Calling the plain ShowDialog
    ''' instead leaves mdtSinhVien as Nothing, and saving then throws on its DefaultView.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_cap_rl As Integer, ByVal ID_loai_rl As Integer, ByVal dtSinhVien As DataTable)
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        mID_cap_rl = ID_cap_rl
        mID_loai_rl = ID_loai_rl
        mdtSinhVien = dtSinhVien
        ShowDialog()
    End Sub
#Region "Events"
    Private Sub frmDiemRenLuyen_Excel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then mdlCommon.HandleCombo_Delkey(Me)
    End Sub

    Private Sub frmDiemRenLuyen_Excel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mdlCommon.SetQuyenTruyCap(Nothing, Me.cmdSave, Nothing, Nothing)
        Loader = True
    End Sub

    Private Sub frmDiemRenLuyen_Excel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim rect As Rectangle
        Dim br As Brush
        rect = New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 makes the gradient run top to bottom over the whole form; the brush is
        ' disposed after each paint.
        br = New Drawing2D.LinearGradientBrush(rect, mdlCommon.gBgColor1, mdlCommon.gBgColor2, 90)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
    End Sub
#Region "Cmd"

    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        With dlgOpenFile
            .Filter = "Tệp file Excel|*.xlsx"
            .FilterIndex = 1
        End With
        If dlgOpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            Cursor = Cursors.WaitCursor
            xlsFileName = dlgOpenFile.FileName
            Dim dt As DataTable
            Try
                Dim clsXls As New GarviLin.UniLibrary.ExportToExcel
                ' The sheet-name table's default view becomes the combo's source, so each sheet in
                ' the workbook appears as one item.
                dt = clsXls.GetSheetNameTable(xlsFileName)
                FillCombo(cmbChonFile, dt.DefaultView, "SheetName", "SheetName1")
                ' Selecting the first sheet raises SelectedIndexChanged, which loads that sheet; a
                ' workbook with no sheets makes this line throw, and the catch shows the message.
                cmbChonFile.SelectedIndex = 0
                Loader = True
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub cmbChonFile_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbChonFile.SelectedIndexChanged

        ' Ignores selection changes raised before Load completes or while a previous sheet is
        ' still loading.
        If Not Loader Then Exit Sub
        If cmbChonFile.SelectedIndex >= 0 Then
            Dim indexColumn As Integer
            Cursor = Cursors.WaitCursor
            If xlsFileName.Trim <> "" Then
                Try
                    ' Cleared first so that switching sheets replaces, rather than appends to, the
                    ' grid and the column lists.
                    Loader = False
                    grdViewDiem.DataSource = Nothing
                    cmbCot_ma.Items.Clear()
                    cmbCot_diem.Items.Clear()
                    cmbCot_ghichu.Items.Clear()
                    Dim clsExcel As New GarviLin.UniLibrary.ExportToExcel
                    Dim dtExcel As New DataTable
                    dtExcel = clsExcel.GetDataTable(xlsFileName, cmbChonFile.Text, 1)
                    grdViewDiem.DataSource = dtExcel
                    If dtExcel.Columns.Count > 0 Then
                        For indexColumn = 0 To dtExcel.Columns.Count - 1
                            cmbCot_ma.Items.Add(dtExcel.Columns(indexColumn).ColumnName)
                            cmbCot_diem.Items.Add(dtExcel.Columns(indexColumn).ColumnName)
                            cmbCot_ghichu.Items.Add(dtExcel.Columns(indexColumn).ColumnName)
                            ' Columns are made writable so the user can correct cells in the grid
                            ' before saving; save reads the grid's table, edits included.
                            dtExcel.Columns(indexColumn).ReadOnly = False
                        Next

                    End If
                    ' Loader is reset on both the success and the error path, otherwise later
                    ' sheet changes would be ignored.
                    Loader = True
                Catch ex As Exception
                    Loader = True
                    Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End Try
            End If
            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim dtDiem As New DataTable
            ' The grid's source is the table bound by the sheet handler, so dtDiem is Nothing
            ' until a sheet has been loaded.
            dtDiem = grdViewDiem.DataSource
            If dtDiem Is Nothing Then
                Thongbao(" Không có dữ liệu để lưu ! ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If Not Check_valid() Then Exit Sub
            Dim clsDiem_rl As New DiemRenLuyen_BLL
            Dim bien_lai As New BienLaiThu_BLL
            Dim i As Integer
            Dim log As String = "Nhập điểm rèn luyện từ excel học kỳ " + mHoc_ky.ToString + " năm học " + mNam_hoc + " gồm những sinh viên sau: "
            For i = 0 To dtDiem.Rows.Count - 1
                ' Rows without a code are skipped without logging.
                If IsDBNull(dtDiem.DefaultView(i)(cmbCot_ma.Text)) Then Continue For
                bien_lai = New BienLaiThu_BLL

                Dim diem As GarviLin.Entity.Entity.DiemRenLuyen
                Dim is_diem As Boolean = False
                Dim is_ghichu As Boolean = False
                ' Quotes are doubled so a code containing an apostrophe still forms a valid
                ' RowFilter literal. The filter stays on the caller's table after the loop ends.
                mdtSinhVien.DefaultView.RowFilter = "Ma_sv = '" & dtDiem.DefaultView.Item(i)(cmbCot_ma.Text).ToString.Replace("'", "''") & "'"
                If mdtSinhVien.DefaultView.Count > 0 Then
                    ' Only codes present in the supplied student table reach this lookup, and only
                    ' an ID above zero leads to a write.
                    Dim id_sv As Integer = bien_lai.getID_sv(dtDiem.DefaultView.Item(i)(cmbCot_ma.Text))
                    If id_sv > 0 Then
                        diem = New GarviLin.Entity.Entity.DiemRenLuyen
                        diem.ID_sv = id_sv
                        diem.Hoc_ky = mHoc_ky
                        diem.Nam_hoc = mNam_hoc
                        diem.Ma_sv = dtDiem.DefaultView.Item(i)(cmbCot_ma.Text)
                        diem.ID_loai_rl = mID_loai_rl
                        log += diem.Ma_sv.ToString + "; "
                        If cmbCot_ghichu.Text.ToString <> "" AndAlso Not IsDBNull(dtDiem.DefaultView.Item(i)(cmbCot_ghichu.Text)) Then
                            diem.Ghi_chu = dtDiem.DefaultView.Item(i)(cmbCot_ghichu.Text)
                            is_ghichu = True
                        End If
                        ' A score is taken only when a score column is chosen and the cell is
                        ' non-empty and numeric; otherwise is_diem stays False and Diem keeps the
                        ' entity's default.
                        If cmbCot_diem.Text.ToString <> "" AndAlso dtDiem.DefaultView.Item(i)(cmbCot_diem.Text).ToString <> "" AndAlso IsNumeric(dtDiem.DefaultView.Item(i)(cmbCot_diem.Text).ToString) Then
                            diem.Diem = dtDiem.DefaultView.Item(i)(cmbCot_diem.Text)
                            is_diem = True
                        End If

                        ' Example: with Diem_rl = 100, a cell of 120 skips the row here, while 85
                        ' continues.
                        If diem.Diem > Diem_rl Then Continue For

                        ' For an existing record the update variant follows which values were
                        ' read: score and note, score only, or note only. With neither, nothing is
                        ' written.
                        If clsDiem_rl.CheckExist_DiemRenLuyenExcel(diem) Then

                            If is_diem And is_ghichu Then
                                clsDiem_rl.Update_DiemRenLuyenExcel(diem)
                            End If
                            If is_diem And Not is_ghichu Then
                                clsDiem_rl.Update_DiemRenLuyenExcel_Diem(diem)
                            End If
                            If Not is_diem And is_ghichu Then
                                clsDiem_rl.Update_DiemRenLuyenExcel_GhiChu(diem)
                            End If
                        Else
                            ' A new record is inserted only with a non-zero score, so a row
                            ' carrying only a note or a score of 0 creates nothing.
                            If diem.Diem <> 0 Then
                                clsDiem_rl.Insert_DiemRenLuyen(diem)
                            End If
                        End If
                    End If
                End If
            Next
            ' One log entry covers every matched code. It is written even when no row matched.
            SaveLog(mdlEnumNConst.LoaiSuKien.Them, log)
            Thongbao("Đã cập nhập điểm rèn luyện ", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            ' Errors in the save loop are not shown here; they propagate to the caller of the
            ' click handler.
            Throw ex
        End Try

    End Sub
#End Region
#End Region
#Region "Clear and Check valid"
    Private Function Check_valid() As Boolean
        Dim ctrFocus As Control = Nothing
        ' The error provider is disposed before the new checks, so marks left by an earlier
        ' attempt are cleared.
        If Not ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()
        If cmbChonFile.SelectedIndex < 0 Then
            SetErrPro(cmbChonFile, ErrorProvider1, "Bạn phải chọn Sheet ", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = cmbChonFile
        End If
        If cmbCot_ma.SelectedIndex < 0 Then
            SetErrPro(cmbCot_ma, ErrorProvider1, "Bạn phải chọn cột mã", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = cmbCot_ma
        End If
        ' At least one of the score and note columns is required; the other may be left empty, and
        ' save then writes only the chosen value.
        If cmbCot_diem.SelectedIndex < 0 And cmbCot_ghichu.SelectedIndex < 0 Then
            SetErrPro(cmbCot_diem, ErrorProvider1, "Bạn phải chọn cột điểm hoặc cột ghi chú", ErrorIconAlignment.MiddleLeft)
            SetErrPro(cmbCot_ghichu, ErrorProvider1, "Bạn phải chọn cột điểm hoặc cột ghi chú", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = cmbCot_diem
        End If
        ' Compares the two picker texts, so this fires only when the same sheet column is chosen
        ' for both code and score.
        If cmbCot_ma.Text.Trim <> "" And cmbCot_ma.Text = cmbCot_diem.Text Then
            SetErrPro(cmbCot_ma, ErrorProvider1, "Cột mã và cột điểm không được trùng nhau", ErrorIconAlignment.MiddleLeft)
            SetErrPro(cmbCot_diem, ErrorProvider1, "Cột mã và cột điểm không được trùng nhau", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = cmbCot_ma
        End If
        ' ctrFocus holds the first invalid control, which receives focus after the message.
        If ctrFocus Is Nothing Then
            Return True
        End If
        Beep()
        Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        Check_valid = False
        ctrFocus.Focus()
    End Function
#End Region

End Class
