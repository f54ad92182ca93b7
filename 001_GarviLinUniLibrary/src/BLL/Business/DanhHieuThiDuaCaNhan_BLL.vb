Namespace Global.GarviLin.BLL.Business
    ''' <summary>Xét danh hiệu thi đua cá nhân.</summary>
    Public Class DanhHieuThiDuaCaNhan_BLL
        Private mID_lops As String
        Private mID_he As Integer
        Private mXet_theo_nam As Integer
        Private mXet_toan_khoa As Boolean

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_lops As String, ByVal ID_he As Integer, ByVal Xet_theo_nam As Integer, ByVal Xet_toan_khoa As Boolean)
            mID_lops = ID_lops
            mID_he = ID_he
            mXet_theo_nam = Xet_theo_nam
            mXet_toan_khoa = Xet_toan_khoa
        End Sub

        Public Function DanhSach_XetDanhHieu_Lite(ByVal ID_he As Object, ByVal dtDiem As DataTable, ByVal dtKyLuat As DataTable, ByVal dtRenLuyen As DataTable, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Thang_diem As Integer, ByVal Xet_theo_nam As Integer, ByVal Xet_toan_khoa As Boolean) As DataView
            Throw New NotImplementedException()
        End Function

        Public Function DanhSach_DaXet(ByVal dtSinhVien As DataTable, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Xet_theo_nam As Integer, ByVal Xet_toan_khoa As Boolean) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function CheckExist_svDanhHieuThiDuaCaNhan(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_DanhHieuThiDuaCaNhan(ByVal obj As GarviLin.Entity.Entity.DanhHieuThiDuaCaNhan) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_DanhHieuThiDuaCaNhan(ByVal obj As GarviLin.Entity.Entity.DanhHieuThiDuaCaNhan) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_DanhHieuThiDuaCaNhan(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Integer
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
