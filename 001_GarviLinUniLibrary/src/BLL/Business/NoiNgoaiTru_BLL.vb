Namespace Global.GarviLin.BLL.Business
    ''' <summary>Nội trú, ngoại trú của sinh viên.</summary>
    Public Class NoiNgoaiTru_BLL
        Private mID_lops As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_lops As String)
            mID_lops = ID_lops
        End Sub

        Public Function Load_NoiNgoaiTru(ByVal ID_lops As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_NoiNgoaiTru_DanhSachNoiTru(ByVal ID_lops As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function loadNoiNgoaiTruLop(ByVal ID_lops As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function loadNoiNgoaiTruLop(ByVal ID_lop As String, ByVal Trang_thai As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function loadNoiNgoaiTruSinhVien(ByVal ID_sv As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_PhongKyTucXa() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function CheckExist_svNoiNgoaiTru(ByVal ID_sv As Integer) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function CheckExist_svNoiNgoaiTru(ByVal ID_sv As Integer, ByVal Tu_ngay As Date) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_NoiTru(ByVal obj As GarviLin.Entity.Entity.NoiNgoaiTru) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Insert_NgoaiTru(ByVal obj As GarviLin.Entity.Entity.NoiNgoaiTru) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_NoiNgoaiTru(ByVal obj As GarviLin.Entity.Entity.NoiNgoaiTru, ByVal ID_sv As Integer, ByVal Tu_ngay As Date) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_NoiNgoaiTru_DenNgay(ByVal ID_sv As Integer, ByVal Den_ngay As Date) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_NoiNgoaiTru_TrangThai(ByVal ID_sv As Integer, ByVal Tu_ngay As Date, ByVal Trang_thai As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_NoiNgoaiTru_TrangThaiAll(ByVal ID_sv As Integer, ByVal Trang_thai As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_NoiNgoaiTru(ByVal ID_sv As Integer, ByVal Tu_ngay As Date) As Integer
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
