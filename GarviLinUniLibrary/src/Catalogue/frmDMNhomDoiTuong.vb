Namespace Global.GarviLin.Catalogue
    ''' <summary>Danh mục nhóm đối tượng (svNhomDoiTuong), function 2790 of frmMain.Show_form.</summary>
    Public Class frmDMNhomDoiTuong
        Inherits frmDMBase

        Public Sub New()
            MyBase.New()
            Khai_bao()
        End Sub

        ''' <summary>
        ''' The base constructor receives FunctionID and objUser before Khai_bao assigns this
        ''' catalogue's settings.
        ''' </summary>
        Public Sub New(ByVal FunctionID As Integer, ByVal objUser As GarviLin.Entity.Entity.Users)
            MyBase.New(FunctionID, objUser)
            Khai_bao()
        End Sub

        ''' <summary>
        ''' svNhomDoiTuong uses key ID_nhom_doi_tuong, code and sort field Ma_nhom, and name
        ''' Ten_nhom.
        ''' </summary>
        Private Sub Khai_bao()
            Me.Text = "Danh mục nhóm đối tượng"
            Ten_danh_muc = "danh mục nhóm đối tượng"
            Ten_bang = "svNhomDoiTuong"
            Truong_khoa = "ID_nhom_doi_tuong"
            Truong_ma = "Ma_nhom"
            Truong_ten = "Ten_nhom"
            Sap_xep = "Ma_nhom"
            Them_cot("Ma_nhom", "Mã nhóm", KieuCot.Chuoi, True, 100)
            Them_cot("Ten_nhom", "Tên nhóm đối tượng", KieuCot.Chuoi, True, 300)
            ' Only svHoSoSinhVien is registered, under the key's own name, ID_nhom_doi_tuong.
            Them_tham_chieu("svHoSoSinhVien", "ID_nhom_doi_tuong")
        End Sub
    End Class
End Namespace
