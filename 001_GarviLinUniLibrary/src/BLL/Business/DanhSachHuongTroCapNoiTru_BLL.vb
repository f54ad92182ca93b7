Namespace Global.GarviLin.BLL.Business
    ''' <summary>Danh sách sinh viên hưởng trợ cấp nội trú.</summary>
    Public Class DanhSachHuongTroCapNoiTru_BLL
        Public Sub New()
        End Sub

        Public Function Load_DanhSachHuongTroCapNoiTru_List(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_lops As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Check_DanhSachHuongTroCapNoiTru(ByVal obj As GarviLin.Entity.Entity.DanhSachHuongTroCapNoiTru) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_DanhSachHuongTroCapNoiTru(ByVal obj As GarviLin.Entity.Entity.DanhSachHuongTroCapNoiTru) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_DanhSachHuongTroCapNoiTru(ByVal obj As GarviLin.Entity.Entity.DanhSachHuongTroCapNoiTru) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_DanhSachHuongTroCapNoiTru(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Coppy_DanhSachHuongTroCapNoiTru(ByVal Hoc_ky_cu As Integer, ByVal Nam_hoc_cu As String, ByVal Hoc_ky_moi As Integer, ByVal Nam_hoc_moi As String) As Integer
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
