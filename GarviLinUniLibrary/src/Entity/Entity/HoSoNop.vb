Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Một giấy tờ sinh viên đã nộp (svHoSoNop).</summary>
    Public Class HoSoNop
        Public Property ID_sv As Integer
        Public Property ID_giay_to As Integer
        Public Property Ten_giay_to As String = ""
        ''' <summary>
        ''' Ghi_chu_nop and Ghi_chu_tra have no initializer and stay Nothing, unlike the "" defaults
        ''' on the other strings.
        ''' </summary>
        Public Property Ghi_chu_nop As String
        Public Property Da_tra As Boolean
        ''' <summary>
        ''' Ngay_tra stays Date.MinValue and Da_tra stays False until set.
        ''' </summary>
        Public Property Ngay_tra As Date
        Public Property Nguoi_tra As String = ""
        Public Property Ghi_chu_tra As String
    End Class
End Namespace
