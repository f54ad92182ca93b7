Namespace Global.GarviLin.BLL.Business
    ''' <summary>Sinh viên theo đối tượng trợ cấp.</summary>
    Public Class DoiTuongTroCap_BLL
        Private mID_lops As String

        Public Sub New(ByVal ID_lops As String)
            mID_lops = ID_lops
        End Sub

        Public Function DanhSachChuaCoDT(ByVal dtSinhVien As DataTable) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function DanhSachSVDT(ByVal dtSinhVien As DataTable) As DataTable
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
