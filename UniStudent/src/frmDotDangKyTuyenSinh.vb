' Maintains admission registration rounds, each keyed by year, round number and admission method,
' with a start and end date. The grid lists the rows the business layer returns, and choosing a
' row copies its values into the inputs. Add and Edit unlock the inputs and swap the button set.
' Save either inserts after a duplicate check or updates the record by the key captured when Edit
' began, then reloads the grid and returns to view mode through the Cancel handler. The flags
' loaded and mAdd decide when grid selection may overwrite the inputs.
Imports GarviLin.Entity.Entity
Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary

Public Class frmDotDangKyTuyenSinh
    ''' <summary>
    ''' Business object shared by the list, insert, update, delete and duplicate-check calls.
    ''' </summary>
    Dim clsDotDangKy As New TuyenSinhDotDangky_BLL
    ''' <summary>
    ''' Mode flags: Save inserts when mAdd is True and otherwise updates. Add, Edit, Cancel, Save
    ''' and Delete each reset both flags.
    ''' </summary>
    Dim mAdd As Boolean = False
    Dim mEdit As Boolean = False
    Dim loaded As Boolean = False
    ''' <summary>
    ''' Key of the record being edited as it stood when Edit was clicked. It stays 0 if there was no
    ''' current row.
    ''' </summary>
    Dim mNam_goc As Integer
    Dim mDot_goc As Integer
    Dim mPhuong_thuc_goc As Integer

    ''' <summary>
    ''' Order matters here: the combos are filled before the list is bound. Setting loaded last
    ''' means selection events raised while the grid binds do not copy rows into the inputs.
    ''' </summary>
    Private Sub frmTuyenSinhDotDangky_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetQuyenTruyCap(Me.cmdSave, Me.cmdAdd, Me.cmdEdit, Me.cmdDelete, Nothing)
            Me.Visible_cmd(True)
            Me.Enable_Control(False)
            LoadComBox()
            SetUpDataGridView(Me.grdTuyenSinhDotDangky)
            Call Load_TuyenSinhDotDangky_List()
            loaded = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    'Ẩn hiện các nút lệnh
    Sub Visible_cmd(ByVal is_visible As Boolean)
        Me.cmdSave.Visible = Not is_visible
        Me.cmdAdd.Visible = is_visible
        Me.cmdEdit.Visible = is_visible
        Me.cmdDelete.Visible = is_visible
        Me.cmdCancel.Visible = Not is_visible
    End Sub

    'Enable các control
    Sub Enable_Control(ByVal is_enable As Boolean)
        Me.cmbNam_tuyen_sinh.Enabled = is_enable
        Me.cmbDot_tuyen_sinh.Enabled = is_enable
        Me.cmbPhuong_thuc_xet_tuyen.Enabled = is_enable
        Me.dtmTu_ngay.Enabled = is_enable
        Me.dtmDen_ngay.Enabled = is_enable
    End Sub

    ''' <summary>
    ''' Fills the method combo from its lookup table and the year combo through Add_Nam, then
    ''' preselects the year.
    ''' </summary>
    Sub LoadComBox()
        Dim sqlPT As String
        Dim WhereCondition As String = ""
        Dim mDanhMuc_BLL As New DanhMuc_BLL
        Dim dt As DataTable

        sqlPT = "SELECT ID_phuong_thuc_xet_tuyen, Ten_phuong_thuc_xet_tuyen FROM svTuyenSinhPhuongThucXetTuyen"
        dt = mDanhMuc_BLL.DanhMuc_Load(sqlPT)

        Call FillCombo(Me.cmbPhuong_thuc_xet_tuyen, dt)

        Call Add_Nam(Me.cmbNam_tuyen_sinh)
        ' Selects the year entry whose value equals the current year, if such an entry exists, and
        ' the first round.
        Me.cmbNam_tuyen_sinh.SelectedValue = Date.Now.Year
        Me.cmbDot_tuyen_sinh.SelectedIndex = 0
    End Sub

    'Hiển thị DataGridView 
    Private Sub Load_TuyenSinhDotDangky_List()
        ' Binds to the DefaultView, so the other handlers can cast DataSource back to a DataView
        ' and index it by the row's position.
        Me.grdTuyenSinhDotDangky.DataSource = clsDotDangKy.Load_TuyenSinhDotDangky_List.DefaultView
    End Sub

    'Kiểm tra tham số từ gridView
    Private Sub CheckSelectedGridView()
        Dim dvDotDangKy As DataView
        Dim vitri As Integer
        If Not (Me.grdTuyenSinhDotDangky Is Nothing) AndAlso Not (Me.grdTuyenSinhDotDangky.CurrentRow Is Nothing) Then
            vitri = Me.grdTuyenSinhDotDangky.CurrentRow.Index
            dvDotDangKy = CType(Me.grdTuyenSinhDotDangky.DataSource, DataView)
            If Not vitri < 0 Then
                ' The year and method columns are matched to the combos' SelectedValue, while the
                ' round is set from the text of its column.
                cmbNam_tuyen_sinh.SelectedValue = CInt(dvDotDangKy(vitri)("Nam_tuyen_sinh").ToString)
                cmbDot_tuyen_sinh.SelectedValue = dvDotDangKy(vitri)("Dot_tuyen_sinh").ToString
                cmbPhuong_thuc_xet_tuyen.SelectedValue = dvDotDangKy(vitri)("ID_phuong_thuc_xet_tuyen").ToString
                dtmTu_ngay.Value = CDate(dvDotDangKy(vitri)("Tu_ngay").ToString)
                dtmDen_ngay.Value = CDate(dvDotDangKy(vitri)("Den_ngay").ToString)
            End If
        End If
    End Sub

    'Xét sự kiện lựa chọn trên gridView
    Private Sub grdTuyenSinhDotDangky_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTuyenSinhDotDangky.SelectionChanged
        ' Skipped during form load, and while adding so that a new entry being typed is not
        ' replaced by the selected row.
        If Not loaded Or mAdd Then Exit Sub
        CheckSelectedGridView()
    End Sub

    'Xét sự kiện nhấn phím Del trên combo
    Private Sub frmTruongTHPT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Delete-key handling is left to HandleCombo_Delkey, which is given the whole form.
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    'Xét sự kiện nhấn nút thoát
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    'Xét sự kiện nhấn nút thêm
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            ' Adding starts from whatever values the inputs currently hold.
            Me.Enable_Control(True)
            Me.Visible_cmd(False)
            mAdd = True
            mEdit = False
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    'Xét sự kiện nhấn nút sửa
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            Me.Enable_Control(True)
            Me.Visible_cmd(False)
            ' Refreshes the inputs from the current row. Edit is only visible in view mode, so
            ' mAdd is False here and the refresh is not skipped.
            Call grdTuyenSinhDotDangky_SelectionChanged(sender, e)
            ' The key the record has now is kept from its grid row, for the update on Save.
            mNam_goc = 0 : mDot_goc = 0 : mPhuong_thuc_goc = 0
            If Me.grdTuyenSinhDotDangky.CurrentRow IsNot Nothing Then
                ' Reads the row at the current position of the DataView, the same indexing that
                ' CheckSelectedGridView uses.
                Dim drGoc As DataRowView = CType(Me.grdTuyenSinhDotDangky.DataSource, DataView)(Me.grdTuyenSinhDotDangky.CurrentRow.Index)
                mNam_goc = CInt(drGoc("Nam_tuyen_sinh"))
                mDot_goc = CInt(drGoc("Dot_tuyen_sinh"))
                mPhuong_thuc_goc = CInt(drGoc("ID_phuong_thuc_xet_tuyen"))
            End If
            mAdd = False
            mEdit = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    'Xét sự kiện nhấn nút hủy
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            Me.Enable_Control(False)
            Me.Visible_cmd(True)
            mAdd = False
            mEdit = False
            ' Called after mAdd is cleared, so the inputs go back to the current row's stored
            ' values and any edits are dropped.
            Call grdTuyenSinhDotDangky_SelectionChanged(sender, e)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    'Xét sự kiện nhấn nút lưu
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Nothing is saved unless CheckInputData returns True.
            If CheckInputData() Then
                Dim objTuyenSinhDotDangky As New TuyenSinhDotDangky
                objTuyenSinhDotDangky.Nam_tuyen_sinh = CInt(Me.cmbNam_tuyen_sinh.SelectedValue)
                ' The round number comes from the combo position, not its value. For example,
                ' index 0 gives round 1 and index 2 gives round 3.
                objTuyenSinhDotDangky.Dot_tuyen_sinh = Me.cmbDot_tuyen_sinh.SelectedIndex + 1
                objTuyenSinhDotDangky.ID_phuong_thuc_xet_tuyen = CInt(Me.cmbPhuong_thuc_xet_tuyen.SelectedValue)
                objTuyenSinhDotDangky.Tu_ngay = Me.dtmTu_ngay.Value
                objTuyenSinhDotDangky.Den_ngay = Me.dtmDen_ngay.Value

                ' When adding, a year, round and method that already exist are refused with a
                ' message, and the form stays in add mode.
                If mAdd = True Then
                    ' Kiểm tra xem mục đăng ký có tồn tại hay không
                    If clsDotDangKy.CheckExist_TuyenSinhDotDangky(objTuyenSinhDotDangky.Nam_tuyen_sinh, objTuyenSinhDotDangky.Dot_tuyen_sinh, objTuyenSinhDotDangky.ID_phuong_thuc_xet_tuyen) = False Then
                        clsDotDangKy.Insert_TuyenSinhDotDangky(objTuyenSinhDotDangky)
                    Else
                        Thongbao("Ngành đã tồn tại chỉ tiêu vui lòng kiểm tra lại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                Else
                    ' The record to update is found by the year, round and method it had when
                    ' editing began.
                    clsDotDangKy.Update_TuyenSinhDotDangky(objTuyenSinhDotDangky, mNam_goc, mDot_goc, mPhuong_thuc_goc)
                End If
                Thongbao("Lưu thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                ' The grid is reloaded before Cancel runs, so the inputs are refreshed from the
                ' new list's current row.
                Call Load_TuyenSinhDotDangky_List()
                Call cmdCancel_Click(sender, e)
                mAdd = False
                mEdit = False
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    'Sự kiện xóa
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If Thongbao("Chắc chắn bạn muốn xóa không?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                ' The key comes from the inputs, which in view mode show the selected row. The
                ' round again is the combo index plus 1.
                clsDotDangKy.Delete_TuyenSinhDotDangky(CType(cmbNam_tuyen_sinh.SelectedValue, Integer), cmbDot_tuyen_sinh.SelectedIndex + 1, CType(cmbPhuong_thuc_xet_tuyen.SelectedValue, Integer))
                Thongbao("Xóa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                ' The list is reloaded after the delete so that the grid matches the data.
                Call Load_TuyenSinhDotDangky_List()
                mAdd = False
                mEdit = False
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    'Kiểm tra nhập liệu
    Private Function CheckInputData() As Boolean
        ' ctrl is meant to hold the first input that failed validation. When it is set, the user
        ' is warned, focus moves to that control and False is returned.
        Dim ctrl As Control = Nothing
        If Not ErrorProvider1 Is Nothing Then
            ' Disposing the ErrorProvider clears any red markers left over from an earlier check.
            ErrorProvider1.Dispose()
        End If

        If Not (ctrl Is Nothing) Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckInputData = False
            ctrl.Focus()
        Else
            CheckInputData = True
        End If

    End Function

    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Export stops with a message when the grid has no data source. Otherwise every grid
            ' row goes to the Excel export helper.
            If Me.grdTuyenSinhDotDangky.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            Else
                Dim clsExportToExcel As New ExportToExcel
                clsExportToExcel.ExportFromDataGridViewToExcel(Me.grdTuyenSinhDotDangky, Nothing, 1, 1, "Times New Roman", 12, "", False)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
