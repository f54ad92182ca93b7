Imports GarviLin.Entity.Entity

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Đợt đăng ký tuyển sinh theo năm, đợt và phương thức xét tuyển.</summary>
    Public Class TuyenSinhDotDangky_BLL

        Public Sub New()
        End Sub

        Public Function Load_TuyenSinhDotDangky_List() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function CheckExist_TuyenSinhDotDangky(ByVal Nam_tuyen_sinh As Integer, ByVal Dot_tuyen_sinh As Integer, ByVal ID_phuong_thuc_xet_tuyen As Integer) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Sub Insert_TuyenSinhDotDangky(ByVal DotDangKy As TuyenSinhDotDangky)
            Throw New NotImplementedException()
        End Sub

        Public Sub Update_TuyenSinhDotDangky(ByVal DotDangKy As TuyenSinhDotDangky, ByVal Nam_tuyen_sinh As Integer, ByVal Dot_tuyen_sinh As Integer, ByVal ID_phuong_thuc_xet_tuyen As Integer)
            Throw New NotImplementedException()
        End Sub

        Public Sub Delete_TuyenSinhDotDangky(ByVal Nam_tuyen_sinh As Integer, ByVal Dot_tuyen_sinh As Integer, ByVal ID_phuong_thuc_xet_tuyen As Integer)
            Throw New NotImplementedException()
        End Sub
    End Class
End Namespace
