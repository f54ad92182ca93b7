Namespace Global.GarviLin.BLL.Business
    ''' <summary>Điểm danh chi tiết và tổng hợp của sinh viên.</summary>
    Public Class DiemDanhChiChiet_BLL
        Public Sub New()
        End Sub

        Public Function Load_DiemDanh_TongHop_List(ByVal ID_lops As String, ByVal Tu_ngay As Date, ByVal Den_ngay As Date) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_DiemDanh_ChiTiet_List(ByVal ID_sv As Integer, ByVal Tu_ngay As Date, ByVal Den_ngay As Date) As DataTable
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
