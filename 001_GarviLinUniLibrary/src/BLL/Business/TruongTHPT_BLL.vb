Imports GarviLin.Entity.Entity

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Danh mục trường THPT.</summary>
    Public Class TruongTHPT_BLL

        Public Sub New()
        End Sub

        Public Function Load_TruongTHPT_List() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function CheckExist_svTruongTHPT(ByVal Ma_truong_THPT As String, ByVal Ma_tinh_THPT As String, ByVal Ma_huyen_THPT As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function CheckExist_TruongTHPT_TuyenSinh(ByVal ID_truong_THPT As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_TruongTHPT(ByVal Truong As TruongTHPT) As Integer
            Throw New NotImplementedException()
        End Function

        Public Sub Update_TruongTHPT(ByVal Truong As TruongTHPT, ByVal ID_truong_THPT As Integer)
            Throw New NotImplementedException()
        End Sub

        Public Sub Delete_TruongTHPT(ByVal ID_truong_THPT As Integer)
            Throw New NotImplementedException()
        End Sub
    End Class
End Namespace
