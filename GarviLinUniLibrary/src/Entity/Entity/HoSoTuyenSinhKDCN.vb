Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Hồ sơ tuyển sinh nhập từ tệp (bản KDCN).</summary>
    Public Class HoSoTuyenSinhKDCN
        Public Property ID_ho_so As Integer
        ''' <summary>
        ''' Ma_ho_so is an Integer here but a String in HoSoTuyenSinh, and So_ho_so is a separate
        ''' String.
        ''' </summary>
        Public Property Ma_ho_so As Integer
        Public Property So_ho_so As String = ""
        Public Property Ma_sinh_vien As String = ""
        Public Property Ma_vach As String = ""
        Public Property SBD As String = ""
        Public Property Ho_ten As String = ""
        ''' <summary>
        ''' Ngay_sinh reads Date.MinValue when unset; it is the only Date property in this class.
        ''' </summary>
        Public Property Ngay_sinh As Date
        Public Property ID_gioi_tinh As Integer
        Public Property CMND As String = ""
        Public Property Dienthoai_canhan As String = ""
        Public Property Email As String = ""
        Public Property Dia_chi_bao_tin As String = ""
        Public Property Doi_tuong As String = ""
        Public Property ID_khu_vuc_tuyen_sinh As Integer
        Public Property ID_nganh_nhap_hoc As Integer
        Public Property ID_to_hop_xet_tuyen As Integer
        ''' <summary>
        ''' ID_truong_THPT is an Integer ID, while Ma_tinh_THPT and Ma_huyen_THPT are String codes.
        ''' </summary>
        Public Property ID_truong_THPT As Integer
        Public Property Ma_tinh_THPT As String = ""
        Public Property Ma_huyen_THPT As String = ""
        ''' <summary>
        ''' Diem1 to Diem3, the two Diem_UT fields and Tong_diem are separate Doubles; nothing here
        ''' sums them.
        ''' </summary>
        Public Property Diem1 As Double
        Public Property Diem2 As Double
        Public Property Diem3 As Double
        Public Property Diem_UT_DT As Double
        Public Property Diem_UT_KV As Double
        Public Property Tong_diem As Double
        ''' <summary>
        ''' Nam_tot_nghiep and Nam_tuyen_sinh are Integers, while Dot_thi_tuyen_sinh and
        ''' Khoa_nhap_hoc are Strings.
        ''' </summary>
        Public Property Nam_tot_nghiep As Integer
        Public Property Nam_tuyen_sinh As Integer
        Public Property Dot_thi_tuyen_sinh As String = ""
        Public Property Khoa_nhap_hoc As String = ""
        Public Property So_ban_nhap_hoc As Integer
        Public Property Xep_hang_hanh_kiem As String = ""
        Public Property Xep_hang_hoc_luc As String = ""
        ''' <summary>
        ''' TTTT and Xet_diem_hoc_ba are Booleans defaulting to False.
        ''' </summary>
        Public Property TTTT As Boolean
        Public Property Xet_diem_hoc_ba As Boolean
        Public Property Dang_xet_tuyen As String = ""
        Public Property Dia_diem_nhap_hoc As String = ""
        Public Property Dia_chi_nhap_hoc As String = ""
        Public Property Thoi_gian_nhap_hoc As String = ""
        Public Property ModifyUserName As String = ""
    End Class
End Namespace
