' Lists students' registrations for class lists chosen in the HeKhoaKhoaLop1 picker, narrows them
' in memory and lets the user approve or cancel approval of ticked rows in bulk. Load fills the
' lookup combos before any search. cmdSearch binds a fresh DataTable view to the grid and
' reapplies the filter. Every filter control then rebuilds one RowFilter string through
' Fillter_data. Approve and cancel walk the ticked rows of that filtered view, call the BLL once
' per row, then rerun the search so the grid shows the saved state; printing and export use the
' same bound view or grid.
Imports System.Windows.Forms
Imports GarviLin.Entity


Public Class frmDanhSachHoTroHocPhiOnline
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Fillter_data later compares this combo's SelectedValue with 0, so the values FillCombo binds
    ''' here drive the ID_loai_chi_tieu condition.
    ''' </summary>
    Private Sub Load_danh_muc_loai_chi_tieu()
        Dim objDanhSach_BLL As New GarviLin.BLL.Business.DanhSachHoTroHocPhi_BLL
        Dim dt As DataTable = objDanhSach_BLL.Load_DanhMucLoaiChiTieu_List

        FillCombo(cmbID_loai_chi_tieu, dt)
    End Sub
    ''' <summary>
    ''' The BLL is called once per combo rather than reusing dt. Two combos bound to the same
    ''' DataTable on one form would share one currency position and move together.
    ''' </summary>
    Private Sub Load_danh_muc_tinh()
        Dim objDanhSach_BLL As New GarviLin.BLL.Business.DanhSachHoTroHocPhi_BLL
        Dim dt As DataTable = objDanhSach_BLL.Load_danh_muc_tinh

        FillCombo(cmbID_tinh_dau_thau, dt)

        Dim dt1 As DataTable = objDanhSach_BLL.Load_danh_muc_tinh

        FillCombo(cmbID_tinh_thuong_tru, dt1)
    End Sub
    ''' <summary>
    ''' cmdDuyet turns cmbHoc_ky.SelectedIndex + 1 into the term number, so the order Add_Hocky
    ''' gives the items matters. A failure here is shown rather than rethrown, so Load still runs
    ''' its later steps.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Dim obj = New GarviLin.BLL.Business.DanhMuc_BLL
            Call Add_Hocky(cmbHoc_ky)
            Call Add_Namhoc(cmbNam_hoc)
            Dim dt = obj.DanhMuc_Load("Select distinct Khoa_hoc, Khoa_hoc AS Khoa_hoc1 from svLop where Ra_truong=0 order by Khoa_hoc DESC")
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#Region "COMBO SO NGUYEN VONG"
    ''' <summary>
    ''' The parameter gives the number of choices, and the combo gets items 1 to that number. For
    ''' example, "3" gives 1, 2, 3, each with the same text and value. cmdSearch sends SelectedIndex
    ''' + 1, which equals the item's value.
    ''' </summary>
    Public Sub Add_SoNguyenVong(ByVal ComboboxName As ComboBox)
        Dim _objSoNguyenVong As New GarviLin.BLL.Business.ThamSoHeThong_BLL
        Dim so_nguyen_vong As String = _objSoNguyenVong.Doc_tham_so("So_nguyen_vong_dang_ky_ho_tro_hoc_phi")
        ' An empty or "0" parameter falls back to 1, so the list has at least one item and
        ' SelectedIndex = 0 below has something to select. A non-numeric value makes CInt throw,
        ' and that reaches Load's message box.
        If so_nguyen_vong = "" Or so_nguyen_vong = "0" Then
            so_nguyen_vong = 1
        End If

        Dim al As New ArrayList
        Try
            With ComboboxName
                ' DataSource must be cleared before Items.Clear, because WinForms refuses to
                ' change Items while a data source is set.
                .DataSource = Nothing
                .Items.Clear()
                For i As Integer = 1 To CInt(so_nguyen_vong)
                    al.Add(New cboData(i, i))
                Next
                .DataSource = al
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                ' Selecting choice 1 by default means a first search loads the list for choice 1
                ' rather than the full list.
                .SelectedIndex = 0
            End With
        Catch ex As Exception
            ' The error goes back to the caller; in Load, the Catch around all steps shows it.
            Throw ex
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Only approval calls this check; cancel approval does not. Each empty field is flagged, but
    ''' only the first is kept for focus.
    ''' </summary>
    Private Function CheckValidate() As Boolean
        Dim input As Control = Nothing
        If Not ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()
        ' The part after the colon belongs to the single-line Then, so input keeps the first
        ' failing control. Example: with txtSo_QD and cmbNam_hoc both empty, both get error icons
        ' and focus goes to txtSo_QD.
        If txtSo_QD.Text.Trim = "" Then mdlCommon.SetErrPro(Me.txtSo_QD, Me.ErrorProvider1, "Bạn hãy nhập số quyết định !", ErrorIconAlignment.MiddleLeft) : If input Is Nothing Then input = Me.txtSo_QD
        If cmbHoc_ky.Text.Trim = "" Then mdlCommon.SetErrPro(Me.cmbHoc_ky, Me.ErrorProvider1, "Bạn hãy nhập học kỳ !", ErrorIconAlignment.MiddleLeft) : If input Is Nothing Then input = Me.cmbHoc_ky
        If cmbNam_hoc.Text.Trim = "" Then mdlCommon.SetErrPro(Me.cmbNam_hoc, Me.ErrorProvider1, "Bạn hãy nhập năm học !", ErrorIconAlignment.MiddleLeft) : If input Is Nothing Then input = Me.cmbNam_hoc
        ' An unticked date picker counts as no date. cmdDuyet reads dtmNgay_qd.Value only after
        ' this check passes.
        If dtmNgay_qd.Checked = False Then mdlCommon.SetErrPro(Me.dtmNgay_qd, Me.ErrorProvider1, "Bạn hãy nhập ngày QĐ học hỗ trợ học phí !", ErrorIconAlignment.MiddleLeft) : If input Is Nothing Then input = Me.dtmNgay_qd
        If Not input Is Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckValidate = False
            input.Focus()
            Exit Function
        Else : Return True
        End If
    End Function


    ''' <summary>
    ''' Combos are filled while the grid has no DataSource yet. Their SelectedIndexChanged events
    ''' reach Fillter_data, which does nothing without a bound view. If any step throws, the steps
    ''' after it are skipped and Loader stays False.
    ''' </summary>
    Private Sub frmNhapDiemThi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoadComboBox()
            Load_danh_muc_loai_chi_tieu()
            Load_danh_muc_tinh()
            Add_SoNguyenVong(cmbThu_tu_uu_tien)
            HeKhoaKhoaLop1.Load_HeKhoaKhoa()
            mdlCommon.SetUpDataGridView(grdViewSinhVienHoTroHPDangKy)
            Loader = True
            mdlCommon.SetQuyenTruyCap(Nothing, Me.cmdDuyet_dang_ky, Nothing, Nothing)
            mdlCommon.ThietLapHienThiBaoCao(Me.cmdPrint, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Repaints the whole form with a gradient at 90 degrees, so gBgColor1 sits at the top and
    ''' gBgColor2 at the bottom. Using disposes the brush after each paint.
    ''' </summary>
    Private Sub frmNhapDiemThiLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim vGradientRect As New Rectangle(0, 0, Me.Width, Me.Height)
        Using myBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(vGradientRect, mdlCommon.gBgColor1, mdlCommon.gBgColor2, 90)
            e.Graphics.FillRectangle(myBrush, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub
    Private Sub frmDanhSachHoTroHocPhiOnline_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            mdlCommon.HandleCombo_Delkey(Me)
        End If
    End Sub

    ''' <summary>
    ''' DataView.Count counts only rows that pass the current RowFilter, so ticking all leaves
    ''' hidden rows unchanged. The approve and cancel loops also walk the filtered view, so hidden
    ''' rows are skipped.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Dim dv As DataView = grdViewSinhVienHoTroHPDangKy.DataSource

        If Not dv Is Nothing Then
            ' Ends the grid's pending cell edit first, or Mono's grid would write its old value back over the row.
            grdViewSinhVienHoTroHPDangKy.EndEdit()
            For i As Integer = 0 To dv.Count - 1
                ' The value is written to the underlying DataRow, so the tick survives later
                ' filter changes until the next search replaces the table.
                dv.Item(i).Item("Chon") = chkAll.Checked
            Next
        End If
    End Sub
    ''' <summary>
    ''' The filter is rebuilt from scratch on every call and starts from "1=1", so each condition
    ''' can simply add " AND ...". Besides handling Leave, it is called with Nothing arguments by
    ''' the search and the other filter handlers.
    ''' </summary>
    Private Sub Fillter_data(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMa_ten_sv.Leave
        Try
            If Not grdViewSinhVienHoTroHPDangKy.DataSource Is Nothing Then
                Dim dv As DataView = grdViewSinhVienHoTroHPDangKy.DataSource
                ' Example: code SV01, cmbTrang_thai index 1 and group index 0 give "1=1 AND (Ma_sv
                ' ='SV01') AND (Trang_thai =1) AND (ID_loai_chi_tieu>0 AND ID_loai_chi_tieu<=4)".
                Dim key As String = "1=1"
                If txtMa_ten_sv.Text.Trim <> "" Then
                    ' This is an exact match on the code. Doubling single quotes keeps any quote
                    ' the user types inside the string literal.
                    key += " AND (Ma_sv ='" & txtMa_ten_sv.Text.Trim.Replace("'", "''") & "')"
                End If
                ' Index 0 means no status limit; any higher index is used as the Trang_thai value
                ' itself. Index 1 and index 2 thus match the values 1 and 2 that approval writes.
                If cmbTrang_thai.SelectedIndex >= 1 Then
                    key += " AND (Trang_thai =" & cmbTrang_thai.SelectedIndex.ToString & ")"
                End If

                ' A value of 0 or below adds no condition, so that entry of the list acts as
                ' "all".
                If cmbID_loai_chi_tieu.SelectedValue > 0 Then
                    key += " AND (ID_loai_chi_tieu =" & cmbID_loai_chi_tieu.SelectedValue.ToString & ")"
                End If

                If cmbID_tinh_dau_thau.SelectedValue > 0 Then
                    key += " AND (ID_tinh_dau_thau =" & cmbID_tinh_dau_thau.SelectedValue.ToString & ")"
                End If

                If cmbID_tinh_thuong_tru.SelectedValue > 0 Then
                    key += " AND (ID_tinh_tt =" & cmbID_tinh_thuong_tru.SelectedValue.ToString & ")"
                End If

                If dtpTu_ngay.Checked = True Then
                    ' Each ticked date picker adds one bound and an unticked one adds none. The
                    ' day is written in the current culture's short date form.
                    key += " AND (Ngay_dang_ky>='" & dtpTu_ngay.Value.ToShortDateString & "')"
                End If

                If dtpDen_ngay.Checked = True Then
                    key += " AND (Ngay_dang_ky<='" & dtpDen_ngay.Value.ToShortDateString & "')"
                End If

                ' The group limit is added on top of the single-type condition. Example: type 5
                ' picked while the group is at index 0 asks for 5 and 1–4 at once, so no rows
                ' show. Any index other than 0 or 1 adds no group limit.
                If cmbNhom_chi_tieu.SelectedIndex = 0 Then
                    key += " AND (ID_loai_chi_tieu>0 AND ID_loai_chi_tieu<=4)"
                ElseIf cmbNhom_chi_tieu.SelectedIndex = 1 Then
                    key += " AND ID_loai_chi_tieu=5"
                End If

                ' Index 0 shows every row; indexes 1 to 3 add the student-status conditions below.
                If cmbHienThi.SelectedIndex = 1 Then
                    key += " AND Dang_hoc=1"
                ElseIf cmbHienThi.SelectedIndex = 2 Then
                    key += " AND Dang_hoc=0 AND Da_tot_nghiep=0"
                ElseIf cmbHienThi.SelectedIndex = 3 Then
                    key += " AND Da_tot_nghiep>0"

                End If
                ' Mono's grid keeps the cell of a row the filter hides. Its edit ends first as on leaving it: a plain end
                ' moves the focus into the grid, and the code box's Leave (this Sub) would filter in the middle of it. The
                ' grid still so ends the edit of the cell the binding moves to while the filter rebuilds the rows: the Leave
                ' that comes then finds the filter set and leaves that cell to the grid.
                grdViewSinhVienHoTroHPDangKy.EndEdit(DataGridViewDataErrorContexts.LeaveControl)
                ' Clearing the current cell only when the string changes lets a repeated call,
                ' such as Leave after TextChanged already filtered, leave the grid's position
                ' alone.
                If dv.RowFilter <> key Then grdViewSinhVienHoTroHPDangKy.CurrentCell = Nothing
                dv.RowFilter = key
                labSo_ban_ghi.Text = dv.Count

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Filters on every keystroke. Because Ma_sv is matched exactly, a partly typed code shows no
    ''' rows until the whole code is typed.
    ''' </summary>
    Private Sub txtMa_ten_sv_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtMa_ten_sv.TextChanged
        Try
            Call Fillter_data(Nothing, Nothing)
            ' Mono's grid takes the focus when it is filtered: the code box gets it back.
            txtMa_ten_sv.Focus()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' One handler serves all five filter combos. Focus is read before filtering because filtering
    ''' can move it. A combo changed by code, such as FillCombo during Load, is not focused and so
    ''' does not take the focus.
    ''' </summary>
    Private Sub cmbTrang_thai_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbTrang_thai.SelectedIndexChanged, cmbHienThi.SelectedIndexChanged, cmbID_tinh_dau_thau.SelectedIndexChanged, cmbID_loai_chi_tieu.SelectedIndexChanged, cmbID_tinh_thuong_tru.SelectedIndexChanged
        Try
            Dim focused As Boolean = sender.Focused
            Call Fillter_data(Nothing, Nothing)
            ' Mono's grid takes the focus when it is filtered: the combo picked from gets it back.
            If focused Then sender.Focus()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' With a choice selected, this loads that choice's list (index + 1) for the classes in
    ''' ID_lop_list; otherwise it loads all choices. Approve and cancel call this too, to reload
    ''' what was saved.
    ''' </summary>
    Private Sub cmdSearch_Click(sender As System.Object, e As System.EventArgs) Handles cmdSearchDK.Click
        Try
            Dim objDanhSach_BLL As New GarviLin.BLL.Business.DanhSachHoTroHocPhi_BLL
            Dim dt As DataTable
            If cmbThu_tu_uu_tien.SelectedIndex >= 0 Then
                dt = objDanhSach_BLL.Load_DanhSachHoTroHocPhi_List(HeKhoaKhoaLop1.ID_lop_list, cmbThu_tu_uu_tien.SelectedIndex + 1)
            Else
                dt = objDanhSach_BLL.Load_DanhSachHoTroHocPhi_List_All(HeKhoaKhoaLop1.ID_lop_list)
            End If

            ' A new table's DefaultView starts unfiltered and with the ticks the table brings, so
            ' the current filter is applied again right away.
            grdViewSinhVienHoTroHPDangKy.DataSource = dt.DefaultView
            Call Fillter_data(Nothing, Nothing)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the add form modally. The grid changes only on the next search.
    ''' </summary>
    Private Sub cmdDangKy_Click(sender As System.Object, e As System.EventArgs) Handles cmdDangKy.Click
        Try
            Dim frm As New frmDanhSachHoTroHocPhiAdd
            frm.ShowDialog()

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Approves each ticked row in the filtered view with the decision number, date, text and
    ''' status typed on the form. Example: three ticked rows with radDuDK selected make three BLL
    ''' calls with Trang_thai 1 and report 3. Each row is saved by its own call, so an exception
    ''' partway leaves the earlier rows saved and skips the refresh.
    ''' </summary>
    Private Sub cmdDuyet_Click(sender As System.Object, e As System.EventArgs) Handles cmdDuyet_dang_ky.Click
        Try
            ' A ticked box is still in the grid's editor when a toolbar button is clicked.
            grdViewSinhVienHoTroHPDangKy.EndEdit()
            If CheckValidate() = True Then
                ' Even with rows ticked, nothing is saved while the grid has no current row.
                If grdViewSinhVienHoTroHPDangKy.CurrentRow Is Nothing Then Exit Sub

                Dim i As Integer
                Dim objDanhSach_BLL As New GarviLin.BLL.Business.DanhSachHoTroHocPhi_BLL
                Dim dvDanhSachHoTroHocPhi As DataView = grdViewSinhVienHoTroHPDangKy.DataSource

                Dim objDanhSach As GarviLin.Entity.Entity.DanhSachHoTroHocPhi

                ' Index 0 becomes term 1. The year is taken as the combo's text.
                Dim hoc_ky As Integer = cmbHoc_ky.SelectedIndex + 1
                Dim nam_hoc As String = cmbNam_hoc.Text

                For d As Integer = 0 To dvDanhSachHoTroHocPhi.Count - 1
                    If CBool(dvDanhSachHoTroHocPhi.Item(d).Item("Chon")) Then
                        objDanhSach = New GarviLin.Entity.Entity.DanhSachHoTroHocPhi
                        objDanhSach.ID_sv = dvDanhSachHoTroHocPhi.Item(d).Item("ID_sv")
                        objDanhSach.Thu_tu_uu_tien = dvDanhSachHoTroHocPhi.Item(d).Item("Thu_tu_uu_tien")
                        objDanhSach.Hoc_ky = hoc_ky
                        objDanhSach.Nam_hoc = nam_hoc
                        objDanhSach.So_quyet_dinh = txtSo_QD.Text
                        objDanhSach.Ngay_quyet_dinh = dtmNgay_qd.Value

                        objDanhSach.Noi_dung = txtLy_do.Text
                        ' If neither option is selected, Trang_thai keeps whatever value the new
                        ' entity starts with.
                        If radDuDK.Checked Then
                            objDanhSach.Trang_thai = 1
                        ElseIf radKhongDuDK.Checked Then
                            objDanhSach.Trang_thai = 2
                        End If

                        objDanhSach.Nguoi_duyet = gobjUser.UserName
                        ' ID_sv and Thu_tu_uu_tien are passed separately as well as inside the
                        ' entity; the pair identifies the registration to update.
                        objDanhSach_BLL.Update_DanhSachHoTroHocPhi_Duyet(objDanhSach, objDanhSach.ID_sv, objDanhSach.Thu_tu_uu_tien)
                        i = i + 1
                    End If
                Next

                If i > 0 Then
                    ' The Else message also covers the case where neither option is selected.
                    If radDuDK.Checked = True Then
                        Thongbao("Đã xét duyệt " & i.ToString & " sinh viên đủ điều kiện hỗ trợ học phí thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Else
                        Thongbao("Đã xét duyệt " & i.ToString & " sinh viên không đủ điều kiện hỗ trợ học phí thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

                    End If


                Else
                    Thongbao("Bạn phải chọn sinh viên để xét duyệt !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If

                Call cmdSearch_Click(Nothing, Nothing)

            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Cancels approval for each ticked row in the filtered view, keyed by ID_sv and
    ''' Thu_tu_uu_tien, without the form checks approval needs. It then reloads through the search.
    ''' </summary>
    Private Sub cmdXoaXetDuyet_Click(sender As Object, e As System.EventArgs) Handles cmdXoaXetDuyet.Click
        Try
' A ticked box is still in the grid's editor when a toolbar button is clicked.
grdViewSinhVienHoTroHPDangKy.EndEdit()

            If grdViewSinhVienHoTroHPDangKy.CurrentRow Is Nothing Then Exit Sub

            Dim i As Integer
            Dim objDanhSach_BLL As New GarviLin.BLL.Business.DanhSachHoTroHocPhi_BLL
            Dim dvDanhSachHoTroHocPhi As DataView = grdViewSinhVienHoTroHPDangKy.DataSource

            Dim hoc_ky As Integer = cmbHoc_ky.SelectedIndex + 1
            Dim nam_hoc As String = cmbNam_hoc.Text

            For d As Integer = 0 To dvDanhSachHoTroHocPhi.Count - 1
                If CBool(dvDanhSachHoTroHocPhi.Item(d).Item("Chon")) Then
                    objDanhSach_BLL.Update_DanhSachHoTroHocPhi_HuyDuyet(dvDanhSachHoTroHocPhi.Item(d).Item("ID_sv"), dvDanhSachHoTroHocPhi.Item(d).Item("Thu_tu_uu_tien"))
                    i = i + 1
                End If
            Next

            If i > 0 Then
                Thongbao("Đã hủy duyệt " & i.ToString & " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn phải chọn sinh viên để hủy duyệt !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

            Call cmdSearch_Click(Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The schedule form needs a system ID above 0; it receives it through ID_he before it is shown
    ''' modally.
    ''' </summary>
    Private Sub cmdLich_dang_ky_Click(sender As System.Object, e As System.EventArgs) Handles cmdLich_dang_ky.Click
        Try
            If HeKhoaKhoaLop1.ID_he > 0 Then
                Dim frm As New frmDanhSachHoTroHocPhiThoiGianDangKy
                frm.ID_he = HeKhoaKhoaLop1.ID_he
                frm.ShowDialog()
            Else
                Thongbao("Bạn phải chọn hệ đào tạo để quy định đăng ký 1", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the form for the province quota types modally.
    ''' </summary>
    Private Sub cmdLoaiChiTieuTinh_Click(sender As System.Object, e As System.EventArgs) Handles cmdLoaiChiTieuTinh.Click
        Dim frm As New frmLoaiChiTieuTinh
        frm.ShowDialog()
    End Sub
    ''' <summary>
    ''' The report gets the grid's bound view, so it contains only the rows that pass the current
    ''' filter.
    ''' </summary>
    Private Sub cmdPrintChiTiet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintChiTiet.Click
        Dim dv As DataView = grdViewSinhVienHoTroHPDangKy.DataSource


        Dim title As String = "DANH SÁCH SINH VIÊN ĐĂNG KÝ HỖ TRỢ HỌC PHÍ CHI TIẾT"
        Dim subtitle As String = ""

        Dim frm As New frmReportView

        frm.ShowDialog("DanhSachSinhvienDangkyHoTroHocPhiChiTiet", dv, title, subtitle, "", "", False)

    End Sub
    ''' <summary>
    ''' This and the two handlers after it differ from the detailed print only in the report name
    ''' they pass.
    ''' </summary>
    Private Sub cmdPrintChiTietMau2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintChiTietMau2.Click
        Dim dv As DataView = grdViewSinhVienHoTroHPDangKy.DataSource


        Dim title As String = "DANH SÁCH SINH VIÊN ĐĂNG KÝ HỖ TRỢ HỌC PHÍ CHI TIẾT"
        Dim subtitle As String = ""

        Dim frm As New frmReportView

        frm.ShowDialog("DanhSachSinhvienDangkyHoTroHocPhiChiTietMau2", dv, title, subtitle, "", "", False)

    End Sub
    Private Sub cmdPrintChiTietMau3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintChiTietMau3.Click
        Dim dv As DataView = grdViewSinhVienHoTroHPDangKy.DataSource


        Dim title As String = "DANH SÁCH SINH VIÊN ĐĂNG KÝ HỖ TRỢ HỌC PHÍ CHI TIẾT"
        Dim subtitle As String = ""

        Dim frm As New frmReportView

        frm.ShowDialog("DanhSachSinhvienDangkyHoTroHocPhiChiTietMau3", dv, title, subtitle, "", "", False)

    End Sub
    Private Sub cmdPrintChiTietMau4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintChiTietMau4.Click
        Dim dv As DataView = grdViewSinhVienHoTroHPDangKy.DataSource


        Dim title As String = "DANH SÁCH SINH VIÊN ĐĂNG KÝ HỖ TRỢ HỌC PHÍ CHI TIẾT"
        Dim subtitle As String = ""

        Dim frm As New frmReportView

        frm.ShowDialog("DanhSachSinhvienDangkyHoTroHocPhiChiTietMau4", dv, title, subtitle, "", "", False)

    End Sub

    ''' <summary>
    ''' The same bound view goes to the summary report under its own title.
    ''' </summary>
    Private Sub cmdPrintTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintTongHop.Click
        Dim dv As DataView = grdViewSinhVienHoTroHPDangKy.DataSource


        Dim title As String = "DANH SÁCH SINH VIÊN ĐĂNG KÝ HỖ TRỢ HỌC PHÍ TỔNG HỢP"
        Dim subtitle As String = ""

        Dim frm As New frmReportView

        frm.ShowDialog("DanhSachSinhvienDangkyHoTroHocPhiTongHop", dv, title, subtitle, "", "", False)

    End Sub

    ''' <summary>
    ''' The export reads from the grid control rather than the view, starting at row 1, column 1 in
    ''' Times New Roman 12. The Catch keeps errors inside, so the cursor reset after it runs in both
    ''' cases.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Cursor = Cursors.WaitCursor
        Try
            Dim objExcel As New GarviLin.UniLibrary.ExportToExcel
            Dim strTitle As String = ""
            objExcel.ExportFromDataGridViewToExcel(Me.grdViewSinhVienHoTroHPDangKy, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Closes the form; nothing here saves or asks before closing.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub


End Class
