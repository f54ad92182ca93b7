Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Điểm thưởng rèn luyện.</summary>
    Public Class DiemThuongRenLuyen
        Public Property ID_sv As Integer
        Public Property Hoc_ky As Integer
        Public Property Nam_hoc As String
        ''' <summary>
        ''' Diem is a Double defaulting to 0, while Nam_hoc and Ly_do stay Nothing until set.
        ''' </summary>
        Public Property Diem As Double
        Public Property Ly_do As String
    End Class
End Namespace
