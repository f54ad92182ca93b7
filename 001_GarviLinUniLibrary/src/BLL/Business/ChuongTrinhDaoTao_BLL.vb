Namespace Global.GarviLin.BLL.Business
    ''' <summary>Chương trình đào tạo: các học phần của các chương trình.</summary>
    Public Class ChuongTrinhDaoTao_BLL

        Public Sub New()
        End Sub

        ''' <summary>Các học phần (ID_mon, Ten_mon) của các chương trình dsID_dt, lọc theo bộ môn nếu ID_bm khác 0.</summary>
        Public Function Load_MonHocTrongCTDT(ByVal dsID_dt As String, ByVal ID_bm As Integer, ByVal Loai As Integer) As DataTable
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
