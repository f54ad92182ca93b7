Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Các trường hiển thị mặc định và theo người dùng.</summary>
    Public Class HienThiTruong_BLL
        Public Function Load_NhomTruongHienThi(ByVal ID_phan_he As Integer, ByVal FieldGroup_List As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_TruongHienThiMacDinh(ByVal FieldGroup As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_TruongHienThiNguoiDung(ByVal FieldGroup As Integer, ByVal UserID As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Delete_FielDefaul(ByVal FieldGroup As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_FielUser(ByVal FieldGroup As Integer, ByVal UserID As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Insert_FieldDefault(ByVal FieldGroup As Integer, ByVal FieldID As Integer, ByVal STT As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Insert_FieldUser(ByVal UserID As Integer, ByVal FieldID As Integer, ByVal FieldGroup As Integer, ByVal STT As Integer) As Integer
            Throw New NotImplementedException()
        End Function

    End Class
End Namespace
