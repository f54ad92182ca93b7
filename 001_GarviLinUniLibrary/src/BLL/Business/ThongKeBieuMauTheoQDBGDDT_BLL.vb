Namespace Global.GarviLin.BLL.Business
    ''' <summary>Các biểu mẫu thống kê theo quy định của Bộ Giáo dục và Đào tạo, theo năm học và khoảng khóa học.</summary>
    Public Class ThongKeBieuMauTheoQDBGDDT_BLL

        Public Sub New()
        End Sub

        Public Function ThongKe_BieuMauSo02DH_Load_List(ByVal Nam_hoc As String, ByVal Tu_khoa As Integer, ByVal Den_khoa As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function ThongKe_BieuMauSo02ADH_Load_List(ByVal Nam_hoc As String, ByVal Tu_khoa As Integer, ByVal Den_khoa As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function ThongKe_BieuMauSo02_1DH_Load_List(ByVal Nam_hoc As String, ByVal Tu_khoa As Integer, ByVal Den_khoa As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function ThongKe_BieuMauSo411TNDH_Load_List(ByVal Nam_hoc As String, ByVal Tu_khoa As Integer, ByVal Den_khoa As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function ThongKe_BieuMauSo412TNDHNganh_Load_List(ByVal Nam_hoc As String, ByVal Tu_khoa As Integer, ByVal Den_khoa As Integer) As DataTable
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
