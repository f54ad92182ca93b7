Namespace Global.GarviLin.Catalogue
    ''' <summary>Danh mục tòa nhà ký túc xá (svToaNhaKyTucXa), function 27993 of frmMain.Show_form.</summary>
    Public Class frmDMToaNhaKTX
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
            Me.Text = "Danh mục tòa nhà ký túc xá"
            Ten_danh_muc = "danh mục tòa nhà ký túc xá"
            Ten_bang = "svToaNhaKyTucXa"
            Truong_khoa = "ID_nha_ktx"
            Truong_ma = "Ma_nha"
            Truong_ten = "Ten_nha"
            Sap_xep = "Ma_nha"
            Them_cot("Ma_nha", "Mã nhà", KieuCot.Chuoi, True, 100)
            Them_cot("Ten_nha", "Tên nhà", KieuCot.Chuoi, True, 300)
            Them_cot("So_tang", "Số tầng", KieuCot.So_nguyen, False, 80)
            ' svPhongKyTucXa is registered by ID_nha_ktx, the same column its own screen,
            ' frmDMPhongKTX, uses to pick a building.
            Them_tham_chieu("svPhongKyTucXa", "ID_nha_ktx")
            ' svNoiNgoaiTru is registered here under ID_nha_ktx, and frmDMPhongKTX registers it
            ' under ID_phong_ktx as well.
            Them_tham_chieu("svNoiNgoaiTru", "ID_nha_ktx")
        End Sub
    End Class
End Namespace
