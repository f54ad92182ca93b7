' Loads one admission record into the form's controls and checks the required entries before the
' record can be saved. Set_data_input reads the row Ho_so(0) column by column and copies each
' value into a text box, combo box, date picker or check box. A null value gives an empty,
' unchecked or unselected control instead. CheckInputData runs every check in a fixed order and
' marks each bad control through SetErrPro and ErrorProvider1. It returns False and focuses the
' first marked control, or returns True when nothing was marked. Load_GiayTo only hands a system
' id and a record id to HoSoNopTuyenSinh_BLL and returns the table it gets back.
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Imports GarviLin.BLL.Business
Imports System.Data
Partial Public Class frmTuyenSinhHoSoAdd
    Inherits System.Windows.Forms.Form
#Region "Xử lý dữ liệu"
    Private Sub Set_data_input()
        ' Ma_ho_so and Nam_tuyen_sinh are assigned with no DBNull check, so the row is expected to
        ' hold values for both columns before this method is called.
        txtMa_ho_so.Text = Ho_so(0)("Ma_ho_so")
        cmbNam_tuyen_sinh.Text = Ho_so(0)("Nam_tuyen_sinh")
        ' The source combo takes the raw column value as its SelectedValue, so the value must
        ' match the combo's value member type for an item to be selected.
        If Not Ho_so(0)("ID_nguon_tuyen_sinh") Is Nothing Then
            cmbNguon_tuyen_sinh.SelectedValue = Ho_so(0)("ID_nguon_tuyen_sinh")
        Else
            cmbNguon_tuyen_sinh.SelectedValue = Nothing
        End If

        If Not Ho_so(0)("ID_tinh_ns") Is Nothing Then
            ' ToString of DBNull gives an empty string, so a null province id becomes 0 through
            ' the IIf and any other id is passed through unchanged. For example, DBNull gives 0
            ' and 5 gives 5. The same mapping is used for gender, target group, residence province
            ' and district, admission target and admission area.
            cmbID_Noi_sinh.SelectedValue = IIf(CStr(Ho_so(0)("ID_tinh_ns").ToString) = "", 0, Ho_so(0)("ID_tinh_ns"))
        Else
            cmbID_Noi_sinh.SelectedValue = Nothing
        End If
        If Not Ho_so(0)("ID_gioi_tinh") Is Nothing Then
            cmbID_gioi_tinh.SelectedValue = IIf(CStr(Ho_so(0)("ID_gioi_tinh").ToString) = "", 0, Ho_so(0)("ID_gioi_tinh"))
        Else
            cmbID_gioi_tinh.SelectedValue = Nothing
        End If
        If Not Ho_so(0)("ID_doi_tuong_ts") Is Nothing Then
            cmbID_nhom_dt.SelectedValue = IIf(CStr(Ho_so(0)("ID_doi_tuong_ts").ToString) = "", 0, Ho_so(0)("ID_doi_tuong_ts"))
        Else
            cmbID_nhom_dt.SelectedValue = Nothing
        End If
        If Not Ho_so(0)("ID_tinh_tt") Is Nothing Then
            cmbID_tinh_tt.SelectedValue = IIf(CStr(Ho_so(0)("ID_tinh_tt").ToString) = "", 0, Ho_so(0)("ID_tinh_tt"))
        Else
            cmbID_tinh_tt.SelectedValue = Nothing
        End If
        If Not Ho_so(0)("ID_huyen_tt") Is Nothing Then
            cmbID_huyen_tt.SelectedValue = IIf(CStr(Ho_so(0)("ID_huyen_tt").ToString) = "", 0, Ho_so(0)("ID_huyen_tt"))
        Else
            cmbID_huyen_tt.SelectedValue = Nothing
        End If

        ' The ID card issuing place is shown as plain text rather than as a combo selection, so
        ' any stored value, including a null shown as an empty string, is copied as is.
        If Not Ho_so(0)("ID_noi_cap_CMND") Is Nothing Then
            txtId_Noi_Cap_Cmnd.Text = Ho_so(0)("ID_noi_cap_CMND").ToString
        Else
            txtId_Noi_Cap_Cmnd.Text = ""
        End If

        If Not Ho_so(0)("ID_doi_tuong_tuyen_sinh") Is Nothing Then
            cmbID_doi_tuong_tuyen_sinh.SelectedValue = IIf(CStr(Ho_so(0)("ID_doi_tuong_tuyen_sinh").ToString) = "", 0, Ho_so(0)("ID_doi_tuong_tuyen_sinh"))
        Else
            cmbID_doi_tuong_tuyen_sinh.SelectedValue = Nothing
        End If

        ' Conduct grade, system and the two majors set SelectedValue straight from the row without
        ' the IIf mapping, so a null value is handed to the combo unchanged.
        If Not Ho_so(0)("ID_hanh_kiem_lop12") Is Nothing Then
            cmbID_hanh_kiem_lop12.SelectedValue = Ho_so(0)("ID_hanh_kiem_lop12")
        Else
            cmbID_hanh_kiem_lop12.SelectedValue = Nothing
        End If

        If Not Ho_so(0)("ID_he_nhap_hoc") Is Nothing Then
            cmbID_he.SelectedValue = Ho_so(0)("ID_he_nhap_hoc")
        Else
            cmbID_he.SelectedValue = Nothing
        End If
        If Not Ho_so(0)("ID_nganh_nhap_hoc") Is Nothing Then
            cmbID_chuyen_nganh.SelectedValue = Ho_so(0)("ID_nganh_nhap_hoc")
        Else
            cmbID_chuyen_nganh.SelectedValue = Nothing
        End If
        If Not Ho_so(0)("ID_nganh_nhap_hoc2") Is Nothing Then
            cmbID_chuyen_nganh1.SelectedValue = Ho_so(0)("ID_nganh_nhap_hoc2")
        Else
            cmbID_chuyen_nganh1.SelectedValue = Nothing
        End If
        ' Text columns from here on are compared against DBNull.Value, and a null always leaves
        ' the box empty so that nothing from a previously loaded record stays in it.
        If Ho_so(0)("Nguoi_tiep_nhan") IsNot DBNull.Value Then
            txtNguoi_tiep_nhan.Text = Ho_so(0)("Nguoi_tiep_nhan").ToString

        Else
            txtNguoi_tiep_nhan.Text = ""
        End If

        If Ho_so(0)("Nguoi_tiep_nhan") IsNot DBNull.Value Then
            txtNguoi_tiep_nhan.Text = Ho_so(0)("Nguoi_tiep_nhan").ToString
        Else
            txtNguoi_tiep_nhan.Text = ""
        End If

        If Ho_so(0)("Ho_ten") IsNot DBNull.Value Then
            txtHo_ten.Text = Ho_so(0)("Ho_ten").ToString
        Else
            txtHo_ten.Text = ""
        End If

        ' For date pickers, Checked records whether a date exists. A null date only unchecks the
        ' picker and leaves its old Value in place, and CheckInputData later treats an unchecked
        ' birth date picker as missing.
        If Ho_so(0)("Ngay_tiep_nhan") IsNot DBNull.Value Then
            dtmNgay_tiep_nhan.Checked = True
            dtmNgay_tiep_nhan.Value = Ho_so(0)("Ngay_tiep_nhan")
        Else
            dtmNgay_tiep_nhan.Checked = False
        End If

        If Ho_so(0)("Ngay_sinh") IsNot DBNull.Value Then
            dtmNgay_sinh.Checked = True
            dtmNgay_sinh.Value = Ho_so(0)("Ngay_sinh")
        Else
            dtmNgay_sinh.Checked = False
        End If
        If Ho_so(0)("Dia_chi_tt") IsNot DBNull.Value Then
            txtDia_chi_tt.Text = Ho_so(0)("Dia_chi_tt").ToString
        Else
            txtDia_chi_tt.Text = ""
        End If
        ' The ward is matched by its string form. A null clears the selection with SelectedIndex
        ' -1 rather than with SelectedValue.
        If Ho_so(0)("Xa_phuong_tt") IsNot DBNull.Value Then
            cmbXa_phuong_tt.SelectedValue = Ho_so(0)("Xa_phuong_tt").ToString
        Else
            cmbXa_phuong_tt.SelectedIndex = -1
        End If

        If Ho_so(0)("Dienthoai_canhan") IsNot DBNull.Value Then
            txtDienThoaiCaNhan.Text = Ho_so(0)("Dienthoai_canhan").ToString
        Else
            txtDienThoaiCaNhan.Text = ""
        End If

        If Ho_so(0)("Email") IsNot DBNull.Value Then
            txtEmail.Text = Ho_so(0)("Email").ToString
        Else
            txtEmail.Text = ""
        End If
        If Ho_so(0)("CMND") IsNot DBNull.Value Then
            txtCMND.Text = Ho_so(0)("CMND").ToString
        Else
            txtCMND.Text = ""
        End If

        ' The issue date goes through ToString and is converted back to a date when it is assigned
        ' to Value.
        If Ho_so(0)("Ngay_cap_CMND") IsNot DBNull.Value Then
            dtmNgay_cap.Checked = True
            dtmNgay_cap.Value = Ho_so(0)("Ngay_cap_CMND").ToString
        Else
            dtmNgay_cap.Checked = False
        End If
        If Ho_so(0)("Dia_chi_bao_tin") IsNot DBNull.Value Then
            txtDia_chi_Bao_tin.Text = Ho_so(0)("Dia_chi_bao_tin").ToString
        Else
            txtDia_chi_Bao_tin.Text = ""
        End If
        If Ho_so(0)("Dien_thoai_NR") IsNot DBNull.Value Then
            txtDien_thoai_NR.Text = Ho_so(0)("Dien_thoai_NR").ToString
        Else
            txtDien_thoai_NR.Text = ""
        End If
        If Ho_so(0)("Dien_thoai_CQ") IsNot DBNull.Value Then
            txtDien_thoai_CQ.Text = Ho_so(0)("Dien_thoai_CQ").ToString
        Else
            txtDien_thoai_CQ.Text = ""
        End If
        If Ho_so(0)("Ho_ten_cha") IsNot DBNull.Value Then
            txtHo_ten_cha.Text = Ho_so(0)("Ho_ten_cha").ToString
        Else
            txtHo_ten_cha.Text = ""
        End If

        If Ho_so(0)("Nghe_nghiep_cha") IsNot DBNull.Value Then
            txtNghe_nghiep_cha.Text = Ho_so(0)("Nghe_nghiep_cha").ToString
        Else
            txtNghe_nghiep_cha.Text = ""
        End If

        If Ho_so(0)("Ho_ten_me") IsNot DBNull.Value Then
            txtHo_ten_me.Text = Ho_so(0)("Ho_ten_me").ToString
        Else
            txtHo_ten_me.Text = ""
        End If
        If Ho_so(0)("Nghe_nghiep_me") IsNot DBNull.Value Then
            txtNghe_nghiep_me.Text = Ho_so(0)("Nghe_nghiep_me").ToString
        Else
            txtNghe_nghiep_me.Text = ""
        End If
        If Ho_so(0)("Ten_truongTHPT") IsNot DBNull.Value Then
            txtTen_truongTHPT.Text = Ho_so(0)("Ten_truongTHPT").ToString
        Else
            txtTen_truongTHPT.Text = ""
        End If
        If Ho_so(0)("Dia_chi_truong_PTTH") IsNot DBNull.Value Then
            txtDia_chi_truong_PTTH.Text = Ho_so(0)("Dia_chi_truong_PTTH").ToString
        Else
            txtDia_chi_truong_PTTH.Text = ""
        End If
        ' The four subject scores, the total and the term average are shown as text exactly as
        ' stored. CheckInputData only checks that they are numeric and does not recompute the
        ' total.
        If Ho_so(0)("Diem1") IsNot DBNull.Value Then
            txtmon_1.Text = Ho_so(0)("Diem1").ToString
        Else
            txtmon_1.Text = ""
        End If
        If Ho_so(0)("Diem2") IsNot DBNull.Value Then
            txtmon_2.Text = Ho_so(0)("Diem2").ToString
        Else
            txtmon_2.Text = ""
        End If
        If Ho_so(0)("Diem3") IsNot DBNull.Value Then
            txtmon_3.Text = Ho_so(0)("Diem3").ToString
        Else
            txtmon_3.Text = ""
        End If
        If Ho_so(0)("Diem4") IsNot DBNull.Value Then
            txtmon_4.Text = Ho_so(0)("Diem4").ToString
        Else
            txtmon_4.Text = ""
        End If
        If Ho_so(0)("Tong_diem") IsNot DBNull.Value Then
            txtTong_diem.Text = Ho_so(0)("Tong_diem").ToString
        Else
            txtTong_diem.Text = ""
        End If
        If Ho_so(0)("DiemTBHK") IsNot DBNull.Value Then
            txtDiem_TBHK.Text = Ho_so(0)("DiemTBHK").ToString
        Else
            txtDiem_TBHK.Text = ""
        End If
        ' Religion is read with ToString alone, so a null shows as an empty string without an
        ' explicit check, and the same holds for the insurance registration place further down.
        txtTon_giao.Text = Ho_so(0)("Ton_giao").ToString
        If Not Ho_so(0)("ID_khu_vuc_tuyen_sinh") Is Nothing Then

            cmbID_khu_vuc_tuyen_sinh.SelectedValue = IIf(CStr(Ho_so(0)("ID_khu_vuc_tuyen_sinh").ToString) = "", 0, Ho_so(0)("ID_khu_vuc_tuyen_sinh"))
        Else
            cmbID_khu_vuc_tuyen_sinh.SelectedValue = Nothing
        End If
        If Ho_so(0)("Diem_UT_DT") IsNot DBNull.Value Then
            txtDiem_UT_DT.Text = Ho_so(0)("Diem_UT_DT").ToString
        Else
            txtDiem_UT_DT.Text = ""
        End If

        If Ho_so(0)("Diem_UT_KV") IsNot DBNull.Value Then
            txtDiem_UT_KV.Text = Ho_so(0)("Diem_UT_KV").ToString
        Else
            txtDiem_UT_KV.Text = ""
        End If
        If Ho_so(0)("Nam_tot_nghiep") IsNot DBNull.Value Then
            txtNam_tot_nghiep.Text = Ho_so(0)("Nam_tot_nghiep").ToString
        Else
            txtNam_tot_nghiep.Text = ""
        End If
        If Ho_so(0)("Ma_truong_THPT") IsNot DBNull.Value Then
            txtMa_truongTHPT.Text = Ho_so(0)("Ma_truong_THPT").ToString
        Else
            txtMa_truongTHPT.Text = ""
        End If
        If Ho_so(0)("Tu_van_tuyen_sinh") IsNot DBNull.Value Then
            txtTu_van_tuyen_sinh.Text = Ho_so(0)("Tu_van_tuyen_sinh").ToString
        Else
            txtTu_van_tuyen_sinh.Text = ""
        End If
        If Ho_so(0)("Ghi_chu_tuyen_sinh") IsNot DBNull.Value Then
            txtGhi_chu_tuyen_sinh.Text = Ho_so(0)("Ghi_chu_tuyen_sinh").ToString
        Else
            txtGhi_chu_tuyen_sinh.Text = ""
        End If

        If Ho_so(0)("So_dien_thoai_bo") IsNot DBNull.Value Then
            txtSo_dien_thoai_bo.Text = Ho_so(0)("So_dien_thoai_bo").ToString
        Else
            txtSo_dien_thoai_bo.Text = ""
        End If
        If Ho_so(0)("So_dien_thoai_me") IsNot DBNull.Value Then
            txtSo_dien_thoai_me.Text = Ho_so(0)("So_dien_thoai_me").ToString
        Else
            txtSo_dien_thoai_me.Text = ""
        End If
        ' Columns.Contains is tested first because these three columns may be missing from the
        ' loaded table, and indexing a column name the table lacks would raise an error. AndAlso
        ' stops the DBNull test from running when the column is absent.
        If Ho_so.Table.Columns.Contains("Co_quan_cu_di_hoc") AndAlso Ho_so(0)("Co_quan_cu_di_hoc") IsNot DBNull.Value Then
            ' The flag is turned into text and then converted implicitly to Boolean when assigned
            ' to Checked, so stored text such as True or False sets the box.
            chkCo_quan_cu_di_hoc.Checked = CStr(Ho_so(0)("Co_quan_cu_di_hoc").ToString)
        Else
            chkCo_quan_cu_di_hoc.Checked = False
        End If
        If Ho_so.Table.Columns.Contains("Da_co_bang_so_cap") AndAlso Ho_so(0)("Da_co_bang_so_cap") IsNot DBNull.Value Then
            chkDa_co_bang_so_cap.Checked = CStr(Ho_so(0)("Da_co_bang_so_cap").ToString)
        Else
            chkDa_co_bang_so_cap.Checked = False
        End If
        If Ho_so.Table.Columns.Contains("Dot_thi_tuyen_sinh") AndAlso Ho_so(0)("Dot_thi_tuyen_sinh") IsNot DBNull.Value Then
            ' The stored round number starts at 1 while combo indexes start at 0, so a stored 2
            ' selects index 1. A null or a missing column clears the selection.
            cmbDot_thi_tuyen_sinh.SelectedIndex = Ho_so(0)("Dot_thi_tuyen_sinh") - 1
        Else
            cmbDot_thi_tuyen_sinh.SelectedIndex = -1
        End If
        If Ho_so(0)("Trinh_do_van_hoa") IsNot DBNull.Value Then
            txtTrinh_do_van_hoa.Text = Ho_so(0)("Trinh_do_van_hoa").ToString
        Else
            txtTrinh_do_van_hoa.Text = ""
        End If

        ' The advising department, advising teacher and ethnicity combos fall back to
        ' SelectedIndex -1 on null, which leaves them with no item selected.
        If Ho_so(0)("ID_bo_mon_tu_van") IsNot DBNull.Value Then
            cmbID_bo_mon_tu_van.SelectedValue = Ho_so(0)("ID_bo_mon_tu_van")
        Else
            cmbID_bo_mon_tu_van.SelectedIndex = -1
        End If
        If Ho_so(0)("ID_giao_vien_tu_van") IsNot DBNull.Value Then
            cmbID_giao_vien_tu_van.SelectedValue = Ho_so(0)("ID_giao_vien_tu_van")
        Else
            cmbID_giao_vien_tu_van.SelectedIndex = -1
        End If
        If Ho_so(0)("ID_dan_toc") IsNot DBNull.Value Then
            cmbID_dan_toc.SelectedValue = Ho_so(0)("ID_dan_toc")
        Else
            cmbID_dan_toc.SelectedIndex = -1
        End If
        If Ho_so(0)("Que_quan") IsNot DBNull.Value Then
            txtQue_quan.Text = Ho_so(0)("Que_quan").ToString
        Else
            txtQue_quan.Text = ""
        End If

        ' The high school culture flag is converted from its text form to Boolean like the flags
        ' above, but without a column existence guard, so this column must exist.
        If Ho_so(0)("Hoc_van_hoa_THPT") IsNot DBNull.Value Then
            chkHoc_van_hoa_THPT.Checked = Ho_so(0)("Hoc_van_hoa_THPT").ToString
        Else
            chkHoc_van_hoa_THPT.Checked = False
        End If
        If Ho_so(0)("Size_Quan") IsNot DBNull.Value Then
            txtSize_quan.Text = Ho_so(0)("Size_Quan").ToString
        Else
            txtSize_quan.Text = ""
        End If
        If Ho_so(0)("Size_Ao") IsNot DBNull.Value Then
            txtSize_ao.Text = Ho_so(0)("Size_Ao").ToString
        Else
            txtSize_ao.Text = ""
        End If
        txtNoi_dang_ky_bao_hiem.Text = Ho_so(0)("Noi_dang_ky_bao_hiem").ToString
        ' AndAlso makes sure the value is only tested as a Boolean when it is not DBNull. A null
        ' and a False both end unchecked, and only a stored True checks the box.
        If Ho_so(0)("Rut_ho_so") IsNot DBNull.Value AndAlso Ho_so(0)("Rut_ho_so") Then
            chkRut_ho_so.Checked = Ho_so(0)("Rut_ho_so")
        Else
            chkRut_ho_so.Checked = False
        End If
        ' The fee flag uses the same null-then-truth test but sets a literal True, so only a
        ' stored True checks it.
        If Ho_so(0)("Nop_le_phi") IsNot DBNull.Value AndAlso Ho_so(0)("Nop_le_phi") Then
            chkNop_le_phi.Checked = True
        Else
            chkNop_le_phi.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Takes the system id and the record id and returns the document list from the business layer.
    ''' The empty DataTable created first is replaced by the returned table, so callers get exactly
    ''' what DanhSach_HoSoNop returns.
    ''' </summary>
    Private Function Load_GiayTo(ByVal ID_he As Integer, ByVal ID_ho_so As Integer) As DataTable
        Dim ObjGT As New HoSoNopTuyenSinh_BLL
        Dim tbl As New DataTable
        tbl = ObjGT.DanhSach_HoSoNop(ID_he, ID_ho_so)
        Return tbl
    End Function
    ''' <summary>
    ''' Validation does not stop at the first error. Each failing control is marked, and ctrFocus
    ''' keeps only the first failure in check order, so the user is sent to the topmost problem
    ''' while seeing every warning icon at once.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim ctrFocus As Control = Nothing
        Dim ObjHocSinh As New HoSo_BLL
        ''''kiem tra du lieu nhap vao
        If Not ErrorProvider1 Is Nothing Then
            ErrorProvider1.Dispose()
        End If

        ' The year combo is trimmed before the blank test, so a year made only of spaces counts as
        ' missing. The gender, system and major combos below compare Text untrimmed, and a blank
        ' Text there means nothing is selected.
        If cmbNam_tuyen_sinh.Text.Trim = "" Then
            SetErrPro(cmbNam_tuyen_sinh, ErrorProvider1, "Bạn hãy chọn năm tuyển sinh của thí sinh !", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = cmbNam_tuyen_sinh
        End If
        '''''kiem tra ho ten
        If txtHo_ten.Text.Trim() = "" Then
            SetErrPro(txtHo_ten, ErrorProvider1, "Bạn hãy nhập họ tên thí sinh !", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = txtHo_ten
        End If
        '''''kiem tra ngay sinh
        If dtmNgay_sinh.Checked = False Then
            SetErrPro(dtmNgay_sinh, ErrorProvider1, "Bạn hãy nhập ngày sinh của thí sinh !", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = dtmNgay_sinh
        End If
        '''''kiem tra gioi tinh
        If cmbID_gioi_tinh.Text = "" Then
            SetErrPro(cmbID_gioi_tinh, ErrorProvider1, "Bạn hãy chọn giới tính của thí sinh !", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = cmbID_gioi_tinh
        End If
        '''''kiem tra dia chi bao tin
        If txtDia_chi_Bao_tin.Text = "" Then
            SetErrPro(txtDia_chi_Bao_tin, ErrorProvider1, "Bạn hãy nhập địa chỉ báo tin của thí sinh !", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = txtDia_chi_Bao_tin
        End If
        ''''kiem tra He
        If cmbID_he.Text = "" Then
            SetErrPro(cmbID_he, ErrorProvider1, "Bạn hãy chọn hệ đăng ký tuyển sinh của thí sinh !", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = cmbID_he
        End If
        ''''kiem tra Chuyen nganh
        If cmbID_chuyen_nganh.Text = "" Then
            SetErrPro(cmbID_chuyen_nganh, ErrorProvider1, "Bạn hãy chọn ngành đăng ký tuyển sinh của thí sinh !", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = cmbID_chuyen_nganh
        End If
        ''''kiem tra diem uu tien doi tuong 
        If (Not txtDiem_UT_DT.Text.Trim() = "") AndAlso (Not IsNumeric(txtDiem_UT_DT.Text.Trim())) Then
            SetErrPro(txtDiem_UT_DT, ErrorProvider1, "Bạn phair nhập điểm ưu tiên đối tượng là một số !", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = txtDiem_UT_DT
        End If
        ''''kiem tra diem uu tien khu vuc 
        If (Not txtDiem_UT_KV.Text.Trim() = "") AndAlso (Not IsNumeric(txtDiem_UT_KV.Text.Trim())) Then
            SetErrPro(txtDiem_UT_KV, ErrorProvider1, "Bạn phair nhập điểm ưu tiên khu vực là một số !", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = txtDiem_UT_KV
        End If
        ''''kiem tra diem mon 1
        If (Not txtmon_1.Text.Trim() = "") AndAlso (Not IsNumeric(txtmon_1.Text.Trim())) Then
            SetErrPro(txtmon_1, ErrorProvider1, "Bạn phair nhập điểm môn 1 là một số !", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = txtmon_1
        End If
        ''''kiem tra diem mon 2
        If (Not txtmon_2.Text.Trim() = "") AndAlso (Not IsNumeric(txtmon_2.Text.Trim())) Then
            SetErrPro(txtmon_2, ErrorProvider1, "Bạn phair nhập điểm môn 2 là một số !", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = txtmon_2
        End If
        ''''kiem tra diem mon 3
        If (Not txtmon_3.Text.Trim() = "") AndAlso (Not IsNumeric(txtmon_3.Text.Trim())) Then
            SetErrPro(txtmon_3, ErrorProvider1, "Bạn phair nhập điểm môn 3 là một số !", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = txtmon_3
        End If
        ''''kiem tra diem mon 4
        If (Not txtmon_4.Text.Trim() = "") AndAlso (Not IsNumeric(txtmon_4.Text.Trim())) Then
            SetErrPro(txtmon_4, ErrorProvider1, "Bạn phair nhập điểm môn 4 là một số !", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = txtmon_4
        End If
        '''''''kiem tra hop le
        If Not ctrFocus Is Nothing Then
            Beep()
            Thongbao("Để thêm thí sinh vào hệ thống, bạn cần điền đầy đủ các thông tin bắt buộc! " & vbCrLf & " Hãy kiểm tra lại các ô dữ liệu có cảnh báo!", MsgBoxStyle.Critical, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            CheckInputData = False
            ctrFocus.Focus()
        Else
            ' True is returned only when no check set ctrFocus, which means every required field
            ' is present and every optional score box is empty or numeric.
            CheckInputData = True
        End If
    End Function

#End Region
End Class
