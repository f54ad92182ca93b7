Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Hồ sơ tuyển sinh (svHoSoTuyenSinh).</summary>
    Public Class HoSoTuyenSinh
        ''' <summary>
        ''' ID_ho_so is the application key; HoSoNopTuyenSinh refers to it by the same name.
        ''' </summary>
        Public Property ID_ho_so As Integer
        ''' <summary>
        ''' Strings start as "", so a new instance has no Nothing strings.
        ''' </summary>
        Public Property Ma_ho_so As String = ""
        Public Property Ho_ten As String = ""
        ''' <summary>
        ''' Unset Date fields, here and below, read as Date.MinValue.
        ''' </summary>
        Public Property Ngay_sinh As Date
        Public Property ID_gioi_tinh As Integer
        ''' <summary>
        ''' ID_tinh_ns, ID_huyen_tt, ID_tinh_tt and ID_noi_cap_CMND are Strings here, while HoSo
        ''' keeps ID_tinh_ns and ID_tinh_tt as Integers, so values copied between the two classes
        ''' change type.
        ''' </summary>
        Public Property ID_tinh_ns As String = ""
        ''' <summary>
        ''' ID_doi_tuong_TS and ID_doi_tuong_tuyen_sinh further down are two separate Integer
        ''' properties.
        ''' </summary>
        Public Property ID_doi_tuong_TS As Integer
        Public Property Dia_chi_tt As String = ""
        Public Property Xa_phuong_tt As String = ""
        Public Property ID_huyen_tt As String = ""
        Public Property ID_tinh_tt As String = ""
        Public Property Dienthoai_canhan As String = ""
        Public Property Email As String = ""
        Public Property CMND As String = ""
        Public Property ID_noi_cap_CMND As String = ""
        Public Property Ngay_cap_CMND As Date
        Public Property Dia_chi_bao_tin As String = ""
        Public Property Dien_thoai_NR As String = ""
        Public Property Dien_thoai_CQ As String = ""
        Public Property Ho_ten_cha As String = ""
        Public Property Ho_ten_me As String = ""
        Public Property Nghe_nghiep_cha As String = ""
        Public Property Nghe_nghiep_me As String = ""
        ''' <summary>
        ''' Diem1 to Diem4 and Tong_diem are independent Doubles; nothing here computes the total
        ''' from the parts.
        ''' </summary>
        Public Property Diem1 As Double
        Public Property Diem2 As Double
        Public Property Diem3 As Double
        Public Property Diem4 As Double
        Public Property Tong_diem As Double
        Public Property Ten_truongTHPT As String = ""
        Public Property Dia_chi_truong_PTTH As String = ""
        Public Property ID_doi_tuong_tuyen_sinh As Integer
        Public Property ID_hanh_kiem_lop12 As Integer
        ''' <summary>
        ''' id_he_nhap_hoc differs from HoSo's ID_he_nhap_hoc only in case, which Visual Basic
        ''' ignores in identifiers.
        ''' </summary>
        Public Property id_he_nhap_hoc As Integer
        Public Property ID_khoa_nhap_hoc As Integer
        Public Property ID_nganh_nhap_hoc As Integer
        ''' <summary>
        ''' ID_nganh_nhap_hoc2 is a second Integer nganh ID beside ID_nganh_nhap_hoc, and both
        ''' default to 0.
        ''' </summary>
        Public Property ID_nganh_nhap_hoc2 As Integer
        Public Property Nam_tuyen_sinh As Integer
        Public Property ID_nguon_tuyen_sinh As Integer
        Public Property Ngay_tiep_nhan As Date
        Public Property Nguoi_tiep_nhan As String = ""
        ''' <summary>
        ''' Trung_tuyen, Ho_so_xoa and the other Booleans default to False.
        ''' </summary>
        Public Property Trung_tuyen As Boolean
        Public Property Ho_so_xoa As Boolean
        ''' <summary>
        ''' CreateDate and ModifyDate are plain Dates, so an unset time reads as Date.MinValue.
        ''' </summary>
        Public Property CreateDate As Date
        Public Property CreateUserName As String = ""
        Public Property ModifyDate As Date
        Public Property ModifyUserName As String = ""
        Public Property Ton_giao As String = ""
        Public Property ID_khu_vuc_tuyen_sinh As Integer
        ''' <summary>
        ''' Diem_UT_DT and Diem_UT_KV are Doubles held apart from Tong_diem.
        ''' </summary>
        Public Property Diem_UT_DT As Double
        Public Property Diem_UT_KV As Double
        ''' <summary>
        ''' Nam_tot_nghiep is a String here but an Integer in HoSoTuyenSinhKDCN.
        ''' </summary>
        Public Property Nam_tot_nghiep As String = ""
        Public Property Ma_truong_THPT As String = ""
        Public Property Tu_van_tuyen_sinh As String = ""
        Public Property Ghi_chu_tuyen_sinh As String = ""
        Public Property So_dien_thoai_bo As String = ""
        Public Property So_dien_thoai_me As String = ""
        Public Property DiemTBHK As Double
        Public Property Co_quan_cu_di_hoc As Boolean
        Public Property Da_co_bang_so_cap As Boolean
        ''' <summary>
        ''' Dot_thi_tuyen_sinh is an Integer here but a String in HoSoTuyenSinhKDCN.
        ''' </summary>
        Public Property Dot_thi_tuyen_sinh As Integer
        Public Property Trinh_do_van_hoa As String = ""
        Public Property Hoc_van_hoa_THPT As Boolean
        Public Property ID_giao_vien_tu_van As Integer
        Public Property Size_Quan As String = ""
        Public Property Size_Ao As String = ""
        Public Property Noi_dang_ky_bao_hiem As String = ""
        Public Property Rut_ho_so As Boolean
        Public Property Da_nop_le_phi As Boolean
        Public Property ID_dan_toc As Integer
        Public Property Que_quan As String = ""
        ''' <summary>
        ''' Nam_vao_dang is an Integer that reads 0 when unset.
        ''' </summary>
        Public Property Nam_vao_dang As Integer
        Public Property Trinh_do_chuyen_mon As String = ""
        ''' <summary>
        ''' He_so_luong and Phu_cap_chuc_vu are Doubles defaulting to 0.
        ''' </summary>
        Public Property He_so_luong As Double
        Public Property Phu_cap_chuc_vu As Double
        Public Property Chuc_vu_don_vi_cong_tac As String = ""
        Public Property Chuc_danh_quy_hoach As String = ""
        Public Property Dien_uu_tien As String = ""
        Public Property Van_bang_xet_tuyen As String = ""
        Public Property Don_vi As String = ""
    End Class
End Namespace
