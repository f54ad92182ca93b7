' Loads the report settings for the current module into a grid, lets the user narrow the rows by
' name text and a hidden-only checkbox, and saves the edited labels and hide flags row by row. The
' grid is bound to the table's DefaultView, and the filter handler changes only that view's
' RowFilter. The save handler builds a separate view over the same table, so edits hidden by the
' filter are still saved. The form paints its own gradient background.
Imports GarviLin.BLL.Business

Public Class frmThietLapHienThiBaoCao
    Private Sub frmThietLapHienThiBaoCao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetQuyenTruyCap(cmdSave, cmdSave, Nothing, Nothing)
        SetUpDataGridView(grdMauBaoCaoThietLap)
        Dim objBCTD As New BaoCaoTieuDe_BLL
        Dim dt As DataTable = objBCTD.Load_BaoCaoThietLap_PhanHe(gID_ph)
        ' Filtering reads this DefaultView; saving reads its whole table.
        grdMauBaoCaoThietLap.DataSource = dt.DefaultView
    End Sub

    Private Sub frmThietLapHienThiBaoCao_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim brush As System.Drawing.Brush
        ' The 90-degree angle runs the gradient from top to bottom, and the brush is disposed
        ' right after the fill.
        brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()

    End Sub

    Private Sub frmThietLapHienThiBaoCao_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub

    ''' <summary>
    ''' The filter is rebuilt whenever the text or the checkbox changes, so both conditions always
    ''' apply together.
    ''' </summary>
    Private Sub txtTen_chuc_nang_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTen_chuc_nang.TextChanged, chkHiden.CheckedChanged
        Try
            Dim dv As DataView = CType(grdMauBaoCaoThietLap.DataSource, DataView)
            ' Starting with "1=1" lets each condition be appended with " AND ". With no text and
            ' the box unchecked, every row shows.
            Dim strLoc As String = "1=1"
            ' Typing ab gives "1=1 AND Ten_quyen LIKE '%ab%'".
            If txtTen_chuc_nang.Text <> "" Then strLoc += " AND " + "Ten_quyen LIKE '%" & EscapeLikeValue(txtTen_chuc_nang.Text) & "%'"
            If chkHiden.Checked Then strLoc += " AND Hide=1"
            dv.RowFilter = strLoc
        Catch ex As Exception
            ' An exception raised while building or applying the filter is shown as a message
            ' here.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim objBCTD As New BaoCaoTieuDe_BLL
            Dim dv As New DataView(CType(grdMauBaoCaoThietLap.DataSource, DataView).Table)
            Dim hideValue As Integer = 0
            Dim i As Integer
            Dim j As Integer = 0
            For i = 0 To dv.Count - 1
                ' Every row of the table is visited, whatever the current RowFilter, and of those
                ' only edited ones are sent.
                If dv.Item(i).Row.RowState = DataRowState.Modified Then
                    ' The Hide value is read as text and converted to a Boolean, so True is sent
                    ' as 1 and False as 0.
                    If CBool(dv.Item(i).Item("Hide").ToString()) = True Then
                        hideValue = 1
                    Else
                        hideValue = 0
                    End If
                    objBCTD.Update_BaoCaoThietLap(CInt(dv.Item(i).Item("ID_bao_cao_thiet_lap").ToString), dv.Item(i).Item("Nhan_moi").ToString, hideValue)
                    ' Accepting the row resets its state so a later save skips it. If an update
                    ' throws, the loop stops, and that row and the rows after it stay Modified.
                    dv.Item(i).Row.AcceptChanges()
                    j = j + 1
                End If
            Next

            ' j counts the rows that were sent, so zero means no edits were found.
            If j > 0 Then
                Thongbao("Đã thay đổi thiết lập " + j.ToString + " báo cáo !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Không có thiết lập báo cáo nào được thay đổi, bạn hãy thay đổi nhãn để lưu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
