' A form for registering students for tuition support. It shows students of the chosen classes who
' are not yet registered next to those already registered at the chosen priority order. On load it
' fills the category, province and priority combos and sets up both grids, and only then sets
' Loader. Loader gates the list button and the category filter. The list button fills both grids
' from the classes picked in HeKhoaKhoaLop1. Add and Remove act on the checked rows, write one log
' entry naming each student's Ma_sv, and then reload both grids so moved students change sides.
Imports GarviLin.Entity
Imports GarviLin.BLL

Public Class frmDanhSachHoTroHocPhiAdd
    ''' <summary>
    ''' Stays False until the Load handler ends, so the category combo's SelectedIndexChanged does
    ''' nothing while the combos are being bound during load, and cmdList does nothing before then.
    ''' </summary>
    Dim Loader As Boolean = False

#Region "Load"

    ''' <summary>
    ''' The category combo's SelectedValue is what cmdAdd stores as ID_loai_chi_tieu and what the
    ''' registered grid is filtered by.
    ''' </summary>
    Private Sub Load_danh_muc_loai_chi_tieu()
        Dim DanhSachHoTroHocPhi_BLL As New GarviLin.BLL.Business.DanhSachHoTroHocPhi_BLL
        Dim dt As DataTable = DanhSachHoTroHocPhi_BLL.Load_DanhMucLoaiChiTieu_List
        FillCombo(cmbID_loai_chi_tieu, dt)
    End Sub

    ''' <summary>
    ''' The province combo's SelectedValue becomes ID_tinh_dau_thau on each inserted row; the
    ''' category handler enables it only for category values up to 3.
    ''' </summary>
    Private Sub Load_danh_muc_tinh()
        Dim DanhSachHoTroHocPhi_BLL As New GarviLin.BLL.Business.DanhSachHoTroHocPhi_BLL
        Dim dt As DataTable = DanhSachHoTroHocPhi_BLL.Load_danh_muc_tinh
        FillCombo(cmbID_tinh_dau_thau, dt)
    End Sub

    ''' <summary>
    ''' Fills the combo with priorities 1 to N, where N is the system parameter read below; for
    ''' example, a parameter of "3" gives items 1, 2 and 3. Callers read the priority as
    ''' SelectedIndex + 1, so item order must match the item values.
    ''' </summary>
    Sub Add_SoNguyenVong(ByVal ComboboxName As ComboBox)

        Dim ThamSoHeThong_BLL As New GarviLin.BLL.Business.ThamSoHeThong_BLL
        Dim SoNguyenVong As String = ThamSoHeThong_BLL.Doc_tham_so("So_nguyen_vong_dang_ky_ho_tro_hoc_phi")
        ' An empty or "0" parameter still gives one priority, so the loop always adds at least
        ' item 1 and SelectedIndex 0 below is valid.
        If SoNguyenVong = "" Or SoNguyenVong = "0" Then SoNguyenVong = 1
        Dim cboData As New ArrayList
        Dim i As Integer
        Try

            With ComboboxName
                ' DataSource is cleared before Items.Clear, because a ComboBox does not allow its
                ' Items to be changed while it is data-bound.
                .DataSource = Nothing

                .Items.Clear()
                For i = 1 To SoNguyenVong


                    ' Each entry uses the same number as both its text and its value, read through
                    ' the GetText and GetValue members named below.
                    cboData.Add(New mdlCommon.cboData(i, i))



                Next

                With ComboboxName
                    .DataSource = cboData
                    .DisplayMember = "GetText"
                    .ValueMember = "GetValue"
                    ' Index 0 selects priority 1, so the first listing after load shows priority
                    ' 1.
                    .SelectedIndex = 0
                End With
            End With

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' The grid is bound to the table's DefaultView so that the name filter and select-all work on
    ''' the same view; the count box shows rows left after any filter.
    ''' </summary>
    Private Sub Load_danh_sach_sinh_vien_chua_dang_ky_ho_tro_hoc_phi()
        Try
            Dim DanhSachHoTroHocPhi_BLL As New GarviLin.BLL.Business.DanhSachHoTroHocPhi_BLL
            Dim dt As DataTable = DanhSachHoTroHocPhi_BLL.Load_DanhSachHoTroHocPhi_ChuaDangKy_List(HeKhoaKhoaLop1.ID_lop_list)
            Dim view As DataView = dt.DefaultView
            grdDanhSachSinhVien.DataSource = view
            txtSo_sv.Text = view.Count
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Lists registrations at the chosen priority; for example, combo index 1 gives priority 2. It
    ''' then calls the category handler directly, so the new view gets the Trang_thai and category
    ''' filter before the count is taken.
    ''' </summary>
    Private Sub Load_danh_sach_sinh_vien_dang_ky_ho_tro_hoc_phi()
        Try
            Dim DanhSachHoTroHocPhi_BLL As New GarviLin.BLL.Business.DanhSachHoTroHocPhi_BLL
            Dim dt As DataTable = DanhSachHoTroHocPhi_BLL.Load_DanhSachHoTroHocPhi_List(HeKhoaKhoaLop1.ID_lop_list, cmbThu_tu_uu_tien.SelectedIndex + 1)
            Dim view As DataView = dt.DefaultView
            grdViewDanhSachDoiTuongHP.DataSource = view
            cmbloai_chi_tieu_SelectedIndexChanged(Nothing, Nothing)
            txtSo_sv_dt_hp.Text = view.Count
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Only the "PELVILIO" setting shows the category-name columns; any other value leaves the
    ''' columns as SetUpDataGridView set them.
    ''' </summary>
    Private Sub TuyBienTheoDonViSudung()
        Select Case gDon_vi_su_dung
            Case "PELVILIO"
                grdDanhSachSinhVien.Columns("Ten_loai_chi_tieu").Visible = True
                grdViewDanhSachDoiTuongHP.Columns("Ten_loai_chi_tieu1").Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Order matters: the combos are bound while Loader is still False, so their change events do
    ''' not filter, and Loader is set last.
    ''' </summary>
    Private Sub frmDanhSachDoiTuongNopHocPhi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        Load_danh_muc_loai_chi_tieu()
        Load_danh_muc_tinh()
        Add_SoNguyenVong(cmbThu_tu_uu_tien)

        SetUpDataGridView(grdDanhSachSinhVien)
        SetUpDataGridView(grdViewDanhSachDoiTuongHP)
        TuyBienTheoDonViSudung()
        Loader = True
    End Sub

#Region "Set skin form"

    Private Sub frmDanhSachDoiTuongNopHocPhi_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' Paints a vertical gradient, at 90 degrees from top to bottom, between the two global
        ' background colours across the whole form.
        Using brush As Drawing.Brush = New Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    Private Sub frmDanhSachDoiTuongNopHocPhi_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub

#End Region


    ''' <summary>
    ''' Sets Chon only on rows in the view, so rows hidden by the name filter keep their check state
    ''' and are not added.
    ''' </summary>
    Private Sub chkAllHS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllSV.CheckedChanged
        Try
            Dim dv As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)
            If dv.Count > 0 Then
                Cursor = Cursors.WaitCursor
                ' Ends the grid's pending cell edit first, or Mono's grid would write its old value back over the row.
                grdDanhSachSinhVien.EndEdit()
                For i As Integer = 0 To dv.Count - 1
                    dv.Item(i)("Chon") = chkAllSV.Checked
                Next
                Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The registered view is filtered by Trang_thai and category, so only those rows are checked
    ''' or unchecked.
    ''' </summary>
    Private Sub chkAllHP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllHP.CheckedChanged
        Try
            Dim dv As DataView = CType(grdViewDanhSachDoiTuongHP.DataSource, DataView)
            If dv.Count > 0 Then
                Cursor = Cursors.WaitCursor
                ' As in chkAllSV: the grid's pending cell edit is ended first.
                grdViewDanhSachDoiTuongHP.EndEdit()
                For i As Integer = 0 To dv.Count - 1
                    dv.Item(i)("Chon") = chkAllHP.Checked
                Next
                Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub txtHo_ten_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHo_ten.TextChanged
        Try
            If (Not grdDanhSachSinhVien.DataSource Is Nothing) Then

                Dim view As DataView = grdDanhSachSinhVien.DataSource
                Dim str As String = ""

                ' Matches an exact Ma_sv or any Ho_ten containing the text; for example, "An"
                ' gives Ma_sv='An' OR Ho_ten LIKE '%An%'. Single quotes are doubled so a name with
                ' an apostrophe stays a valid filter literal. Empty text clears the filter.
                If txtHo_ten.Text <> "" Then str = "Ma_sv='" & txtHo_ten.Text.Replace("'", "''") & "' OR Ho_ten LIKE '%" & txtHo_ten.Text.Replace("'", "''") & "%'"
                ' Mono's grid keeps the cell of a row the filter hides, and takes the focus: the box being typed in gets it back.
                grdDanhSachSinhVien.CurrentCell = Nothing
                view.RowFilter = str
                txtHo_ten.Focus()

                txtSo_sv.Text = view.Count
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#Region "Check all checkboxid"

    ''' <summary>
    ''' Also called with Nothing arguments after each reload of the registered grid, to re-apply the
    ''' filter to the new view.
    ''' </summary>
    Private Sub cmbloai_chi_tieu_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_loai_chi_tieu.SelectedIndexChanged
        Try
            Dim focused As Boolean = cmbID_loai_chi_tieu.Focused
            If Loader AndAlso Not grdViewDanhSachDoiTuongHP.DataSource Is Nothing Then


                Dim view As DataView = grdViewDanhSachDoiTuongHP.DataSource
                Dim str As String = "Trang_thai=0"

                ' For example, a category value of 2 gives "Trang_thai=0 AND ID_loai_chi_tieu=2";
                ' with no category selected, only Trang_thai=0 applies.
                If cmbID_loai_chi_tieu.SelectedIndex >= 0 Then str &= " AND ID_loai_chi_tieu=" & cmbID_loai_chi_tieu.SelectedValue.ToString
                ' Mono's grid keeps the cell of a row the filter hides, and the next binding of the list (Danh sách, Thêm, Xóa) then fails: it is let go first.
                grdViewDanhSachDoiTuongHP.CurrentCell = Nothing
                view.RowFilter = str
                grdViewDanhSachDoiTuongHP.DataSource = view
                txtSo_sv_dt_hp.Text = view.Count

                ' A value of 3 or less keeps the province combo usable; a higher value clears it,
                ' so cmdAdd then stores an empty province SelectedValue.
                If cmbID_loai_chi_tieu.SelectedValue <= 3 Then
                    cmbID_tinh_dau_thau.Enabled = True
                Else
                    cmbID_tinh_dau_thau.SelectedIndex = -1
                    cmbID_tinh_dau_thau.Enabled = False
                End If
            End If
            ' Mono's grid takes the focus when it is filtered: the combo picked from gets it back.
            If focused Then cmbID_loai_chi_tieu.Focus()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

#Region "List,Add,Remove,Remove Double,Close"

    ''' <summary>
    ''' Loads the unregistered list first, then the registered list at the current priority.
    ''' </summary>
    Private Sub cmdList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdList.Click
        Try
            If Loader Then
                Cursor = Cursors.WaitCursor

                Load_danh_sach_sinh_vien_chua_dang_ky_ho_tro_hoc_phi()
                Load_danh_sach_sinh_vien_dang_ky_ho_tro_hoc_phi()

                Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            Dim DanhSachHoTroHocPhi_BLL As New GarviLin.BLL.Business.DanhSachHoTroHocPhi_BLL
            Dim view As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)
            Dim Ky_tu_LOG As String = "Thêm đăng ký hỗ trợ học phí gồm những sinh viên sau: "

            ' Nothing is inserted unless a category is chosen; the message below is shown instead.
            If cmbID_loai_chi_tieu.SelectedValue > 0 Then
                Cursor = Cursors.WaitCursor
                ' Pushes the value of a check box still being edited into its row, so the last
                ' click is counted when Chon is read.
                grdDanhSachSinhVien.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Dim i As Integer
                For i = 0 To view.Count - 1
                    If view(i)("Chon") Then
                        ' A student already registered at this priority is skipped without a
                        ' message and is left out of the log text.
                        If Not DanhSachHoTroHocPhi_BLL.CheckExist_svDanhSachHoTroHocPhi(view(i)("ID_sv"), cmbThu_tu_uu_tien.SelectedIndex + 1) Then
                            Dim DanhSachHoTroHocPhi_Entity As New Entity.DanhSachHoTroHocPhi
                            With DanhSachHoTroHocPhi_Entity
                                .ID_sv = view(i)("ID_sv")
                                .ID_loai_chi_tieu = cmbID_loai_chi_tieu.SelectedValue
                                .ID_tinh_dau_thau = cmbID_tinh_dau_thau.SelectedValue
                                .Thu_tu_uu_tien = cmbThu_tu_uu_tien.SelectedIndex + 1
                                DanhSachHoTroHocPhi_BLL.Insert_DanhSachHoTroHocPhi(DanhSachHoTroHocPhi_Entity)

                                Ky_tu_LOG = Ky_tu_LOG & view(i)("Ma_sv").ToString & "; "
                            End With
                        End If
                    End If
                Next
                ' The log and the success message are written even when no row was inserted.
                SaveLog(LoaiSuKien.Them, Ky_tu_LOG)
                Load_danh_sach_sinh_vien_dang_ky_ho_tro_hoc_phi()
                Load_danh_sach_sinh_vien_chua_dang_ky_ho_tro_hoc_phi()
                Cursor = Cursors.Default
                Thongbao("Đã thêm danh sách đăng ký hỗ trợ học phí thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn phải chọn loại chỉ tiêu đăng ký hỗ trợ học phí !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes each checked row in the filtered registered view, using the row's own Thu_tu_uu_tien
    ''' rather than the combo's. No category is required.
    ''' </summary>
    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        Try
            Dim DanhSachHoTroHocPhi_BLL As New GarviLin.BLL.Business.DanhSachHoTroHocPhi_BLL
            Dim view As DataView = CType(grdViewDanhSachDoiTuongHP.DataSource, DataView)
            Dim Ky_tu_LOG As String = "Xóa đăng ký hỗ trợ học phí gồm những sinh viên sau: "

            Cursor = Cursors.WaitCursor
            ' As in cmdAdd, a pending check box edit is committed before Chon is read.
            grdViewDanhSachDoiTuongHP.CommitEdit(DataGridViewDataErrorContexts.Commit)
            Dim i As Integer
            For i = 0 To view.Count - 1
                If view(i)("Chon") Then
                    DanhSachHoTroHocPhi_BLL.Delete_DanhSachHoTroHocPhi(view(i)("ID_sv"), view(i)("Thu_tu_uu_tien"))
                    Ky_tu_LOG = Ky_tu_LOG & view(i)("Ma_sv").ToString & "; "
                End If
            Next
            SaveLog(LoaiSuKien.Xoa, Ky_tu_LOG)
            Load_danh_sach_sinh_vien_dang_ky_ho_tro_hoc_phi()
            Load_danh_sach_sinh_vien_chua_dang_ky_ho_tro_hoc_phi()
            Cursor = Cursors.Default
            Thongbao("Đã xóa danh sách đăng ký hỗ trợ học phí thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the form without saving; each Add or Remove has already been applied through the BLL.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#End Region

End Class
