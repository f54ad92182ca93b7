''' <summary>
''' Shows the rows of the DataTable passed to the constructor in a read-only grid, with Vietnamese
''' headers for the columns ROW, FIELD, DTABLE, ERROR and VALUE. On Load the grid is bound to the
''' table's default view and set up by SetUpDataGridView, and then FormatDataView rebuilds its
''' columns. Paint fills the form with a gradient between two shared colors.
''' </summary>
Public Class frmChuyenDuLieuErr
    Dim mdt As DataTable
    Public Sub New(ByVal dt As DataTable)
        mdt = dt
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmChuyenDuLieuErr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        grdDanhSachSinhVien.DataSource = mdt.DefaultView
        Call SetUpDataGridView(grdDanhSachSinhVien)
        ' Runs after binding and SetUpDataGridView, so the columns built here replace any columns
        ' already in the grid.
        FormatDataView(mdt)
    End Sub

    Private Sub frmChuyenDuLieuErr_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim linGrBrush As Brush
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 runs the gradient from top to bottom.
        linGrBrush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(linGrBrush, 0, 0, Me.Width, Me.Height)
        linGrBrush.Dispose()
    End Sub
    Private Sub FormatDataView(ByVal mdt As DataTable)
        Try
            'Tạo định dạng cột cho DataGridView
            grdDanhSachSinhVien.Columns.Clear()
            ' A table with no columns leaves the grid with no columns at all.
            If mdt.Columns.Count > 0 Then
                For i As Integer = 0 To mdt.Columns.Count - 1
                    Dim col As New DataGridViewTextBoxColumn
                    col.Name = mdt.Columns(i).ColumnName.ToUpper
                    col.DataPropertyName = mdt.Columns(i).ColumnName.ToUpper
                    ' Names other than these five get no header text from this code.
                    If mdt.Columns(i).ColumnName.ToUpper.ToString = "ROW" Then
                        col.HeaderText = "Dòng"
                    ElseIf mdt.Columns(i).ColumnName.ToUpper.ToString = "FIELD" Then
                        col.HeaderText = "Trường"
                    ElseIf mdt.Columns(i).ColumnName.ToUpper.ToString = "DTABLE" Then
                        col.HeaderText = "Bảng tương ứng"
                    ElseIf mdt.Columns(i).ColumnName.ToUpper.ToString = "ERROR" Then
                        col.HeaderText = "Nội dung lỗi"
                    ElseIf mdt.Columns(i).ColumnName.ToUpper.ToString = "VALUE" Then
                        col.HeaderText = "Giá trị lỗi"
                    End If
                    col.ToolTipText = ""
                    col.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    col.Width = 80
                    col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    col.DefaultCellStyle.NullValue = ""
                    col.ReadOnly = True
                    grdDanhSachSinhVien.Columns.Add(col)
                Next
            End If
        Catch ex As Exception
            ' An error partway through is shown in a message and not raised, so the grid keeps
            ' only the columns added before the error.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
