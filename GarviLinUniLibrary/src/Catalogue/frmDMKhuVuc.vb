Namespace Global.GarviLin.Catalogue
    ''' <summary>Danh mục khu vực tuyển sinh (svKhuVuc), function 278 of frmMain.Show_form.</summary>
    Public Class frmDMKhuVuc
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
        ''' svKhuVuc uses key ID_kv, code and sort field Ma_kv, and name Ten_kv.
        ''' </summary>
        Private Sub Khai_bao()
            Me.Text = "Danh mục khu vực tuyển sinh"
            Ten_danh_muc = "danh mục khu vực"
            Ten_bang = "svKhuVuc"
            Truong_khoa = "ID_kv"
            Truong_ma = "Ma_kv"
            Truong_ten = "Ten_kv"
            Sap_xep = "Ma_kv"
            Them_cot("Ma_kv", "Mã khu vực", KieuCot.Chuoi, True, 100)
            Them_cot("Ten_kv", "Tên khu vực", KieuCot.Chuoi, True, 300)
            ' The key is stored under three column names: ID_khu_vuc_tuyen_sinh in svHoSoTuyenSinh
            ' and svHoSoTuyenSinhKDCN, ID_kv in svHoSoSinhVien, and ID_kv_THPT in svTruongTHPT.
            Them_tham_chieu("svHoSoTuyenSinh", "ID_khu_vuc_tuyen_sinh")
            Them_tham_chieu("svHoSoSinhVien", "ID_kv")
            Them_tham_chieu("svTruongTHPT", "ID_kv_THPT")
            Them_tham_chieu("svHoSoTuyenSinhKDCN", "ID_khu_vuc_tuyen_sinh")
        End Sub
    End Class
End Namespace
