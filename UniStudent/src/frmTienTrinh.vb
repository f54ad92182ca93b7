''' <summary>
''' Progress window that shows a status message and, in auto-run mode, loops its bar in steps of 10
''' every 50 ms, painting a vertical gradient background.
''' </summary>
Public Class frmTienTrinh
    Sub Show(ByVal Message As String, Optional ByVal Title As String = "", Optional ByVal AutoRun As Boolean = True)
        If AutoRun Then
            Me.Timer1.Start()
            Me.Timer1.Interval = 50
        Else
            Me.Timer1.Stop()
        End If
        Me.lblStatus.Text = Message
        ' A blank or whitespace-only title keeps the current caption.
        If Not Title.Trim = "" Then
            Me.Text = Title
        End If
        MyBase.Show()
        ' Processes pending messages so the form and its label are drawn before the caller
        ' continues.
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.prsBar.Value += 10
        If Me.prsBar.Value >= Me.prsBar.Maximum Then
            Me.prsBar.Value = 0
        End If
    End Sub
    Private Sub frmChuyenDuLieuView_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim r As New Rectangle(0, 0, Me.Width, Me.Height)
        Using br As Brush = New Drawing2D.LinearGradientBrush(r, gBgColor1, gBgColor2, 90.0F)
            ' nền
            e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub
End Class
