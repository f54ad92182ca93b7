Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Giấy tờ sinh viên nộp/trả (svHoSoNop).</summary>
    Public Class HoSoNop_BLL
        Private mdsID As String = ""

        Public Sub New()
        End Sub

        ''' <summary>dsID: danh sách lớp (đoạn SQL của người gọi) hoặc ID_sv, tùy màn hình.</summary>
        Public Sub New(ByVal dsID As String)
            mdsID = If(dsID, "")
        End Sub

        Public Function CheckExist_svHoSoNop(ByVal ID_sv As Integer, ByVal ID_giay_to As Integer) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_HoSoNop(ByVal obj As Global.GarviLin.Entity.Entity.HoSoNop) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_HoSoNop(ByVal obj As Global.GarviLin.Entity.Entity.HoSoNop) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_HoSoTraGiayTo(ByVal obj As Global.GarviLin.Entity.Entity.HoSoNop) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_HoSoNop(ByVal ID_sv As Integer, Optional ByVal ID_giay_to As Integer = 0) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Load_HoSoNop(ByVal ID_sv As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_HoSoNop_SinhVien_List(ByVal ID_sv As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_DSSV_HoSoNop(ByVal dtSV As DataTable) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_DSSV_HoSoThieu(ByVal dtSV As DataTable, ByVal dtLoaiGiayTo As DataTable) As DataTable
            Throw New NotImplementedException()
        End Function

    End Class
End Namespace
