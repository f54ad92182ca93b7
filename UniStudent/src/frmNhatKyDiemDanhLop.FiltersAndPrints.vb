' Manages a class attendance log: it saves one entry from the edit controls, loads a selected grid
' row back into those controls, filters and sorts the grid, prints reports, and copies checked
' rows to another date. Every step works on the DataView bound to grdNhatKyDiemDanhLop. The term
' and year handlers load that view, the search handler narrows and sorts it, and the print and
' copy handlers read it as it stands. Selecting a row stores mID_nhat_ky_diem_danh, mID_cb,
' mID_lop and mID_mon, which the save handler reuses when mAdd is False. The combo handlers only
' act once loader is True.
#Region "Imports"
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Imports GarviLin.Entity.Entity


#End Region

Partial Public Class frmNhatKyDiemDanhLop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stops at once if CheckInputData fails. It then builds an entity from the edit controls and
    ''' either inserts it (mAdd True, no matching entry) or updates the row chosen in the grid. On
    ''' success it disables the edit controls, shows the command buttons and refreshes through
    ''' trvLop_Select. Any exception, including a failed conversion, is shown as a message and
    ''' nothing after it runs.
    ''' </summary>
    Private Sub cmdSave_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If CheckInputData() = False Then Exit Sub

            Dim NhatKyDiemDanhLop_BLL As New NhatKyDiemDanhLop_BLL
            Dim NhatKyDiemDanhLop As New NhatKyDiemDanhLop
            NhatKyDiemDanhLop.Hoc_ky = cmbHoc_ky.Text
            NhatKyDiemDanhLop.Nam_hoc = cmbNam_hoc.Text
            NhatKyDiemDanhLop.ID_lop = HeKhoaKhoaLop1.cmbID_lop.SelectedValue
            NhatKyDiemDanhLop.ID_mon = cmbID_mon.SelectedValue
            NhatKyDiemDanhLop.ID_cb = cmbID_cb.SelectedValue
            NhatKyDiemDanhLop.Ngay_diem_danh = dtpNgay_diem_danh.Value.Date
            ' DayOfWeek counts Sunday as 0, so the stored day runs from 1 for Sunday to 7 for
            ' Saturday. For example, a Wednesday (3) is stored as 4.
            NhatKyDiemDanhLop.Thu_diem_danh = (dtpNgay_diem_danh.Value.Date.DayOfWeek + 1)
            NhatKyDiemDanhLop.Ca_hoc = cmbCa_hoc.Text
            NhatKyDiemDanhLop.Phong_hoc = txtPhong_hoc.Text.Trim
            ' With no group selected, Nhom_thu is stored as 0 rather than taken from an empty
            ' SelectedValue.
            If cmbNhom_thu.SelectedIndex >= 0 Then
                NhatKyDiemDanhLop.Nhom_thu = cmbNhom_thu.SelectedValue

            Else
                NhatKyDiemDanhLop.Nhom_thu = 0
            End If
            NhatKyDiemDanhLop.Ten_lop_ghep = txtTen_lop_ghep.Text.Trim
            NhatKyDiemDanhLop.Lop_ghep = chkLop_ghep.Checked
            ' CInt throws on empty or non-numeric text, so these four fields must hold numbers or
            ' the catch reports the error and nothing is saved.
            NhatKyDiemDanhLop.Si_so_lop = CInt(txtSi_so_lop.Text.Trim)
            NhatKyDiemDanhLop.Si_so_di_hoc = CInt(txtSi_so_di_hoc.Text.Trim)
            ' The two optional counts are assigned only when filled in; otherwise they keep
            ' whatever value the new entity starts with.
            If txtSi_so_lop_dd.Text.Trim <> "" Then
                NhatKyDiemDanhLop.Si_so_lop_dd = CInt(txtSi_so_lop_dd.Text.Trim)
            End If
            If txtSi_so_di_hoc_dd.Text.Trim <> "" Then
                NhatKyDiemDanhLop.Si_so_di_hoc_dd = CInt(txtSi_so_di_hoc_dd.Text.Trim)
            End If
            NhatKyDiemDanhLop.Tong_so_tiet = CInt(txtTong_so_tiet.Text.Trim)
            NhatKyDiemDanhLop.So_tiet_day = CInt(txtSo_tiet_day.Text.Trim)
            ' The trimmed text is converted implicitly to the property's type, and a blank box is
            ' saved as 0 minutes.
            If txtSo_phut_that_thoat.Text.Trim <> "" Then
                NhatKyDiemDanhLop.So_phut_that_thoat = txtSo_phut_that_thoat.Text.Trim
            Else
                NhatKyDiemDanhLop.So_phut_that_thoat = 0
            End If

            NhatKyDiemDanhLop.Khong_ghi_hinh = chkKhong_ghi_hinh.Checked
            NhatKyDiemDanhLop.Khong_thoat_lop = chkKhong_thoat_lop.Checked
            NhatKyDiemDanhLop.Ghi_chu = txtGhi_chu.Text.Trim
            NhatKyDiemDanhLop.Nghi_hoc = chkNghi_hoc.Checked
            NhatKyDiemDanhLop.Hoc_bu = chkHoc_bu.Checked
            NhatKyDiemDanhLop.Khong_bat_cam = chkKhong_bat_cam.Checked

            ' Both the create and modify stamps are set to the current user and time on every
            ' save, whether it inserts or updates.
            NhatKyDiemDanhLop.CreateUserName = gobjUser.UserName
            NhatKyDiemDanhLop.CreateDate = Date.Now
            NhatKyDiemDanhLop.ModifyUserName = gobjUser.UserName
            NhatKyDiemDanhLop.ModifyDate = Date.Now
            If mAdd = True Then
                ' Insertion happens only when the existence check returns 0. Any other result
                ' shows the message and leaves without refreshing.
                If NhatKyDiemDanhLop_BLL.CheckExist_svNhatKyDiemDanhLop(NhatKyDiemDanhLop) = 0 Then
                    NhatKyDiemDanhLop_BLL.Insert_NhatKyDiemDanhLop(NhatKyDiemDanhLop)
                Else
                    Thongbao("Thông tin nhật ký này đã tồn tại, vui lòng kiểm tra lại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
            Else
                ' A combo left without a positive value falls back to the id stored from the grid
                ' row by the selection handler, so an update keeps the row's class, teacher and
                ' subject.
                If NhatKyDiemDanhLop.ID_lop <= 0 Then NhatKyDiemDanhLop.ID_lop = mID_lop
                If NhatKyDiemDanhLop.ID_cb <= 0 Then NhatKyDiemDanhLop.ID_cb = mID_cb
                If NhatKyDiemDanhLop.ID_mon <= 0 Then NhatKyDiemDanhLop.ID_mon = mID_mon
                NhatKyDiemDanhLop_BLL.Update_NhatKyDiemDanhLop(NhatKyDiemDanhLop, mID_nhat_ky_diem_danh)
            End If
            Thongbao("Lưu thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Enable_Controls(False)
            VisibleCmd(True)
            trvLop_Select()

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current grid row into the edit controls and stores the row's ids in form fields
    ''' for a later update. It leaves at once when the grid has no data source or no current row.
    ''' </summary>
    Private Sub grdQuanLyHopLop_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdNhatKyDiemDanhLop.SelectionChanged
        Try
            If grdNhatKyDiemDanhLop.DataSource Is Nothing Then Exit Sub
            If grdNhatKyDiemDanhLop.CurrentRow Is Nothing Then Exit Sub
            Dim dtv As DataView = grdNhatKyDiemDanhLop.DataSource
            ' The row index is used as a position in the bound DataView, so it follows that view's
            ' current filter and sort order.
            Dim i As Integer = grdNhatKyDiemDanhLop.CurrentRow.Index
            mID_nhat_ky_diem_danh = dtv(i)("ID_nhat_ky_diem_danh")

            mID_cb = dtv(i)("ID_cb")
            ' mdtGiaoVien is copied so this filter does not disturb the shared table's default
            ' view. The department is set before the teacher because its change handler refills
            ' cmbID_cb with that department's teachers. If the teacher is not in the table,
            ' dtv1(0) throws and the remaining controls stay unfilled.
            If mID_cb > 0 Then
                Dim dtv1 As DataView = mdtGiaoVien.Copy.DefaultView
                dtv1.RowFilter = "ID_cb = " & mID_cb.ToString
                cmbID_bm.SelectedValue = dtv1(0)("ID_bm")
                cmbID_cb.SelectedValue = mID_cb
            End If

            mID_lop = dtv(i)("ID_lop").ToString
            mID_mon = dtv(i)("ID_mon").ToString
            ' Text values are assigned straight from the row; check boxes receive "True"/"False"
            ' strings, which convert implicitly to Boolean.
            cmbNhom_thu.Text = dtv(i)("Nhom_thu").ToString
            chkLop_ghep.Checked = dtv(i)("Lop_ghep").ToString
            txtTen_lop_ghep.Text = dtv(i)("Ten_lop_ghep").ToString
            mSi_so_lop = dtv(i)("Si_so_lop")
            txtSi_so_lop.Text = dtv(i)("Si_so_lop").ToString
            txtSi_so_di_hoc.Text = dtv(i)("Si_so_di_hoc").ToString
            txtSi_so_lop_dd.Text = dtv(i)("Si_so_lop_dd").ToString
            txtSi_so_di_hoc_dd.Text = dtv(i)("Si_so_di_hoc_dd").ToString
            txtTong_so_tiet.Text = dtv(i)("Tong_so_tiet").ToString
            txtSo_tiet_day.Text = dtv(i)("So_tiet_day").ToString
            txtSo_phut_that_thoat.Text = dtv(i)("So_phut_that_thoat").ToString
            chkKhong_ghi_hinh.Checked = dtv(i)("Khong_ghi_hinh")
            chkKhong_thoat_lop.Checked = dtv(i)("Khong_thoat_lop")
            chkNghi_hoc.Checked = dtv(i)("Nghi_hoc")
            ' Marks the date picker as checked before setting its value, so the copy handler's
            ' check for a chosen attendance date passes after a row is selected.
            dtpNgay_diem_danh.Checked = True
            dtpNgay_diem_danh.Value = dtv(i)("Ngay_diem_danh")
            cmbCa_hoc.Text = dtv(i)("Ca_hoc").ToString
            txtPhong_hoc.Text = dtv(i)("Phong_hoc").ToString
            txtGhi_chu.Text = dtv(i)("Ghi_chu").ToString
            chkHoc_bu.Checked = dtv(i)("Hoc_bu").ToString
            ' When loader is True, setting the subject raises the subject handler, which can
            ' replace the period total just loaded with the subject's value from mdtMonHoc.
            If cmbID_mon.DataSource IsNot Nothing Then cmbID_mon.SelectedValue = dtv(i)("ID_mon").ToString

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds the whole RowFilter from the search controls each time any listed control changes,
    ''' replacing the previous filter. Starting with "1 = 1" lets every condition be appended as "
    ''' And ...". chkGVKhongDiemDanh is read here but is not in the Handles list, so it takes effect
    ''' on the next listed change.
    ''' </summary>
    Private Sub dtpTu_ngay_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
       dtpTu_ngay.ValueChanged, dtpDen_ngay.ValueChanged,
        chkHocTheoTKB_tim_kiem.CheckedChanged,
        chkNghi_hoc_tim_kiem.CheckedChanged, chkDi_hoc_tim_kiem.CheckedChanged,
        chkKhong_ghi_hinh_tim_kiem.CheckedChanged, chkKhong_thoat_lop_tim_kiem.CheckedChanged,
        chkThat_thoat_gio_tim_kiem.CheckedChanged,
        chkHoc_bu_tim_kiem.CheckedChanged,
        txtTen_lop.Leave, txtTen_mon.Leave, txtCreateUserName.Leave,
        chkChua_nhap_sv.CheckedChanged, chkChua_nhap_so_tiet.CheckedChanged, txtID_cb.Leave
        Try
            Dim sFilter As String = "1 = 1"
            Dim sTu_ngay, sDen_ngay As Date
            If dtpTu_ngay.Checked = True Then
                sTu_ngay = dtpTu_ngay.Value.Date
                ' The bounds use the date part only, written with Date.ToString, and are inclusive
                ' at both ends.
                sFilter &= " And Ngay_diem_danh >='" & sTu_ngay.ToString & "'"
            End If
            If dtpDen_ngay.Checked = True Then
                sDen_ngay = dtpDen_ngay.Value.Date
                sFilter &= " And Ngay_diem_danh <='" & sDen_ngay.ToString & "'"
            End If
            If txtID_cb.Text.Trim <> "" Then
                ' Single quotes are doubled so a name containing one stays inside the literal. The
                ' teacher box is matched exactly against Ho_ten, and the class name exactly
                ' against Ten_lop.
                sFilter &= " And Ho_ten = '" & txtID_cb.Text.Trim.Replace("'", "''") & "'"
            End If
            If txtTen_lop.Text.Trim <> "" Then
                sFilter &= " And Ten_lop = '" & txtTen_lop.Text.Trim.Replace("'", "''") & "'"
            End If
            If txtTen_mon.Text.Trim <> "" Then
                ' Subject and creator use LIKE with wildcards on both sides, so any partial match
                ' passes.
                sFilter &= " And Ten_mon Like '%" & txtTen_mon.Text.Trim.Replace("'", "''") & "%'"
            End If
            If txtCreateUserName.Text.Trim <> "" Then
                sFilter &= " And CreateUserName Like '%" & txtCreateUserName.Text.Trim.Replace("'", "''") & "%'"
            End If
            If chkChua_nhap_sv.Checked = True Then
                sFilter &= " And Si_so_di_hoc = '0'"
            End If
            If chkChua_nhap_so_tiet.Checked = True Then
                sFilter &= " And So_tiet_giang = '0'"
            End If
            ' The two check boxes add opposite conditions. With both checked, the filter reads
            ' Nghi_hoc = 'True' And Nghi_hoc = 'False' and shows no rows. The same holds for the
            ' Hoc_bu pair below.
            If chkNghi_hoc_tim_kiem.Checked = True Then
                sFilter &= " And Nghi_hoc = 'True'"
            End If
            If chkDi_hoc_tim_kiem.Checked = True Then
                sFilter &= " And Nghi_hoc = 'False'"
            End If
            If chkKhong_ghi_hinh_tim_kiem.Checked = True Then
                sFilter &= " And Khong_ghi_hinh = 'True'"
            End If
            If chkKhong_thoat_lop_tim_kiem.Checked = True Then
                sFilter &= " And Khong_thoat_lop = 'True'"
            End If
            If chkThat_thoat_gio_tim_kiem.Checked = True Then
                sFilter &= " And So_phut_that_thoat > '0'"
            End If
            If chkHoc_bu_tim_kiem.Checked = True Then
                sFilter &= " And Hoc_bu = 'True'"
            End If
            If chkHocTheoTKB_tim_kiem.Checked = True Then
                sFilter &= " And Hoc_bu = 'False'"
            End If
            If chkGVKhongDiemDanh.Checked = True Then
                sFilter &= " And Si_so_lop_dd=0"
            End If

            ' If the grid has no data source, setting RowFilter throws and the catch shows the
            ' message. Otherwise the filtered view is sorted by date, then Khoa_hoc, then Ten_lop,
            ' and the label shows the number of visible rows.
            Dim dtvKyDiemDanh As DataView = grdNhatKyDiemDanhLop.DataSource
            dtvKyDiemDanh.RowFilter = sFilter
            dtvKyDiemDanh.Sort = "Ngay_diem_danh, Khoa_hoc, Ten_lop"
            grdNhatKyDiemDanhLop.DataSource = dtvKyDiemDanh
            labSo_lop.Text = dtvKyDiemDanh.Count
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the grid's current view, with its filter and sort, to the report viewer, so the
    ''' report lists exactly the rows on screen. An empty view returns without a message. The cursor
    ''' is reset on both the success and error paths.
    ''' </summary>
    Private Sub cmdPrint_DanhSachHopLop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint_DanhSachHopLop.Click
        Try
            Dim dtv As New DataView
            dtv = grdNhatKyDiemDanhLop.DataSource
            ' A grid with no data source makes dtv Nothing here, so Count throws and the catch
            ' reports it.
            If dtv.Count = 0 Then Exit Sub
            Cursor = Cursors.WaitCursor
            Dim ptitle As String = "DANH SÁCH ĐIỂM DANH"

            Dim psub_tieu_de As String = ""
            Dim psub_tieu_de2 As String = ""
            psub_tieu_de = HeKhoaKhoaLop1.Tieu_de
            Dim objForm As New frmReportView
            Dim sReportFile As String = "BaoCaoDanhSachDiemDanhLop"
            objForm.ShowDialog(sReportFile, dtv, ptitle, psub_tieu_de, psub_tieu_de2, "", False)
            Cursor = Cursors.Default
        Catch Ex As Exception
            Cursor = Cursors.Default
            Thongbao(Ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the attendance list, using the faculty attendance-rate report and title over
    ''' the currently visible rows.
    ''' </summary>
    Private Sub cmdPrint_ThongKeHopLopKhoa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdThongKeTyKeDiHocTheoKhoa.Click
        Try
            Dim dtv As New DataView
            dtv = grdNhatKyDiemDanhLop.DataSource
            If dtv.Count = 0 Then Exit Sub
            Cursor = Cursors.WaitCursor
            Dim ptitle As String = "THỐNG KÊ TỶ LỆ ĐI HỌC THEO KHOA"

            Dim psub_tieu_de As String = ""
            Dim psub_tieu_de2 As String = ""
            psub_tieu_de = HeKhoaKhoaLop1.Tieu_de
            Dim objForm As New frmReportView
            Dim sReportFile As String = "BaoCaoThongKeSoLieuDiHocTheoKhoa"
            objForm.ShowDialog(sReportFile, dtv, ptitle, psub_tieu_de, psub_tieu_de2, "", False)
            Cursor = Cursors.Default
        Catch Ex As Exception
            Cursor = Cursors.Default
            Thongbao(Ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow again, using the faculty lost-teaching-time report over the currently visible
    ''' rows.
    ''' </summary>
    Private Sub cmdPrint_ThongKeHopLopGVCN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmThongKeThatThoatTheoKhoa.Click
        Try
            Dim dtv As New DataView
            dtv = grdNhatKyDiemDanhLop.DataSource
            If dtv.Count = 0 Then Exit Sub
            Cursor = Cursors.WaitCursor
            Dim ptitle As String = "THỐNG KÊ THẤT THOÁT GIỜ GIẢNG THEO KHOA"

            Dim psub_tieu_de As String = ""
            Dim psub_tieu_de2 As String = ""
            psub_tieu_de = HeKhoaKhoaLop1.Tieu_de
            Dim objForm As New frmReportView
            Dim sReportFile As String = "BaoCaoThongKeSoLieuThatThoatGioGiangTheoKhoa"
            objForm.ShowDialog(sReportFile, dtv, ptitle, psub_tieu_de, psub_tieu_de2, "", False)
            Cursor = Cursors.Default
        Catch Ex As Exception
            Cursor = Cursors.Default
            Thongbao(Ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the period total from the chosen subject's row in a copy of mdtMonHoc. The box is left
    ''' unchanged when the subject is not found, and nothing happens while loader is False.
    ''' </summary>
    Private Sub cmbID_mon_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_mon.SelectedIndexChanged
        Try
            If loader = False Then Exit Sub
            If cmbID_mon.SelectedIndex >= 0 Then
                Dim dtv As New DataView
                dtv = mdtMonHoc.Copy.DefaultView
                dtv.RowFilter = "ID_mon = " & cmbID_mon.SelectedValue.ToString
                If dtv.Count > 0 Then txtTong_so_tiet.Text = dtv(0)("Tong_so_tiet").ToString
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Limits the teacher combo to the chosen department, or shows every teacher when no department
    ''' is selected. The filter is applied to a copy, so mdtGiaoVien's own view is untouched.
    ''' </summary>
    Private Sub cmbID_bm_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_bm.SelectedIndexChanged
        Try
            If loader = False Then Exit Sub
            If cmbID_bm.SelectedIndex >= 0 Then
                Dim dtv As DataView = mdtGiaoVien.Copy.DefaultView
                dtv.RowFilter = "ID_bm = " & cmbID_bm.SelectedValue.ToString
                FillCombo(cmbID_cb, dtv)
            Else
                Dim dtv As DataView = mdtGiaoVien.Copy.DefaultView
                dtv.RowFilter = "1 = 1"
                FillCombo(cmbID_cb, dtv)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the import dialog for the current term and year. After it closes, the grid is reloaded
    ''' through the year handler so imported entries appear, without the search filter.
    ''' </summary>
    Private Sub cmdImport_excel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdImport_excel.Click
        Try
            Dim frmNhatKyDiemDanhLop_Excel As New frmNhatKyDiemDanhLop_Excel
            frmNhatKyDiemDanhLop_Excel.mHoc_ky = cmbHoc_ky.Text
            frmNhatKyDiemDanhLop_Excel.mNam_hoc = cmbNam_hoc.Text
            frmNhatKyDiemDanhLop_Excel.ShowDialog()
            cmbNam_hoc_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Copies every visible row whose Chon column is true to the date in dtpNgay_diem_danh. It
    ''' requires both filter dates to be checked and equal, so that exactly one day is being copied,
    ''' and the attendance date must be checked.
    ''' </summary>
    Private Sub cmdSaoChepDiemDanh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSaoChepDiemDanh.Click
        Try
            If dtpTu_ngay.Checked = False Then
                Thongbao("Bạn phải lọc Từ ngày để sao chép!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If dtpDen_ngay.Checked = False Then
                Thongbao("Bạn phải lọc Đến ngày để sao chép!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If dtpTu_ngay.Checked = True And dtpDen_ngay.Checked = True Then
                If dtpTu_ngay.Value.Date <> dtpDen_ngay.Value.Date Then
                    Thongbao("Bạn phải chọn Từ ngày bằng Đến ngày để sao chép!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
            End If
            If dtpNgay_diem_danh.Checked = False Then
                Thongbao("Bạn phải chọn Ngày điểm danh để sao chép!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim dtv As DataView = grdNhatKyDiemDanhLop.DataSource
            Dim NhatKyDiemDanhLop_BLL As New NhatKyDiemDanhLop_BLL
            ' Loops over the filtered view, so checked rows hidden by the current filter are not
            ' copied.
            For i As Integer = 0 To dtv.Count - 1
                If dtv(i)("Chon") Then
                    Dim NhatKyDiemDanhLop As New NhatKyDiemDanhLop
                    NhatKyDiemDanhLop.Hoc_ky = dtv(i)("Hoc_ky").ToString
                    NhatKyDiemDanhLop.Nam_hoc = dtv(i)("Nam_hoc").ToString
                    NhatKyDiemDanhLop.ID_lop = dtv(i)("ID_lop").ToString
                    NhatKyDiemDanhLop.ID_mon = dtv(i)("ID_mon").ToString
                    NhatKyDiemDanhLop.ID_cb = dtv(i)("ID_cb").ToString
                    ' The copy keeps class, subject, teacher, session, room, group, class size and
                    ' periods from the source row. It takes the new date, recomputes the weekday
                    ' the same way as save, and resets attendance, lost minutes, the flags and the
                    ' note.
                    NhatKyDiemDanhLop.Ngay_diem_danh = dtpNgay_diem_danh.Value.Date
                    NhatKyDiemDanhLop.Thu_diem_danh = (NhatKyDiemDanhLop.Ngay_diem_danh.DayOfWeek + 1)
                    NhatKyDiemDanhLop.Ca_hoc = dtv(i)("Ca_hoc").ToString
                    NhatKyDiemDanhLop.Phong_hoc = dtv(i)("Phong_hoc").ToString
                    NhatKyDiemDanhLop.Nhom_thu = dtv(i)("Nhom_thu").ToString
                    NhatKyDiemDanhLop.Ten_lop_ghep = dtv(i)("Ten_lop_ghep").ToString
                    NhatKyDiemDanhLop.Lop_ghep = dtv(i)("Lop_ghep").ToString
                    NhatKyDiemDanhLop.Si_so_lop = dtv(i)("Si_so_lop").ToString
                    NhatKyDiemDanhLop.Si_so_di_hoc = 0
                    NhatKyDiemDanhLop.Tong_so_tiet = dtv(i)("Tong_so_tiet").ToString
                    NhatKyDiemDanhLop.So_tiet_day = dtv(i)("So_tiet_day").ToString
                    NhatKyDiemDanhLop.So_phut_that_thoat = 0
                    NhatKyDiemDanhLop.Khong_ghi_hinh = False
                    NhatKyDiemDanhLop.Khong_thoat_lop = False
                    NhatKyDiemDanhLop.Nghi_hoc = 0
                    NhatKyDiemDanhLop.Khong_bat_cam = 0
                    NhatKyDiemDanhLop.Ghi_chu = ""
                    NhatKyDiemDanhLop.Hoc_bu = False
                    NhatKyDiemDanhLop.CreateUserName = gobjUser.UserName
                    NhatKyDiemDanhLop.CreateDate = Date.Now
                    NhatKyDiemDanhLop.ModifyUserName = gobjUser.UserName
                    NhatKyDiemDanhLop.ModifyDate = Date.Now
                    If Not NhatKyDiemDanhLop_BLL.CheckExist_svNhatKyDiemDanhLop(NhatKyDiemDanhLop) Then
                        NhatKyDiemDanhLop_BLL.Insert_NhatKyDiemDanhLop(NhatKyDiemDanhLop)
                    End If
                End If
            Next
            ' After the loop, the grid is reloaded for the current term and year, so the search
            ' filter is not reapplied.
            Thongbao("Sao chép thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            cmbNam_hoc_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Requires a training system in HeKhoaKhoaLop1. It then loads the log for mID_lops_new and the
    ''' selected term and year, binds the result to the grid and shows its row count. Nothing
    ''' happens while loader is False.
    ''' </summary>
    Private Sub cmbNam_hoc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNam_hoc.SelectedIndexChanged
        Try
            If loader = False Then Exit Sub
            If HeKhoaKhoaLop1.cmbID_he.SelectedIndex < 0 Then
                Thongbao("Bạn phải chọn Hệ đào tạo!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim dtv As DataView = Load_NhatKyDiemDanhLop(mID_lops_new, cmbHoc_ky.Text, cmbNam_hoc.Text)
            grdNhatKyDiemDanhLop.DataSource = dtv
            labSo_lop.Text = dtv.Count
        Catch Ex As Exception
            Thongbao(Ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same reload as the year handler, triggered by a change of term.
    ''' </summary>
    Private Sub cmbHoc_ky_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHoc_ky.SelectedIndexChanged
        Try
            If loader = False Then Exit Sub
            If HeKhoaKhoaLop1.cmbID_he.SelectedIndex < 0 Then
                Thongbao("Bạn phải chọn Hệ đào tạo!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim dtv As DataView = Load_NhatKyDiemDanhLop(mID_lops_new, cmbHoc_ky.Text, cmbNam_hoc.Text)
            grdNhatKyDiemDanhLop.DataSource = dtv
            labSo_lop.Text = dtv.Count
        Catch Ex As Exception
            Thongbao(Ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
