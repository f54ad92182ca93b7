Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Hoạt động đoàn thể của sinh viên trong học kỳ.</summary>
    Public Class HoatDongDoanThe
        Public Property ID_sv As Integer
        Public Property Hoc_ky As Integer
        Public Property Nam_hoc As String
        Public Property Noi_dung_hoat_dong As String
    End Class
End Namespace
