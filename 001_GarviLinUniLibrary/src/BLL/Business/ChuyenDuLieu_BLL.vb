Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Chuyển hồ sơ sinh viên từ tệp ngoài vào bảng tạm svHoSoSinhVienTemp.</summary>
    Public Class ChuyenDuLieu_BLL
        Public Function getDataSource(ByVal TableName As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function ChuyenSrcToDes(ByVal dtSrc As DataTable, ByVal strFields As String, ByVal ArrGoal() As String, ByVal ArrSource(,) As String, ByVal ArrGoalType() As String, ByVal ArrGoalSize() As String, ByVal numColumn As Integer, ByVal UserID As Integer, ByRef dtErr As DataTable) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Update_HoSo(ByVal sql As String) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Converting(ByVal dr As DataRow) As Global.GarviLin.Entity.Entity.HoSo
            Throw New NotImplementedException()
        End Function

        Public Function Insert_HoSoTemp(ByVal obj As Global.GarviLin.Entity.Entity.HoSo) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function LoadHoSoTemp(ByVal UserID As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

    End Class
End Namespace
