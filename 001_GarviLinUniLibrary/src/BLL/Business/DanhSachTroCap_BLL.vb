Namespace Global.GarviLin.BLL.Business
    ''' <summary>Danh sách sinh viên hưởng trợ cấp.</summary>
    Public Class DanhSachTroCap_BLL
        Public Sub New()
        End Sub

        Public Function DanhSach_TroCap(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_lops As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Check_DanhSachTroCap(ByVal obj As GarviLin.Entity.Entity.DanhSachTroCap) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_DanhSachTroCap(ByVal obj As GarviLin.Entity.Entity.DanhSachTroCap) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_DanhSachTroCap(ByVal obj As GarviLin.Entity.Entity.DanhSachTroCap) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_DanhSachTroCap(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_dt_hb As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Coppy_DanhSachDoiTuongTroCap(ByVal Hoc_ky_cu As Integer, ByVal Nam_hoc_cu As String, ByVal Hoc_ky_moi As Integer, ByVal Nam_hoc_moi As String) As Integer
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
