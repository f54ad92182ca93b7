' Shows whatever object the caller puts in the public data field in an auto-columned grid, paints
' a vertical gradient background, and can export the grid to Excel. Binding happens only once, in
' Load, so data must be assigned before the form is shown.
Imports GarviLin.UniLibrary

Public Class frmXemCacTruongDuLieu
    ''' <summary>
    ''' Read only in Load; assigning it later does not refresh the grid.
    ''' </summary>
    Public data As Object
    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetUpDataGridView(dgvDanhSach)
            dgvDanhSach.AutoGenerateColumns = True
            ' Any binding error is shown to the user here, and the grid stays empty.
            dgvDanhSach.DataSource = data
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub frmMonHocList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim rect As New System.Drawing.Rectangle(0, 0, Me.Width, Me.Height)
        Dim brush As Drawing.Brush
        ' An angle of 90 degrees runs the gradient from top (gBgColor1) to bottom (gBgColor2).
        brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        ' A new brush is made on every repaint, so it is disposed each time.
        brush.Dispose()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

   
    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' Nothing was bound, either because data was never set or because it was Nothing.
            If dgvDanhSach.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim excelObj As New ExportToExcel
            ' The grid control itself is handed to the exporter, not the data field.
            excelObj.ExportFromDataGridViewToExcel(dgvDanhSach, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
