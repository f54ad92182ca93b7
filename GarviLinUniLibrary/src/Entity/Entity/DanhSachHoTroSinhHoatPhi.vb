Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Sinh viên được duyệt hỗ trợ sinh hoạt phí theo tháng.</summary>
    Public Class DanhSachHoTroSinhHoatPhi
        Public Property ID_sv As Integer
        Public Property Hoc_ky As Integer
        Public Property Nam_hoc As String
        Public Property Thang As Integer
        Public Property So_tien_sinh_hoat_phi As Double
        Public Property Nguoi_duyet As String
    End Class
End Namespace
