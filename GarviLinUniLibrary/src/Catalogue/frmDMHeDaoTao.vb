Namespace Global.GarviLin.Catalogue
    ''' <summary>Danh mục hệ đào tạo (svHe), function 271 of frmMain.Show_form.</summary>
    Public Class frmDMHeDaoTao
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
        ''' svHe keeps key ID_he, code Ma_he (also the sort order) and name Ten_he. Its rows feed
        ''' the ID_he lookup queries in frmDMLoaiGiayTo and frmDMLoaiGiayToKhoaHoc.
        ''' </summary>
        Private Sub Khai_bao()
            Me.Text = "Danh mục hệ đào tạo"
            Ten_danh_muc = "danh mục hệ đào tạo"
            Ten_bang = "svHe"
            Truong_khoa = "ID_he"
            Truong_ma = "Ma_he"
            Truong_ten = "Ten_he"
            Sap_xep = "Ma_he"
            Them_cot("Ma_he", "Mã hệ", KieuCot.Chuoi, True, 100)
            Them_cot("Ten_he", "Tên hệ đào tạo", KieuCot.Chuoi, True, 300)
            ' Seven tables hold the key under its own name, ID_he; the two profile tables at the
            ' end use ID_he_nhap_hoc instead.
            Them_tham_chieu("svLop", "ID_he")
            ' svLoaiGiayTo is the table frmDMLoaiGiayTo edits; there ID_he is a lookup column and
            ' also serves as its Truong_pham_vi and Truong_loc.
            Them_tham_chieu("svLoaiGiayTo", "ID_he")
            Them_tham_chieu("svXepLoaiHocBong", "ID_he")
            Them_tham_chieu("svChiTieuTuyenSinh", "ID_he")
            Them_tham_chieu("svKhoanThuNhapHoc", "ID_he")
            Them_tham_chieu("svXetTuyenSinh", "ID_he")
            Them_tham_chieu("htUsersAccessHe", "ID_he")
            Them_tham_chieu("svHoSoSinhVien", "ID_he_nhap_hoc")
            Them_tham_chieu("svHoSoTuyenSinh", "ID_he_nhap_hoc")
        End Sub
    End Class
End Namespace
