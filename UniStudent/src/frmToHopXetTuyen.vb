' Maintains the admission subject combinations for one intake year: each has a major, a code, a
' name, three subjects with coefficients and optional threshold scores. The list for the chosen
' year is loaded into a table whose DefaultView feeds the grid. Selecting a row copies it into the
' edit fields and remembers its ID, and Add, Edit, Save and Cancel switch the form between
' browsing and editing. The year combo, the major search combo and the search text all rebuild one
' RowFilter on the table's view. The grid's score columns can be saved in bulk, and a whole year
' can be copied to the next year.
Imports GarviLin.Entity
Imports GarviLin.MarkCore

Public Class frmToHopXetTuyen
    ''' <summary>
    ''' Shared business object used for loading, deleting, bulk score updates, copying and year
    ''' changes; cmdSave_Click creates its own local instance instead.
    ''' </summary>
    Dim clsToHopXetTuyen As New GarviLin.BLL.Business.TuyenSinhToHopXetTuyen_BLL
    ''' <summary>
    ''' Stays False until Load has filled the combos and the grid, so the selection and filter
    ''' handlers do nothing while setup events fire.
    ''' </summary>
    Private loaded As Boolean = False
    Private mdtNganh As DataTable
    ''' <summary>
    ''' ID of the combination being edited. Zero means cmdSave_Click inserts a new row; any other
    ''' value means it updates that row.
    ''' </summary>
    Private mID_to_hop_xet_tuyen As Integer = 0
    ''' <summary>
    ''' Backing table for the grid. The filter handlers set RowFilter on its DefaultView, and every
    ''' reload replaces it with a new table whose view has no filter yet.
    ''' </summary>
    Private mdtToHopXetTuyen As DataTable

    Private Sub frmToHopXetTuyen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete, Nothing)
        SetQuyenTruyCap(cmdCopy, cmdUpdate, Nothing, Nothing, Nothing)
        GroupThongTin.Enabled = False
        Visible_cmd(True)
        LoadComBox()
        SetUpDataGridView(grdDanhSachToHopXetTuyen)
        ' Loads the current calendar year, which matches the year LoadComBox preselects in
        ' cmbNam_tuyen_sinh, so the grid and the year combo agree on first show.
        mdtToHopXetTuyen = clsToHopXetTuyen.Load_TuyenSinhToHopXetTuyen_List(Date.Now.Year)
        grdDanhSachToHopXetTuyen.DataSource = mdtToHopXetTuyen.DefaultView
        ' Set after the combos and grid are filled, so the selection and filter handlers ignore the
        ' events raised meanwhile; the fields are then loaded from the current row.
        loaded = True
        grdDanhSachToHopXetTuyen_SelectionChanged(sender, e)
    End Sub
    Public Sub LoadComBox()
        ' The year combo is filled and set to this year before the grid exists, while loaded is
        ' still False, so its change handler does not reload anything yet.
        Add_Nam(cmbNam_tuyen_sinh)
        cmbNam_tuyen_sinh.SelectedValue = Date.Now.Year
        Dim stTree As String = ""
        Dim clsDanhMuc As New GarviLin.BLL.Business.DanhMuc_BLL
        Dim dt As New DataTable
        ' The query returns three columns in this order: major ID, a display text "name (code)"
        ' and the major code. Rows are sorted by code.
        dt = clsDanhMuc.LoadDanhMuc("Select Distinct ID_nganh, Ten_nganh + ' (' + Ma_nganh + ')' , Ma_nganh from svNganh order by Ma_nganh")
        mdtNganh = dt.Copy
        ' Each combo gets its own copy and view, so the two major combos keep separate current
        ' positions instead of sharing one binding.
        FillCombo(cmbID_nganh, dt.Copy.DefaultView)
        FillCombo(cmbID_nganh_timkiem, dt.Copy.DefaultView)
    End Sub
    Public Sub Visible_cmd(ByVal is_visible As Boolean)
        ' True is browse mode, showing Add, Edit and Delete. False is edit mode, showing only Save
        ' and Cancel so the user must finish or drop the edit.
        cmdSave.Visible = Not is_visible
        cmdAdd.Visible = is_visible
        cmdEdit.Visible = is_visible
        cmdDelete.Visible = is_visible
        cmdCancel.Visible = Not is_visible

    End Sub
    Public Sub Clear_Controls()
        ' An index of -1 leaves no major selected, so CheckInputData flags the major if the user
        ' saves without choosing one.
        cmbID_nganh.SelectedIndex = -1
        txtMa_to_hop.Text = ""
        txtTen_to_hop_xet_tuyen.Text = ""
        txtM1.Text = ""
        txtM2.Text = ""
        txtM3.Text = ""
        txtHS1.Text = ""
        txtHS2.Text = ""
        txtHS3.Text = ""
        txtDiem_xet_tuyen_HB.Text = ""
        txtDiem_xet_tuyen_THPT.Text = ""
    End Sub
    Public Sub Enable_Controls(ByVal is_Enable As Boolean)
        cmbID_nganh.Enabled = is_Enable
        txtMa_to_hop.Enabled = is_Enable
        txtTen_to_hop_xet_tuyen.Enabled = is_Enable
        txtM1.Enabled = is_Enable
        txtM2.Enabled = is_Enable
        txtM3.Enabled = is_Enable
        txtHS1.Enabled = is_Enable
        txtHS2.Enabled = is_Enable
        txtHS3.Enabled = is_Enable
        txtDiem_xet_tuyen_HB.Enabled = is_Enable
        txtDiem_xet_tuyen_THPT.Enabled = is_Enable
    End Sub
    Private Sub CheckSelectedGridView()
        ' Copies the grid's current row into the edit fields and keeps its ID, so a later Edit and
        ' Save updates this row and Delete targets it.
        Dim dr As DataGridViewRow = grdDanhSachToHopXetTuyen.CurrentRow
        If dr Is Nothing Then Exit Sub
        mID_to_hop_xet_tuyen = dr.Cells("ID_to_hop_xet_tuyen").Value
        cmbID_nganh.SelectedValue = dr.Cells("ID_nganh_tuyen_sinh").Value
        ' These columns are assigned straight to Text. A DBNull here throws, and the exception is
        ' then swallowed by the SelectionChanged handler.
        txtMa_to_hop.Text = dr.Cells("Ma_to_hop").Value
        txtTen_to_hop_xet_tuyen.Text = dr.Cells("Ten_to_hop_xet_tuyen").Value
        txtM1.Text = dr.Cells("M1").Value
        txtHS1.Text = dr.Cells("HS1").Value
        txtM2.Text = dr.Cells("M2").Value
        txtHS2.Text = dr.Cells("HS2").Value
        txtM3.Text = dr.Cells("M3").Value
        txtHS3.Text = dr.Cells("HS3").Value
        ' The two score columns go through ToString, so a row with no score shows an empty box
        ' instead of throwing.
        txtDiem_xet_tuyen_THPT.Text = dr.Cells("Diem_xet_tuyen_THPT").Value.ToString
        txtDiem_xet_tuyen_HB.Text = dr.Cells("Diem_xet_tuyen_HB").Value.ToString
    End Sub
    Private Function CheckInputData() As Boolean
        ' Every check still runs after a failure, so all bad fields get an error mark. ctrFocus
        ' keeps only the first one, in field order: major, code, name, subject 1 and coefficient
        ' 1, subject 2 and coefficient 2, subject 3 and coefficient 3, THPT score, school-record
        ' score. For example, a blank code plus "abc" in HS2 marks both fields and focuses the
        ' code.
        Dim ctrFocus As Control = Nothing
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()
        If cmbID_nganh.SelectedValue Is Nothing OrElse cmbID_nganh.SelectedValue.ToString = "" Then
            SetErrPro(cmbID_nganh, ErrorProvider1, "Bạn hãy chọn Ngành!", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = cmbID_nganh
        End If
        If txtMa_to_hop.Text.Trim = "" Then
            SetErrPro(txtMa_to_hop, ErrorProvider1, "Bạn hãy nhập Mã tổ hợp!", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = txtMa_to_hop
        End If
        If txtTen_to_hop_xet_tuyen.Text.Trim = "" Then
            SetErrPro(txtTen_to_hop_xet_tuyen, ErrorProvider1, "Bạn hãy nhập Tên tổ hợp!", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = txtTen_to_hop_xet_tuyen
        End If
        If txtM1.Text.Trim = "" Then
            SetErrPro(txtM1, ErrorProvider1, "Bạn hãy nhập Môn 1!", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = txtM1
        End If
        ' Coefficients must be filled in and numeric, because cmdSave_Click converts them with
        ' CDbl without checking again.
        If txtHS1.Text.Trim = "" Then
            SetErrPro(txtHS1, ErrorProvider1, "Bạn hãy nhập Hệ số môn 1!", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = txtHS1
        ElseIf txtHS1.Text.Trim <> "" AndAlso Not IsNumeric(txtHS1.Text.Trim) Then
            SetErrPro(txtHS1, ErrorProvider1, "Bạn hãy nhập Hệ số môn 1 là số!", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = txtHS1
        End If
        If txtM2.Text.Trim = "" Then
            SetErrPro(txtM2, ErrorProvider1, "Bạn hãy nhập Môn 2!", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = txtM2
        End If
        If txtHS2.Text.Trim = "" Then
            SetErrPro(txtHS2, ErrorProvider1, "Bạn hãy nhập Hệ số môn 2!", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = txtHS2
        ElseIf txtHS2.Text.Trim <> "" AndAlso Not IsNumeric(txtHS2.Text.Trim) Then
            SetErrPro(txtHS2, ErrorProvider1, "Bạn hãy nhập Hệ số môn 2 là số!", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = txtHS2
        End If
        If txtM3.Text.Trim = "" Then
            SetErrPro(txtM3, ErrorProvider1, "Bạn hãy nhập Môn 3!", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = txtM3
        End If
        If txtHS3.Text.Trim = "" Then
            SetErrPro(txtHS3, ErrorProvider1, "Bạn hãy nhập Hệ số môn 3!", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = txtHS3
        ElseIf txtHS3.Text.Trim <> "" AndAlso Not IsNumeric(txtHS3.Text.Trim) Then
            SetErrPro(txtHS3, ErrorProvider1, "Bạn hãy nhập Hệ số môn 3 là số!", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = txtHS3
        End If
        ' The two threshold scores are optional: blank passes, but text that is not numeric fails.
        If txtDiem_xet_tuyen_THPT.Text.Trim <> "" AndAlso Not IsNumeric(txtDiem_xet_tuyen_THPT.Text.Trim) Then
            SetErrPro(txtDiem_xet_tuyen_THPT, ErrorProvider1, "Điểm xét tuyển điểm thi phổ thông phải là số!", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = txtDiem_xet_tuyen_THPT
        End If
        If txtDiem_xet_tuyen_HB.Text.Trim <> "" AndAlso Not IsNumeric(txtDiem_xet_tuyen_HB.Text.Trim) Then
            SetErrPro(txtDiem_xet_tuyen_HB, ErrorProvider1, "Điểm xét tuyển học bạ phải là số!", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = txtDiem_xet_tuyen_HB
        End If

        ' Returns False after the message, leaving the form in edit mode with the first bad field
        ' focused.
        If ctrFocus IsNot Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckInputData = False
            ctrFocus.Focus()
            Exit Function
        End If
        CheckInputData = True
    End Function

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            GroupThongTin.Enabled = True
            Visible_cmd(False)
            Clear_Controls()
            Enable_Controls(True)
            ' Resetting the ID to zero makes the next Save insert a new row instead of overwriting
            ' the row last selected.
            mID_to_hop_xet_tuyen = 0
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' The ID and field values from the selected row are kept, so Save takes the update
            ' path.
            GroupThongTin.Enabled = True
            Visible_cmd(False)
            Enable_Controls(True)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            Visible_cmd(True)
            Enable_Controls(False)
            ' Reloads the fields from the current grid row, which throws away whatever was typed
            ' during Add or Edit.
            grdDanhSachToHopXetTuyen_SelectionChanged(sender, e)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub grdDanhSachToHopXetTuyen_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdDanhSachToHopXetTuyen.SelectionChanged
        Try
            ' Errors while filling the fields are ignored, so a row that cannot be shown may leave
            ' earlier fields updated and later ones unchanged.
            If Not loaded Then Exit Sub
            CheckSelectedGridView()
        Catch ex As Exception
        End Try

    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Validation runs before any conversion, so the CDbl calls below only see coefficients
            ' that passed IsNumeric.
            If Not CheckInputData() Then Exit Sub
            Dim objToHopXetTuyen As New GarviLin.Entity.Entity.TuyenSinhToHopXetTuyen
            Dim clsToHopXetTuyen As New GarviLin.BLL.Business.TuyenSinhToHopXetTuyen_BLL
            objToHopXetTuyen.ID_nganh_tuyen_sinh = CInt(cmbID_nganh.SelectedValue)
            objToHopXetTuyen.Ma_to_hop = txtMa_to_hop.Text.Trim
            objToHopXetTuyen.Ten_to_hop_xet_tuyen = txtTen_to_hop_xet_tuyen.Text.Trim
            objToHopXetTuyen.M1 = txtM1.Text.Trim
            objToHopXetTuyen.HS1 = CDbl(txtHS1.Text.Trim)
            objToHopXetTuyen.M2 = txtM2.Text.Trim
            objToHopXetTuyen.HS2 = CDbl(txtHS2.Text.Trim)
            objToHopXetTuyen.M3 = txtM3.Text.Trim
            objToHopXetTuyen.HS3 = CDbl(txtHS3.Text.Trim)
            ' A blank score box leaves the property unassigned instead of converting an empty
            ' string.
            If txtDiem_xet_tuyen_HB.Text.Trim <> "" Then objToHopXetTuyen.Diem_xet_tuyen_HB = CDbl(txtDiem_xet_tuyen_HB.Text.Trim)
            If txtDiem_xet_tuyen_THPT.Text.Trim <> "" Then objToHopXetTuyen.Diem_xet_tuyen_THPT = CDbl(txtDiem_xet_tuyen_THPT.Text.Trim)
            ' The record takes the year from the year combo's text, so it is saved under the year
            ' being viewed.
            objToHopXetTuyen.Nam_tuyen_sinh = CInt(cmbNam_tuyen_sinh.Text)

            If mID_to_hop_xet_tuyen = 0 Then
                ' The duplicate check covers major, year and code together, and only for inserts.
                ' When it finds a match, the sub exits and the form stays in edit mode so the user
                ' can change the code.
                If Not clsToHopXetTuyen.CheckExist_TuyenSinhToHopXetTuyen(objToHopXetTuyen.ID_nganh_tuyen_sinh, objToHopXetTuyen.Nam_tuyen_sinh, objToHopXetTuyen.Ma_to_hop) Then
                    clsToHopXetTuyen.Insert_TuyenSinhToHopXetTuyen(objToHopXetTuyen)
                    Thongbao("Thêm mới thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Mã tổ hợp đã tồn tại, vui lòng kiểm tra lại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
            Else
                ' Updates do not check for duplicates. The row is found by the stored ID.
                clsToHopXetTuyen.Update_TuyenSinhToHopXetTuyen(objToHopXetTuyen, mID_to_hop_xet_tuyen)
                Thongbao("Cập nhật thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            Visible_cmd(True)
            Enable_Controls(False)
            ' The list is reloaded for the selected year. The new table's view has no RowFilter,
            ' so any search filter is dropped until a filter control changes.
            mdtToHopXetTuyen = clsToHopXetTuyen.Load_TuyenSinhToHopXetTuyen_List(CInt(cmbNam_tuyen_sinh.Text))
            grdDanhSachToHopXetTuyen.DataSource = mdtToHopXetTuyen.DefaultView
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If Thongbao("Bạn có muốn xóa Tổ hợp xét tuyển không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Exit Sub
            ' Deletion is refused when the check reports that the combination is already used. The
            ' ID deleted is the one from the last row shown in the fields.
            If Not clsToHopXetTuyen.CheckExist_ToHopXetTuyen_TuyenSinh(mID_to_hop_xet_tuyen) Then
                clsToHopXetTuyen.Delete_TuyenSinhToHopXetTuyen(mID_to_hop_xet_tuyen)
                Thongbao("Xóa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                mdtToHopXetTuyen = clsToHopXetTuyen.Load_TuyenSinhToHopXetTuyen_List(CInt(cmbNam_tuyen_sinh.Text))
                grdDanhSachToHopXetTuyen.DataSource = mdtToHopXetTuyen.DefaultView
            Else
                Thongbao("Tổ hợp tuyển sinh đã tồn tại trong hồ sơ tuyển sinh, bạn không thể xóa!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' After Load the grid always has a data source, so this message only appears if the
            ' source was never assigned.
            If grdDanhSachToHopXetTuyen.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim exc As New GarviLin.UniLibrary.ExportToExcel
            exc.ExportFromDataGridViewToExcel(grdDanhSachToHopXetTuyen, Nothing, 1, 1, "Times New Roman", 12, "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub cmbID_nganh_timkiem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_nganh_timkiem.SelectedIndexChanged
        Try
            If Not loaded Then Exit Sub
            ' The filter starts from "1 = 1" so each condition can be added with " And ". For
            ' example, year 2024 and major 5 with no search text gives "1 = 1 And Nam_tuyen_sinh =
            ' 2024 And ID_nganh_tuyen_sinh = 5".
            Dim Dv As DataView = mdtToHopXetTuyen.DefaultView
            Dim st As String = "1 = 1"
            If cmbNam_tuyen_sinh.SelectedIndex >= 0 Then
                st = st & " And Nam_tuyen_sinh = " & cmbNam_tuyen_sinh.SelectedValue.ToString
            End If
            If cmbID_nganh_timkiem.SelectedIndex >= 0 Then
                st = st & " And ID_nganh_tuyen_sinh = " & cmbID_nganh_timkiem.SelectedValue.ToString
            End If
            If txtTen_to_hop_tim_kiem.Text.Trim <> "" Then
                ' Single quotes are doubled and brackets are enclosed so an apostrophe or a bracket
                ' in the search text stays literal. The whole trimmed text is the Like pattern for
                ' both the code and the name.
                st = st & " And (Ma_to_hop Like '" & EscapeLikeValue(txtTen_to_hop_tim_kiem.Text.Trim, True) & "' OR Ten_to_hop_xet_tuyen Like '" & EscapeLikeValue(txtTen_to_hop_tim_kiem.Text.Trim, True) & "')"
            End If
            ' The filter is only set when at least one condition was added. If nothing is chosen
            ' and the text is empty, the view keeps its previous filter.
            If st <> "1 = 1" Then
                Dv.RowFilter = st
                grdDanhSachToHopXetTuyen.DataSource = Dv
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub txtTen_to_hop_tim_kiem_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTen_to_hop_tim_kiem.TextChanged
        Try
            If Not loaded Then Exit Sub
            ' Builds the same filter as the major search handler and the year handler, so a change
            ' to the filter rules must be made in all three.
            Dim Dv As DataView = mdtToHopXetTuyen.DefaultView
            Dim st As String = "1 = 1"
            If cmbNam_tuyen_sinh.SelectedIndex >= 0 Then
                st = st & " And Nam_tuyen_sinh = " & cmbNam_tuyen_sinh.SelectedValue.ToString
            End If
            If cmbID_nganh_timkiem.SelectedIndex >= 0 Then
                st = st & " And ID_nganh_tuyen_sinh = " & cmbID_nganh_timkiem.SelectedValue.ToString
            End If
            If txtTen_to_hop_tim_kiem.Text.Trim <> "" Then
                st = st & " And (Ma_to_hop Like '" & EscapeLikeValue(txtTen_to_hop_tim_kiem.Text.Trim, True) & "' OR Ten_to_hop_xet_tuyen Like '" & EscapeLikeValue(txtTen_to_hop_tim_kiem.Text.Trim, True) & "')"
            End If
            If st <> "1 = 1" Then
                Dv.RowFilter = st
                grdDanhSachToHopXetTuyen.DataSource = Dv
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Try
            ' EndEdit commits the cell being typed in, so its value is in the view before the loop
            ' reads it.
            grdDanhSachToHopXetTuyen.EndEdit()
            ' Reads the grid's current view, so only the rows passing the current filter are
            ' saved.
            Dim Dv As DataView = grdDanhSachToHopXetTuyen.DataSource
            If Dv IsNot Nothing Then
                ' Each visible row's two score columns are written back by ID. A blank or
                ' non-numeric score is saved as 0, because both locals start at 0 and are only set
                ' when the value is numeric.
                For i As Integer = 0 To Dv.Count - 1
                    Dim DiemTHPT As Double = 0
                    Dim DiemHocBa As Double = 0
                    If Dv.Item(i)("Diem_xet_tuyen_THPT").ToString <> "" AndAlso IsNumeric(Dv.Item(i)("Diem_xet_tuyen_THPT").ToString) Then
                        DiemTHPT = CDbl(Dv.Item(i)("Diem_xet_tuyen_THPT"))
                    End If
                    If Dv.Item(i)("Diem_xet_tuyen_HB").ToString <> "" AndAlso IsNumeric(Dv.Item(i)("Diem_xet_tuyen_HB").ToString) Then
                        DiemHocBa = CDbl(Dv.Item(i)("Diem_xet_tuyen_HB"))
                    End If
                    clsToHopXetTuyen.Update_ToHopXetTuyen_DiemXetTuyen(CInt(Dv.Item(i)("ID_to_hop_xet_tuyen")), DiemTHPT, DiemHocBa)
                Next
                Thongbao("Cập nhật thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
        Try
            If Thongbao("Bạn có muốn sao chép Tổ hợp xét tuyển sang năm sau không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Exit Sub
            ' The selected year is passed; the check looks at the following year, the one the copy
            ' goes to and the message below reports. For example, selecting 2024 reports "Năm 2025".
            If Not clsToHopXetTuyen.CheckExist_ToHopXetTuyen_SaoChep(CInt(cmbNam_tuyen_sinh.Text)) Then
                ' Reads the selected year's combinations straight from the database rather than
                ' the grid, so search filters do not limit what is copied.
                Dim dt As DataTable = clsToHopXetTuyen.Load_TuyenSinhToHopXetTuyen_List(CInt(cmbNam_tuyen_sinh.SelectedValue))
                For i As Integer = 0 To dt.Rows.Count - 1
                    Dim objToHopXetTuyen As New GarviLin.Entity.Entity.TuyenSinhToHopXetTuyen
                    objToHopXetTuyen.ID_nganh_tuyen_sinh = CInt(dt.Rows(i).Item("ID_nganh_tuyen_sinh"))
                    objToHopXetTuyen.Ma_to_hop = CStr(dt.Rows(i).Item("Ma_to_hop"))
                    objToHopXetTuyen.Ten_to_hop_xet_tuyen = CStr(dt.Rows(i).Item("Ten_to_hop_xet_tuyen"))
                    objToHopXetTuyen.M1 = CStr(dt.Rows(i).Item("M1"))
                    objToHopXetTuyen.HS1 = CDbl(dt.Rows(i).Item("HS1"))
                    objToHopXetTuyen.M2 = CStr(dt.Rows(i).Item("M2"))
                    objToHopXetTuyen.HS2 = CDbl(dt.Rows(i).Item("HS2"))
                    objToHopXetTuyen.M3 = CStr(dt.Rows(i).Item("M3"))
                    objToHopXetTuyen.HS3 = CDbl(dt.Rows(i).Item("HS3"))
                    ' Scores are copied only when present. A DBNull score leaves the new record's
                    ' property unassigned.
                    If Not IsDBNull(dt.Rows(i).Item("Diem_xet_tuyen_HB")) Then objToHopXetTuyen.Diem_xet_tuyen_HB = CDbl(dt.Rows(i).Item("Diem_xet_tuyen_HB"))
                    If Not IsDBNull(dt.Rows(i).Item("Diem_xet_tuyen_THPT")) Then objToHopXetTuyen.Diem_xet_tuyen_THPT = CDbl(dt.Rows(i).Item("Diem_xet_tuyen_THPT"))
                    ' Each copy is inserted under the next year. For example, rows for 2024 are
                    ' inserted with Nam_tuyen_sinh 2025 and keep their major, code, subjects and
                    ' coefficients.
                    objToHopXetTuyen.Nam_tuyen_sinh = CInt(cmbNam_tuyen_sinh.SelectedValue) + 1
                    clsToHopXetTuyen.Insert_TuyenSinhToHopXetTuyen(objToHopXetTuyen)
                Next
                Thongbao("Sao chép thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Năm " & (CInt(cmbNam_tuyen_sinh.Text) + 1).ToString & " đã tồn tại tổ hợp xét tuyển, vui lòng kiểm tra lại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbNam_tuyen_sinh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNam_tuyen_sinh.SelectedIndexChanged
        Try
            If Not loaded Then Exit Sub
            ' A new year reloads the table from the database before the search conditions are
            ' applied again. Errors here are ignored without a message.
            mdtToHopXetTuyen = clsToHopXetTuyen.Load_TuyenSinhToHopXetTuyen_List(CInt(cmbNam_tuyen_sinh.SelectedValue))
            Dim Dv As DataView = mdtToHopXetTuyen.DefaultView
            Dim st As String = "1 = 1"
            If cmbNam_tuyen_sinh.SelectedIndex >= 0 Then
                st = st & " And Nam_tuyen_sinh = " & cmbNam_tuyen_sinh.SelectedValue.ToString
            End If
            If cmbID_nganh_timkiem.SelectedIndex >= 0 Then
                st = st & " And ID_nganh_tuyen_sinh = " & cmbID_nganh_timkiem.SelectedValue.ToString
            End If
            If txtTen_to_hop_tim_kiem.Text.Trim <> "" Then
                st = st & " And (Ma_to_hop Like '" & EscapeLikeValue(txtTen_to_hop_tim_kiem.Text.Trim, True) & "' OR Ten_to_hop_xet_tuyen Like '" & EscapeLikeValue(txtTen_to_hop_tim_kiem.Text.Trim, True) & "')"
            End If
            If st <> "1 = 1" Then
                Dv.RowFilter = st
                grdDanhSachToHopXetTuyen.DataSource = Dv
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmToHopXetTuyen_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The form and the major search combo both send the Delete key to the same helper,
        ' HandleCombo_Delkey.
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub

    Private Sub cmbID_nganh_timkiem_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbID_nganh_timkiem.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub
End Class
