Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Thông tin gọi nhập học một thí sinh trúng tuyển.</summary>
    Public Class GoiNhapHoc
        Public Property ID_sv As Integer
        Public Property Dang_ky_hoc As Integer
        Public Property SBD As String = ""
        Public Property Ho_ten As String = ""
        Public Property Ngay_sinh As Date
        Public Property Tong_diem As Double
        Public Property Khoi_thi As String = ""
        ''' <summary>
        ''' Each nhap_hoc choice is carried twice, as an ID and as display text, here He_nhap_hoc.
        ''' The nganh and chuyen_nganh fields below follow the same pairing.
        ''' </summary>
        Public Property ID_he_nhap_hoc As Integer
        Public Property He_nhap_hoc As String = ""
        Public Property ID_nganh_nhap_hoc As Integer
        Public Property Nganh_tuyen_sinh As String = ""
        Public Property ID_chuyen_nganh_nhap_hoc As Integer
        Public Property Chuyen_nganh_dang_ky As String = ""
        ''' <summary>
        ''' The receiving user appears both as UserID_tiep_nhan and as UserName_tiep_nhan.
        ''' </summary>
        Public Property UserID_tiep_nhan As Integer
        Public Property UserName_tiep_nhan As String = ""
        ''' <summary>
        ''' Unset dates here read as Date.MinValue.
        ''' </summary>
        Public Property Ngay_nhap_hoc As Date
        Public Property Xep_loai_tot_nghiep As String = ""
        Public Property Ghi_chu_hoso As String = ""
    End Class
End Namespace
