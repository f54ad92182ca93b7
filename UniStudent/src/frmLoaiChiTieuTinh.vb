' Form that links rows of grdViewLoaiChiTieu to rows of grdViewTinh through the shared
' Business.DanhSachHoTroHocPhi_BLL object. On load, the left grid is bound and its current row
' drives which grdViewTinh list is fetched. The text box and checkbox narrow that list with a
' RowFilter. Save then writes the Chon flag of each shown row back as an insert or a delete.
Imports GarviLin.BLL

Public Class frmLoaiChiTieuTinh



    Private Sub frmLoaiChiTieuTinh_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetUpDataGridView(Me.grdViewLoaiChiTieu)
            SetUpDataGridView(Me.grdViewTinh)
            Dim objBLL As New Business.DanhSachHoTroHocPhi_BLL
            Dim dt As DataTable = objBLL.Load_DanhMucLoaiChiTieu_List
            Me.grdViewLoaiChiTieu.DataSource = dt.DefaultView
            ' The handler ignores its arguments and reads CurrentCell, so passing Nothing is
            ' enough; with an empty list CurrentCell stays Nothing and grdViewTinh is left
            ' unbound.
            Call Me.grdViewLoaiChiTieu_CellClick(Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmLoaiChiTieuTinh_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' At 90 degrees the gradient runs vertically from gBgColor1 to gBgColor2; Using disposes
        ' the brush after each paint.
        Using brush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    Private Sub frmLoaiChiTieuTinh_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub txtTen_tinh_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTen_tinh.TextChanged, chkTinhDaDK.CheckedChanged
        Try
            Dim dv As DataView = Me.grdViewTinh.DataSource
            ' The "1=1" seed lets every condition be appended with " AND ", e.g. text "An" plus
            ' the checkbox gives "1=1 AND Ten_tinh like '%An%' AND Chon=1".
            Dim str As String = "1=1"
            If Me.txtTen_tinh.Text.Trim <> "" Then
                ' Doubling single quotes keeps a typed apostrophe from closing the filter's string
                ' literal.
                str &= " AND " & "Ten_tinh like '%" & Me.txtTen_tinh.Text.Trim.Replace("'", "''") & "%'"
            End If
            If chkTinhDaDK.Checked Then
                str &= " AND " & "Chon=1"
            End If
            ' Mono's grid keeps the cell of a row the filter hides, and takes the focus: the box being typed in gets it back.
            Me.grdViewTinh.CurrentCell = Nothing
            ' If grdViewTinh was never bound, dv is Nothing and this throws into the Catch below.
            dv.RowFilter = str
            If TypeOf sender Is TextBox Then sender.Focus()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grdViewLoaiChiTieu_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewLoaiChiTieu.CellClick
        Try
            If Me.grdViewLoaiChiTieu.CurrentCell IsNot Nothing Then
                Dim objBLL As New Business.DanhSachHoTroHocPhi_BLL
                Dim dv As DataView = Me.grdViewLoaiChiTieu.DataSource
                ' The grid row index is used directly on the DataView because the grid is bound to
                ' that view's order.
                Dim ma As Integer = dv(Me.grdViewLoaiChiTieu.CurrentCell.RowIndex)("ID_loai_chi_tieu")
                Dim dt As DataTable = objBLL.Load_DanhMucLoaiChiTieuTinh_List(ma)
                Me.grdViewTinh.DataSource = dt.DefaultView
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If Me.grdViewLoaiChiTieu.CurrentCell IsNot Nothing Then
                Dim objBLL As New Business.DanhSachHoTroHocPhi_BLL
                Dim dvTinh As DataView = Me.grdViewTinh.DataSource
                Dim dvLoaiChiTieu As DataView = Me.grdViewLoaiChiTieu.DataSource
                Dim iIdChiTieu As Integer = dvLoaiChiTieu(Me.grdViewLoaiChiTieu.CurrentCell.RowIndex)("ID_loai_chi_tieu")
                ' The loop walks the filtered view, so only rows passing the current RowFilter are
                ' written; each such row is inserted or deleted whether or not it changed.
                For iRow As Integer = 0 To dvTinh.Count - 1
                    ' A failure on any row jumps to the Catch, so rows already handled stay
                    ' written and later rows are skipped.
                    If CBool(dvTinh(iRow)("Chon")) Then
                        objBLL.Insert_svLoaiChiTieuTinh(iIdChiTieu, CStr(dvTinh(iRow)("ID_tinh")))
                    Else
                        objBLL.Delete_svLoaiChiTieuTinh(iIdChiTieu, CStr(dvTinh(iRow)("ID_tinh")))
                    End If
                Next

                Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
