Namespace Global.GarviLin.BLL.Business
    ''' <summary>Phòng ký túc xá.</summary>
    Public Class PhongKyTucXa_BLL
        Public Sub New()
        End Sub

        Public Function DanhSachPhongKTX() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function GetPhongKyTucXa(ByVal ID_phong_ktx As Integer) As GarviLin.Entity.Entity.PhongKyTucXa
            Throw New NotImplementedException()
        End Function

        Public Function CheckExist_TenPhongKyTucXa(ByVal ID_co_so As Integer, ByVal ID_nha_ktx As Integer, ByVal ID_tang As Integer, ByVal So_phong_ktx As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_PhongKyTucXa(ByVal obj As GarviLin.Entity.Entity.PhongKyTucXa) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_PhongHocKyTucXa(ByVal obj As GarviLin.Entity.Entity.PhongKyTucXa, ByVal ID_phong_ktx As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_PhongKyTucXa(ByVal ID_phong_ktx As Integer) As Integer
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
