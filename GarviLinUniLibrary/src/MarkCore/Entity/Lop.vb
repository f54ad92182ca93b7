Namespace Global.GarviLin.MarkCore.Entity
    ''' <summary>Lớp học theo cách bộ tính điểm dùng: cùng các trường với GarviLin.Entity.Entity.Lop.</summary>
    Public Class Lop
        Inherits Global.GarviLin.Entity.Entity.Lop
    End Class
End Namespace
