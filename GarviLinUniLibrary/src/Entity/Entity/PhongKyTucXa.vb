Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Phòng ký túc xá.</summary>
    Public Class PhongKyTucXa
        Public Property ID_phong_ktx As Integer
        Public Property ID_co_so As Integer
        Public Property ID_nha_ktx As Integer
        Public Property ID_tang As Integer
        ''' <summary>
        ''' So_phong_ktx is text, so room numbers compare as strings rather than as numbers, and it
        ''' starts as Nothing.
        ''' </summary>
        Public Property So_phong_ktx As String
    End Class
End Namespace
