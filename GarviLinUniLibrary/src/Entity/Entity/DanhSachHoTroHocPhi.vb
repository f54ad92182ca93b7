Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Sinh viên đăng ký hỗ trợ học phí.</summary>
    Public Class DanhSachHoTroHocPhi
        Public Property ID_sv As Integer
        Public Property ID_loai_chi_tieu As Integer
        ''' <summary>
        ''' ID_tinh_dau_thau is a String, and frmDMTinh registers this svDanhSachHoTroHocPhi column
        ''' against the province catalogue's key.
        ''' </summary>
        Public Property ID_tinh_dau_thau As String
        Public Property Thu_tu_uu_tien As Integer
        Public Property Hoc_ky As Integer
        Public Property Nam_hoc As String
        Public Property So_quyet_dinh As String
        ''' <summary>
        ''' Ngay_quyet_dinh defaults to Date.MinValue and the strings to Nothing, since none of them
        ''' has an initializer.
        ''' </summary>
        Public Property Ngay_quyet_dinh As Date
        Public Property Noi_dung As String
        Public Property Trang_thai As Integer
        Public Property Nguoi_duyet As String
    End Class
End Namespace
