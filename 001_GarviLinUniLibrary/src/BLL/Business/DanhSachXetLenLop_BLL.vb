Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Quyết định thôi học, chuyển lớp và sinh viên của từng quyết định.</summary>
    Public Class DanhSachXetLenLop_BLL
        Public Function Check_QuyetDinhThoiHoc(ByVal So_qd As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_QuyetDinhThoiHoc(ByVal obj As Global.GarviLin.Entity.Entity.DanhSachXetLenLop) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Insert_QuyetDinhThoiHocChiTiet(ByVal obj As Global.GarviLin.Entity.Entity.DanhSachXetLenLop) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Load_QuyetDinhThoiHoc_List(ByVal ID_lops As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Delete_QuyetDinhThoiHocChiTiet(ByVal ID_qd As Integer, ByVal ID_sv As Integer, ByVal ID_lop_cu As Integer, ByVal Loai_qd As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_QuyetDinhThoiHoc(ByVal ID_qd As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_Diem_XetHocTiep(ByVal ID_lop_cu As Integer, ByVal ID_lop_moi As Integer, ByVal ID_sv As Integer) As Integer
            Throw New NotImplementedException()
        End Function

    End Class
End Namespace
