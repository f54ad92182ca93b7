' Sets up the form and builds its result grid from data gathered through several business objects.
' Load prepares the grid, the HeKhoaKhoaLop1 selector and the combos, and applies button
' permissions. It sets Loader last, and the search handler checks Loader before doing anything.
' Each selector selection event that carries a class list copies it into dsID_lop, which the
' search later passes to the discipline and training-score loaders. When optChua_xet is checked,
' the search computes a fresh list from aggregated scores, discipline records, training scores and
' the regulation's settings; otherwise it reloads a saved list and recomputes its combined
' averages, and both paths bind the grid in a 10-point or 4-point layout.
Partial Public Class frmXetHocBong
    Inherits System.Windows.Forms.Form

    Private Sub frmXetHocBong_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' SetUpDataGridView runs both before and after the selector and combo loading, so the grid
        ' setup is applied again once those loads have finished.
        Call SetUpDataGridView(Me.grdView)
        Call HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        Call Fill_Combo()
        Call SetUpDataGridView(Me.grdView)
        Call SetQuyenTruyCap(Me.cmdProcess, Nothing, Nothing, Me.cmdDelete)
        Call ThietLapHienThiBaoCao(Me.cmdPrint, Nothing)
        ' Index 0 gives the saved-list lookup plan number 1, because the search passes
        ' SelectedIndex + 1. Loader is set last so the search ignores clicks until every setup
        ' step above has completed.
        cmbPhuongan.SelectedIndex = 0
        Loader = True
    End Sub

    Private Sub frmXetHocBong_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim ARect As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim aBrush As Brush
        ' Angle 90 runs the gradient vertically from gBgColor1 to gBgColor2; each Paint creates a
        ' new brush, so it is disposed right after the fill.
        aBrush = New Drawing2D.LinearGradientBrush(ARect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(aBrush, 0, 0, Me.Width, Me.Height)
        aBrush.Dispose()
    End Sub

    Private Sub frmDanhHieuThiDuaTapThe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' On Delete, the key goes first to the selector's own handler and then HandleCombo_Delkey
        ' is called with this form.
        If e.KeyCode = Keys.Delete Then Call HeKhoaKhoaLop1.HeKhoaKhoaLop_KeyDown(sender, e)
        If e.KeyCode = Keys.Delete Then Call HandleCombo_Delkey(Me)
    End Sub

    Private Sub trvLop_Select() Handles HeKhoaKhoaLop1.HeKhoaKhoaChuyenNganhLop_Selected_
        Try
            ' dsID_lop keeps the last non-null class list, so an event that reports no list leaves
            ' the previous list in place.
            If Me.HeKhoaKhoaLop1.ID_lop_list IsNot Nothing Then
                dsID_lop = Me.HeKhoaKhoaLop1.ID_lop_list

            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSeach.Click
        Try

            ' Clicks that arrive before Load has finished are ignored.
            If Loader = False Then Exit Sub
            If optChua_xet.Checked = True Then
                If CheckInputData() = False Then Exit Sub
                'Nếu tìm vào chưa xét
                Dim clsDanhSachSV As New GarviLin.BLL.Business.DanhSachSinhVien_BLL(Me.HeKhoaKhoaLop1.ID_lop_list, False)
                dtDSSV = clsDanhSachSV.Danh_sach_sinh_vien
                If dtDSSV.Rows.Count = 0 Then
                    Call Thongbao("Không có sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                Tong_so_sv = dtDSSV.Rows.Count
                ProgressBar1.Visible = True

                ' Every threshold and rounding setting below is copied from the regulation object
                ' into form fields; within this method they are assigned only here, and the
                ' saved-list branch reads several of them.
                clsDiemCore = New GarviLin.MarkCore.Business.DiemTongHop(Me.HeKhoaKhoaLop1.ID_he, gobjUser.UserName)
                Me.ThangDiem_XetHocBong = clsDiemCore.QuyChe.ThangDiem_XetHocBong
                Diem_hoc_phan_dat_xethocbong = clsDiemCore.QuyChe.Diem_hoc_phan_dat_xethocbong
                Diem_thi_dat_xethocbong = clsDiemCore.QuyChe.Diem_thi_dat_xethocbong
                Diem_kiem_tra_dat_xethocbong = clsDiemCore.QuyChe.Diem_kiem_tra_dat_xethocbong
                Kiem_tra_diem_thi_duoi5 = clsDiemCore.QuyChe.Kiem_tra_diem_thi_duoi5
                Uu_tien_diem_hoc_tap = clsDiemCore.QuyChe.Uu_tien_diem_hoc_tap
                DiemRenluyen_QuyDoi = clsDiemCore.QuyChe.DiemRenluyen_QuyDoi
                TBCMR_XetHocBong = clsDiemCore.QuyChe.TBCMR_XetHocBong
                TBCHT_lam_tron = clsDiemCore.QuyChe.TBCHT_lam_tron
                Diem_RL_QD_LamTron = clsDiemCore.QuyChe.Diem_RL_QD_LamTron
                Muc_xu_ly_ky_luat = clsDiemCore.QuyChe.Muc_xu_ly_ky_luat
                TBCRL_lam_tron = clsDiemCore.QuyChe.TBCRL_lam_tron

                ' Aggregation must run before the Load call, which reads the aggregated results
                ' for the same semester, year and class object; an empty result ends the search
                ' without a message.
                clsDiemCore.TongHopDiemHocKy_XetHocBong(CInt(Me.cmbHoc_ky.Text), Me.cmbNam_hoc.Text, Me.HeKhoaKhoaLop1.objLop)
                dtDiem = clsDiemCore.Load_DiemTongHopHocKy_XetHocBong(CInt(Me.cmbHoc_ky.Text), Me.cmbNam_hoc.Text, Me.HeKhoaKhoaLop1.objLop, ThangDiem_XetHocBong, False, False, False, True)
                If dtDiem.Rows.Count <= 0 Then Exit Sub

                clsXetHocBong = New GarviLin.BLL.Business.DanhSachHocBong_BLL(Me.HeKhoaKhoaLop1.ID_lop_list, Me.HeKhoaKhoaLop1.ID_he)
                dsXepLoaiHocTap = clsXetHocBong.dsXepLoaiHocTap
                dsXepLoaiHocTap10 = clsXetHocBong.dsXepLoaiHocTap10

                Dim cls_KyLuat As New GarviLin.BLL.Business.KyLuat_BLL(dsID_lop)
                dtKL = cls_KyLuat.Load_KyLuat(CInt(Me.cmbHoc_ky.SelectedValue), Me.cmbNam_hoc.Text)

                Dim clsDiemRenLuyen As New GarviLin.BLL.Business.DiemRenLuyen_BLL(dsID_lop, CInt(Me.cmbHoc_ky.SelectedValue), Me.cmbNam_hoc.Text, True)
                Dim Hoc_ky As Integer = 1
                ' Hoc_ky is fixed at 1 and passed with the discipline level and rounding setting
                ' from the regulation; the semester itself reaches the constructor through
                ' cmbHoc_ky.SelectedValue.
                dtRL = clsDiemRenLuyen.TongHop_DiemRenLuyenKy(dtDSSV, Muc_xu_ly_ky_luat, Hoc_ky, TBCRL_lam_tron, Nothing, 0)

                ' clsXetHocBong is rebuilt on dsID_lop, and this instance builds the list and
                ' stays in the field, where the saved-list branch later uses it.
                clsXetHocBong = New GarviLin.BLL.Business.DanhSachHocBong_BLL(dsID_lop, Me.HeKhoaKhoaLop1.ID_he)
                ' Each amount box must be empty or numeric after trimming: "" and " 500000 " pass,
                ' while "abc" shows a message and ends the search.
                If Not (txtXs.Text = "" OrElse IsNumeric(txtXs.Text.Trim)) _
                    Or Not (txtGioi.Text = "" OrElse IsNumeric(txtGioi.Text.Trim)) _
                    Or Not (txtKha.Text = "" OrElse IsNumeric(txtKha.Text.Trim)) _
                    Then Call Thongbao("Số tiền bạn nhập không phải là dạng số", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter) : Exit Sub
                If Not (txtSo_tin_chi.Text = "" OrElse IsNumeric(txtSo_tin_chi.Text.Trim)) Then Call Thongbao("Số tín chỉ bạn nhập không phải là dạng số", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter) : Exit Sub
                ' Empty amount and credit boxes are passed as 0; otherwise their raw text is
                ' passed.
                dtXetHocBong = clsXetHocBong.DanhSachSV_XetHocBong_Lite(dtDiem, dtKL, dtRL, CInt(Me.cmbHoc_ky.SelectedValue), Me.cmbNam_hoc.Text, Me.ProgressBar1, IIf(txtXs.Text = "", 0, txtXs.Text), IIf(txtGioi.Text = "", 0, txtGioi.Text), IIf(txtKha.Text = "", 0, txtKha.Text), dsXepLoaiHocTap, dsXepLoaiHocTap10, Diem_kiem_tra_dat_xethocbong, Diem_hoc_phan_dat_xethocbong, Diem_thi_dat_xethocbong, ThangDiem_XetHocBong, Diem_RL_QD_LamTron, TBCMR_XetHocBong, TBCHT_lam_tron, Diem_RL_QD_LamTron, IIf(txtSo_tin_chi.Text = "", 0, txtSo_tin_chi.Text))

                Dim dtb As DataTable = LoadDS_SinhVien()
                ' A ThangDiem_XetHocBong of 0 selects the 10-point layout; any other value selects
                ' the 4-point layout.
                If ThangDiem_XetHocBong = 0 Then
                    Call FormatDataViewThangDiem10()
                Else
                    Call FormatDataViewThangDiem4()
                End If
                ' The grid binds to the table returned by LoadDS_SinhVien rather than to
                ' dtXetHocBong.
                Me.grdView.DataSource = dtb.DefaultView
            Else
                'Neu tim vao da xet
                Dim dtXetHocBong As DataTable = clsXetHocBong.Load_DanhSachSV_DaXet_HocBong(CInt(Me.cmbHoc_ky.Text), Me.cmbNam_hoc.Text, Me.cmbPhuongan.SelectedIndex + 1, Me.HeKhoaKhoaLop1.objLop1)
                Dim Hoc_ky As Integer = 1
                Dim clsDiemRenLuyen As New GarviLin.BLL.Business.DiemRenLuyen_BLL(dsID_lop, CInt(Me.cmbHoc_ky.SelectedValue), Me.cmbNam_hoc.Text, True)
                Dim dtRenLuyen As DataTable = clsDiemRenLuyen.TongHop_DiemRenLuyenKy(dtXetHocBong, Muc_xu_ly_ky_luat, Hoc_ky, TBCRL_lam_tron, Nothing, 0)
                ' The four result columns are added as strings only when missing, so a table that
                ' already has them keeps its own columns.
                If Not dtRenLuyen.Columns.Contains("Diem_RL_QD10") Then
                    dtRenLuyen.Columns.Add("Diem_RL_QD10", GetType(String))
                End If
                If Not dtRenLuyen.Columns.Contains("Diem_RL_QD4") Then
                    dtRenLuyen.Columns.Add("Diem_RL_QD4", GetType(String))
                End If
                If Not dtRenLuyen.Columns.Contains("TBCMR10") Then
                    dtRenLuyen.Columns.Add("TBCMR10", GetType(String))
                End If
                If Not dtRenLuyen.Columns.Contains("TBCMR4") Then
                    dtRenLuyen.Columns.Add("TBCMR4", GetType(String))
                End If
                ' For each row, the combined average is Round(Round(TBCHT, TBCHT_lam_tron) +
                ' converted score, TBCHT_lam_tron). For example, a TBCHT10 of 7.456 rounded to 2
                ' digits gives 7.46, and adding a converted score of 0.50 gives 7.96. Rows with an
                ' empty TBCHT10 or TBCHT4 leave that combined column empty.
                For i As Integer = 0 To dtRenLuyen.Rows.Count - 1
                    dtRenLuyen.Rows(i)("Diem_RL_QD10") = Math.Round(clsXetHocBong.dsDiemRenLuyenQuyDoi.QuyDoiDiemRenLuyenThang10(dtRenLuyen.Rows(i)("Tong_diem_rl")), Diem_RL_QD_LamTron)
                    dtRenLuyen.Rows(i)("Diem_RL_QD4") = Math.Round(clsXetHocBong.dsDiemRenLuyenQuyDoi.QuyDoiDiemRenLuyenThang4(dtRenLuyen.Rows(i)("Tong_diem_rl")), Diem_RL_QD_LamTron)
                    If dtRenLuyen.Rows(i)("TBCHT10").ToString <> "" Then
                        dtRenLuyen.Rows(i)("TBCMR10") = Math.Round(Math.Round(CDbl(dtRenLuyen.Rows(i)("TBCHT10").ToString), TBCHT_lam_tron) + dtRenLuyen.Rows(i)("Diem_RL_QD10"), TBCHT_lam_tron)
                    End If
                    If dtRenLuyen.Rows(i)("TBCHT4").ToString <> "" Then
                        dtRenLuyen.Rows(i)("TBCMR4") = Math.Round(Math.Round(CDbl(dtRenLuyen.Rows(i)("TBCHT4").ToString), TBCHT_lam_tron) + dtRenLuyen.Rows(i)("Diem_RL_QD4"), TBCHT_lam_tron)
                    End If
                Next
                ' Both the total and txtSo_sv_hb get the row count, and the note is read from the
                ' first row only.
                If dtXetHocBong.Rows.Count > 0 Then
                    lblTong_sv.Text = CStr(dtXetHocBong.Rows.Count)
                    txtSo_sv_hb.Text = CStr(dtXetHocBong.Rows.Count)
                    txtGhi_chu.Text = CStr(dtXetHocBong.Rows(0).Item("Ghi_chu"))

                    txtSo_tien_da_xet.Text = Format(0, "###,###")

                Else
                    ' With no saved rows the summary boxes are reset, including txtPT_sv_HB, which
                    ' the non-empty case leaves unchanged.
                    lblTong_sv.Text = "0"
                    txtSo_sv_hb.Text = "0"
                    txtPT_sv_HB.Text = "0"
                    txtGhi_chu.Text = ""
                    txtSo_tien_da_xet.Text = "0"
                End If
                If ThangDiem_XetHocBong = 0 Then
                    Call FormatDataViewThangDiem10()
                Else
                    Call FormatDataViewThangDiem4()
                End If
                ' The grid binds to the recomputed training-score table, not to the saved list
                ' itself.
                Me.grdView.DataSource = dtRenLuyen.DefaultView
            End If
        Catch ex As Exception
            ' An exception from either branch is shown as a message; if it occurs before the
            ' binding, the grid keeps its previous data.
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
