' Lets the user enter, stamp and clear end-of-course remarks for the students of the classes
' picked in a tree. Selecting a node loads the students into a DataView that is bound to the grid,
' shows the male and female counts, and applies the sort chosen in the combo. The name box, the
' sort combo and the select-all box all work on that same bound view. Save writes every row in the
' view by updating or inserting it, and delete blanks the remark of ticked rows. Both rely on
' objDanhSach, which is created in the same step that first fills the grid.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Imports GarviLin.UniLibrary
Imports System.Drawing.Drawing2D

Public Class frmNhanXetCuoiKhoa
    ''' <summary>
    ''' Starts at 25 and is replaced on each class selection by the value Load_QuyChe returns for
    ''' the node's ID_he.
    ''' </summary>
    Private mQuy_che As Integer = 25
    ''' <summary>
    ''' Becomes True when the selected id list holds more than one class, for example "12,15".
    ''' </summary>
    Private mIn_nhieu As Boolean = False
    Private objDanhSach As DanhSachSinhVien_BLL
    Private clsRL As DiemRenLuyen_BLL
    Private clsKT As KhenThuong_BLL
    Private clsKL As KyLuat_BLL
    Private mdtSv As DataTable

    ''' <summary>
    ''' These public ids are copied from the tree on each valid selection.
    ''' </summary>
    Public mID_he As Integer = 0
    Public mID_dt As Integer = 0
    Public mID_lops As String = ""
#Region " Events procedure "
    'Form load
    Private Sub frmDanhSachLop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Once the tree is loaded, selecting a node raises TreeNodeSelected_, which trvLop_Select
        ' handles.
        trvLop.Load_TreeView()
        mdlCommon.SetUpDataGridView(grdDanhSachSinhVien)
        mdlCommon.SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
        mdlCommon.SetUpDataGridView(DataGridView2)
        mdlCommon.SetUpDataGridView(DataGridView1)
        ' Index 0 sorts by Ma_sv and index 1 by Hoten_order. The change event raised here finds no
        ' view yet, so the grid stays empty.
        cmbOrder.SelectedIndex = 1 'Sort theo name
    End Sub

    Private Sub DownLoad_PictureServer(ByVal Ma_sv As String)
    End Sub

    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_
        Dim clsQC As QuyCheDaoTao
        Dim dvSv As DataView
        Dim soNam, soNu As Integer
        ' A null list or a Khoa_hoc of zero or less keeps the previous list and ids unchanged.
        If trvLop.ID_lop_list IsNot Nothing AndAlso trvLop.Khoa_hoc > 0 Then
            mID_lops = trvLop.ID_lop_list
            mID_he = trvLop.ID_he
            mID_dt = trvLop.ID_dt_list
            If mID_lops.Contains(",") Then
                mIn_nhieu = True
            Else
                mIn_nhieu = False
            End If
            objDanhSach = New DanhSachSinhVien_BLL
            ' The grid is bound to this DefaultView, so later filters, sorts and ticks made
            ' through it act on the grid and its table.
            dvSv = objDanhSach.Load_DanhSachSinhVien_List(mID_lops, False).DefaultView
            soNam = objDanhSach.So_sv_nam(dvSv)
            soNu = objDanhSach.So_sv_nu(dvSv)
            dvSv.Sort = If(cmbOrder.SelectedIndex = 0, "Ma_sv", "Hoten_order")
            grdDanhSachSinhVien.DataSource = dvSv
            ' The integer sum is converted to text, so 18 men and 22 women show as "40".
            txtSo_sv.Text = soNam + soNu
            txtNam.Text = soNam
            txtNu.Text = soNu
            ' Reapplies a name already typed in the box to the new list, so the counts and rows
            ' match the filter.
            If txtHo_ten.Text <> "" Then txtHo_ten_TextChanged(Nothing, Nothing)
            clsQC = New QuyCheDaoTao
            mQuy_che = clsQC.Load_QuyChe(trvLop.ID_he)
        End If
    End Sub
    'Form paint
    Private Sub frmDanhSachLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' The 90 degree angle gives a top-to-bottom gradient over the whole form.
        Using br As Brush = New LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub
    'Thoat
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#End Region

#Region " Nut bam chuc nang "
    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim dtvSv As DataView = grdDanhSachSinhVien.DataSource
            If dtvSv Is Nothing OrElse dtvSv.Count <= 0 Then
                Exit Sub
            End If
            ' Ends the grid's pending cell edit first, or Mono's grid would write its old value back over the row.
            grdDanhSachSinhVien.EndEdit()
            ' Only rows the current name filter shows are ticked or unticked, and hidden rows keep
            ' their Chon value.
            For i As Integer = 0 To dtvSv.Count - 1
                dtvSv(i).Item("Chon") = chkAll.Checked
            Next
            grdDanhSachSinhVien.DataSource = dtvSv

            grdDanhSachSinhVien.ClearSelection()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub txtHo_ten_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHo_ten.TextChanged
        Try
            Dim dtvSv As DataView
            dtvSv = grdDanhSachSinhVien.DataSource
            If dtvSv Is Nothing Then Exit Sub
            ' "1=1" is a base that every condition can be appended to with " and ".
            Dim Filter As String = "1=1"
            If txtHo_ten.Text <> "" Then
                Dim ten As String = ""
                For Each ch As Char In txtHo_ten.Text
                    ' Wildcard characters are bracketed and apostrophes are doubled so the text
                    ' matches literally, for example O'Ha* becomes O''Ha[*].
                    If "[]*%".IndexOf(ch) >= 0 Then
                        ten &= "[" & ch & "]"
                    ElseIf ch = "'"c Then
                        ten &= "''"
                    Else
                        ten &= ch
                    End If
                Next
                Filter &= " and Ho_ten like '%" & ten & "%' "
            End If
            ' Mono's grid keeps the cell of a row the filter hides, and takes the focus: the box being typed in gets it back.
            grdDanhSachSinhVien.CurrentCell = Nothing
            dtvSv.RowFilter = Filter
            ' Counting is done on a copy so that the gender filters do not disturb the grid's
            ' view. The counts still respect the name filter, and a Gioi_tinh that is neither
            ' 'Nam' nor 'Nữ' is counted in neither total.
            Dim dt As DataTable = grdDanhSachSinhVien.DataSource.table.copy
            dt.DefaultView.RowFilter = Filter & " and Gioi_tinh= 'Nam'"
            Dim soNam As Integer = dt.DefaultView.Count
            dt.DefaultView.RowFilter = Filter & " and Gioi_tinh= 'Nữ'"
            Dim soNu As Integer = dt.DefaultView.Count
            ' Any other index leaves the current sort in place.
            Select Case cmbOrder.SelectedIndex
                Case 0
                    dtvSv.Sort = "Ma_sv"
                Case 1
                    dtvSv.Sort = "Hoten_order"
            End Select
            grdDanhSachSinhVien.DataSource = dtvSv
            txtHo_ten.Focus()
            txtSo_sv.Text = soNam + soNu
            txtNam.Text = soNam
            txtNu.Text = soNu

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Try
            Dim dtv As DataView = grdDanhSachSinhVien.DataSource
            If Not dtv Is Nothing Then
                Select Case cmbOrder.SelectedIndex
                    Case 0
                        dtv.Sort = "Ma_sv"
                    Case 1
                        dtv.Sort = "Hoten_order"
                End Select
            End If
            ' A null view leaves the grid unbound.
            grdDanhSachSinhVien.DataSource = dtv
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Ending the edit and moving focus away commits a cell being typed in to its row
            ' before the values are read.
            grdDanhSachSinhVien.EndEdit()
            lblNam.Focus()
            Dim dtvSv As DataView = grdDanhSachSinhVien.DataSource
            If dtvSv Is Nothing Then Exit Sub
            ' Only rows visible under the name filter are written. A DBNull remark goes out as an
            ' empty string through ToString.
            For i As Integer = 0 To dtvSv.Count - 1
                ' A student who already has a record is updated; otherwise a new record is
                ' inserted.
                If objDanhSach.CheckExits_NhanXetTotNghiep(dtvSv(i).Item("ID_sv")) Then
                    objDanhSach.Update_NhanXetTotNghiep(dtvSv(i).Item("ID_sv"), dtvSv(i).Item("Nhan_xet_tot_nghiep").ToString)
                Else
                    objDanhSach.Insert_NhanXetTotNghiep(dtvSv(i).Item("ID_sv"), dtvSv(i).Item("Nhan_xet_tot_nghiep").ToString)
                End If
            Next
            mdlMsg.Thongbao("Bạn đã ghi nhận xét thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdDel_Click(sender As Object, e As EventArgs) Handles cmdDel.Click
        Try
            grdDanhSachSinhVien.EndEdit()
            lblNam.Focus()
            Dim dtvSv As DataView = grdDanhSachSinhVien.DataSource
            If dtvSv Is Nothing Then Exit Sub
            For i As Integer = 0 To dtvSv.Count - 1
                ' Only ticked rows are cleared, by updating their remark to an empty string. No
                ' record is inserted for a student who has none.
                If dtvSv(i).Item("Chon") = True Then
                    objDanhSach.Update_NhanXetTotNghiep(dtvSv(i).Item("ID_sv"), "")
                End If

            Next
            mdlMsg.Thongbao("Bạn đã xóa nhận xét thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' Reloading from the store shows the cleared remarks and also resets every tick.
            trvLop_Select()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    Private Sub ToolStripDropDownButton1_Click(sender As Object, e As EventArgs) Handles ToolStripDropDownButton1.Click
        Try
            If grdDanhSachSinhVien.DataSource Is Nothing Then
                mdlMsg.Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim clsEx As New ExportToExcel
            ' Exports what the grid holds, in 12-point Times New Roman.
            clsEx.ExportFromDataGridViewToExcel(grdDanhSachSinhVien, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    Private Sub btnCapNhat_Click(sender As Object, e As EventArgs) Handles btnCapNhat.Click
        Try
            If grdDanhSachSinhVien.DataSource Is Nothing Then Exit Sub
            ' This is the table behind the bound view, so the loop below reaches rows the name
            ' filter hides as well.
            Dim dt As DataTable = grdDanhSachSinhVien.DataSource.Table
            ' A blank or whitespace-only text changes nothing. Otherwise the trimmed text
            ' overwrites every row's remark in memory only, until cmdSave writes it.
            If txtNhanXet.Text.Trim <> "" Then
                For i As Integer = 0 To dt.Rows.Count - 1
                    dt.Rows(i).Item("Nhan_xet_tot_nghiep") = txtNhanXet.Text.Trim
                Next
            End If

            ' This is the same DefaultView that trvLop_Select bound, so the current filter and
            ' sort stay as they were.
            grdDanhSachSinhVien.DataSource = dt.DefaultView

        Catch ex As Exception
        End Try
    End Sub


#End Region



End Class
