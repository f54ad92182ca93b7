' A Windows Forms screen for maintaining admission quotas, each a quota number for one training
' system, major and year. The grid is loaded for the year chosen in the search combos and filtered
' by their system and major. Selecting a row copies it into the edit fields and remembers its ID.
' Add and Edit unlock those fields and show Save and Cancel. Save validates the input, checks for
' a duplicate system/major/year, inserts or updates through ChiTieuTuyenSinh_BLL, and then reloads
' the grid.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports GarviLin.UniLibrary
Public Class frmChiTieuTuyenSinh
    Dim mdtChiTieu As New DataTable
    Dim clsChiTieu As New ChiTieuTuyenSinh_BLL
    ''' <summary>
    ''' ID of the row last copied into the edit fields by CheckSelectedGridView; Save passes it in
    ''' the entity and Delete removes the record with this ID.
    ''' </summary>
    Dim mID_chi_tieu_tuyen_sinh As Integer = 0
    ''' <summary>
    ''' Mode flags. Save branches only on mAdd, so any save while mAdd is False is treated as an
    ''' update.
    ''' </summary>
    Dim mAdd As Boolean = False
    Dim mEdit As Boolean = False
    ''' <summary>
    ''' Stays False until the form's setup finishes, so SelectedIndexChanged and SelectionChanged
    ''' events raised while combos and the grid are being filled do nothing.
    ''' </summary>
    Dim loaded As Boolean = False
    Private Sub frmChiTieuTuyenSinh_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete, Nothing)
            ' The details group stays locked until Add or Edit is clicked.
            GroupThongTin.Enabled = False
            Visible_cmd(True)
            LoadComBox()
            SetUpDataGridView(grdChiTieuTuyenSinh)
            loaded = True
            ' First grid load, run explicitly because the events raised while loading the combos
            ' were ignored while loaded was False.
            cmbNam_tuyen_sinh_tim_kiem_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' True shows the browse buttons (Add, Edit, Delete); False shows the editing buttons (Save,
    ''' Cancel).
    ''' </summary>
    Sub Visible_cmd(ByVal is_visible As Boolean)
        cmdSave.Visible = Not is_visible
        cmdAdd.Visible = is_visible
        cmdEdit.Visible = is_visible
        cmdDelete.Visible = is_visible
        cmdCancel.Visible = Not is_visible
    End Sub

    ''' <summary>
    ''' Clears only the system and major combos; the year and quota fields keep their previous
    ''' values for a new entry.
    ''' </summary>
    Sub Clear_Controls()
        cmbID_he.SelectedIndex = -1
        cmbID_nganh.SelectedIndex = -1
    End Sub
    Sub Enable_Controls(ByVal is_Enable As Boolean)
        cmbID_he.Enabled = is_Enable
        cmbID_nganh.Enabled = is_Enable
    End Sub
    Sub LoadComBox()
        Dim sql As String = ""
        Dim clsDanhMuc As New DanhMuc_BLL
        Dim dt As New DataTable
        Add_Nam(cmbNam_tuyen_sinh)
        ' Both year combos start on the current year, so the first grid load shows this year's
        ' quotas.
        cmbNam_tuyen_sinh.SelectedValue = Date.Now.Year
        Add_Nam(cmbNam_tuyen_sinh_tim_kiem)
        cmbNam_tuyen_sinh_tim_kiem.SelectedValue = Date.Now.Year
        dt = clsDanhMuc.LoadDanhMuc("Select ID_he, Ten_he from svHe")
        ' Each combo gets its own copy of the table; two controls bound to the same DataTable
        ' would share one CurrencyManager, so picking a value in one would change the other.
        FillCombo(cmbID_he, dt.Copy)
        FillCombo(cmbID_he_tim_kiem, dt.Copy)
        dt = clsDanhMuc.LoadDanhMuc("Select ID_nganh, Ten_nganh from svNganh")
        FillCombo(cmbID_nganh, dt.Copy)
        FillCombo(cmbID_nganh_tim_kiem, dt.Copy)
    End Sub
    ''' <summary>
    ''' Copies the grid's current row into the edit fields by column name and records its ID for
    ''' later Save or Delete.
    ''' </summary>
    Private Sub CheckSelectedGridView()
        Dim drv As DataGridViewRow = grdChiTieuTuyenSinh.CurrentRow
        If drv IsNot Nothing Then
            mID_chi_tieu_tuyen_sinh = CInt(drv.Cells("ID_chi_tieu_tuyen_sinh").Value)
            cmbNam_tuyen_sinh.SelectedValue = drv.Cells("Nam_tuyen_sinh").Value

            cmbID_he.SelectedValue = drv.Cells("ID_he").Value
            cmbID_nganh.SelectedValue = drv.Cells("ID_nganh").Value
            txtChi_tieu_tuyen_sinh.Text = CInt(drv.Cells("Chi_tieu_tuyen_sinh").Value)
        End If
    End Sub
    Private Sub grdChiTieuTuyenSinh_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdChiTieuTuyenSinh.SelectionChanged
        ' While adding, moving through the grid must not overwrite the new entry's fields.
        If Not loaded Or mAdd Then Exit Sub
        CheckSelectedGridView()
    End Sub
    Private Sub frmTruongTHPT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            GroupThongTin.Enabled = True
            Visible_cmd(False)
            Clear_Controls()
            Enable_Controls(True)
            mAdd = True
            mEdit = False
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' Edit needs a selected row to work on.
            If grdChiTieuTuyenSinh.CurrentRow Is Nothing Then Exit Sub
            GroupThongTin.Enabled = True
            Visible_cmd(False)
            Enable_Controls(True)
            ' Reloads the fields from the current row before editing starts.
            grdChiTieuTuyenSinh_SelectionChanged(sender, e)
            mAdd = False
            mEdit = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            Visible_cmd(True)
            Enable_Controls(False)
            mAdd = False
            mEdit = False
            ' mAdd is cleared before this call so the fields are refilled from the current row;
            ' with mAdd still True the handler would exit without changing them.
            grdChiTieuTuyenSinh_SelectionChanged(sender, e)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' CheckInputData has already confirmed the quota text is numeric, so the CInt below
            ' does not fail on empty or non-numeric text.
            If CheckInputData() Then
                Dim clsEnTity As New ChiTieuTuyenSinh
                clsEnTity.ID_chi_tieu_tuyen_sinh = mID_chi_tieu_tuyen_sinh
                clsEnTity.Nam_tuyen_sinh = cmbNam_tuyen_sinh.SelectedValue
                clsEnTity.ID_he = cmbID_he.SelectedValue
                clsEnTity.ID_nganh = cmbID_nganh.SelectedValue
                ' CInt rounds decimal input using banker's rounding, for example "12.5" becomes 12
                ' and "13.5" becomes 14.
                clsEnTity.Chi_tieu_tuyen_sinh = CInt(txtChi_tieu_tuyen_sinh.Text.Trim)
                If mAdd Then
                    ' The duplicate check on system, major and year runs when adding, and when
                    ' editing only if that combination was changed.
                    If Not clsChiTieu.CheckExits_ChiTieuTuyenSinh(clsEnTity.ID_he, clsEnTity.ID_nganh, clsEnTity.Nam_tuyen_sinh) Then
                        clsChiTieu.Insert_ChiTieuTuyenSinh(clsEnTity)
                    Else
                        Thongbao("Ngành đã tồn tại chỉ tiêu vui lòng kiểm tra lại!", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                Else
                    Dim row As DataGridViewRow = grdChiTieuTuyenSinh.CurrentRow
                    ' The grid row still holds the record's stored key, for example system 1,
                    ' major 5; changing only the quota keeps that key and skips the lookup, while
                    ' changing the major to 6 triggers it. With no current row the lookup always
                    ' runs.
                    If row Is Nothing OrElse CInt(row.Cells("ID_he").Value) <> clsEnTity.ID_he OrElse CInt(row.Cells("ID_nganh").Value) <> clsEnTity.ID_nganh OrElse CInt(row.Cells("Nam_tuyen_sinh").Value) <> clsEnTity.Nam_tuyen_sinh Then
                        If clsChiTieu.CheckExits_ChiTieuTuyenSinh(clsEnTity.ID_he, clsEnTity.ID_nganh, clsEnTity.Nam_tuyen_sinh) Then
                            Thongbao("Ngành đã tồn tại chỉ tiêu vui lòng kiểm tra lại!", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                            Exit Sub
                        End If
                    End If
                    clsChiTieu.Update_ChiTieuTuyenSinh(clsEnTity)
                End If

                ' Reloads the grid so the saved record shows up under the current search filters.
                cmbNam_tuyen_sinh_tim_kiem_SelectedIndexChanged(sender, e)
                Thongbao("Lưu thành công!", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                ' Returns to browse mode and refills the fields from the current row.
                cmdCancel_Click(sender, e)
                mAdd = False
                mEdit = False
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If grdChiTieuTuyenSinh.CurrentRow Is Nothing Then Exit Sub
            ' The ID comes from the row last copied into the fields, which follows the grid's
            ' current row through SelectionChanged.
            clsChiTieu.Delete_ChiTieuTuyenSinh(mID_chi_tieu_tuyen_sinh)
            Thongbao("Xóa thành công!", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            cmbNam_tuyen_sinh_tim_kiem_SelectedIndexChanged(sender, e)
            mAdd = False
            mEdit = False
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Runs every check instead of stopping at the first failure, so each invalid control is marked
    ''' and focus goes to the first one, in the order system, major, quota. Returns True only when
    ''' nothing failed.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim ctr2focus As Control = Nothing
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()
        If cmbID_he.SelectedValue Is Nothing Then
            SetErrPro(cmbID_he, ErrorProvider1, "Bạn hãy chọn Hệ đào tạo!", ErrorIconAlignment.MiddleLeft)
            If ctr2focus Is Nothing Then ctr2focus = cmbID_he
        End If
        If cmbID_nganh.SelectedValue Is Nothing Then
            SetErrPro(cmbID_nganh, ErrorProvider1, "Bạn hãy chọn Chuyên ngành đào tạo!", ErrorIconAlignment.MiddleLeft)
            If ctr2focus Is Nothing Then ctr2focus = cmbID_nganh
        End If
        ' The emptiness check uses the untrimmed text. A value of spaces only passes this test,
        ' but it fails the numeric test below, whose trimmed value is empty.
        If txtChi_tieu_tuyen_sinh.Text = "" Then
            SetErrPro(txtChi_tieu_tuyen_sinh, ErrorProvider1, "Bạn hãy nhập Chỉ tiêu tuyển sinh!", ErrorIconAlignment.MiddleLeft)
            If ctr2focus Is Nothing Then ctr2focus = txtChi_tieu_tuyen_sinh
        End If
        ' Skipped for empty text, so an empty field shows only the "please enter" message and not
        ' a second "must be a number" message.
        If txtChi_tieu_tuyen_sinh.Text <> "" AndAlso Not IsNumeric(txtChi_tieu_tuyen_sinh.Text.Trim()) Then
            SetErrPro(txtChi_tieu_tuyen_sinh, ErrorProvider1, "Bạn phải nhập Chỉ tiêu tuyển sinh là số!", ErrorIconAlignment.MiddleLeft)
            If ctr2focus Is Nothing Then ctr2focus = txtChi_tieu_tuyen_sinh
        End If

        If ctr2focus IsNot Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            CheckInputData = False
            ctr2focus.Focus()
            Exit Function
        Else
            CheckInputData = True
        End If
    End Function

    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' DataSource remains Nothing until the grid has been loaded at least once.
            If grdChiTieuTuyenSinh.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim objclsExportToExcel As New ExportToExcel
            objclsExportToExcel.ExportFromDataGridViewToExcel(grdChiTieuTuyenSinh, Nothing, 1, 1, "Times New Roman", 12, "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Handles all three search combos. It fetches the rows for the selected year from the BLL,
    ''' then narrows them with a RowFilter on the DataView, so changing system or major also queries
    ''' again.
    ''' </summary>
    Private Sub cmbNam_tuyen_sinh_tim_kiem_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_nganh_tim_kiem.SelectedIndexChanged, cmbNam_tuyen_sinh_tim_kiem.SelectedIndexChanged, cmbID_he_tim_kiem.SelectedIndexChanged
        Try
            If Not loaded Then Exit Sub
            Dim mDt As DataTable = clsChiTieu.Load_ChiTieuTuyenSinh_Load_List(cmbNam_tuyen_sinh_tim_kiem.SelectedValue)
            grdChiTieuTuyenSinh.DataSource = mDt.DefaultView
            ' Gets back the DataView just assigned so its RowFilter can be set.
            Dim drv As DataView = DirectCast(grdChiTieuTuyenSinh.DataSource, DataView)
            If drv Is Nothing Then Exit Sub
            Dim filterStr As String
            ' A condition that is always true, so each optional clause can simply be added with "
            ' And ". For example, system 2 with no major selected gives "1 = 1 And ID_he = 2".
            filterStr = "1 = 1"
            ' A SelectedValue of 0 or less means no filter on that column.
            If cmbID_he_tim_kiem.SelectedValue > 0 Then
                filterStr = filterStr & " And ID_he = " & cmbID_he_tim_kiem.SelectedValue.ToString
            End If
            If cmbID_nganh_tim_kiem.SelectedValue > 0 Then
                filterStr = filterStr & " And ID_nganh = " & cmbID_nganh_tim_kiem.SelectedValue.ToString
            End If
            drv.RowFilter = filterStr
            grdChiTieuTuyenSinh.DataSource = drv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
