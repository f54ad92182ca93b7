Namespace Global.GarviLin.Catalogue
    ''' <summary>Danh mục xếp loại học bổng (svXepLoaiHocBong), function 27992 of frmMain.Show_form.</summary>
    Public Class frmDMXepLoaiHocBong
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
            Me.Text = "Danh mục xếp loại học bổng"
            Ten_danh_muc = "danh mục xếp loại học bổng"
            Ten_bang = "svXepLoaiHocBong"
            Truong_khoa = "ID_xep_loai_hb"
            Truong_ma = "Ma_xep_loai"
            Truong_ten = "Xep_loai"
            Truong_pham_vi = "ID_he"
            Truong_loc = "ID_he"
            ' Rows sort by ID_he, then by Tu_diem descending, so within one ID_he a band starting
            ' at 3.6 is listed before one starting at 3.2.
            Sap_xep = "ID_he, Tu_diem DESC"
            Them_cot("Ma_xep_loai", "Mã xếp loại", KieuCot.Chuoi, True, 100)
            Them_cot("Xep_loai", "Xếp loại học bổng", KieuCot.Chuoi, True, 200)
            ' The ID_he column's query returns ID_he and Ten_he from svHe, ordered by Ten_he.
            Them_cot("ID_he", "Hệ đào tạo", KieuCot.Danh_muc, True, 200, "SELECT ID_he, Ten_he FROM svHe ORDER BY Ten_he")
            Them_cot("Tu_diem", "Điểm học tập từ", KieuCot.So_thuc, True, 120)
            Them_cot("Den_diem", "Điểm học tập đến", KieuCot.So_thuc, True, 120)
            Them_cot("Tu_diem_ren_luyen", "Điểm rèn luyện từ", KieuCot.So_thuc, False, 120)
            Them_cot("So_tien", "Mức học bổng", KieuCot.So_thuc, False, 120)
            ' svDanhSachHocBong is registered by ID_xep_loai_hb, the property of the same name on
            ' the DanhSachHocBong entity.
            Them_tham_chieu("svDanhSachHocBong", "ID_xep_loai_hb")
        End Sub
    End Class
End Namespace
