Namespace Global.GarviLin.BLL.Business
    ''' <summary>Đối tượng chính sách của sinh viên theo học kỳ.</summary>
    Public Class DoiTuongChinhSach_BLL
        Private mID_lops As String
        Private mHoc_ky As Integer
        Private mNam_hoc As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_lops As String)
            mID_lops = ID_lops
        End Sub

        Public Sub New(ByVal ID_lops As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String)
            mID_lops = ID_lops
            mHoc_ky = Hoc_ky
            mNam_hoc = Nam_hoc
        End Sub

        Public Function DanhSachChuaCoDoiTuongChinhSach(ByVal dtSinhVien As DataTable) As DataView
            Throw New NotImplementedException()
        End Function

        Public Function DanhSachDoiTuongChinhSach(ByVal dtSinhVien As DataTable) As DataView
            Throw New NotImplementedException()
        End Function

        Public Function CheckExist_svDoiTuongChinhSach_HocKy(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_DoiTuongChinhSach(ByVal obj As GarviLin.Entity.Entity.DoiTuongChinhSach) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_DoiTuongChinhSach(ByVal obj As GarviLin.Entity.Entity.DoiTuongChinhSach) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_DoiTuongChinhSach_So_QD(ByVal obj As GarviLin.Entity.Entity.DoiTuongChinhSach) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_DoiTuongChinhSach(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Integer
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
