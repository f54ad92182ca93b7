Namespace Global.GarviLin.Catalogue
    ''' <summary>Danh mục xếp loại rèn luyện (svXepLoaiRenLuyen), function 27990 of frmMain.Show_form.</summary>
    Public Class frmDMXepLoaiRenLuyen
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
            Me.Text = "Danh mục xếp loại rèn luyện"
            Ten_danh_muc = "danh mục xếp loại rèn luyện"
            Ten_bang = "svXepLoaiRenLuyen"
            Truong_khoa = "ID_xep_loai"
            Truong_ma = "Ma_xep_loai"
            Truong_ten = "Xep_loai"
            ' Rows sort only by Tu_diem ascending, so the lowest band comes first. This is the
            ' reverse of the scholarship catalogue's descending Tu_diem.
            Sap_xep = "Tu_diem"
            Them_cot("Ma_xep_loai", "Mã xếp loại", KieuCot.Chuoi, True, 100)
            Them_cot("Xep_loai", "Xếp loại", KieuCot.Chuoi, True, 200)
            ' Tu_diem and Den_diem are both marked True and typed KieuCot.So_thuc, the same pair
            ' the scholarship catalogue uses for its score band.
            Them_cot("Tu_diem", "Từ điểm", KieuCot.So_thuc, True, 100)
            Them_cot("Den_diem", "Đến điểm", KieuCot.So_thuc, True, 100)
        End Sub
    End Class
End Namespace
