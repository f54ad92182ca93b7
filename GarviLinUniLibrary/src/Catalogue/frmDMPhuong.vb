Namespace Global.GarviLin.Catalogue
    ''' <summary>Danh mục phường xã (svPhuong), function 27995 of frmMain.Show_form.</summary>
    Public Class frmDMPhuong
        Inherits frmDMBase

        Public Sub New()
            MyBase.New()
            Khai_bao()
        End Sub

        ''' <summary>
        ''' Both constructors call the base constructor first and only then Khai_bao, so the
        ''' settings below are applied after base setup.
        ''' </summary>
        Public Sub New(ByVal FunctionID As Integer, ByVal objUser As GarviLin.Entity.Entity.Users)
            MyBase.New(FunctionID, objUser)
            Khai_bao()
        End Sub

        Private Sub Khai_bao()
            Me.Text = "Danh mục phường xã"
            Ten_danh_muc = "danh mục phường xã"
            Ten_bang = "svPhuong"
            Truong_khoa = "ID_phuong"
            ' Ma_phuong is the code field and also the sort order, so rows list by code, not by
            ' name.
            Truong_ma = "Ma_phuong"
            Truong_ten = "Ten_phuong"
            Sap_xep = "Ma_phuong"
            Them_cot("Ma_phuong", "Mã phường", KieuCot.Chuoi, True, 100)
            Them_cot("Ten_phuong", "Tên phường xã", KieuCot.Chuoi, True, 300)
            ' Registers svNoiNgoaiTru with its ID_phuong column as a table holding this
            ' catalogue's key.
            Them_tham_chieu("svNoiNgoaiTru", "ID_phuong")
        End Sub
    End Class
End Namespace
