Namespace Global.GarviLin.BLL.Business
    ''' <summary>Sinh viên là đảng viên.</summary>
    Public Class DangVienSinhVien_BLL
        Private mID_lops As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_lops As String)
            mID_lops = ID_lops
        End Sub

        Public Function DanhSachDangVienSinhVien() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function CheckExit_DangVienSinhVien(ByVal ID_sv As Integer) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_DangVienSinhVien(ByVal obj As GarviLin.Entity.Entity.DangVienSinhVien) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_DangVienSinhVien(ByVal obj As GarviLin.Entity.Entity.DangVienSinhVien, ByVal ID_sv As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_DangVienSinhVien(ByVal ID_sv As Integer) As Integer
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
