Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Cán bộ lớp (svCanBoLop).</summary>
    Public Class CanBoLop_BLL
        Private mID_lops As String = ""
        Private mID_svs As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_lops As String)
            mID_lops = If(ID_lops, "")
        End Sub

        Public Sub New(ByVal ID_lops As String, ByVal ID_svs As String)
            mID_lops = If(ID_lops, "")
            mID_svs = If(ID_svs, "")
        End Sub

        Public Function CheckExist_svCanBoLop(ByVal ID_sv As Integer, ByVal Nam_bat_dau As Integer, ByVal ID_chuc_danh As Integer) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_CanBoLop(ByVal obj As Global.GarviLin.Entity.Entity.CanBoLop) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_CanBoLop(ByVal obj As Global.GarviLin.Entity.Entity.CanBoLop, ByVal ID_sv As Integer, ByVal Nam_bat_dau As Integer, ByVal ID_chuc_danh_cu As Integer, ByVal ID_chuc_danh As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_CanBoLop(ByVal ID_sv As Integer, ByVal Nam_bat_dau As Integer, ByVal ID_chuc_danh As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Load_CanBoLop_List() As DataTable
            Throw New NotImplementedException()
        End Function

    End Class
End Namespace
