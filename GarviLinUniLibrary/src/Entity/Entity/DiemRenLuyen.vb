Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Điểm rèn luyện của một sinh viên theo một loại rèn luyện.</summary>
    Public Class DiemRenLuyen
        Public Property ID_diem_rl As Integer
        Public Property ID_sv As Integer
        Public Property Ma_sv As String
        Public Property Hoc_ky As Integer
        Public Property Nam_hoc As String
        Public Property ID_loai_rl As Integer
        Public Property Diem As Double
        Public Property Ghi_chu As String
    End Class
End Namespace
