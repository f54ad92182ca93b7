Namespace Global.GarviLin.Catalogue
    ''' <summary>Danh mục khoa (svKhoa), function 272 of frmMain.Show_form.</summary>
    Public Class frmDMKhoa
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
        ''' svKhoa uses key ID_khoa, code and sort field Ma_khoa, and name Ten_khoa.
        ''' </summary>
        Private Sub Khai_bao()
            Me.Text = "Danh mục khoa"
            Ten_danh_muc = "danh mục khoa"
            Ten_bang = "svKhoa"
            Truong_khoa = "ID_khoa"
            Truong_ma = "Ma_khoa"
            Truong_ten = "Ten_khoa"
            Sap_xep = "Ma_khoa"
            Them_cot("Ma_khoa", "Mã khoa", KieuCot.Chuoi, True, 100)
            Them_cot("Ten_khoa", "Tên khoa", KieuCot.Chuoi, True, 300)
            ' Seven tables are registered: five use ID_khoa itself, and the two profile tables use
            ' ID_khoa_nhap_hoc.
            Them_tham_chieu("svLop", "ID_khoa")
            Them_tham_chieu("svNganh", "ID_khoa")
            Them_tham_chieu("htUsers", "ID_khoa")
            ' htUsersAccessHe is registered here by ID_khoa, and also by ID_he, ID_nganh and
            ' ID_chuyen_nganh in other catalogues, so one table can be listed by several
            ' catalogues under different columns.
            Them_tham_chieu("htUsersAccessHe", "ID_khoa")
            Them_tham_chieu("svHoSoSinhVien", "ID_khoa_nhap_hoc")
            Them_tham_chieu("svHoSoTuyenSinh", "ID_khoa_nhap_hoc")
            Them_tham_chieu("tkbGiaoVien", "ID_khoa")
        End Sub
    End Class
End Namespace
