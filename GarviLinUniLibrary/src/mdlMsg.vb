''' <summary>
''' The program's message box: the text, the buttons of the MsgBoxStyle and the alignment the caller asks for.
''' </summary>
Public Module mdlMsg
    ''' <summary>
    ''' Shows the box modally and returns the button pressed; Ket_qua is read before Using disposes
    ''' the form.
    ''' </summary>
    Public Function Thongbao(ByVal Noi_dung As String, Optional ByVal Kieu As MsgBoxStyle = MsgBoxStyle.Information,
                             Optional ByVal Tieu_de As String = "Thông báo",
                             Optional ByVal Can_le As ContentAlignment = ContentAlignment.MiddleCenter) As MsgBoxResult
        Using frm As New frmThongBao(Noi_dung, Kieu, Tieu_de, Can_le)
            frm.ShowDialog()
            Return frm.Ket_qua
        End Using
    End Function

    Public Class frmThongBao
        Inherits Form
        ''' <summary>
        ''' Starts as Ok, so closing with the title bar or Alt+F4 returns Ok whatever buttons are
        ''' shown; with no CancelButton set, Escape does nothing.
        ''' </summary>
        Public Ket_qua As MsgBoxResult = MsgBoxResult.Ok
        Public ReadOnly Noi_dung As String

        Public Sub New(ByVal Noi_dung As String, ByVal Kieu As MsgBoxStyle, ByVal Tieu_de As String, ByVal Can_le As ContentAlignment)
            Me.Noi_dung = Noi_dung
            Text = Tieu_de
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterScreen
            MinimizeBox = False : MaximizeBox = False : ShowInTaskbar = False
            ClientSize = New Size(420, 150)
            Dim lbl As New Label With {.Text = Noi_dung, .TextAlign = Can_le, .Location = New Point(12, 12), .Size = New Size(396, 90)}
            Controls.Add(lbl)
            Dim ketqua() As MsgBoxResult
            ' The low three bits of MsgBoxStyle choose the buttons, and the icon and
            ' default-button flags are masked off; for example, YesNo Or Question is 36, and 36
            ' And 7 gives 4, which is YesNo.
            Select Case Kieu And &H7
                Case MsgBoxStyle.OkCancel : ketqua = {MsgBoxResult.Ok, MsgBoxResult.Cancel}
                Case MsgBoxStyle.AbortRetryIgnore : ketqua = {MsgBoxResult.Abort, MsgBoxResult.Retry, MsgBoxResult.Ignore}
                Case MsgBoxStyle.YesNoCancel : ketqua = {MsgBoxResult.Yes, MsgBoxResult.No, MsgBoxResult.Cancel}
                Case MsgBoxStyle.YesNo : ketqua = {MsgBoxResult.Yes, MsgBoxResult.No}
                Case MsgBoxStyle.RetryCancel : ketqua = {MsgBoxResult.Retry, MsgBoxResult.Cancel}
                Case Else : ketqua = {MsgBoxResult.Ok}
            End Select
            For i As Integer = 0 To ketqua.Length - 1
                Dim kq As MsgBoxResult = ketqua(i)
                ' Buttons are right-aligned in 96-pixel steps: with two buttons, x is 420 - 192 -
                ' 6 = 222, then 318, and the last one ends at 408.
                Dim cmd As New Button With {.Text = Nhan(kq), .Size = New Size(90, 28), .Name = "cmd" & kq.ToString(),
                                            .Location = New Point(ClientSize.Width - (ketqua.Length - i) * 96 - 6, 112)}
                ' kq is declared inside the loop, so each handler keeps its own button's result.
                AddHandler cmd.Click, Sub()
                                          Ket_qua = kq
                                          Close()
                                      End Sub
                Controls.Add(cmd)
                ' The first button, such as Ok, Yes, Abort or Retry, becomes the one that Enter
                ' presses.
                If i = 0 Then AcceptButton = cmd
            Next
        End Sub

        ''' <summary>
        ''' Gives the Vietnamese caption for each result; Ok and any unlisted result show "Đồng ý".
        ''' </summary>
        Private Shared Function Nhan(ByVal kq As MsgBoxResult) As String
            Select Case kq
                Case MsgBoxResult.Yes : Return "Có"
                Case MsgBoxResult.No : Return "Không"
                Case MsgBoxResult.Cancel : Return "Hủy"
                Case MsgBoxResult.Abort : Return "Dừng"
                Case MsgBoxResult.Retry : Return "Thử lại"
                Case MsgBoxResult.Ignore : Return "Bỏ qua"
                Case Else : Return "Đồng ý"
            End Select
        End Function
    End Class
End Module
