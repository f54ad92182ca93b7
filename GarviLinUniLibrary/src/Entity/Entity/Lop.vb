Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Một lớp học (svLop) và các lựa chọn hệ/khoa/khóa học của bộ chọn lớp.</summary>
    Public Class Lop
        Public Property ID_lop As Integer
        Public Property ID_he As Integer
        Public Property ID_khoa As Integer
        Public Property Khoa_hoc As Integer
        Public Property ID_nganh As Integer
        Public Property ID_chuyen_nganh As Integer
        Public Property Ten_lop As String = ""
        Public Property Nien_khoa As String = ""
        Public Property So_sv As Integer
        Public Property ID_dt As Integer
        Public Property Ra_truong As Boolean
        Public Property dsID_lop As String = ""
    End Class
End Namespace
