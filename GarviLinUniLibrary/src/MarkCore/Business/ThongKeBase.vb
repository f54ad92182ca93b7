Namespace Global.GarviLin.MarkCore.Business
    ''' <summary>
    ''' Phần chung của các lớp thống kê theo nhóm: thời gian chạy lần thống kê gần nhất (giây) và tên
    ''' các nhóm dùng làm trục X của biểu đồ.
    ''' </summary>
    Public MustInherit Class ThongKeBase
        Public Property TotalSeconds As Double
        Public Property TotalSeconds_Database As Double
        Public Property TotalSeconds_Process As Double
        Public Property xNameChart As New List(Of String)
    End Class
End Namespace
