Namespace Entity
    ''' <summary>One opening of a screen, as the main window posts it to the portal's user log.</summary>
    Public Class LogNguoiDung
        Public Property Ma_truong As String
        Public Property Ten_truong As String
        Public Property Phan_he As String
        Public Property Ma_chuc_nang As String
        Public Property Ten_chuc_nang As String
        Public Property Ten_nguoi_dung As String
        Public Property Ho_ten_nguoi_dung As String
        Public Property Ten_don_vi As String
        Public Property code_security As String
    End Class

    ''' <summary>A message to one student, as frmSendSMS sends it to the notification service.</summary>
    Public Class Message
        Public Property Code As String
        Public Property UserName As String
        Public Property Title As String
        Public Property Content As String
        Public Property FromUser As String
        Public Property ToUser As String
        Public Property ID_sv As String
        Public Property SendDate As DateTime
    End Class
End Namespace
