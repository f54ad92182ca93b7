' A form that lists students in a grid, paints its own vertical gradient background, and shows the
' grid's row count whenever its data source changes.
Imports System.Drawing.Drawing2D

Public Class frmChuyenDuLieuView


    Private Sub frmChuyenDuLieuView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpDataGridView(grdDanhSachSinhVien)
    End Sub


    Private Sub frmChuyenDuLieuView_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim br As System.Drawing.Brush
        Dim rect As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)

        ' An angle of 90 runs the gradient from top to bottom, from gBgColor1 to gBgColor2.
        br = New LinearGradientBrush(rect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
    End Sub


    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub grdDanhSachSinhVien_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDanhSachSinhVien.DataSourceChanged
        ' When the source is cleared, the count box keeps its previous value.
        If grdDanhSachSinhVien.DataSource Is Nothing Then
            Exit Sub
        End If
        ' The data source must be a DataView for this conversion to work.
        Dim dv As DataView = grdDanhSachSinhVien.DataSource
        Me.txtSo_sv.Text = dv.Count
    End Sub
End Class
