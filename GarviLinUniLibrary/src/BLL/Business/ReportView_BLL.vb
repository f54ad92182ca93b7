Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Mẫu báo cáo (nội dung XML của C1Report) lưu theo tên báo cáo, bảng ReportView.</summary>
    Public Class ReportView_BLL

        Public Sub New()
        End Sub

        ''' <summary>Nội dung XML của mẫu báo cáo ReportName; chuỗi rỗng nếu chưa có mẫu.</summary>
        Public Function LoadReportNote(ByVal ReportName As String) As String
            Dim obj As Object = UDB.ExecuteScalar("SELECT ReportNote FROM ReportView WHERE ReportName=@ReportName", "@ReportName", ReportName)
            If obj Is Nothing OrElse IsDBNull(obj) Then Return ""
            Return obj.ToString
        End Function

        ''' <summary>Lưu nội dung XML của mẫu báo cáo ReportName: thay mẫu cũ cùng tên, hoặc thêm mới.</summary>
        Public Sub ImportReportNote(ByVal ReportName As String, ByVal ReportNote As String)
            Dim so_mau As Integer = CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM ReportView WHERE ReportName=@ReportName", "@ReportName", ReportName))
            If so_mau > 0 Then
                UDB.ExecuteSQL("UPDATE ReportView SET ReportNote=@ReportNote, ModifyDate=@ModifyDate WHERE ReportName=@ReportName",
                               "@ReportNote", ReportNote, "@ModifyDate", Date.Now, "@ReportName", ReportName)
            Else
                UDB.ExecuteSQL("INSERT INTO ReportView (ReportName, ReportNote, ModifyDate) VALUES (@ReportName, @ReportNote, @ModifyDate)",
                               "@ReportName", ReportName, "@ReportNote", ReportNote, "@ModifyDate", Date.Now)
            End If
        End Sub

        ''' <summary>Các mẫu báo cáo đã lưu (tên, ngày sửa), cho thư viện báo cáo dùng chung.</summary>
        Public Function Load_ReportView() As DataTable
            Return UDB.SelectTable("SELECT ReportName, ModifyDate FROM ReportView ORDER BY ReportName")
        End Function
    End Class
End Namespace
