Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Sinh viên là đảng viên / đối tượng Đảng.</summary>
    Public Class DangVienSinhVien
        Public Property ID_sv As Integer
        Public Property Doi_tuong_dang As String
        Public Property Ngay_ket_nap_dang As Date
    End Class
End Namespace
