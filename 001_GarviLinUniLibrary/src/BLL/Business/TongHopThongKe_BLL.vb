Namespace Global.GarviLin.BLL.Business
    ''' <summary>Thống kê biến động sinh viên và sĩ số của các lớp.</summary>
    Public Class TongHopThongKe_BLL

        Public Sub New()
        End Sub

        Public Function ThongKe_BienDong_SinhVien_NEW(ByVal dsID_lop As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Tu_khoa As Integer, ByVal Den_khoa As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function ThongKe_Siso(ByVal dsID_lop As String, ByVal Nam_hoc As String, ByVal Tu_khoa As Integer, ByVal Den_khoa As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function ThongKe_Siso_TheoHe(ByVal dsID_lop As String, ByVal Nam_hoc As String, ByVal Tu_khoa As Integer, ByVal Den_khoa As Integer) As DataTable
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
