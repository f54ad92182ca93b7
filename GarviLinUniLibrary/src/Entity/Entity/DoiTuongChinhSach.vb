Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Đối tượng chính sách của sinh viên theo học kỳ.</summary>
    Public Class DoiTuongChinhSach
        Public Property ID_sv As Integer
        Public Property ID_dt As Integer
        Public Property Hoc_ky As Integer
        Public Property Nam_hoc As String
        Public Property So_QD As String
    End Class
End Namespace
