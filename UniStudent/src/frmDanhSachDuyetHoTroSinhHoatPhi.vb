' Lets a user approve or remove monthly living-cost support for students in the classes picked in
' HeKhoaKhoaLop1, for one semester, school year and month range. The left grid,
' grdViewDanhSachDangKyChiTieu, lists students not yet approved. The right grid,
' grdViewDanhSachHoTroSHP, lists approved students, with one Boolean column per month in the range
' and a count of months. Adding and removing go through DanhSachHoTroSinhHoatPhi_BLL one month at
' a time, write a SaveLog entry, then reload both grids. The select-all boxes, the name filter,
' the reports and the Excel export all work on the DataView bound to a grid, and the "Chon" column
' in each view marks the selected rows.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports GarviLin.UniLibrary

Public Class frmDanhSachDuyetHoTroSinhHoatPhi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True only as the last step of Load; cmdList_Click does nothing until then.
    ''' </summary>
    Private Loader As Boolean = False

#Region "Methods"
    ''' <summary>
    ''' Fills the left grid from the BLL and shows how many rows it holds. The semester is sent as
    ''' the combo's list position plus one, so the first entry is semester 1. The month sent is the
    ''' from-month's list position plus one, not its SelectedValue.
    ''' </summary>
    Private Sub Load_danh_sach_sinh_vien_chua_ho_tro_sinh_hoat_phi()
        Try
            Dim dsHoTroSinhHoatPhi As New DanhSachHoTroSinhHoatPhi_BLL
            Dim dtSinhVien As DataTable = dsHoTroSinhHoatPhi.Load_DanhSachHoTroSinhHoatPhi_ChuaDuyet_List(HeKhoaKhoaLop1.ID_lop_list, cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, cmbTu_thang.SelectedIndex + 1)
            Dim dvhp As DataView = dtSinhVien.DefaultView
            ' Binds the DefaultView and not the table, because chkAllSV, txtHo_ten and cmdAdd all
            ' cast DataSource back to DataView.
            grdViewDanhSachDangKyChiTieu.DataSource = dvhp
            txtSo_sv.Text = dvhp.Count
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the right grid from two queries. The first gives the rows shown. The second is used
    ''' only as a lookup of which months each student already has. Both month combos must hold a
    ''' value above zero, with from not later than to. Otherwise only a message is shown and the
    ''' grid is left as it was.
    ''' </summary>
    Private Sub Load_danh_sach_sinh_vien_ho_tro_sinh_hoat_phi()
        Dim bllHoTroSinhHoatPhi As DanhSachHoTroSinhHoatPhi_BLL
        Dim dtHoTroSinhHoatPhi As DataTable
        Dim dvDSChiTieu As DataView
        Try
            If cmbTu_thang.SelectedValue > 0 And cmbDen_thang.SelectedValue > 0 And cmbTu_thang.SelectedValue <= cmbDen_thang.SelectedValue Then
                Dim i, j As Integer
                bllHoTroSinhHoatPhi = New DanhSachHoTroSinhHoatPhi_BLL
                dtHoTroSinhHoatPhi = bllHoTroSinhHoatPhi.Load_DanhSachHoTroSinhHoatPhi_DaDuyet_List(HeKhoaKhoaLop1.ID_lop_list, cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text)
                dvDSChiTieu = bllHoTroSinhHoatPhi.Load_DanhSachHoTroSinhHoatPhi_List(HeKhoaKhoaLop1.ID_lop_list, cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text).DefaultView
                ' The grid must already define columns Thang1 to Thang12. All twelve are hidden
                ' first, so months from an earlier, wider range do not stay visible.
                For i = 1 To 12
                    grdViewDanhSachHoTroSHP.Columns("Thang" & i.ToString).Visible = False
                Next

                For i = CInt(cmbTu_thang.SelectedValue) To CInt(cmbDen_thang.SelectedValue)
                    ' The table is fetched fresh on each call, so these month columns never
                    ' already exist when they are added here.
                    dtHoTroSinhHoatPhi.Columns.Add("Thang" & i.ToString, GetType(Boolean))
                    grdViewDanhSachHoTroSHP.Columns("Thang" & i.ToString).Visible = True
                Next

                dtHoTroSinhHoatPhi.Columns.Add("So_thang_huong", GetType(Integer))

                ' For each student, every month in the range is looked up in the detail view.
                ' Example: for range 3 to 5, with detail rows for months 3 and 5, the result is
                ' Thang3 True, Thang4 False, Thang5 True and So_thang_huong 2.
                For i = 0 To dtHoTroSinhHoatPhi.Rows.Count - 1
                    j = 0
                    For k As Integer = CInt(cmbTu_thang.SelectedValue) To CInt(cmbDen_thang.SelectedValue)

                        ' ID_sv is written without quotes, so the filter compares it as a number.
                        ' The filter is replaced on each pass, so no earlier filter carries over.
                        dvDSChiTieu.RowFilter = "ID_sv=" & dtHoTroSinhHoatPhi.Rows(i)("ID_sv").ToString & " AND Thang=" & k.ToString
                        If dvDSChiTieu.Count > 0 Then
                            dtHoTroSinhHoatPhi.Rows(i)("Thang" & k.ToString) = True
                            j = j + 1
                        Else
                            dtHoTroSinhHoatPhi.Rows(i)("Thang" & k.ToString) = False
                        End If

                    Next
                    dtHoTroSinhHoatPhi.Rows(i)("So_thang_huong") = j
                Next

                ' Bound as a DataView, which chkAllHP, cmdRemove and the report buttons expect
                ' when they cast DataSource.
                grdViewDanhSachHoTroSHP.DataSource = dtHoTroSinhHoatPhi.DefaultView
                txtSo_sv_dt_hp.Text = dtHoTroSinhHoatPhi.DefaultView.Count
            Else
                Thongbao("Bạn phải chọn từ tháng, đến tháng !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub TuyBienTheoDonViSudung()
        Dim strChuongTrinh As String = gDon_vi_su_dung

        Select Case strChuongTrinh
            Case "PELVILIO"

        End Select
    End Sub

#End Region


#Region "Windown Form Event"

    ''' <summary>
    ''' Fills the filters and sets up both grids before Loader is set to True, so a list request
    ''' cannot run against empty combos.
    ''' </summary>
    Private Sub frmDanhSachDoiTuongNopHocPhi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
        Add_Thang(cmbTu_thang)
        Add_Thang(cmbDen_thang)
        SetUpDataGridView(grdViewDanhSachDangKyChiTieu)
        SetUpDataGridView(grdViewDanhSachHoTroSHP)
        TuyBienTheoDonViSudung()
        ThietLapHienThiBaoCao(cmdPrint, Nothing)
        Loader = True
    End Sub

    ''' <summary>
    ''' Paints the whole form with a linear gradient from gBgColor1 to gBgColor2 at a 90-degree
    ''' angle. The brush is disposed once the fill is done.
    ''' </summary>
    Private Sub frmDanhSachDoiTuongNopHocPhi_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim rect As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        Dim brush As Brush = New Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()
    End Sub

    Private Sub frmDanhSachDoiTuongNopHocPhi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sets Chon on every row of the left view to the box's state. An empty view is left untouched.
    ''' Before any list is loaded, DataSource is Nothing and the resulting error is shown through
    ''' Thongbao.
    ''' </summary>
    Private Sub chkAllHS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllSV.CheckedChanged
        Dim dv As DataView
        Try
            dv = CType(grdViewDanhSachDangKyChiTieu.DataSource, DataView)
            If dv.Count > 0 Then
                Me.Cursor = Cursors.WaitCursor
                ' Walks the view, not the table. Rows hidden by the name filter keep their old
                ' Chon value.
                ' Ends the grid's pending cell edit first, or Mono's grid would write its old value back over the row.
                grdViewDanhSachDangKyChiTieu.EndEdit()
                For i As Integer = 0 To dv.Count - 1
                    dv(i)("Chon") = chkAllSV.Checked
                Next i
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Sets Chon on every row of the approved view, in the same way as chkAllSV does for the left
    ''' grid.
    ''' </summary>
    Private Sub chkAllHP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllHP.CheckedChanged
        Dim dv As DataView
        Try
            dv = CType(grdViewDanhSachHoTroSHP.DataSource, DataView)
            If dv.Count > 0 Then
                Me.Cursor = Cursors.WaitCursor
                ' As in chkAllSV: the grid's pending cell edit is ended first.
                grdViewDanhSachHoTroSHP.EndEdit()
                For i As Integer = 0 To dv.Count - 1
                    dv(i)("Chon") = chkAllHP.Checked
                Next i
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Filters the left grid to an exact Ma_sv match or a Ho_ten containing the typed text.
    ''' Clearing the box clears the filter. The student count is then updated to the rows still
    ''' visible.
    ''' </summary>
    Private Sub txtHo_ten_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHo_ten.TextChanged
        Dim dv As DataView
        Dim sFilter As String
        Try
            If Not grdViewDanhSachDangKyChiTieu.DataSource Is Nothing Then
                dv = CType(grdViewDanhSachDangKyChiTieu.DataSource, DataView)
                sFilter = ""
                If txtHo_ten.Text <> "" Then
                    ' Single quotes are doubled so the filter expression stays valid. For example,
                    ' O'Ha becomes 'O''Ha'.
                    sFilter = "Ma_sv='" & txtHo_ten.Text.Replace("'", "''") & "'" & " OR Ho_ten LIKE '%" & txtHo_ten.Text.Replace("'", "''") & "%'"
                End If
                ' Mono's grid keeps the cell of a row the filter hides, and takes the focus: the box being typed in gets it back.
                grdViewDanhSachDangKyChiTieu.CurrentCell = Nothing
                dv.RowFilter = sFilter
                txtHo_ten.Focus()
                txtSo_sv.Text = dv.Count
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the not-yet-approved list first, then the approved list with its month columns.
    ''' </summary>
    Private Sub cmdList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdList.Click
        Try
            If Loader Then
                Me.Cursor = Cursors.WaitCursor
                Load_danh_sach_sinh_vien_chua_ho_tro_sinh_hoat_phi()
                Load_danh_sach_sinh_vien_ho_tro_sinh_hoat_phi()
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Inserts one record per selected student per month in the range. It needs both months chosen
    ''' with from not later than to, a semester and a non-empty year. Otherwise only the message is
    ''' shown.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim bllHoTroSinhHoatPhi As DanhSachHoTroSinhHoatPhi_BLL
        Dim dvDanhSachDuyetSHP As DataView
        Dim strUser_Action As String
        Dim i, j As Integer
        Dim dsHoTroSinhHoatPhi As DanhSachHoTroSinhHoatPhi
        Try
            bllHoTroSinhHoatPhi = New DanhSachHoTroSinhHoatPhi_BLL
            dvDanhSachDuyetSHP = CType(grdViewDanhSachDangKyChiTieu.DataSource, DataView)
            strUser_Action = "Thêm hỗ trợ sinh hoạt phí gồm những sinh viên sau: "
            If (cmbTu_thang.SelectedIndex >= 0 And cmbDen_thang.SelectedIndex >= 0) And (cmbTu_thang.SelectedValue <= cmbDen_thang.SelectedValue) And (cmbHoc_ky.SelectedIndex >= 0) And cmbNam_hoc.Text <> "" Then
                Me.Cursor = Cursors.WaitCursor
                ' Commits the grid's pending edit so that a checkbox just clicked is counted in
                ' Chon.
                grdViewDanhSachDangKyChiTieu.CommitEdit(DataGridViewDataErrorContexts.Commit)
                ' Walks the view, so rows hidden by the name filter are not added even if they are
                ' checked.
                For i = 0 To dvDanhSachDuyetSHP.Count - 1
                    ' AndAlso stops at an empty So_tin_chi_dk, so the numeric comparison only runs
                    ' on a value. Students with zero or no So_tin_chi_dk are skipped.
                    If CBool(dvDanhSachDuyetSHP(i)("Chon")) AndAlso dvDanhSachDuyetSHP(i)("So_tin_chi_dk").ToString <> "" AndAlso dvDanhSachDuyetSHP(i)("So_tin_chi_dk") > 0 Then
                        For j = CInt(cmbTu_thang.SelectedValue) To CInt(cmbDen_thang.SelectedValue)
                            ' Months that already have a record are skipped, so running Add again
                            ' over the same range creates no duplicates.
                            If Not bllHoTroSinhHoatPhi.CheckExist_svDanhSachHoTroSinhHoatPhi(CInt(dvDanhSachDuyetSHP(i)("ID_sv")), cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, j) Then
                                dsHoTroSinhHoatPhi = New DanhSachHoTroSinhHoatPhi
                                dsHoTroSinhHoatPhi.ID_sv = CInt(dvDanhSachDuyetSHP(i)("ID_sv"))
                                dsHoTroSinhHoatPhi.Thang = j
                                dsHoTroSinhHoatPhi.Hoc_ky = cmbHoc_ky.SelectedIndex + 1
                                dsHoTroSinhHoatPhi.Nam_hoc = cmbNam_hoc.Text
                                dsHoTroSinhHoatPhi.So_tien_sinh_hoat_phi = 0
                                dsHoTroSinhHoatPhi.Nguoi_duyet = gobjUser.UserName
                                bllHoTroSinhHoatPhi.Insert_DanhSachHoTroSinhHoatPhi(dsHoTroSinhHoatPhi)
                                ' Ma_sv is appended once per month inserted. A student added for
                                ' months 3 to 5 appears three times in the log text.
                                strUser_Action = strUser_Action & dvDanhSachDuyetSHP(i)("Ma_sv").ToString & "; "
                            End If
                        Next

                    End If
                Next
                ' The log is saved even when no record was inserted. Both lists are then reloaded
                ' so the newly approved students move to the right grid.
                SaveLog(LoaiSuKien.Them, strUser_Action)
                Load_danh_sach_sinh_vien_ho_tro_sinh_hoat_phi()
                Load_danh_sach_sinh_vien_chua_ho_tro_sinh_hoat_phi()

                Me.Cursor = Cursors.Default
                Thongbao("Đã thêm danh sách hỗ trợ sinh hoạt phí thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn phải chọn học kỳ, năm học, từ tháng, đến tháng để hỗ trợ sinh hoạt phí !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes every month in the range for each checked row of the approved view, whether or not a
    ''' record exists for that month. iCount counts students, not months.
    ''' </summary>
    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        Dim bllHoTroSinhHoatPhi As DanhSachHoTroSinhHoatPhi_BLL
        Dim dvDanhSachDuyetSHP As DataView
        Dim strUser_Action As String
        Dim i, j, iCount As Integer
        Try
            bllHoTroSinhHoatPhi = New DanhSachHoTroSinhHoatPhi_BLL
            dvDanhSachDuyetSHP = CType(grdViewDanhSachHoTroSHP.DataSource, DataView)
            strUser_Action = "Xóa hỗ trợ sinh hoạt phí gồm những sinh viên sau: "
            iCount = 0
            ' The wait cursor is set before the filter check, so the Else branch restores it as
            ' well.
            Me.Cursor = Cursors.WaitCursor
            grdViewDanhSachHoTroSHP.CommitEdit(DataGridViewDataErrorContexts.Commit)
            If (cmbTu_thang.SelectedIndex >= 0 And cmbDen_thang.SelectedIndex >= 0) And (cmbTu_thang.SelectedValue <= cmbDen_thang.SelectedValue) And (cmbHoc_ky.SelectedIndex >= 0) And cmbNam_hoc.Text <> "" Then

                For i = 0 To dvDanhSachDuyetSHP.Count - 1
                    If CBool(dvDanhSachDuyetSHP(i)("Chon")) Then
                        For j = CInt(cmbTu_thang.SelectedValue) To CInt(cmbDen_thang.SelectedValue)
                            bllHoTroSinhHoatPhi.Delete_DanhSachHoTroSinhHoatPhi(CInt(dvDanhSachDuyetSHP(i)("ID_sv")), cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, j)
                        Next
                        iCount = iCount + 1
                        strUser_Action = strUser_Action & dvDanhSachDuyetSHP(i)("Ma_sv").ToString & "; "
                    End If
                Next
                ' The log entry is written even when iCount is 0. In that case the second message
                ' is shown instead of the count.
                SaveLog(LoaiSuKien.Xoa, strUser_Action)
                Load_danh_sach_sinh_vien_ho_tro_sinh_hoat_phi()
                Load_danh_sach_sinh_vien_chua_ho_tro_sinh_hoat_phi()
                Me.Cursor = Cursors.Default
                If iCount > 0 Then
                    Thongbao("Đã xóa " & iCount.ToString & " sinh viên hỗ trợ sinh hoạt phí thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn hãy chọn sinh viên để xóa và số tiền sinh viên chưa được duyệt !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Me.Cursor = Cursors.Default
                Thongbao("Bạn phải chọn học kỳ, năm học, từ tháng, đến tháng để hỗ trợ sinh hoạt phí !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the detailed report into C1Report1 from the approved view, using the current month
    ''' range, then shows it in frmReportView. strYear is passed empty.
    ''' </summary>
    Private Sub cmdBaoCaoChiTietSinhVien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBaoCaoChiTietSinhVien.Click
        Dim dv As DataView
        Try
            dv = CType(grdViewDanhSachHoTroSHP.DataSource, DataView)
            Dim strReportTitle As String = ""
            Dim strPrintName As String = ""
            Dim strDepartment As String = ""
            Dim strYear As String = ""

            strReportTitle = "BÁO CÁO DANH SÁCH HỖ TRỢ "
            strDepartment = HeKhoaKhoaLop1.Tieu_de
            TaoBaoCaoDanhSachDuyetHoTroSinhHoatPhi(C1Report1, 2220, 6034, 360, 360, "DanhSachDuyetHoTroSinhHoatPhiChiTiet", dv, strReportTitle, strDepartment, _
                 strYear, CInt(cmbTu_thang.SelectedValue), CInt(cmbDen_thang.SelectedValue))
            Dim _frm As New frmReportView
            _frm.mReportName = "DanhSachDuyetHoTroSinhHoatPhiChiTiet"
            _frm.mdtData = dv
            _frm.ShowDialog(C1Report1)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Same as cmdBaoCaoChiTietSinhVien_Click, apart from the report name passed to
    ''' TaoBaoCaoDanhSachDuyetHoTroSinhHoatPhi and frmReportView.
    ''' </summary>
    Private Sub cmdBaoCaoChiTietSinhVienMau2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBaoCaoChiTietSinhVienMau2.Click
        Dim dv As DataView
        Try
            dv = CType(grdViewDanhSachHoTroSHP.DataSource, DataView)
            Dim strReportTitle As String = ""
            Dim strPrintName As String = ""
            Dim strDepartment As String = ""
            Dim strYear As String = ""

            strReportTitle = "BÁO CÁO DANH SÁCH HỖ TRỢ "
            strDepartment = HeKhoaKhoaLop1.Tieu_de
            TaoBaoCaoDanhSachDuyetHoTroSinhHoatPhi(C1Report1, 2220, 6034, 360, 360, "DanhSachDuyetHoTroSinhHoatPhiChiTietMau2", dv, strReportTitle, strDepartment, _
                 strYear, CInt(cmbTu_thang.SelectedValue), CInt(cmbDen_thang.SelectedValue))
            Dim _frm As New frmReportView
            _frm.mReportName = "DanhSachDuyetHoTroSinhHoatPhiChiTietMau2"
            _frm.mdtData = dv
            _frm.ShowDialog(C1Report1)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Unlike the two detailed reports, this one does not build C1Report1 first. It hands the
    ''' approved view, titles and report name to a frmReportView.ShowDialog overload.
    ''' </summary>
    Private Sub cmdBaoCaoTongHopTheoLop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBaoCaoTongHopTheoLop.Click
        Dim dv As DataView
        Try
            Dim strReportTitle As String = ""
            Dim strPrintName As String = ""
            Dim strDepartment As String = ""
            Dim strYear As String = ""

            strReportTitle = "BÁO CÁO DANH SÁCH HỖ TRỢ "
            strDepartment = HeKhoaKhoaLop1.Tieu_de
            Dim _frm As New frmReportView
            dv = CType(grdViewDanhSachHoTroSHP.DataSource, DataView)
            _frm.ShowDialog("DanhSachDuyetHoTroSinhHoatPhiTongHop", dv, strReportTitle, strDepartment, strYear, "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Exports the approved grid to Excel. The cursor is reset after the Try block, so it returns
    ''' to normal even when the export fails.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim objExcel As New ExportToExcel
            Dim sReportTitle As String = ""

            ' Only the approved grid is exported; the not-yet-approved grid is not included.
            objExcel.ExportFromDataGridViewToExcel(grdViewDanhSachHoTroSHP, Nothing, 1, 1, "Times New Roman", 12)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#End Region

End Class
