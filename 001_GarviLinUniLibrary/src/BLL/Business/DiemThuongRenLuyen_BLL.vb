Namespace Global.GarviLin.BLL.Business
    ''' <summary>Điểm thưởng rèn luyện.</summary>
    Public Class DiemThuongRenLuyen_BLL
        Private mID_lops As String
        Private mHoc_ky As Integer
        Private mNam_hoc As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_lops As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String)
            mID_lops = ID_lops
            mHoc_ky = Hoc_ky
            mNam_hoc = Nam_hoc
        End Sub

        Public Function Load_DiemThuongRenLuyen() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_DiemThuongRenLuyen(ByVal dv As DataView, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataView
            Throw New NotImplementedException()
        End Function

        Public Function CheckExist_svDiemThuongRenLuyen(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_DiemThuongRenLuyen(ByVal obj As GarviLin.Entity.Entity.DiemThuongRenLuyen) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_DiemThuongRenLuyen(ByVal obj As GarviLin.Entity.Entity.DiemThuongRenLuyen) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_DiemThuongRenLuyen(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Integer
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
