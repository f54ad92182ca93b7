Namespace Global.GarviLin.Catalogue
    ''' <summary>Danh mục ngành đào tạo (svNganh), function 273 of frmMain.Show_form.</summary>
    Public Class frmDMNganhDaoTao
        Inherits frmDMBase

        Public Sub New()
            MyBase.New()
            Khai_bao()
        End Sub

        Public Sub New(ByVal FunctionID As Integer, ByVal objUser As GarviLin.Entity.Entity.Users)
            MyBase.New(FunctionID, objUser)
            Khai_bao()
        End Sub

        ''' <summary>
        ''' svNganh uses key ID_nganh, code and sort field Ma_nganh, and name Ten_nganh. This table
        ''' supplies the ID_nganh lookup in frmDMChuyenNganh, whose table svChuyenNganh is
        ''' registered first below.
        ''' </summary>
        Private Sub Khai_bao()
            Me.Text = "Danh mục ngành đào tạo"
            Ten_danh_muc = "danh mục ngành đào tạo"
            Ten_bang = "svNganh"
            Truong_khoa = "ID_nganh"
            Truong_ma = "Ma_nganh"
            Truong_ten = "Ten_nganh"
            Sap_xep = "Ma_nganh"
            Them_cot("Ma_nganh", "Mã ngành", KieuCot.Chuoi, True, 100)
            Them_cot("Ten_nganh", "Tên ngành", KieuCot.Chuoi, True, 300)
            ' These are twelve registrations over ten distinct tables; the key keeps its own name
            ' in seven of them.
            Them_tham_chieu("svChuyenNganh", "ID_nganh")
            Them_tham_chieu("svLop", "ID_nganh")
            Them_tham_chieu("svChiTieuTuyenSinh", "ID_nganh")
            Them_tham_chieu("svKhoanThuNhapHoc", "ID_nganh")
            Them_tham_chieu("svTuyenSinhDangKyXetTuyen", "ID_nganh")
            Them_tham_chieu("svTuyenSinhToHopXetTuyen", "ID_nganh_tuyen_sinh")
            Them_tham_chieu("htUsersAccessHe", "ID_nganh")
            Them_tham_chieu("svHoSoSinhVien", "ID_nganh_nhap_hoc")
            Them_tham_chieu("svHoSoTuyenSinh", "ID_nganh_nhap_hoc")
            ' svHoSoTuyenSinh appears three times, once for each column (ID_nganh_nhap_hoc,
            ' ID_nganh_nhap_hoc2, ID_Nganh_Trung_Tuyen). Each call names one column, so a table
            ' that holds this key in several columns needs one call per column.
            Them_tham_chieu("svHoSoTuyenSinh", "ID_nganh_nhap_hoc2")
            Them_tham_chieu("svHoSoTuyenSinh", "ID_Nganh_Trung_Tuyen")
            Them_tham_chieu("svHoSoTuyenSinhKDCN", "ID_nganh_nhap_hoc")
        End Sub
    End Class
End Namespace
