Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Thông tin đầy đủ một sinh viên.</summary>
    Public Class ThongTinSinhVien_BLL
        Public Function Load_ThongTinSinhVien(ByVal ID_sv As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

    End Class
End Namespace
