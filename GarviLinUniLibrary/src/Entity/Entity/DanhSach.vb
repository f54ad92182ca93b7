Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Một sinh viên trong danh sách một lớp (svDanhSach).</summary>
    Public Class DanhSach
        Public Property ID_sv As Integer
        Public Property ID_lop As Integer
        Public Property Mat_khau As String = ""
        Public Property Active As Boolean = True
    End Class
End Namespace
