Namespace Global.GarviLin.Catalogue
    ''' <summary>Danh mục đối tượng học bổng, trợ cấp (svDoiTuongHocBong), function 2792 of frmMain.Show_form.</summary>
    Public Class frmDMDoiTuongHocBong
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
        ''' Same layout as frmDMDoiTuong: key ID_dt_hb, code Ma_dt_hb used for sorting, name
        ''' Ten_dt_hb, plus a So_thuc amount column passed False, like Phan_tram_mien_giam there.
        ''' </summary>
        Private Sub Khai_bao()
            Me.Text = "Danh mục đối tượng học bổng, trợ cấp"
            Ten_danh_muc = "danh mục đối tượng học bổng"
            Ten_bang = "svDoiTuongHocBong"
            Truong_khoa = "ID_dt_hb"
            Truong_ma = "Ma_dt_hb"
            Truong_ten = "Ten_dt_hb"
            Sap_xep = "Ma_dt_hb"
            Them_cot("Ma_dt_hb", "Mã đối tượng", KieuCot.Chuoi, True, 100)
            Them_cot("Ten_dt_hb", "Tên đối tượng học bổng", KieuCot.Chuoi, True, 300)
            Them_cot("So_tien", "Số tiền trợ cấp", KieuCot.So_thuc, False, 150)
            ' Column names differ by table. The key ID_dt_hb is held as ID_doi_tuong_TC in
            ' svHoSoSinhVien and as ID_doi_tuong_tro_cap in svDanhSachHuongTroCapNoiTru, but under
            ' its own name in svDanhSachTroCap.
            Them_tham_chieu("svHoSoSinhVien", "ID_doi_tuong_TC")
            Them_tham_chieu("svDanhSachTroCap", "ID_dt_hb")
            Them_tham_chieu("svDanhSachHuongTroCapNoiTru", "ID_doi_tuong_tro_cap")
        End Sub
    End Class
End Namespace
