Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Trường THPT.</summary>
    Public Class TruongTHPT
        Public Property ID_truong_THPT As Integer
        ''' <summary>
        ''' Every string here starts as an empty string, not Nothing, so it can be trimmed or joined
        ''' at once. ID_kv_THPT starts at 0 and Truong_DTNT at False.
        ''' </summary>
        Public Property Ma_truong_THPT As String = ""
        Public Property Ten_truong_THPT As String = ""
        Public Property Dia_chi_truong_THPT As String = ""
        Public Property Ma_tinh_THPT As String = ""
        Public Property Ten_tinh_THPT As String = ""
        Public Property Ma_huyen_THPT As String = ""
        Public Property Ten_huyen_THPT As String = ""
        Public Property ID_kv_THPT As Integer
        Public Property Truong_DTNT As Boolean
    End Class
End Namespace
