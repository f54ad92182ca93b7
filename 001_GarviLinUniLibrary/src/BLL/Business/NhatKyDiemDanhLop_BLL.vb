Namespace Global.GarviLin.BLL.Business
    ''' <summary>Nhật ký điểm danh lớp.</summary>
    Public Class NhatKyDiemDanhLop_BLL
        Public Sub New()
        End Sub

        Public Function NhatKyDiemDanhLop_Load(ByVal ID_lops As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function ChuongTrinhDaoTaoChiTietTheoLop_Load_List(ByVal ID_lop As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function TongHop_DiemDanhCongGiangVien_Load_List(ByVal Tu_ngay As Date, ByVal Den_ngay As Date, ByVal Ca_hoc As Integer, ByVal ID_lops As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function CheckExist_svNhatKyDiemDanhLop(ByVal obj As GarviLin.Entity.Entity.NhatKyDiemDanhLop) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_NhatKyDiemDanhLop(ByVal obj As GarviLin.Entity.Entity.NhatKyDiemDanhLop) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_NhatKyDiemDanhLop(ByVal obj As GarviLin.Entity.Entity.NhatKyDiemDanhLop, ByVal ID_nhat_ky_diem_danh As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_NhatKyDiemDanhLop(ByVal ID_nhat_ky_diem_danh As Integer) As Integer
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
