Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Một trường hiển thị của kết quả tìm kiếm: tên cột, tiêu đề, kiểu (1 chữ, 2 ngày, 3 số, 5 đúng/sai), độ rộng, canh lề.</summary>
    Public Class TimKiemNangCaoTruongHienThi
        Public Property FieldID As String = ""
        Public Property FieldName As String = ""
        Public Property FieldType As Integer
        Public Property FieldSize As Integer = 3
        Public Property Align As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft
        Public Property STT As Integer
    End Class
End Namespace
