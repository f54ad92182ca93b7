Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Các thiết lập của chương trình (gobjSettings); chưa có thiết lập nào được đọc.</summary>
    Public Class ThietLap
    End Class
End Namespace
