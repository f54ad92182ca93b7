Namespace Global.GarviLin.Catalogue
    ''' <summary>Danh mục quận huyện (svHuyen), function 277 of frmMain.Show_form.</summary>
    Public Class frmDMHuyen
        Inherits frmDMBase

        Public Sub New()
            MyBase.New()
            Khai_bao()
        End Sub

        Public Sub New(ByVal FunctionID As Integer, ByVal objUser As GarviLin.Entity.Entity.Users)
            MyBase.New(FunctionID, objUser)
            Khai_bao()
        End Sub

        Private Sub Khai_bao()
            Me.Text = "Danh mục quận huyện"
            Ten_danh_muc = "danh mục quận huyện"
            Ten_bang = "svHuyen"
            Truong_khoa = "ID_huyen"
            Truong_ma = "Ma_huyen"
            Truong_ten = "Ten_huyen"
            ' Truong_pham_vi and Truong_loc are both set to ID_tinh, the lookup column added
            ' below. The only other catalogue here that sets both is frmDMLoaiGiayTo, which uses
            ' ID_he.
            Truong_pham_vi = "ID_tinh"
            Truong_loc = "ID_tinh"
            Sap_xep = "Ma_huyen"
            Them_cot("Ma_huyen", "Mã huyện", KieuCot.Chuoi, True, 100)
            Them_cot("Ten_huyen", "Tên quận huyện", KieuCot.Chuoi, True, 300)
            ' The lookup reads ID_tinh and Ten_tinh from svTinh, ordered by name: the key is the
            ' first column and the displayed text the second.
            Them_cot("ID_tinh", "Tỉnh thành", KieuCot.Danh_muc, True, 250, "SELECT ID_tinh, Ten_tinh FROM svTinh ORDER BY Ten_tinh")
            Them_tham_chieu("svXa", "ID_huyen")
            ' The profile tables store the district as ID_huyen_tt, not ID_huyen, while svXa uses
            ' the key's own name.
            Them_tham_chieu("svHoSoSinhVien", "ID_huyen_tt")
            Them_tham_chieu("svHoSoTuyenSinh", "ID_huyen_tt")
        End Sub
    End Class
End Namespace
