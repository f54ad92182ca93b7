Namespace Global.GarviLin.BLL.Business
    ''' <summary>Họp lớp sinh viên.</summary>
    Public Class HopLopSinhVien_BLL
        Public Sub New()
        End Sub

        Public Function HopLopSinhVien_Load(ByVal ID_lops As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function HopLopSinhVien_Load_SoSV(ByVal ID_lop As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function CheckExist_svHopLopSinhVien(ByVal ID_lop As Integer, ByVal ID_gv As Integer, ByVal Ngay_hop_lop As Date, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_HopLopSinhVien(ByVal obj As GarviLin.Entity.Entity.HopLopSinhVien) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_HopLopSinhVien(ByVal obj As GarviLin.Entity.Entity.HopLopSinhVien, ByVal ID_hop_lop As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_HopLopSinhVien(ByVal ID_hop_lop As Integer) As Integer
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
