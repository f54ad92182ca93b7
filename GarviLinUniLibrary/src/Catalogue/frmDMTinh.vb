Namespace Global.GarviLin.Catalogue
    ''' <summary>Danh mục tỉnh thành (svTinh), function 276 of frmMain.Show_form.</summary>
    Public Class frmDMTinh
        Inherits frmDMBase

        Public Sub New()
            MyBase.New()
            Khai_bao()
        End Sub

        ''' <summary>
        ''' Both constructors call the base constructor first and then Khai_bao, so these settings
        ''' follow base setup.
        ''' </summary>
        Public Sub New(ByVal FunctionID As Integer, ByVal objUser As GarviLin.Entity.Entity.Users)
            MyBase.New(FunctionID, objUser)
            Khai_bao()
        End Sub

        Private Sub Khai_bao()
            Me.Text = "Danh mục tỉnh thành"
            Ten_danh_muc = "danh mục tỉnh thành"
            Ten_bang = "svTinh"
            Truong_khoa = "ID_tinh"
            Truong_ma = "Ma_tinh"
            Truong_ten = "Ten_tinh"
            Sap_xep = "Ma_tinh"
            Them_cot("Ma_tinh", "Mã tỉnh", KieuCot.Chuoi, True, 100)
            Them_cot("Ten_tinh", "Tên tỉnh thành", KieuCot.Chuoi, True, 300)
            ' Each call pairs a table with a column that stores this catalogue's key. The column
            ' name need not match Truong_khoa, for example ID_tinh_ns and ID_tinh_tt.
            Them_tham_chieu("svHuyen", "ID_tinh")
            ' svHoSoSinhVien and svHoSoTuyenSinh are each registered twice, once per column,
            ' because one record holds two separate tinh values.
            Them_tham_chieu("svHoSoSinhVien", "ID_tinh_ns")
            Them_tham_chieu("svHoSoSinhVien", "ID_tinh_tt")
            Them_tham_chieu("svHoSoTuyenSinh", "ID_tinh_ns")
            Them_tham_chieu("svHoSoTuyenSinh", "ID_tinh_tt")
            Them_tham_chieu("svLoaiChiTieuTinh", "ID_tinh")
            Them_tham_chieu("svDanhSachHoTroHocPhi", "ID_tinh_dau_thau")
        End Sub
    End Class
End Namespace
