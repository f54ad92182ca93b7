' Gathers the admission-file form's inputs into the shared _hosotuyensinh object and saves them
' through the business-layer classes when the save button is clicked. cmdSave_Click drives the
' save: it validates, calls GET_DATA_INPUT, then inserts or updates the file depending on is_edit.
' It next syncs the ticked documents from the grid through Insert_HoSoNopTuyenSinh and, when
' gDon_vi_su_dung is "TALTEVEL", copies the file into a student record with its own document rows.
' Other handlers fill cascading province, district and ward lists, reload the document grid when
' the programme changes, and keep the total score in step with the score boxes. The handlers share
' ID_ho_so, is_edit and Ho_so as form state.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports GarviLin.Catalogue.Catalogue_delegate
Imports GarviLin.Catalogue.Catalogue_cls

Partial Public Class frmTuyenSinhHoSoAdd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the input controls into _hosotuyensinh. It must run before any save or before
    ''' Check_thongtin_batbuoc, because those read the object and not the controls. Names are
    ''' trimmed and passed through FormatWordsWithFirstCapital, and combo fields take SelectedValue,
    ''' which is Nothing when no item is selected.
    ''' </summary>
    Private Sub GET_DATA_INPUT()
        With _hosotuyensinh
            .Ma_ho_so = txtMa_ho_so.Text
            .Ho_ten = mdlCommon.FormatWordsWithFirstCapital(txtHo_ten.Text.Trim)
            .Ngay_sinh = dtmNgay_sinh.Value
            .ID_gioi_tinh = cmbID_gioi_tinh.SelectedValue
            .ID_tinh_ns = cmbID_Noi_sinh.SelectedValue
            .ID_doi_tuong_TS = cmbID_nhom_dt.SelectedValue
            .Dia_chi_tt = txtDia_chi_tt.Text.Trim
            .Xa_phuong_tt = cmbXa_phuong_tt.SelectedValue
            .ID_huyen_tt = cmbID_huyen_tt.SelectedValue
            .ID_tinh_tt = cmbID_tinh_tt.SelectedValue
            .Dienthoai_canhan = txtDienThoaiCaNhan.Text.Trim
            .Email = txtEmail.Text.Trim
            .CMND = txtCMND.Text.Trim
            .ID_noi_cap_CMND = txtId_Noi_Cap_Cmnd.Text
            .Ngay_cap_CMND = dtmNgay_cap.Value
            .Dia_chi_bao_tin = txtDia_chi_Bao_tin.Text.Trim
            .Dien_thoai_NR = txtDien_thoai_NR.Text.Trim
            .Dien_thoai_CQ = txtDien_thoai_CQ.Text.Trim
            .Ho_ten_cha = mdlCommon.FormatWordsWithFirstCapital(txtHo_ten_cha.Text.Trim)
            .Ho_ten_me = mdlCommon.FormatWordsWithFirstCapital(txtHo_ten_me.Text.Trim)
            .Nghe_nghiep_cha = txtNghe_nghiep_cha.Text.Trim
            .Nghe_nghiep_me = txtNghe_nghiep_me.Text.Trim
            ' Scores are read in the machine's number format ("21,5" on Vietnamese settings);
            ' an empty box gives 0.
            .Diem1 = Doc_diem(txtmon_1.Text.Trim)
            .Diem2 = Doc_diem(txtmon_2.Text.Trim)
            .Diem3 = Doc_diem(txtmon_3.Text.Trim)
            .Diem4 = Doc_diem(txtmon_4.Text.Trim)
            .Tong_diem = Doc_diem(txtTong_diem.Text.Trim)
            .Ten_truongTHPT = txtTen_truongTHPT.Text.Trim
            .Dia_chi_truong_PTTH = txtDia_chi_truong_PTTH.Text.Trim
            .ID_doi_tuong_tuyen_sinh = cmbID_doi_tuong_tuyen_sinh.SelectedValue
            .ID_hanh_kiem_lop12 = cmbID_hanh_kiem_lop12.SelectedValue
            .id_he_nhap_hoc = cmbID_he.SelectedValue

            'Bản đang sử dụng không sử dụng khoa
            .ID_khoa_nhap_hoc = 0


            .ID_nganh_nhap_hoc = cmbID_chuyen_nganh.SelectedValue
            .ID_nganh_nhap_hoc2 = cmbID_chuyen_nganh1.SelectedValue
            ' Val reads only a leading number from the text, so an empty or non-numeric year box
            ' stores 0.
            .Nam_tuyen_sinh = CInt(Val(cmbNam_tuyen_sinh.Text.Trim))
            .ID_nguon_tuyen_sinh = cmbNguon_tuyen_sinh.SelectedValue
            .Ngay_tiep_nhan = dtmNgay_tiep_nhan.Value
            .Nguoi_tiep_nhan = txtNguoi_tiep_nhan.Text.Trim
            .Trung_tuyen = False
            .Ho_so_xoa = False
            ' Both stamps are set to now on every call; on edit, cmdSave_Click then puts the
            ' stored CreateDate back.
            .CreateDate = Now()
            .ModifyDate = Date.Now
            .Ton_giao = txtTon_giao.Text.Trim
            .ID_khu_vuc_tuyen_sinh = cmbID_khu_vuc_tuyen_sinh.SelectedValue
            .Diem_UT_DT = Doc_diem(txtDiem_UT_DT.Text.Trim)
            .Diem_UT_KV = Doc_diem(txtDiem_UT_KV.Text.Trim)
            .Nam_tot_nghiep = txtNam_tot_nghiep.Text.Trim
            .Ma_truong_THPT = txtMa_truongTHPT.Text.Trim
            .Tu_van_tuyen_sinh = txtTu_van_tuyen_sinh.Text.Trim
            .Ghi_chu_tuyen_sinh = txtGhi_chu_tuyen_sinh.Text.Trim
            .So_dien_thoai_bo = txtSo_dien_thoai_bo.Text.Trim
            .So_dien_thoai_me = txtSo_dien_thoai_me.Text.Trim
            .DiemTBHK = Doc_diem(txtDiem_TBHK.Text.Trim)
            .Co_quan_cu_di_hoc = chkCo_quan_cu_di_hoc.Checked
            .Da_co_bang_so_cap = chkDa_co_bang_so_cap.Checked
            ' The round is the combo's zero-based index plus one: the first entry gives 1, and no
            ' selection (index -1) gives 0.
            .Dot_thi_tuyen_sinh = cmbDot_thi_tuyen_sinh.SelectedIndex + 1
            .Trinh_do_van_hoa = txtTrinh_do_van_hoa.Text.Trim
            .ID_giao_vien_tu_van = cmbID_giao_vien_tu_van.SelectedValue
            .Hoc_van_hoa_THPT = chkHoc_van_hoa_THPT.Checked
            .Size_Quan = txtSize_quan.Text.Trim
            .Size_Ao = txtSize_ao.Text.Trim
            .Noi_dang_ky_bao_hiem = txtNoi_dang_ky_bao_hiem.Text.Trim
            .Rut_ho_so = chkRut_ho_so.Checked
            .Da_nop_le_phi = chkNop_le_phi.Checked

            ' Ethnicity is written only when an item is selected; otherwise ID_dan_toc keeps
            ' whatever the object already held.
            If cmbID_dan_toc.SelectedIndex >= 0 Then .ID_dan_toc = cmbID_dan_toc.SelectedValue

            .Que_quan = txtQue_quan.Text.Trim

        End With
    End Sub

    ''' <summary>
    ''' Takes the first cell of the first row that GET_MA_HO_SO returns and adds one, so 41 gives
    ''' 42; an empty table gives 1. It is called before an insert and again after the form is
    ''' cleared, to prefill the next code.
    ''' </summary>
    Private Function SinhMaHoSo() As Integer
        Dim objHoSoTuyenSinhBLL As New HoSoTuyenSinh_BLL
        Dim myTable As New DataTable
        myTable = objHoSoTuyenSinhBLL.GET_MA_HO_SO()
        If myTable.Rows.Count > 0 Then
            Return myTable.Rows(0)(0) + 1
        Else
            Return 1
        End If


    End Function

    ''' <summary>
    ''' Builds a HoSo student record from the already filled _hosotuyensinh, so GET_DATA_INPUT must
    ''' run first. The programme and major names come from the combos' display text, not from the
    ''' object. The record is inserted and the returned id keys the document rows.
    ''' </summary>
    Private Sub Insert_HoSoSinhVien_TALTEVEL()
        Dim objHoSo As New HoSo
        Dim objHoSoBLL As New HoSo_BLL
        objHoSo.Ma_ho_so = _hosotuyensinh.Ma_ho_so.ToString
        objHoSo.Nam_nhap_hoc = _hosotuyensinh.Nam_tuyen_sinh
        objHoSo.Ho_ten = _hosotuyensinh.Ho_ten
        objHoSo.Ngay_sinh = _hosotuyensinh.Ngay_sinh
        objHoSo.ID_gioi_tinh = _hosotuyensinh.ID_gioi_tinh
        objHoSo.ID_dan_toc = _hosotuyensinh.ID_dan_toc
        objHoSo.Trinh_do_van_hoa = _hosotuyensinh.Trinh_do_van_hoa
        objHoSo.Dienthoai_canhan = _hosotuyensinh.Dienthoai_canhan
        objHoSo.Email = _hosotuyensinh.Email
        objHoSo.Dia_chi_tt = _hosotuyensinh.Dia_chi_tt
        objHoSo.ID_tinh_tt = _hosotuyensinh.ID_tinh_tt
        objHoSo.ID_huyen_tt = _hosotuyensinh.ID_huyen_tt
        objHoSo.Xa_phuong_tt = _hosotuyensinh.Xa_phuong_tt
        objHoSo.Ma_truong_THPT = _hosotuyensinh.Ma_truong_THPT
        objHoSo.Ten_truong_THPT = _hosotuyensinh.Ten_truongTHPT
        objHoSo.Dia_chi_truong_THPT = _hosotuyensinh.Dia_chi_truong_PTTH
        objHoSo.ID_nhom_doi_tuong = _hosotuyensinh.ID_doi_tuong_TS
        objHoSo.CMND = _hosotuyensinh.CMND
        objHoSo.Ngay_cap_CMND = _hosotuyensinh.Ngay_cap_CMND
        objHoSo.Ho_ten_cha = _hosotuyensinh.Ho_ten_cha
        objHoSo.Hoat_dong_XH_CT_cha = _hosotuyensinh.Nghe_nghiep_cha
        objHoSo.Ho_ten_me = _hosotuyensinh.Ho_ten_me
        objHoSo.Hoat_dong_XH_CT_me = _hosotuyensinh.Nghe_nghiep_me
        objHoSo.Dien_thoai_bo = _hosotuyensinh.So_dien_thoai_bo
        objHoSo.Dien_thoai_me = _hosotuyensinh.So_dien_thoai_me
        objHoSo.ID_he_nhap_hoc = _hosotuyensinh.id_he_nhap_hoc
        objHoSo.ID_nganh_nhap_hoc = _hosotuyensinh.ID_nganh_nhap_hoc
        objHoSo.Hoc_van_hoa_THPT = _hosotuyensinh.Hoc_van_hoa_THPT
        objHoSo.He_nhap_hoc = Me.cmbID_he.Text
        objHoSo.Nganh_tuyen_sinh = Me.cmbID_chuyen_nganh.Text
        objHoSo.Rut_ho_so = Me.chkRut_ho_so.Checked
        Dim ID_svInsert As Integer = objHoSoBLL.Insert_HoSo_TuyenSinh(objHoSo)

        Dim dv As DataView = grdViewGiayTo.DataSource
        ' One HoSoNop object is reused across the loop; its three fields are overwritten before
        ' each insert or update.
        Dim objHoSoNop As New HoSoNop
        Dim objHoSoNopBLL As New HoSoNop_BLL
        ' Makes the stored documents match the grid. A ticked row is inserted, or updated if this
        ' student already has it; an unticked row is deleted.
        For i As Integer = 0 To dv.Count - 1 Step 1
            If dv(i)("Chon") = True Then
                objHoSoNop.ID_sv = ID_svInsert
                objHoSoNop.ID_giay_to = CInt(dv(i)("ID_giay_to"))
                objHoSoNop.Ghi_chu_nop = dv(i)("Ghi_chu_nop").ToString
                If objHoSoNopBLL.CheckExist_svHoSoNop(ID_svInsert, CInt(dv(i)("ID_giay_to"))) = False Then
                    objHoSoNopBLL.Insert_HoSoNop(objHoSoNop)
                Else
                    objHoSoNopBLL.Update_HoSoNop(objHoSoNop)
                End If
            Else
                objHoSoNopBLL.Delete_HoSoNop(ID_svInsert, CInt(dv(i)("ID_giay_to")))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Uses the same field mapping as the insert, but calls Update_HoSo_TuyenSinh and treats the
    ''' integer it returns as the student id for the document rows below.
    ''' </summary>
    Private Sub Update_HoSoSinhVien_TALTEVEL()
        Dim objHoSo As New HoSo
        Dim objHoSoBLL As New HoSo_BLL
        objHoSo.Ma_ho_so = _hosotuyensinh.Ma_ho_so.ToString
        objHoSo.Nam_nhap_hoc = _hosotuyensinh.Nam_tuyen_sinh
        objHoSo.Ho_ten = _hosotuyensinh.Ho_ten
        objHoSo.Ngay_sinh = _hosotuyensinh.Ngay_sinh
        objHoSo.ID_gioi_tinh = _hosotuyensinh.ID_gioi_tinh
        objHoSo.ID_dan_toc = _hosotuyensinh.ID_dan_toc
        objHoSo.Trinh_do_van_hoa = _hosotuyensinh.Trinh_do_van_hoa
        objHoSo.Dienthoai_canhan = _hosotuyensinh.Dienthoai_canhan
        objHoSo.Email = _hosotuyensinh.Email
        objHoSo.Dia_chi_tt = _hosotuyensinh.Dia_chi_tt
        objHoSo.ID_tinh_tt = _hosotuyensinh.ID_tinh_tt
        objHoSo.ID_huyen_tt = _hosotuyensinh.ID_huyen_tt
        objHoSo.Xa_phuong_tt = _hosotuyensinh.Xa_phuong_tt
        objHoSo.Ma_truong_THPT = _hosotuyensinh.Ma_truong_THPT
        objHoSo.Ten_truong_THPT = _hosotuyensinh.Ten_truongTHPT
        objHoSo.Dia_chi_truong_THPT = _hosotuyensinh.Dia_chi_truong_PTTH
        objHoSo.ID_nhom_doi_tuong = _hosotuyensinh.ID_doi_tuong_TS
        objHoSo.CMND = _hosotuyensinh.CMND
        objHoSo.Ngay_cap_CMND = _hosotuyensinh.Ngay_cap_CMND
        objHoSo.Ho_ten_cha = _hosotuyensinh.Ho_ten_cha
        objHoSo.Hoat_dong_XH_CT_cha = _hosotuyensinh.Nghe_nghiep_cha
        objHoSo.Ho_ten_me = _hosotuyensinh.Ho_ten_me
        objHoSo.Hoat_dong_XH_CT_me = _hosotuyensinh.Nghe_nghiep_me
        objHoSo.Dien_thoai_bo = _hosotuyensinh.So_dien_thoai_bo
        objHoSo.Dien_thoai_me = _hosotuyensinh.So_dien_thoai_me
        objHoSo.ID_he_nhap_hoc = _hosotuyensinh.id_he_nhap_hoc
        objHoSo.ID_nganh_nhap_hoc = _hosotuyensinh.ID_nganh_nhap_hoc
        objHoSo.Hoc_van_hoa_THPT = _hosotuyensinh.Hoc_van_hoa_THPT
        objHoSo.He_nhap_hoc = Me.cmbID_he.Text
        objHoSo.Nganh_tuyen_sinh = Me.cmbID_chuyen_nganh.Text
        objHoSo.Rut_ho_so = Me.chkRut_ho_so.Checked

        ' The returned value, not a stored id, keys the document insert, update and delete calls
        ' in the loop.
        Dim ID_svInsert As Integer = objHoSoBLL.Update_HoSo_TuyenSinh(objHoSo)

        Dim objHoSoNop As New HoSoNop
        Dim objHoSoNopBLL As New HoSoNop_BLL
        Dim dv As DataView = grdViewGiayTo.DataSource
        For i As Integer = 0 To dv.Count - 1 Step 1
            If dv(i)("Chon") = True Then
                objHoSoNop.ID_sv = ID_svInsert
                objHoSoNop.ID_giay_to = CInt(dv(i)("ID_giay_to"))
                objHoSoNop.Ghi_chu_nop = dv(i)("Ghi_chu_nop").ToString
                If objHoSoNopBLL.CheckExist_svHoSoNop(ID_svInsert, CInt(dv(i)("ID_giay_to"))) = False Then
                    objHoSoNopBLL.Insert_HoSoNop(objHoSoNop)
                Else
                    objHoSoNopBLL.Update_HoSoNop(objHoSoNop)
                End If
            Else
                objHoSoNopBLL.Delete_HoSoNop(ID_svInsert, dv(i)("ID_giay_to"))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Syncs the grid with the admission file in ID_ho_so, so ID_ho_so must already hold the saved
    ''' file's id. A ticked row that is not yet stored is inserted. A ticked row that is already
    ''' stored is left unchanged, so an edited note is not written back. An unticked row is deleted.
    ''' </summary>
    Private Sub Insert_HoSoNopTuyenSinh()
        Dim dv As DataView = grdViewGiayTo.DataSource
        Dim objHoSoNopTuyenSinhBLL As New HoSoNopTuyenSinh_BLL
        For i As Integer = 0 To dv.Count - 1 Step 1
            If dv(i)("Chon") = True Then
                If objHoSoNopTuyenSinhBLL.CheckExist_svHoSoNopTuyenSinh(ID_ho_so, dv(i)("ID_giay_to")) = False Then
                    Dim objHoSoNopTuyenSinh As New HoSoNopTuyenSinh
                    objHoSoNopTuyenSinh.ID_ho_so = ID_ho_so
                    objHoSoNopTuyenSinh.ID_giay_to = dv(i)("ID_giay_to").ToString
                    objHoSoNopTuyenSinh.Ghi_chu_nop = dv(i)("Ghi_chu_nop").ToString
                    objHoSoNopTuyenSinhBLL.Insert_HoSoNopTuyenSinh(objHoSoNopTuyenSinh)
                End If
            Else
                objHoSoNopTuyenSinhBLL.Delete_HoSoNopTuyenSinh(ID_ho_so, dv(i)("ID_giay_to"))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Is called only when gDon_vi_su_dung is "SOLVEVIK". And binds tighter than Or, so the test
    ''' passes when gender id is 0 and age is over 35. It also passes when gender id is 1, age is
    ''' over 30, both checkboxes are ticked and the programme value is 10. Age is the current year
    ''' minus the birth year, with months ignored, so a birth year 36 years back gives 36. A failure
    ''' shows a message and returns False.
    ''' </summary>
    Private Function Check_thongtin_batbuoc() As Boolean
        If (_hosotuyensinh.ID_gioi_tinh = 0 AndAlso (Now.Year - _hosotuyensinh.Ngay_sinh.Year) > 35) _
            Or (((_hosotuyensinh.ID_gioi_tinh = 1 AndAlso (Now.Year - _hosotuyensinh.Ngay_sinh.Year) > 30) And _hosotuyensinh.Da_co_bang_so_cap = True And _hosotuyensinh.Co_quan_cu_di_hoc = True) And cmbID_he.SelectedValue = 10) Then
            Return True
        Else
            mdlMsg.Thongbao("Hồ sơ không đủ tiêu chuẩn học hệ Trung cấp lý luận chính trị tập trung, vui lòng kiểm tra lại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function

#Region "hàm load dữ kiện"
    ''' <summary>
    ''' The combos are filled first so that Set_data_input can select stored values in them. In add
    ''' mode the document grid is filled later by cmbID_he_SelectedIndexChanged.
    ''' </summary>
    Private Sub frmTuyenSinhHoSoAdd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadCombos()
        mdlCommon.SetUpDataGridView(grdViewGiayTo)
        Call TuyBienTheoDonViSuDung()
        If is_edit Then
            Call Set_data_input()
            ' Ho_so(0) is the stored row of the file being edited; its programme and file id pick
            ' the document list, with ticks for the documents already submitted.
            Me.grdViewGiayTo.DataSource = Load_GiayTo(Ho_so(0)("ID_he_nhap_hoc"), Ho_so(0)("ID_ho_so")).DefaultView
        End If
    End Sub
#End Region

#Region "Hàm vẽ giao diện chương trình"
    ''' <summary>
    ''' Paints the whole form with a vertical gradient between the two shared colours; Using
    ''' disposes the brush after each paint.
    ''' </summary>
    Private Sub frmTuyenSinhHoSoAdd_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try

            Dim myRec1 As New Rectangle(0, 0, Me.Width, Me.Height)
            Using myBrush1 As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(myRec1, mdlCommon.gBgColor1, mdlCommon.gBgColor2, 90)
                e.Graphics.FillRectangle(myBrush1, 0, 0, Me.Width, Me.Height)
            End Using

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

    Private Sub frmTuyenSinhHoSoAdd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The Delete key is passed to HandleCombo_Delkey with the whole form.
        If e.KeyCode = Keys.Delete Then
            Call mdlCommon.HandleCombo_Delkey(Me)
        End If
    End Sub


    ''' <summary>
    ''' Reloads the full district table on each change and filters it by the selected province. With
    ''' nothing selected, the bare "1=1" filter keeps every district. Refilling the district combo
    ''' then fires cmbID_huyen_tt's handler, which refreshes the wards.
    ''' </summary>
    Private Sub cmbID_tinh_tt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_tinh_tt.SelectedIndexChanged
        Try
            Dim myTable As DataView
            Dim objDanhMucBLL As New DanhMuc_BLL
            myTable = objDanhMucBLL.LoadDanhMuc("select ID_huyen,Ten_huyen,ID_tinh from svHuyen").DefaultView

            'Thiết lập điều kiện lọc 
            Dim dkien As String = "1=1"

            If cmbID_tinh_tt.SelectedValue IsNot Nothing Then
                ' The id is quoted inside the filter text; a selected value of 5 gives "1=1 And
                ' ID_tinh='5'".
                dkien += " And ID_tinh='" & cmbID_tinh_tt.SelectedValue & "'"
            End If
            myTable.RowFilter = dkien

            Call mdlCommon.FillCombo(cmbID_huyen_tt, myTable)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub


    ' A score as typed, in the machine's number format; empty or not a number gives 0.
    Private Function Doc_diem(ByVal s As String) As Double
        Return If(IsNumeric(s), CDbl(s), 0)
    End Function

    ''' <summary>
    ''' One handler serves all six score boxes and recomputes the total on every keystroke from the
    ''' four subjects and both priority points; any non-number counts as 0. For example 7, 8, 6.5,
    ''' empty, 0.5 and 1 give 23. GET_DATA_INPUT later reads this total back from its box.
    ''' </summary>
    Private Sub txtmon_1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmon_1.TextChanged, txtmon_2.TextChanged, txtmon_3.TextChanged, txtmon_4.TextChanged, txtDiem_UT_DT.TextChanged, txtDiem_UT_KV.TextChanged
        txtTong_diem.Text = Doc_diem(txtmon_1.Text.Trim) + Doc_diem(txtmon_2.Text.Trim) + Doc_diem(txtmon_3.Text.Trim) + Doc_diem(txtmon_4.Text.Trim) + Doc_diem(txtDiem_UT_KV.Text.Trim) + Doc_diem(txtDiem_UT_DT.Text.Trim)
    End Sub

    ''' <summary>
    ''' Follows the province pattern: loads every ward and keeps those whose ID_huyen matches the
    ''' selected district, or all of them when none is selected.
    ''' </summary>
    Private Sub cmbID_huyen_tt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_huyen_tt.SelectedIndexChanged
        Try
            Dim myTable As DataView
            Dim objDanhMucBLL As New DanhMuc_BLL
            myTable = objDanhMucBLL.LoadDanhMuc("select ID_xa,Ten_xa,ID_huyen from svXa").DefaultView
            'Thiết lập điều kiện lọc 
            Dim dkien As String = "1=1"
            If cmbID_huyen_tt.SelectedValue IsNot Nothing Then
                dkien += " And ID_huyen='" & cmbID_huyen_tt.SelectedValue & "'"
            End If
            myTable.RowFilter = dkien
            mdlCommon.FillCombo(cmbXa_phuong_tt, myTable)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Handles changes to both the advisor department combo and the ethnicity combo. When the
    ''' department value is above 0, it refills the advisor list with that department's teachers. In
    ''' edit mode it then reselects the stored advisor when the stored id is above 0.
    ''' </summary>
    Private Sub cmbID_bo_mon_tu_van_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_bo_mon_tu_van.SelectedIndexChanged, cmbID_dan_toc.SelectedIndexChanged
        Try
            If cmbID_bo_mon_tu_van.SelectedValue > 0 Then
                Dim objDanhMucBLL As New DanhMuc_BLL
                ' The department value goes through CLng before it is joined into the query, so a
                ' non-numeric value throws and is shown by the Catch below.
                Dim squery As String = "Select a.ID_cb, a.Ho_ten from tkbGiaoVien a left join svKhoa b ON a.ID_khoa = b.ID_khoa where b.ID_khoa = " & CLng(cmbID_bo_mon_tu_van.SelectedValue).ToString
                Dim myTable As DataTable = objDanhMucBLL.LoadDanhMuc(squery)
                Call mdlCommon.FillCombo(cmbID_giao_vien_tu_van, myTable.Copy)
                If is_edit Then
                    If Ho_so(0)("ID_giao_vien_tu_van") > 0 Then
                        cmbID_giao_vien_tu_van.SelectedValue = Ho_so(0)("ID_giao_vien_tu_van")
                    End If
                End If
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' The grid is reloaded for the new programme with file id 0 only in add mode; in edit mode the
    ''' grid loaded at form load is kept.
    ''' </summary>
    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged
        Try
            If is_edit = False Then
                SetUpDataGridView(grdViewGiayTo)
                Me.grdViewGiayTo.DataSource = Load_GiayTo(cmbID_he.SelectedValue, 0).DefaultView
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim objHoSoBLL As New HoSoTuyenSinh_BLL
            ' A ticked paper is still in the grid's editor when a toolbar button is clicked.
            grdViewGiayTo.EndEdit()

            'kiểm tra thông tin đủ điều kiện tiếp nhận hồ sơ của Công an tỉnh.
            If mdlCommon.gDon_vi_su_dung = "SOLVEVIK" Then Me.GET_DATA_INPUT()
            ' For "SOLVEVIK" the eligibility test runs before CheckInputData and ends the save
            ' when it fails, so nothing is written.
            If mdlCommon.gDon_vi_su_dung = "SOLVEVIK" AndAlso Me.Check_thongtin_batbuoc() = False Then
                Exit Sub
            End If

            If is_edit Then
                Try
                    'Kiêm tra tính hợp lệ của dữ liệu nhập vào
                    If Me.CheckInputData() = False Then Exit Sub
                    GET_DATA_INPUT()
                    ' Puts back the original creation stamp, which GET_DATA_INPUT replaced with
                    ' now.
                    _hosotuyensinh.CreateDate = Ho_so(0)("CreateDate")
                    _hosotuyensinh.ModifyUserName = mdlCommon.gobjUser.UserName
                    _hosotuyensinh.ModifyDate = Date.Now

                    ' The file is updated by the form's ID_ho_so, so that value must match the
                    ' file loaded for editing.
                    objHoSoBLL.Update_HoSoTuyenSinh(_hosotuyensinh, ID_ho_so)

                    ' The document sync runs after the file update and uses the same ID_ho_so.
                    Insert_HoSoNopTuyenSinh()

                    ' For TALTEVEL the student record and its document rows are updated too.
                    If mdlCommon.gDon_vi_su_dung = "TALTEVEL" Then
                        Update_HoSoSinhVien_TALTEVEL()
                    End If

                    mdlMsg.Thongbao("Hồ sơ đã được cập nhật!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

                Catch ex As Exception
                    ' The full exception text is shown in the body and the short message in the
                    ' title.
                    mdlMsg.Thongbao(ex.ToString, MsgBoxStyle.Information, "Đã xảy ra lỗi " & ex.Message, ContentAlignment.MiddleCenter)
                    Exit Sub
                End Try


            Else
                If Not Me.CheckInputData() Then Exit Sub
                ' The code is generated before GET_DATA_INPUT so that it is copied into Ma_ho_so.
                Me.txtMa_ho_so.Text = Me.SinhMaHoSo()

                Me.GET_DATA_INPUT()
                _hosotuyensinh.CreateUserName = mdlCommon.gobjUser.UserName
                ' The new file's id is stored in ID_ho_so, where the document sync and the fee
                ' update below read it.
                ID_ho_so = objHoSoBLL.Insert_HoSoTuyenSinh(_hosotuyensinh)
                Insert_HoSoNopTuyenSinh()
                ' For TALTEVEL a student record and its document rows are also created.
                If mdlCommon.gDon_vi_su_dung = "TALTEVEL" Then
                    Insert_HoSoSinhVien_TALTEVEL()
                End If
                mdlMsg.Thongbao("Đã cập nhật thành công hồ sơ thí sinh!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                ' Empties the inputs for the next file; SinhMaHoSo is then read again after the
                ' insert.
                Call Clear_data_input()
                'gen ra ma sinh vien 
                Me.txtMa_ho_so.Text = Me.SinhMaHoSo()
            End If
            ' This runs after both the add and the edit branch, once ID_ho_so holds the file id.
            ' On edit it is skipped when the inner Try has caught and shown an error.
            objHoSoBLL.Update_HoSoTuyenSinh_NopLePhi(ID_ho_so, _hosotuyensinh.Da_nop_le_phi)
        Catch ex As Exception
            ' This outer handler shows failures from the add branch and from the fee update, using
            ' the full exception text.
            mdlMsg.Thongbao(ex.ToString, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Closes the form without saving anything.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

End Class
