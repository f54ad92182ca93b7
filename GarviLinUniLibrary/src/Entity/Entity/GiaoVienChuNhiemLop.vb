Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Giáo viên chủ nhiệm của lớp.</summary>
    Public Class GiaoVienChuNhiemLop
        Public Property ID_lop As Integer
        ''' <summary>
        ''' The teacher is held as a free-text name, not an ID, and all three strings start as
        ''' Nothing.
        ''' </summary>
        Public Property Giao_vien_chu_nhiem As String
        Public Property So_dien_thoai As String
        Public Property Ghi_chu_chu_nhiem As String
    End Class
End Namespace
