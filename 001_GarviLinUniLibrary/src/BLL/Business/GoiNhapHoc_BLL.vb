Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Gọi nhập học thí sinh trúng tuyển.</summary>
    Public Class GoiNhapHoc_BLL
        Public Function UpdateDangKyHoc(ByVal obj As Global.GarviLin.Entity.Entity.GoiNhapHoc) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function DanhSachSv() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_DanhSachSinhVien_GoiNhapHoc_List(ByVal Nam_tuyen_sinh As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

    End Class
End Namespace
