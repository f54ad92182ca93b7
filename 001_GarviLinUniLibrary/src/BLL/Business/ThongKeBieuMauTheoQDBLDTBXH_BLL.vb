Namespace Global.GarviLin.BLL.Business
    ''' <summary>Các biểu mẫu thống kê theo quy định của Bộ Lao động - Thương binh và Xã hội, theo năm và khoảng ngày.</summary>
    Public Class ThongKeBieuMauTheoQDBLDTBXH_BLL

        Public Sub New()
        End Sub

        Public Function ThongKe_BieuMauSo01_Load_List(ByVal Nam As Integer, ByVal Tu_ngay As Date, ByVal Den_ngay As Date) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function ThongKe_BieuMauSo02_Load_List(ByVal Nam As Integer, ByVal Tu_ngay As Date, ByVal Den_ngay As Date) As DataTable
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
