Namespace Global.GarviLin.BLL.Business
    ''' <summary>Mẫu báo cáo (tệp XML của C1Report) lưu theo tên báo cáo.</summary>
    Public Class ReportView_BLL

        Public Sub New()
        End Sub

        ''' <summary>Nội dung XML của mẫu báo cáo ReportName; chuỗi rỗng nếu chưa có.</summary>
        Public Function LoadReportNote(ByVal ReportName As String) As String
            Throw New NotImplementedException()
        End Function

        ''' <summary>Lưu (thêm hoặc thay) nội dung XML của mẫu báo cáo ReportName.</summary>
        Public Sub ImportReportNote(ByVal ReportName As String, ByVal ReportNote As String)
            Throw New NotImplementedException()
        End Sub
    End Class
End Namespace
