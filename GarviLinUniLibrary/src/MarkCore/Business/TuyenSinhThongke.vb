Namespace Global.GarviLin.MarkCore.Business
    ''' <summary>Thống kê tuyển sinh theo nhóm.</summary>
    Public Class TuyenSinhThongke
        Inherits ThongKeBase

        Public Sub New()
        End Sub
    End Class
End Namespace
