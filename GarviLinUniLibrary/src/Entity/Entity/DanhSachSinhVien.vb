Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Một sinh viên của danh sách; các danh sách theo sinh viên kế thừa lớp này.</summary>
    Public Class DanhSachSinhVien
        Public Property ID_sv As Integer
    End Class
End Namespace
