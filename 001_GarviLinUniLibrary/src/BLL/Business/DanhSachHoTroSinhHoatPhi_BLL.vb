Namespace Global.GarviLin.BLL.Business
    ''' <summary>Duyệt hỗ trợ sinh hoạt phí theo tháng.</summary>
    Public Class DanhSachHoTroSinhHoatPhi_BLL
        Public Sub New()
        End Sub

        Public Function Load_DanhSachHoTroSinhHoatPhi_List(ByVal ID_lops As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_DanhSachHoTroSinhHoatPhi_ChuaDuyet_List(ByVal ID_lops As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Thang As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_DanhSachHoTroSinhHoatPhi_DaDuyet_List(ByVal ID_lops As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function CheckExist_svDanhSachHoTroSinhHoatPhi(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Thang As Integer) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_DanhSachHoTroSinhHoatPhi(ByVal obj As GarviLin.Entity.Entity.DanhSachHoTroSinhHoatPhi) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_DanhSachHoTroSinhHoatPhi(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Thang As Integer) As Integer
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
