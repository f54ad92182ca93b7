Namespace Global.GarviLin.BLL.Business
    ''' <summary>Giáo viên chủ nhiệm lớp.</summary>
    Public Class GiaoVienChuNhiemLop_BLL
        Private mID_lops As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_lops As String)
            mID_lops = ID_lops
        End Sub

        Public Function GiaoVienChuNhiemLop() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function CheckExit_GiaoVienChuNhiem(ByVal ID_lop As Integer) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_GiaoVienChuNhiemLop(ByVal obj As Global.GarviLin.Entity.Entity.GiaoVienChuNhiemLop) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_GiaoVienGiaoVienChuNhiemLop(ByVal obj As Global.GarviLin.Entity.Entity.GiaoVienChuNhiemLop, ByVal ID_lop As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Load_GiaoVienChuNhiemLop_ID_lop(ByVal ID_lop As Integer) As Integer
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
