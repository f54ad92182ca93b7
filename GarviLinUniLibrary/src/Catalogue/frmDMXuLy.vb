Namespace Global.GarviLin.Catalogue
    ''' <summary>Danh mục hình thức xử lý kỷ luật (svXuLy), function 2796 of frmMain.Show_form.</summary>
    Public Class frmDMXuLy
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
            Me.Text = "Danh mục hình thức xử lý kỷ luật"
            Ten_danh_muc = "danh mục hình thức xử lý"
            Ten_bang = "svXuLy"
            Truong_khoa = "ID_xu_ly"
            Truong_ma = "Ma_xu_ly"
            Truong_ten = "Xu_ly"
            ' Rows sort by the code field, Ma_xu_ly, which is also the first column added.
            Sap_xep = "Ma_xu_ly"
            Them_cot("Ma_xu_ly", "Mã xử lý", KieuCot.Chuoi, True, 100)
            Them_cot("Xu_ly", "Hình thức xử lý", KieuCot.Chuoi, True, 300)
            ' Registers svKyLuat with its ID_xu_ly column as a table holding this catalogue's key.
            Them_tham_chieu("svKyLuat", "ID_xu_ly")
        End Sub
    End Class
End Namespace
