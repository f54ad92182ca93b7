Namespace Global.GarviLin.BLL.Business
    ''' <summary>Quy định thời gian đăng ký học ngành 2 (hỗ trợ học phí) theo học kỳ, năm học và khoảng khóa học.</summary>
    Public Class DanhSachNganh2_BLL

        Public Sub New()
        End Sub

        Public Function Load_DanhSachNganh2QuyDinhDangKy_List() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Sub Insert_DanhSachNganh2QuyDinhDangKy(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Tu_ngay As Date, ByVal Den_ngay As Date,
                                                     ByVal Tu_khoa_hoc As Integer, ByVal Den_khoa_hoc As Integer, ByVal Cho_dang_ky As Boolean)
            Throw New NotImplementedException()
        End Sub

        Public Sub Delete_DanhSachNganh2QuyDinhDangKy(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String)
            Throw New NotImplementedException()
        End Sub
    End Class
End Namespace
