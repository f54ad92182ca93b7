' Prepares the admission-record entry form by tailoring visible controls, filling its lookup
' combos and clearing its inputs. The global gDon_vi_su_dung drives two things: which optional
' controls TuyBienTheoDonViSuDung shows, and which rows of svHe LoadCombos keeps for cmbID_he.
' LoadCombos loads each lookup table through DanhMuc_BLL.DanhMuc_Load, passing a table name, key
' column and display column, then hands the result to FillCombo. Clear_data_input blanks the
' applicant fields so another record can be entered.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entities
Imports GarviLin.BLL.adminBusiness

Imports GarviLin.Catalogue
Partial Public Class frmTuyenSinhHoSoAdd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These group boxes are only made visible by TuyBienTheoDonViSuDung, each for its own
    ''' gDon_vi_su_dung value.
    ''' </summary>
    Friend WithEvents GroupCDNVNSGP As System.Windows.Forms.GroupBox
    Friend WithEvents GroupCTBP As System.Windows.Forms.GroupBox

#Region "Methods"
    ''' <summary>
    ''' Only the controls for the matching value are changed, and only CDCNXDQN hides anything. Any
    ''' other value leaves every control's visibility as it was.
    ''' </summary>
    Private Sub TuyBienTheoDonViSuDung()

        Select Case gDon_vi_su_dung

            ' Here the free-text adviser field is replaced by the department and teacher combos,
            ' which LoadCombos fills from svKhoa and tkbGiaoVien.
            Case "CDCNXDQN"
                Me.lblBo_mon.Visible = True
                Me.cmbID_bo_mon_tu_van.Visible = True
                Me.lblGiao_vien_tu_van.Visible = True
                Me.cmbID_giao_vien_tu_van.Visible = True

                Me.lblNguoi_tu_van.Visible = False
                Me.txtTu_van_tuyen_sinh.Visible = False

            Case "CTBP"
                Me.GroupCTBP.Visible = True

            Case "CDNVNSGP"
                Me.GroupCDNVNSGP.Visible = True

            Case "CDKTCNVNHQ"
                Me.chkNop_le_phi.Visible = True

            Case "CDHH1"

                Me.txtTo_hop_xet_tuyen.Visible = True
                Me.lblTo_hop_xet_tuyen.Visible = True

        End Select
    End Sub

    Private Sub LoadCombos()

        Dim objDanhMuc_BLL As New DanhMuc_BLL
        Dim dt As New DataTable

        'Cac thong tin ban dau
        Dim i As Integer
        ' The loop adds the current year and the nine before it, newest first: for year Y the
        ' items run Y, Y-1, ..., Y-9.
        Dim nam As Object = Year(Date.Now)

        For i = 1 To 10
            Me.cmbNam_tuyen_sinh.Items.Add(nam)
            nam = nam - 1
        Next i

        Me.cmbNam_tuyen_sinh.SelectedValue = Year(Date.Now)
        Me.cmbNam_tuyen_sinh.SelectedText = Year(Date.Now)
        Me.txtMa_ho_so.Text = SinhMaHoSo()

        ' The receiving clerk defaults to the logged-in user's name.
        Me.txtNguoi_tiep_nhan.Text = gobjUser.UserName

        dt = objDanhMuc_BLL.DanhMuc_Load("svNguonTuyenSinh", "ID_nguon_tuyen_sinh", "Nguon_tuyen_sinh")

        FillCombo(cmbNguon_tuyen_sinh, dt)

        ' The guard avoids setting an index past the end. With three or more sources, the third
        ' entry is preselected; with fewer, nothing is selected.
        If cmbNguon_tuyen_sinh.Items.Count > 2 Then
            cmbNguon_tuyen_sinh.SelectedIndex = 2
        End If

        dt = objDanhMuc_BLL.DanhMuc_Load("svTinh", "ID_tinh", "Ten_tinh")
        FillCombo(cmbID_Noi_sinh, dt)

        dt = objDanhMuc_BLL.DanhMuc_Load("svTinh", "ID_tinh", "Ten_tinh")
        FillCombo(cmbID_tinh_tt, dt)


        dt = objDanhMuc_BLL.DanhMuc_Load("svDanToc", "ID_dan_toc", "Dan_toc")
        FillCombo(cmbID_dan_toc, dt)

        If gDon_vi_su_dung = "CTBP" Then
            ' Chi cho phep hien thi 2 he
            dt = objDanhMuc_BLL.DanhMuc_Load("svHe", "ID_he", "Ten_he")
            ' Rows are walked from the end, so a Delete that removes a row at once cannot shift
            ' the indexes still to be visited.
            For i = dt.Rows.Count - 1 To 0 Step -1
                If dt.Rows(i)("ID_he") <> 10 And dt.Rows(i)("ID_he") <> 11 Then
                    dt.Rows(i).Delete()
                End If
            Next
            ' AcceptChanges drops the rows marked as deleted, so FillCombo receives only the kept
            ' rows.
            dt.AcceptChanges()
            FillCombo(cmbID_he, dt)
        ElseIf gDon_vi_su_dung = "CDCNQP" Then
            'Chi cho phep hien thi he CDCQ 2 nam, He CDCQ 2.5 nam, He VLVH 1.5 nam va He VLVH 2 nam
            dt = objDanhMuc_BLL.DanhMuc_Load("svHe", "ID_he", "Ten_he")
            For i = dt.Rows.Count - 1 To 0 Step -1
                If dt.Rows(i)("ID_he") <> 1 And dt.Rows(i)("ID_he") <> 2 And dt.Rows(i)("ID_he") <> 4 And dt.Rows(i)("ID_he") <> 7 Then
                    dt.Rows(i).Delete()
                End If
            Next
            dt.AcceptChanges()
            FillCombo(cmbID_he, dt)
        Else
            dt = objDanhMuc_BLL.DanhMuc_Load("svHe", "ID_he", "Ten_he")
            FillCombo(cmbID_he, dt)
        End If


        dt = objDanhMuc_BLL.DanhMuc_Load("svNganh", "ID_nganh", "Ten_nganh")
        ' Each combo gets its own DataTable.Copy, so the two major combos are not bound to the
        ' same table instance.
        FillCombo(cmbID_chuyen_nganh, dt.Copy)
        FillCombo(cmbID_chuyen_nganh1, dt.Copy)

        dt = objDanhMuc_BLL.DanhMuc_Load("svNhomDoiTuong", "ID_nhom_doi_tuong", "Ma_nhom")
        FillCombo(cmbID_nhom_dt, dt)


        dt = objDanhMuc_BLL.DanhMuc_Load("svDoiTuongTuyenSinh", _
                                        "ID_doi_tuong_tuyen_sinh", _
                                        "Doi_tuong_tuyen_sinh")
        FillCombo(cmbID_doi_tuong_tuyen_sinh, dt)


        dt = objDanhMuc_BLL.DanhMuc_Load("svGioiTinh", "ID_gioi_tinh", "Gioi_tinh")
        FillCombo(cmbID_gioi_tinh, dt)

        dt = objDanhMuc_BLL.DanhMuc_Load("svXepLoaiHanhKiem", "ID_hanh_kiem", "Xep_loai_hanh_kiem")
        FillCombo(cmbID_hanh_kiem_lop12, dt)

        dt = objDanhMuc_BLL.DanhMuc_Load("svKhuVuc", "ID_kv", "Ten_kv")
        FillCombo(cmbID_khu_vuc_tuyen_sinh, dt)

        dt = objDanhMuc_BLL.DanhMuc_Load("svKhoa", "ID_khoa", "Ten_khoa")
        FillCombo(cmbID_bo_mon_tu_van, dt.Copy)

        dt = objDanhMuc_BLL.DanhMuc_Load("tkbGiaoVien", "ID_cb", "Ho_ten")
        FillCombo(cmbID_giao_vien_tu_van, dt.Copy)

        ' Selects the first exam round, the same default that Clear_data_input restores.
        Me.cmbDot_thi_tuyen_sinh.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' This only resets applicant-specific inputs. The admission year, record code, receiver,
    ''' admission source and chosen unit-specific layout are left as they are between entries.
    ''' </summary>
    Private Sub Clear_data_input()

        Me.cmbID_Noi_sinh.SelectedIndex = -1
        Me.cmbID_gioi_tinh.SelectedIndex = -1
        Me.cmbID_nhom_dt.SelectedIndex = -1
        Me.cmbID_tinh_tt.SelectedIndex = -1
        Me.cmbID_huyen_tt.SelectedIndex = -1
        Me.cmbID_doi_tuong_tuyen_sinh.SelectedIndex = -1
        Me.cmbID_hanh_kiem_lop12.SelectedIndex = -1
        Me.cmbID_he.SelectedIndex = -1
        Me.cmbID_chuyen_nganh.SelectedIndex = -1
        Me.cmbID_chuyen_nganh1.SelectedIndex = -1

        Me.txtHo_ten.Text = ""
        ' On these date pickers, unchecking marks the date as not entered, and ResetText clears
        ' the displayed text.
        Me.dtmNgay_sinh.Checked = False
        Me.dtmNgay_sinh.ResetText()
        Me.txtDia_chi_tt.Text = ""
        Me.cmbXa_phuong_tt.SelectedIndex = -1
        Me.txtDienThoaiCaNhan.Text = ""
        Me.txtEmail.Text = ""
        Me.txtCMND.Text = ""
        Me.dtmNgay_cap.Checked = False
        Me.dtmNgay_cap.ResetText()
        Me.txtDia_chi_Bao_tin.Text = ""
        Me.txtDien_thoai_NR.Text = ""
        Me.txtDien_thoai_CQ.Text = ""
        Me.txtHo_ten_cha.Text = ""
        Me.txtNghe_nghiep_cha.Text = ""
        Me.txtHo_ten_me.Text = ""
        Me.txtNghe_nghiep_me.Text = ""
        Me.txtTen_truongTHPT.Text = ""
        Me.txtDia_chi_truong_PTTH.Text = ""
        Me.txtmon_1.Text = ""
        Me.txtmon_2.Text = ""
        Me.txtmon_3.Text = ""
        Me.txtmon_4.Text = ""
        Me.txtTong_diem.Text = ""
        Me.txtTon_giao.Text = ""
        Me.txtDiem_UT_DT.Text = ""
        Me.txtTu_van_tuyen_sinh.Text = ""
        Me.txtGhi_chu_tuyen_sinh.Text = ""
        Me.cmbID_khu_vuc_tuyen_sinh.SelectedIndex = -1
        Me.txtDiem_UT_KV.Text = ""
        Me.txtMa_truongTHPT.Text = ""
        Me.txtSo_dien_thoai_bo.Text = ""
        Me.txtSo_dien_thoai_me.Text = ""
        Me.cmbDot_thi_tuyen_sinh.SelectedIndex = 0
        Me.txtTrinh_do_van_hoa.Text = ""
        Me.cmbID_bo_mon_tu_van.SelectedIndex = -1
        Me.cmbID_giao_vien_tu_van.SelectedIndex = -1
        Me.txtQue_quan.Text = ""
        ' The fee checkbox is cleared even when TuyBienTheoDonViSuDung has kept it hidden.
        Me.chkNop_le_phi.Checked = False
    End Sub


#End Region
End Class
