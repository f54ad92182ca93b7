' Searches students by code, name and birth date, optionally limited to the classes chosen in
' HeKhoaKhoaLop1, and shows the matches in grdViewKetQua with columns taken from the display group
' picked in cmbID_hien_thi. Load fills the group combo, the display-field tree and the grid, and
' only then sets Loader so that later combo changes reload the tree. Each search builds a fresh
' TimKiemNangCao_BLL from the filled boxes, formats the grid and binds the returned DataView. The
' filter box then narrows that same view. The toolbar buttons open the profile, SMS, Excel and
' report screens, and the report buttons read the grid's current row through Data().
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Public Class frmTimKiemDonGian
    ''' <summary>
    ''' Stays False while Load runs, so SelectedIndexChanged events raised while the combo is filled
    ''' or its index is set do not reload the tree early; Load sets it True as its last step.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Replaced by a new instance on every search, so conditions from an earlier search never pile
    ''' up; the filter and column-format code always use whichever instance is current.
    ''' </summary>
    Dim clsSearch As New TimKiemNangCao_BLL
    ''' <summary>
    ''' Only Count and BaoCaoTieuDe(0) are read, to build the heading text passed to several
    ''' reports.
    ''' </summary>
    Dim clsBaocao As New BaoCaoTieuDe_BLL
#Region "Form Load"
    Private Sub frmTimKiemDonGian_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        ' The same comma-separated group list is also passed to both Load_Truong_HienThi calls, so
        ' the combo and the tree draw from the same groups only while all three copies match.
        Dim dt As DataTable = clsSearch.getFieldGroup("201,202,203,204,205,206,207,208,209,210,211,212,213,214,215")
        clsSearch.gLang_tran = gLang_tran
        ' With gLang_tran set, the combo shows GroupNameEn with FieldGroup as value; otherwise
        ' FillCombo uses its own default columns.
        If gLang_tran Then
            FillCombo(cmbID_hien_thi, dt, "FieldGroup", "GroupNameEn")
        Else
            FillCombo(cmbID_hien_thi, dt)
        End If
        ' Picks the first group so SelectedValue is set for the tree load below; with no groups it
        ' stays Nothing, and CheckInputData then rejects every search.
        If cmbID_hien_thi.Items.Count >= 1 Then
            cmbID_hien_thi.SelectedIndex = 0
        End If
        ThietLapHienThiBaoCao(cmdPrint_, Nothing)
        SetUpDataGridView(grdViewKetQua)
        ' Called directly because Loader is still False here, so setting SelectedIndex above did
        ' not load the tree.
        TruongHienThi.Load_Truong_HienThi(cmbID_hien_thi.SelectedValue, "201,202,203,204,205,206,207,208,209,210,211,212,213,214,215")
        TuyBienTheoDonViSuDung()
        Loader = True
    End Sub
#End Region
#Region "Cac phuong thuc dung chung"
    Private Sub frmTimKiemDonGian_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rec As New Rectangle(0, 0, Me.Width, Me.Height)
        ' The 90 degree angle makes a vertical gradient from gBgColor1 to gBgColor2 over the
        ' form's full size; the brush is disposed after every paint.
        Dim br As System.Drawing.Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rec, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
    End Sub
    Private Sub frmTimKiemDonGian_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If

    End Sub
    ''' <summary>
    ''' Raised when a display field is picked in the tree; it reformats the grid columns for the
    ''' current group and search object without running the query again.
    ''' </summary>
    Private Sub TruongHienThi_Select() Handles TruongHienThi.TreeNodeTruongHienThiSelected_
        Try
            FormatGridView(clsSearch, cmbID_hien_thi.SelectedValue, grdViewKetQua, False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "Thay doi cac tuy chon"
    Private Sub cmbID_hien_thi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_hien_thi.SelectedIndexChanged
        Try
            ' Ignores index changes until Load has finished.
            If Not Loader Then Return
            TruongHienThi.Load_Truong_HienThi(cmbID_hien_thi.SelectedValue, "201,202,203,204,205,206,207,208,209,210,211,212,213,214,215")
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "Tim kiem theo tuy chon"
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            ' Validation runs before the search object is replaced, so a failed check keeps the
            ' previous results and conditions.
            If Not CheckInputData() Then Exit Sub
            clsSearch = New TimKiemNangCao_BLL
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            ' Each non-empty box adds one AND condition on v_svHoSoSinhVien in group 201: exact
            ' match on code, LIKE on name, equality on the trimmed birth-date text. Empty boxes
            ' add nothing.
            If txtMa_sinh_vien.Text.Trim <> "" Then clsSearch.AddFieldSearch(clsSearch.getFieldSearchID("Ma_sv", "v_svHoSoSinhVien", 201), "=", "AND", txtMa_sinh_vien.Text.Trim, "")
            If txtHo_ten.Text.Trim <> "" Then clsSearch.AddFieldSearch(clsSearch.getFieldSearchID("Ho_ten", "v_svHoSoSinhVien", 201), "LIKE", "AND", txtHo_ten.Text.Trim, "")
            If txtNgay_sinh.Text.Trim <> "" Then clsSearch.AddFieldSearch(clsSearch.getFieldSearchID("Ngay_sinh", "v_svHoSoSinhVien", 201), "=", "AND", txtNgay_sinh.Text.Trim, "")
            ' Columns are formatted for the selected group before the result is bound.
            FormatGridView(clsSearch, cmbID_hien_thi.SelectedValue, grdViewKetQua, False)
            Dim strID_lop As String = ""
            ' The class list is only applied when a value above 0 is chosen for ID_he; otherwise
            ' an empty string is passed.
            If HeKhoaKhoaLop1.ID_he > 0 Then strID_lop = HeKhoaKhoaLop1.ID_lop_list

            grdViewKetQua.DataSource = clsSearch.KetQuaTimKiem(0, strID_lop, chkBan_ghi_co_du_lieu.Checked)
            ' DataSource is used as a DataView, so Count is the number of returned rows; the label
            ' shows 0 when nothing was bound.
            If Not grdViewKetQua.DataSource Is Nothing Then
                lblSo_sv.Text = grdViewKetQua.DataSource.Count
            Else
                lblSo_sv.Text = 0
            End If
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region
#Region "Loc du lieu hien thi"
    Private Sub txtLoc_du_lieu_hien_thi_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLoc_du_lieu_hien_thi.TextChanged
        Try
            ' The row filter is rebuilt from scratch on every keystroke over the view bound by the
            ' last search; nothing happens before a search.
            If Not grdViewKetQua.DataSource Is Nothing Then
                Dim tb As DataView
                tb = grdViewKetQua.DataSource
                Dim c As String = ""
                ' Each display field adds an OR clause suited to its type: 1 is text matched with
                ' LIKE when the input is not a date, 2 is date equality when it is, and 3 is
                ' numeric equality for numeric non-date input. For example, "an" with text fields
                ' Ho_ten and Ma_sv gives "Ho_ten LIKE '%an%' OR Ma_sv LIKE '%an%'".
                For i As Integer = 0 To clsSearch.FieldShow.Count - 1
                    Dim FieldShow As TimKiemNangCaoTruongHienThi
                    FieldShow = clsSearch.FieldShow.FieldShow(i)
                    If FieldShow.FieldType = 1 And Not IsDate(txtLoc_du_lieu_hien_thi.Text.Trim) Then
                        If c <> "" Then
                            ' Single quotes are doubled so the typed text stays inside the LIKE
                            ' string literal.
                            c += " OR " + FieldShow.FieldID + " LIKE '%" + txtLoc_du_lieu_hien_thi.Text.Trim.Replace("'", "''") + "%'"
                        Else
                            c += FieldShow.FieldID + " LIKE '%" + txtLoc_du_lieu_hien_thi.Text.Trim.Replace("'", "''") + "%'"
                        End If
                    End If
                    If FieldShow.FieldType = 2 And IsDate(txtLoc_du_lieu_hien_thi.Text.Trim) Then
                        If c <> "" Then
                            ' The parsed date is written month first between # delimiters, the
                            ' date literal form of DataView expressions; 5 March 2001 becomes
                            ' #03/05/2001#.
                            c += " OR " + FieldShow.FieldID + "=#" + CDate(txtLoc_du_lieu_hien_thi.Text.Trim).ToString("MM/dd/yyyy") + "#"
                        Else
                            c += FieldShow.FieldID + "=#" + CDate(txtLoc_du_lieu_hien_thi.Text.Trim).ToString("MM/dd/yyyy") + "#"
                        End If
                    End If
                    If FieldShow.FieldType = 3 And IsNumeric(txtLoc_du_lieu_hien_thi.Text.Trim) And Not IsDate(txtLoc_du_lieu_hien_thi.Text.Trim) Then
                        If c <> "" Then
                            ' Numeric input is inserted unquoted.
                            c += " OR " + FieldShow.FieldID + "=" + txtLoc_du_lieu_hien_thi.Text.Trim + ""
                        Else
                            c += FieldShow.FieldID + "=" + txtLoc_du_lieu_hien_thi.Text.Trim + ""
                        End If
                    End If
                    FieldShow = Nothing
                Next
                ' If no field qualified, c is empty and assigning it clears any previous filter.
                tb.RowFilter = c
                ' The label now shows the filtered count, not the search total.
                lblSo_sv.Text = tb.Count
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

#End Region
#Region "Cac phuong thuc xu ly tren thanh cong cu"
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub cmdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdView.Click
        Try
            Dim dv As New DataView
            dv = grdViewKetQua.DataSource
            If dv Is Nothing Then Exit Sub
            Dim idSV As New ArrayList
            ' Collects ID_sv from every row still visible after filtering, in view order, so the
            ' profile form can step through exactly the listed students; the grid's current row
            ' index is passed as the starting position.
            For i As Integer = 0 To dv.Count - 1
                idSV.Add(dv.Item(i)("ID_sv"))
            Next
            ' The class list comes from the logged-in user's dsID_lop_sql, not from the class
            ' picker on this form.
            Dim strID_lop As String = gobjUser.dsID_lop_sql
            Dim strID_dt As Integer = grdViewKetQua.CurrentRow.Index
            Dim frm As New frmHoSoSinhVien(idSV, strID_dt, strID_lop)

            frm.mID_lops = strID_lop
            ' mID_dt and mID_he are set to 0 after construction, whatever the constructor did with
            ' them.
            frm.mID_dt = 0
            frm.mID_he = 0
            frm.MdiParent = My.Forms.frmMain
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.Show()

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSMS.Click
        Try
            Dim frmSms As New GarviLin.UniLibrary.frmSendSMS
            Dim dv As DataView
            dv = grdViewKetQua.DataSource
            frmSms.Tieu_de_mac_dinh = "Phòng QLSV thông báo"
            frmSms.Noi_dung_mac_dinh = ""
            frmSms.UserName = gobjUser.UserName
            If Not dv Is Nothing Then
                ' The table is copied and the current RowFilter reapplied, so the SMS form gets
                ' the same visible rows without sharing the grid's table.
                Dim dt As DataTable = dv.Table.Copy
                dt.DefaultView.RowFilter = dv.RowFilter
                frmSms.ShowDialog(dt.DefaultView)
            Else
                Thongbao("Không có sinh viên nào để gửi tin nhắn !", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try

        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            If grdViewKetQua.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim ClsExcel As New GarviLin.UniLibrary.ExportToExcel
            ' Exports the grid as currently shown, so an active filter also limits the sheet.
            ClsExcel.ExportFromDataGridViewToExcel(grdViewKetQua, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region
#Region "Tùy biến theo đơn vị sử dụng"
    Private Sub TuyBienTheoDonViSuDung()
        ' The three extra print buttons are only made visible for this unit code; for any other
        ' unit their visibility is left as the designer set it.
        If gDon_vi_su_dung = "FENDATEC" Then
            cmdPrintGiayXacNhanMau7.Visible = True
            cmdPrintGiayXacNhanMau8.Visible = True
            cmdPrintGiayXacNhanMau9.Visible = True
        End If
    End Sub
#End Region
#Region "In giay xac nhan sinh vien"
    Private Function CheckInputData() As Boolean
        ' ctrlFocus remembers the first control that failed a check; the only check is that a
        ' display group is selected.
        Dim ctrlFocus As System.Windows.Forms.Control = Nothing
        If Not ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()
        If cmbID_hien_thi.SelectedValue Is Nothing Then
            SetErrPro(cmbID_hien_thi, ErrorProvider1, "Bạn hãy chọn nhóm hiển thị !", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = cmbID_hien_thi
        End If
        ' True when nothing failed. Otherwise the method beeps, shows the message and moves focus
        ' to the first failing control.
        If ctrlFocus Is Nothing Then
            CheckInputData = True
        Else
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            CheckInputData = False
            ctrlFocus.Focus()
        End If

    End Function
    Private Sub cmdPrint_giay_xn_sv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_giay_xn_sv.Click
        Try
            Dim tb As DataTable = Data()
            Dim strCoquan_chuquan As String = ""
            ' The heading is the first report title's school name in upper case with " XÁC NHẬN"
            ' appended; it stays empty when clsBaocao holds no entries.
            If clsBaocao.Count > 0 Then strCoquan_chuquan = clsBaocao.BaoCaoTieuDe(0).Tieu_de_Ten_truong.ToUpper & " XÁC NHẬN"
            Dim frm As New frmReportView
            ' The third argument is omitted, so ShowDialog uses its default for it.
            frm.ShowDialog("GiayXacNhanSinhVien", tb, , strCoquan_chuquan)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmdPrint_sv_hoc_phi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_sv_hoc_phi.Click
        Try
            Dim tb As DataTable = Data()
            Dim frm As New frmReportView
            ' Unlike the heading-based reports, this one and the next two pass empty strings and
            ' False instead of a school heading.
            frm.ShowDialog("GiayXacNhanSV_MucHocPhi", tb, "", "", "", "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdPrint_don_ht_hp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_don_ht_hp.Click
        Try
            Dim tb As DataTable = Data()
            Dim frm As New frmReportView
            frm.ShowDialog("GiayXacNhanSV_MucHocPhi_DoiTuongGiam", tb, "", "", "", "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdXN_hoctap_ren_luyen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXN_hoctap_ren_luyen.Click
        Try
            Dim tb As DataTable = Data()
            Dim frm As New frmReportView
            frm.ShowDialog("GiayXacNhanDiem_Renluyen", tb, "", "", "", "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Reads ID_sv from the bound view at the grid's current row index and loads that student's
    ''' full record. If any step throws, it shows the message and returns Nothing, which callers
    ''' then pass to the report.
    ''' </summary>
    Private Function Data() As DataTable
        Try
            Dim dvBangTam As DataView = grdViewKetQua.DataSource
            Dim clsThongTinSV As New ThongTinSinhVien_BLL
            ' Assumes the grid row index and the view position refer to the same row.
            Dim tb As DataTable = clsThongTinSV.Load_ThongTinSinhVien(dvBangTam.Item(grdViewKetQua.CurrentRow.Index)("ID_sv"))
            Return tb
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''' <summary>
    ''' Same steps as the confirmation print above, using the loan report.
    ''' </summary>
    Private Sub CmdPrint_VayVon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPrint_VayVon.Click
        Try
            Dim tb As DataTable = Data()
            Dim strCoquan_chuquan As String = ""
            If clsBaocao.Count > 0 Then strCoquan_chuquan = clsBaocao.BaoCaoTieuDe(0).Tieu_de_Ten_truong.ToUpper & " XÁC NHẬN"
            Dim frm As New frmReportView
            frm.ShowDialog("GiayXacNhanVayVon", tb, , strCoquan_chuquan)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps again, using the transport-card report.
    ''' </summary>
    Private Sub cmdPrint_ve_xe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_ve_xe.Click
        Try
            Dim tb As DataTable = Data()
            Dim strCoquan_chuquan As String = ""
            If clsBaocao.Count > 0 Then strCoquan_chuquan = clsBaocao.BaoCaoTieuDe(0).Tieu_de_Ten_truong.ToUpper & " XÁC NHẬN"
            Dim frm As New frmReportView
            frm.ShowDialog("GiayChungNhanSinhVienLamVeXe", tb, , strCoquan_chuquan)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' One handler serves all three sample buttons and picks the report name from the sender's
    ''' Name: cmdPrintGiayXacNhanMau8 gives "GiayXacNhanMau8". Any other sender leaves TenBaoCao
    ''' empty.
    ''' </summary>
    Private Sub cmdPrintGiayXacNhanMau7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintGiayXacNhanMau7.Click, _
    cmdPrintGiayXacNhanMau8.Click, cmdPrintGiayXacNhanMau9.Click
        Try
            Dim tb As DataTable = Data()
            Dim strCoquan_chuquan As String = ""
            If clsBaocao.Count > 0 Then strCoquan_chuquan = clsBaocao.BaoCaoTieuDe(0).Tieu_de_Ten_truong.ToUpper & " XÁC NHẬN"
            Dim frm As New frmReportView
            Dim TenBaoCao As String = ""
            Select Case sender.Name
                Case "cmdPrintGiayXacNhanMau7"
                    TenBaoCao = "GiayXacNhanMau7"
                Case "cmdPrintGiayXacNhanMau8"
                    TenBaoCao = "GiayXacNhanMau8"
                Case "cmdPrintGiayXacNhanMau9"
                    TenBaoCao = "GiayXacNhanMau9"
            End Select
            frm.ShowDialog(TenBaoCao, tb, , strCoquan_chuquan)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
#End Region
End Class
