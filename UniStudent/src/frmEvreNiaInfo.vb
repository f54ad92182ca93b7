' Shows the licensee name in upper case, paints the form background as a vertical gradient, and
' opens a web page in the default handler when EvreNia is clicked.
Imports System.Drawing.Drawing2D

Public Class frmEvreNiaInfo

    Private Sub frmEvreNiaInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtLicensed.Text = clsClient.Licensed_To.ToUpper
    End Sub

    Private Sub frmEvreNiaInfo_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim myRectangle As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        Dim dBrush As Brush
        ' An angle of 90 degrees runs the gradient from top to bottom, from gBgColor1 to
        ' gBgColor2.
        dBrush = New LinearGradientBrush(myRectangle, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(dBrush, 0, 0, Me.Width, Me.Height)
        dBrush.Dispose()
    End Sub

    Private Sub EvreNia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EvreNia.Click
        Try
            Process.Start("http://vendor.example")
        Catch ex As Exception
            ' A failed launch is shown in a message box instead of propagating.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
End Class
