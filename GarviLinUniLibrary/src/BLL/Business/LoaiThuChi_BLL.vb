Namespace Global.GarviLin.BLL.Business
    ''' <summary>Các loại khoản thu, chi.</summary>
    Public Class LoaiThuChi_BLL
        Public Sub New()
        End Sub
    End Class
End Namespace
