Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Lập mã sinh viên.</summary>
    Public Class LapMa_BLL
        Public Function Check_Ma_sv(ByVal Ma_sv As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function UpdateMa_sv(ByVal ID_sv As Integer, ByVal Ma_sv As String) As Integer
            Throw New NotImplementedException()
        End Function

    End Class
End Namespace
