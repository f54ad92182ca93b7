Imports GarviLin.Entity.Entity

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Giấy tờ thí sinh đã nộp theo hồ sơ tuyển sinh.</summary>
    Public Class HoSoNopTuyenSinh_BLL

        Public Sub New()
        End Sub

        Public Function DanhSach_HoSoNop(ByVal ID_he As Integer, ByVal ID_ho_so As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function CheckExist_svHoSoNopTuyenSinh(ByVal ID_ho_so As Integer, ByVal ID_giay_to As Integer) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_HoSoNopTuyenSinh(ByVal HoSoNop As HoSoNopTuyenSinh) As Integer
            Throw New NotImplementedException()
        End Function

        Public Sub Delete_HoSoNopTuyenSinh(ByVal ID_ho_so As Integer, ByVal ID_giay_to As Integer)
            Throw New NotImplementedException()
        End Sub
    End Class
End Namespace
