Namespace Global.GarviLin.Catalogue
    ''' <summary>Danh mục đối tượng chính sách (svDoiTuong), function 2791 of frmMain.Show_form.</summary>
    Public Class frmDMDoiTuong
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
        ''' svDoiTuong uses ID_dt as key, Ma_dt as code and sort field, and Ten_dt as name.
        ''' </summary>
        Private Sub Khai_bao()
            Me.Text = "Danh mục đối tượng chính sách"
            Ten_danh_muc = "danh mục đối tượng"
            Ten_bang = "svDoiTuong"
            Truong_khoa = "ID_dt"
            Truong_ma = "Ma_dt"
            Truong_ten = "Ten_dt"
            Sap_xep = "Ma_dt"
            Them_cot("Ma_dt", "Mã đối tượng", KieuCot.Chuoi, True, 100)
            Them_cot("Ten_dt", "Tên đối tượng", KieuCot.Chuoi, True, 300)
            ' Phan_tram_mien_giam is the only column here passed False as the fourth argument; the
            ' code and name columns pass True.
            Them_cot("Phan_tram_mien_giam", "Phần trăm miễn giảm", KieuCot.So_thuc, False, 150)
            ' Both tables hold the key under its own name, ID_dt.
            Them_tham_chieu("svHoSoSinhVien", "ID_dt")
            Them_tham_chieu("svDoiTuongChinhSach", "ID_dt")
        End Sub
    End Class
End Namespace
