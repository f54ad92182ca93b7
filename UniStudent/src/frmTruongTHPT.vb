' Shows TruongTHPT records in a grid, with an edit panel for adding, editing and deleting one
' record, and search combos plus a text box that filter the grid's DataView. At load, LoadComBox
' fills the Tinh, Huyen and Khu_vuc combos from svTruongTHPT and svKhuVuc, and the grid is bound
' to a DataView of Load_TruongTHPT_List. The loaded flag blocks the selection and filter handlers
' until that binding is done. mID_truong_THPT carries the current record's ID from grid selection
' or cmdAdd (reset to 0) into cmdSave, where 0 means insert and any other value means update.
' Saving or deleting rebinds the grid to a fresh list whose view has no RowFilter, so any search
' filter is dropped.
Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary
Imports GarviLin.Entity.Entity
Imports GarviLin.UniLibrary.mdlCommon
Imports GarviLin.UniLibrary.mdlMsg

Public Class frmTruongTHPT
    ''' <summary>
    ''' Stays False until form load has bound the grid. While it is False, the selection, cmbTinh
    ''' and search handlers exit at once, so events raised by FillCombo and data binding during load
    ''' do nothing.
    ''' </summary>
    Dim loaded As Boolean = False
    Dim clsTruongTHPT As New TruongTHPT_BLL
    Dim mdtTinh As DataTable
    ''' <summary>
    ''' Holds every Huyen row with its Ma_tinh_THPT. The handlers filter a fresh copy of it, so this
    ''' cached table's own view never carries a filter.
    ''' </summary>
    Dim mdtHuyen As DataTable
    ''' <summary>
    ''' The last search Tinh value for which cmbHuyen_timkiem was refilled; "" means none. It lets
    ''' the search Tinh handler skip rebuilding the Huyen list when the same value is raised again.
    ''' </summary>
    Dim mMa_tinh_tim_kiem As String = ""
    ''' <summary>
    ''' 0 marks a new record: cmdAdd sets it, and cmdSave inserts rather than updates.
    ''' </summary>
    Dim mID_truong_THPT As Integer = 0

    Private Sub frmTruongTHPT_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete, Nothing)
            ' The panel starts disabled and the buttons start in browse mode; only cmdAdd and
            ' cmdEdit enable the group.
            GroupThongTin.Enabled = False
            Visible_cmd(True)

            LoadComBox()
            SetUpDataGridView(grdDanhSachTruongTHPT)

            'Load_truongTHPT
            Dim dt As DataTable
            dt = clsTruongTHPT.Load_TruongTHPT_List()
            grdDanhSachTruongTHPT.DataSource = dt.DefaultView
            ' Set after the grid is bound, so the binding's own SelectionChanged does not run
            ' CheckSelectedGridView early; it then runs once for the current row.
            loaded = True
            CheckSelectedGridView()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' True gives browse mode (Add, Edit and Delete shown); False gives edit mode (Save and Cancel
    ''' shown). The two sets are never visible together.
    ''' </summary>
    Sub Visible_cmd(ByVal is_visible As Boolean)
        cmdSave.Visible = Not is_visible
        cmdAdd.Visible = is_visible
        cmdEdit.Visible = is_visible
        cmdDelete.Visible = is_visible
        cmdCancel.Visible = Not is_visible
    End Sub
    Sub Clear_Controls()
        cmbTinh.SelectedIndex = -1
        cmbHuyen.SelectedIndex = -1
        cmbKhu_vuc.SelectedIndex = -1
        txtMa_truong_THPT.Text = ""
        txtTen_truong_THPT.Text = ""
        txtDia_chi_truong_THPT.Text = ""
        chkTruong_DTNT.Checked = False
    End Sub
    ''' <summary>
    ''' cmdSave and cmdCancel call this with False but leave GroupThongTin enabled, so only these
    ''' inner controls are locked again.
    ''' </summary>
    Sub Enable_Controls(ByVal is_Enable As Boolean)
        cmbTinh.Enabled = is_Enable
        cmbHuyen.Enabled = is_Enable
        cmbKhu_vuc.Enabled = is_Enable
        txtMa_truong_THPT.Enabled = is_Enable
        txtTen_truong_THPT.Enabled = is_Enable
        txtDia_chi_truong_THPT.Enabled = is_Enable
        chkTruong_DTNT.Enabled = is_Enable
    End Sub
    ''' <summary>
    ''' Each query result is copied before it is bound, so no two combos share one table or view.
    ''' </summary>
    Sub LoadComBox()
        Dim str_Cmd As String = ""
        Dim clsDanhMuc As New DanhMuc_BLL
        Dim dt As New DataTable

        dt = clsDanhMuc.LoadDanhMuc("Select Distinct Ma_tinh_THPT, Ten_tinh_THPT from svTruongTHPT order by Ma_tinh_THPT")
        mdtTinh = dt.Copy
        FillCombo(cmbTinh, dt.Copy.DefaultView)
        FillCombo(cmbTinh_timkiem, dt.Copy.DefaultView)

        ' Ma_tinh_THPT is included so the Huyen list can later be filtered to one Tinh; ordering
        ' by Tinh then Huyen keeps each Tinh's rows together.
        dt = clsDanhMuc.LoadDanhMuc("Select Distinct Ma_huyen_THPT, Ten_huyen_THPT,Ma_tinh_THPT from svTruongTHPT order by Ma_tinh_THPT, Ma_huyen_THPT")
        mdtHuyen = dt.Copy
        FillCombo(cmbHuyen, dt.Copy.DefaultView)
        FillCombo(cmbHuyen_timkiem, dt.Copy.DefaultView)

        dt = clsDanhMuc.LoadDanhMuc("Select ID_kv, Ten_kv from svKhuVuc")
        FillCombo(cmbKhu_vuc, dt.Copy.DefaultView)

    End Sub

    ''' <summary>
    ''' Copies the grid's current row into the edit panel and records its ID. When there is no
    ''' current row, as with an empty grid, the panel and mID_truong_THPT keep their old values.
    ''' </summary>
    Private Sub CheckSelectedGridView()
        Dim row As DataGridViewRow = grdDanhSachTruongTHPT.CurrentRow

        If row IsNot Nothing Then
            mID_truong_THPT = row.Cells("ID_truong_THPT").Value
            ' Order matters: setting the Tinh value raises cmbTinh_SelectedIndexChanged, which
            ' refills cmbHuyen with that Tinh's rows once loaded is True, so the Huyen value is
            ' set only afterwards.
            cmbTinh.SelectedValue = row.Cells("Ma_tinh_THPT").Value
            cmbHuyen.SelectedValue = row.Cells("Ma_huyen_THPT").Value
            cmbKhu_vuc.SelectedValue = row.Cells("ID_kv_THPT").Value
            txtMa_truong_THPT.Text = row.Cells("Ma_truong_THPT").Value
            txtTen_truong_THPT.Text = row.Cells("Ten_truong_THPT").Value
            txtDia_chi_truong_THPT.Text = row.Cells("Dia_chi_truong_THPT").Value
            cmbKhu_vuc.SelectedValue = row.Cells("ID_kv_THPT").Value

        End If

    End Sub

    Private Sub grdDanhSachTruongTHPT_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles grdDanhSachTruongTHPT.SelectionChanged
        If Not loaded Then Exit Sub
        CheckSelectedGridView()
    End Sub

    ''' <summary>
    ''' Rebuilds cmbHuyen from a copy of mdtHuyen. For example, a selected value of 12 gives
    ''' RowFilter "Ma_tinh_THPT = 12"; with no selection (index -1, as after Clear_Controls) the
    ''' full list is restored.
    ''' </summary>
    Private Sub cmbTinh_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbTinh.SelectedIndexChanged
        Try
            If Not loaded Then Exit Sub
            Dim dv As DataView = mdtHuyen.Copy.DefaultView
            If cmbTinh.SelectedIndex >= 0 Then
                dv.RowFilter = "Ma_tinh_THPT = " & cmbTinh.SelectedValue.ToString
                FillCombo(cmbHuyen, dv)
            Else
                FillCombo(cmbHuyen, dv)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Refills the search Huyen list only when the Tinh value has changed, then builds the grid
    ''' filter from all three search inputs. Starting from "1 = 1" lets each condition be appended
    ''' as " And ..." without checking whether it comes first. Tinh 01 with Huyen 05 gives "1 = 1
    ''' And Ma_tinh_THPT = 01 And Ma_huyen_THPT = 05".
    ''' </summary>
    Private Sub cmbTinh_timkiem_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbTinh_timkiem.SelectedIndexChanged
        Try
            If Not loaded Then Exit Sub
            ' The filter is set on the view the grid already shows, so each new RowFilter replaces
            ' the last one instead of adding to it.
            Dim dv As DataView = CType(grdDanhSachTruongTHPT.DataSource, DataView)
            Dim strFilter As String = "1 = 1"
            Dim dv_huyen As DataView = mdtHuyen.Copy.DefaultView
            If cmbTinh_timkiem.SelectedIndex >= 0 Then
                ' SelectedValue is compared as text with the stored value; an equal value leaves
                ' the current Huyen search list and its selection as they are.
                If cmbTinh_timkiem.SelectedValue <> mMa_tinh_tim_kiem Then
                    dv_huyen.RowFilter = "Ma_tinh_THPT = " & cmbTinh_timkiem.SelectedValue.ToString
                    FillCombo(cmbHuyen_timkiem, dv_huyen)
                    mMa_tinh_tim_kiem = cmbTinh_timkiem.SelectedValue
                End If
            Else
                mMa_tinh_tim_kiem = ""
                FillCombo(cmbHuyen_timkiem, dv_huyen)
            End If

            If cmbTinh_timkiem.SelectedIndex >= 0 Then
                ' Tinh and Huyen values are placed in the expression without quotes, while the
                ' text search is quoted and passed through EscapeLikeValue.
                strFilter += " And Ma_tinh_THPT = " & cmbTinh_timkiem.SelectedValue.ToString
            End If
            If cmbHuyen_timkiem.SelectedIndex >= 0 Then
                strFilter += " And Ma_huyen_THPT = " & cmbHuyen_timkiem.SelectedValue.ToString
            End If

            If txtTen_truong_tim_kiem.Text.Trim <> "" Then
                strFilter += " And (Ma_truong_THPT Like '" & EscapeLikeValue(txtTen_truong_tim_kiem.Text.Trim, True) & "' OR  Ten_truong_THPT Like '" & EscapeLikeValue(txtTen_truong_tim_kiem.Text.Trim, True) & "')"
            End If

            ' When no condition is set, the view's RowFilter is cleared.
            If strFilter <> "1 = 1" Then
                dv.RowFilter = strFilter
                grdDanhSachTruongTHPT.DataSource = dv
            Else
                dv.RowFilter = ""
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmTruongTHPT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Filters only while a search Tinh is selected; with none selected, the grid keeps whatever
    ''' filter it has. Since the Tinh condition is then always present, the built filter is never
    ''' just "1 = 1" here.
    ''' </summary>
    Private Sub cmbHuyen_timkiem_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbHuyen_timkiem.SelectedIndexChanged
        Try
            If Not loaded Then Exit Sub
            If cmbTinh_timkiem.SelectedIndex >= 0 Then

                Dim dv As DataView = CType(grdDanhSachTruongTHPT.DataSource, DataView)
                Dim strFilter As String = "1 = 1"
                If cmbTinh_timkiem.SelectedIndex >= 0 Then
                    strFilter += " And Ma_tinh_THPT = " & cmbTinh_timkiem.SelectedValue.ToString
                End If
                If cmbHuyen_timkiem.SelectedIndex >= 0 Then
                    strFilter += " And Ma_huyen_THPT = " & cmbHuyen_timkiem.SelectedValue.ToString
                End If

                If txtTen_truong_tim_kiem.Text.Trim <> "" Then
                    strFilter += " And (Ma_truong_THPT Like '" & EscapeLikeValue(txtTen_truong_tim_kiem.Text.Trim, True) & "' OR Ten_truong_THPT Like '" & EscapeLikeValue(txtTen_truong_tim_kiem.Text.Trim, True) & "')"
                End If

                If strFilter <> "1 = 1" Then
                    dv.RowFilter = strFilter
                    grdDanhSachTruongTHPT.DataSource = dv
                End If

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub txtTen_truong_tim_kiem_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtTen_truong_tim_kiem.TextChanged
        Try
            If Not loaded Then Exit Sub
            ' Every text change refilters the grid.

            Dim dv As DataView = CType(grdDanhSachTruongTHPT.DataSource, DataView)
            ' Builds the same three-part filter as the search Tinh handler, but without touching
            ' the Huyen search list.
            Dim strFilter As String = "1 = 1"
            If cmbTinh_timkiem.SelectedIndex >= 0 Then
                strFilter += " And Ma_tinh_THPT = " & cmbTinh_timkiem.SelectedValue.ToString
            End If
            If cmbHuyen_timkiem.SelectedIndex >= 0 Then
                strFilter += " And Ma_huyen_THPT = " & cmbHuyen_timkiem.SelectedValue.ToString
            End If

            If txtTen_truong_tim_kiem.Text.Trim <> "" Then
                strFilter += " And (Ma_truong_THPT Like '" & EscapeLikeValue(txtTen_truong_tim_kiem.Text.Trim, True) & "' OR Ten_truong_THPT Like '" & EscapeLikeValue(txtTen_truong_tim_kiem.Text.Trim, True) & "')"
            End If

            If strFilter <> "1 = 1" Then
                dv.RowFilter = strFilter
                grdDanhSachTruongTHPT.DataSource = dv
            Else
                dv.RowFilter = ""
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Clearing the panel and setting the ID to 0 makes the next Save insert. Setting cmbTinh's
    ''' index to -1 also restores the full Huyen list through cmbTinh_SelectedIndexChanged.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            GroupThongTin.Enabled = True
            Visible_cmd(False)
            Clear_Controls()
            Enable_Controls(True)

            mID_truong_THPT = 0
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the values and mID_truong_THPT loaded from the current grid row, so the next Save
    ''' updates that record.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            GroupThongTin.Enabled = True
            Visible_cmd(False)
            Enable_Controls(True)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            Visible_cmd(True)
            Enable_Controls(False)
            ' Calling the selection handler directly reloads the panel from the current grid row,
            ' which discards any unsaved edits.
            grdDanhSachTruongTHPT_SelectionChanged(sender, e)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the panel, builds a TruongTHPT from it and either inserts or updates. It returns
    ''' to browse mode and reloads the grid only on success. A duplicate code or a failed check
    ''' leaves edit mode open so the user can correct the input.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If Not CheckInputData() Then
                Exit Sub
            End If

            Dim obj As New TruongTHPT
            Dim clsTruong As New TruongTHPT_BLL

            obj.ID_truong_THPT = mID_truong_THPT
            obj.Ma_tinh_THPT = cmbTinh.SelectedValue
            ' Both the code (SelectedValue) and the shown name (Text) of Tinh and Huyen are stored
            ' on the record.
            obj.Ten_tinh_THPT = cmbTinh.Text
            obj.Ma_huyen_THPT = cmbHuyen.SelectedValue
            obj.Ten_huyen_THPT = cmbHuyen.Text
            obj.ID_kv_THPT = cmbKhu_vuc.SelectedValue
            obj.Ma_truong_THPT = txtMa_truong_THPT.Text.Trim
            obj.Ten_truong_THPT = txtTen_truong_THPT.Text.Trim
            obj.Dia_chi_truong_THPT = txtDia_chi_truong_THPT.Text.Trim
            obj.Truong_DTNT = chkTruong_DTNT.Checked

            If mID_truong_THPT = 0 Then
                ' An insert is refused when the same Ma_truong_THPT already exists under the same
                ' Tinh and Huyen.
                If Not clsTruong.CheckExist_svTruongTHPT(obj.Ma_truong_THPT, obj.Ma_tinh_THPT, obj.Ma_huyen_THPT) Then
                    clsTruong.Insert_TruongTHPT(obj)
                    Thongbao("Thêm mới thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Mã trường đã tồn tại, vui lòng kiểm tra lại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If

            Else
                clsTruong.Update_TruongTHPT(obj, mID_truong_THPT)
                Thongbao("Cập nhật thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

            Visible_cmd(True)
            Enable_Controls(False)

            ' The reload goes through the form-level clsTruongTHPT, not the local clsTruong used
            ' for the write.
            Dim dt As DataTable = clsTruongTHPT.Load_TruongTHPT_List()
            grdDanhSachTruongTHPT.DataSource = dt.DefaultView


        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the record in mID_truong_THPT after a Yes/No confirmation. The delete is refused
    ''' while CheckExist_TruongTHPT_TuyenSinh reports the ID as in use; the grid is rebound only
    ''' after a successful delete.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If Thongbao("Bạn có muốn xóa trường THPT không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then
                Exit Sub
            End If

            ' This local instance shadows the form-level field of the same name for the rest of
            ' the method.
            Dim clsTruongTHPT As New TruongTHPT_BLL
            If Not clsTruongTHPT.CheckExist_TruongTHPT_TuyenSinh(CStr(mID_truong_THPT)) Then
                clsTruongTHPT.Delete_TruongTHPT(mID_truong_THPT)
                Thongbao("Xóa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Dim dt As DataTable = clsTruongTHPT.Load_TruongTHPT_List()
                grdDanhSachTruongTHPT.DataSource = dt.DefaultView
            Else
                Thongbao("Trường THPT đã tồn tại trong hồ sơ tuyển sinh, bạn không thể xóa!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the five required inputs in panel order and marks each empty one with SetErrPro. Only
    ''' the first failing control gets focus. Returns True only when none failed. CStr of an
    ''' unselected combo's Nothing value is "", so such a combo counts as empty.
    ''' </summary>
    Private Function CheckInputData() As Boolean

        Dim FocusedControl As Control = Nothing

        If ErrorProvider1 IsNot Nothing Then
            ' Disposing the provider drops the marks left by a previous check before the inputs
            ' are checked again.
            ErrorProvider1.Dispose()
        End If

        If CStr(cmbTinh.SelectedValue) = "" Then
            SetErrPro(cmbTinh, ErrorProvider1, "Bạn hãy chọn Tỉnh!", ErrorIconAlignment.MiddleLeft)
            If FocusedControl Is Nothing Then FocusedControl = cmbTinh
        End If
        If CStr(cmbHuyen.SelectedValue) = "" Then
            SetErrPro(cmbHuyen, ErrorProvider1, "Bạn hãy chọn Huyện!", ErrorIconAlignment.MiddleLeft)
            If FocusedControl Is Nothing Then FocusedControl = cmbHuyen
        End If
        If CStr(cmbKhu_vuc.SelectedValue) = "" Then
            SetErrPro(cmbKhu_vuc, ErrorProvider1, "Bạn hãy chọn Khu vực!", ErrorIconAlignment.MiddleLeft)
            If FocusedControl Is Nothing Then FocusedControl = cmbKhu_vuc
        End If
        If txtMa_truong_THPT.Text.Trim = "" Then
            SetErrPro(txtMa_truong_THPT, ErrorProvider1, "Bạn hãy nhập Mã trường THPT!", ErrorIconAlignment.MiddleLeft)
            If FocusedControl Is Nothing Then FocusedControl = txtMa_truong_THPT
        End If
        If txtTen_truong_THPT.Text.Trim = "" Then
            SetErrPro(txtTen_truong_THPT, ErrorProvider1, "Bạn hãy nhập Tên trường THPT!", ErrorIconAlignment.MiddleLeft)
            If FocusedControl Is Nothing Then FocusedControl = txtTen_truong_THPT
        End If

        If FocusedControl Is Nothing Then
            Return True
        Else
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ' Assigning to the function name sets its return value to False; focus then moves to
            ' the first failing control.
            CheckInputData = False
            FocusedControl.Focus()
        End If
    End Function

    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' Only checks that a source is bound; a bound but empty list still goes to the
            ' exporter.
            If grdDanhSachTruongTHPT.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim exp As New ExportToExcel
            exp.ExportFromDataGridViewToExcel(grdDanhSachTruongTHPT, Nothing, 1, 1, "Times New Roman", 12, "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbTinh_timkiem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbTinh_timkiem.KeyDown
        ' The Delete key on this search combo is handled the same way as the form-level Delete
        ' key, by passing the whole form to HandleCombo_Delkey.
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub cmbHuyen_timkiem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbHuyen_timkiem.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

End Class
