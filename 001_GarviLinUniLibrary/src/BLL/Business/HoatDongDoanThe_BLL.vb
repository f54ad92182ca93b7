Namespace Global.GarviLin.BLL.Business
    ''' <summary>Hoạt động đoàn thể của sinh viên theo học kỳ.</summary>
    Public Class HoatDongDoanThe_BLL
        Public Sub New()
        End Sub

        Public Function Load_HoatDongDoanThe_List(ByVal ID_lops As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function HoatDongDoanThe_CheckExits(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_HoatDongDoanThe(ByVal obj As GarviLin.Entity.Entity.HoatDongDoanThe) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_HoatDongDoanThe(ByVal obj As GarviLin.Entity.Entity.HoatDongDoanThe) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_HoatDongDoanThe(ByVal ID_hoat_dong_doan_the As Integer) As Integer
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
