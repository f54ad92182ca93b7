Namespace Global.GarviLin.BLL.Business
    ''' <summary>Sinh viên vay vốn ngân hàng.</summary>
    Public Class VayVonNganHang_BLL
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

        Public Function Load_DanhSachSinhVienVayVon() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_SinhVienVayVon(ByVal ID_vay_von As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function CheckExist_SinhVienVayVonNganHang(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_SinhVienVayVonNganHang(ByVal obj As GarviLin.Entity.Entity.VayVonNganHang) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_SinhVienVayVonNganHang(ByVal obj As GarviLin.Entity.Entity.VayVonNganHang, ByVal ID_vay_von As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_SinhVienVayVonNganHang(ByVal ID_vay_von As Integer) As Integer
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
