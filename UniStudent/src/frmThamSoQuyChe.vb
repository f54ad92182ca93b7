' Shows rule parameter rows from ClsQC in grdThamSoQC, lets the user filter them with three combo
' boxes, and writes edited rows back. Load_data replaces dtThamsoQC, binds the grid to that
' table's DefaultView and reapplies the combo filter. The filter handler and cmdSave_Click both
' work through that DataView, so the grid must be bound before either one does anything.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Public Class frmThamSoQuyChe
    Private ClsQC As New QuyCheDaoTao(0)
    ''' <summary>
    ''' Replaced on every Load_data call, which also discards the row states left by the previous
    ''' edits.
    ''' </summary>
    Private dtThamsoQC As New DataTable
    Private Loaded As Boolean = False
    Private Sub frmThamSoQuyChe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SetUpDataGridView(grdThamSoQC)
        Dim clsDM As New DanhMuc_BLL
        ' The descending sort puts the largest Quy_che first, so index 0 on the next lines selects
        ' it.
        Dim dt As DataTable = clsDM.DanhMuc_Load("Select distinct Quy_che,Quy_che from svHe order by svHe.Quy_che DESC")
        FillCombo(cmbQuy_che, dt)
        ' This raises the filter handler, but the grid has no DataSource yet, so nothing is
        ' filtered until Load_data runs.
        cmbQuy_che.SelectedIndex = 0
        'Load Tham so quy che
        Load_data()
        Loaded = True
        SetQuyenTruyCap(Nothing, cmdSave, Nothing, Nothing)
    End Sub

    Private Sub frmThamSoQuyChe_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim r As New Rectangle(0, 0, Me.Width, Me.Height)
        Using b As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(r, gBgColor1, gBgColor2, 90)
            e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    Private Sub frmThamSoQuyChe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub

    ''' <summary>
    ''' Each change to any of the three combos rebuilds the whole filter. For example, Quy_che "2",
    ''' Nhom "A" and Trang_thai index 1 give "1=1 AND Quy_che=2 AND Nhom_quy_che='A' AND Active=1".
    ''' The "1=1" seed lets every clause start with AND. Index 0 or empty text adds no clause.
    ''' </summary>
    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cmbNhom.SelectedIndexChanged, cmbTrang_thai.SelectedIndexChanged, cmbQuy_che.SelectedIndexChanged
        Try
            If Not grdThamSoQC.DataSource Is Nothing Then
                Dim dv As DataView = CType(grdThamSoQC.DataSource, DataView)
                Dim s As String = "1=1"
                If (cmbQuy_che.Text.Length > 0) Then
                    ' The value is left unquoted, so it is compared as a number.
                    s = s & " AND Quy_che=" & cmbQuy_che.Text
                End If
                If (cmbNhom.Text.Length > 0) Then
                    s = s & " AND Nhom_quy_che='" & cmbNhom.Text & "'"
                End If

                If (cmbTrang_thai.SelectedIndex = 1) Then
                    s = s & " AND Active=1"
                ElseIf (cmbTrang_thai.SelectedIndex = 2) Then
                    s = s & " AND Active=0"
                End If

                dv.RowFilter = s
            End If
        Catch ex As Exception
            ' A malformed filter expression is shown to the user as a message instead of being
            ' raised.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim Count_ChangeRows As Integer = 0
            'thuc hien ket thuc edit dang chinh sua
            If grdThamSoQC.DataSource Is Nothing Then Exit Sub
            ' Commits the cell still being edited so its row is marked Modified before the scan
            ' below.
            grdThamSoQC.EndEdit()
            Me.BindingContext(grdThamSoQC.DataSource).EndCurrentEdit()

            Dim dataview As DataView = CType(grdThamSoQC.DataSource, DataView)
            If Thongbao("Bạn có thực sự muốn thay đổi không ? ", MsgBoxStyle.OkCancel, "Thông Báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Ok Then
                ' Every row of the table is scanned, so changes in rows hidden by the current
                ' filter are saved as well.
                For Each row As DataRow In dataview.Table.Rows
                    ' Only Modified rows are sent; Added and Deleted rows are ignored.
                    If row.RowState = DataRowState.Modified Then
                        If Not CBool(row("Active")) Then
                            ' An inactive parameter is stored with Gia_tri 0, and the grid row
                            ' shows 0 too until the reload.
                            row("Gia_tri") = 0
                        End If
                        ClsQC.Update_ThamSoQuyChe(CInt(row("ID_tham_so_qc")), CDbl(row("Gia_tri")), CBool(row("Active")), gobjUser.UserName)
                        Count_ChangeRows += 1
                    End If
                Next
                If (Count_ChangeRows = 0) Then
                    Thongbao("Không có tham số quy chế nào được thay đổi !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                    ' With nothing changed, the grid is not reloaded.
                    Exit Sub
                End If
                ' The reload refetches values written by Update_ThamSoQuyChe and clears the
                ' Modified states.
                Load_data()
                Thongbao("Đã thay đổi " & Count_ChangeRows.ToString & " tham số quy chế thành công ", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub Load_data()
        dtThamsoQC = ClsQC.Load_DanhSach_BangQC()
        ' Load Tham So Quy Che vao grdThamSoQC
        grdThamSoQC.DataSource = dtThamsoQC.DefaultView
        ' Passing Nothing applies the current combo selections to the new view.
        cmbID_he_SelectedIndexChanged(Nothing, Nothing)
    End Sub
End Class
