Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Hồ sơ một sinh viên (svHoSoSinhVien).</summary>
    Public Class HoSo
        ''' <summary>
        ''' ID_sv is the record's key, the same name that DanhSach, HoSoNop and the other
        ''' per-student classes use.
        ''' </summary>
        Public Property ID_sv As Integer
        ''' <summary>
        ''' Every String here starts as "" rather than Nothing, so a fresh HoSo never yields a
        ''' Nothing string.
        ''' </summary>
        Public Property Ma_sv As String = ""
        Public Property Ma_ho_so As String = ""
        Public Property SBD As String = ""
        Public Property Ho_ten As String = ""
        ''' <summary>
        ''' Unset dates, here and below, read as Date.MinValue rather than Nothing, because Date is
        ''' a value type.
        ''' </summary>
        Public Property Ngay_sinh As Date
        Public Property ID_gioi_tinh As Integer
        Public Property ID_dan_toc As Integer
        ''' <summary>
        ''' ID_tinh_ns and ID_tinh_tt are Integers here, and frmDMTinh registers both svHoSoSinhVien
        ''' columns against the province key.
        ''' </summary>
        Public Property ID_tinh_ns As Integer
        Public Property CMND As String = ""
        Public Property Ngay_cap_CMND As Date
        Public Property Dia_chi_tt As String = ""
        Public Property ID_tinh_tt As Integer
        Public Property ID_huyen_tt As Integer
        Public Property Xa_phuong_tt As String = ""
        Public Property Dienthoai_canhan As String = ""
        Public Property Email As String = ""
        Public Property Ho_ten_cha As String = ""
        Public Property Hoat_dong_XH_CT_cha As String = ""
        Public Property Dien_thoai_bo As String = ""
        Public Property Ho_ten_me As String = ""
        Public Property Hoat_dong_XH_CT_me As String = ""
        Public Property Dien_thoai_me As String = ""
        Public Property Ma_truong_THPT As String = ""
        Public Property Ten_truong_THPT As String = ""
        Public Property Dia_chi_truong_THPT As String = ""
        ''' <summary>
        ''' Hoc_van_hoa_THPT and Rut_ho_so default to False.
        ''' </summary>
        Public Property Hoc_van_hoa_THPT As Boolean
        Public Property Trinh_do_van_hoa As String = ""
        Public Property ID_nhom_doi_tuong As Integer
        Public Property ID_doi_tuong_TC As Integer
        Public Property ID_doi_tuong_TS As Integer
        ''' <summary>
        ''' The intake he is held both as ID_he_nhap_hoc and as He_nhap_hoc text.
        ''' </summary>
        Public Property ID_he_nhap_hoc As Integer
        Public Property He_nhap_hoc As String = ""
        Public Property ID_khoa_nhap_hoc As Integer
        ''' <summary>
        ''' Khoa_hoc_nhap_hoc is a separate Integer from ID_khoa_nhap_hoc, and Khoa_nhap_hoc further
        ''' down carries a String form.
        ''' </summary>
        Public Property Khoa_hoc_nhap_hoc As Integer
        Public Property ID_nganh_nhap_hoc As Integer
        Public Property ID_chuyen_nganh_nhap_hoc As Integer
        Public Property Nganh_tuyen_sinh As String = ""
        Public Property Nam_nhap_hoc As Integer
        Public Property Ngay_nhap_hoc As Date
        Public Property Tong_diem As Double
        Public Property Rut_ho_so As Boolean
        Public Property Lop As String = ""
        Public Property Ghi_chu As String = ""
        ''' <summary>
        ''' Anh is the only array property and is Nothing until an image is assigned.
        ''' </summary>
        Public Property Anh As Byte()
        ' Các trường chuyển dữ liệu nhập trường mang thêm (svHoSoSinhVienTemp, HoSo_BLL.Update_HoSo_TuyenSinhBoSung/_QuanSu/_LaiXe).
        Public Property Noi_sinh As String = ""
        Public Property Co_quan_cong_tac As String = ""
        Public Property Khoi_thi As String = ""
        Public Property Nam_tot_nghiep As String = ""
        Public Property Xep_loai_tot_nghiep As String = ""
        Public Property Chuyen_nganh_dang_ky As String = ""
        Public Property Tu_van_tuyen_sinh As String = ""
        Public Property Khoa_nhap_hoc As String = ""
        Public Property Nganh_nhap_hoc As String = ""
        Public Property Chuyen_nganh_nhap_hoc As String = ""
        ''' <summary>
        ''' Like the other dates, Ngay_nhap_ngu and Ngay_xuat_ngu stay at Date.MinValue unless set.
        ''' </summary>
        Public Property Ngay_nhap_ngu As Date
        Public Property Ngay_xuat_ngu As Date
        Public Property Quan_ham As String = ""
        Public Property Hang_GPLX As String = ""
        Public Property So_GPLX As String = ""
    End Class
End Namespace
