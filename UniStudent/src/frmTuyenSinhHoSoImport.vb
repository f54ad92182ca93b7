' Shows the current user's staged applicant records in a grid, where they can be ticked and
' deleted, topped up through an import dialog, or moved into admission records. The Load handler
' fills the grid from LoadDuLieu and then CountNamNu recounts the totals from whatever view the
' grid holds, so handlers that change the rows call it afterwards. Save inserts each named row
' under the chosen program, year and source, removes its staged copy, then reruns the Load handler
' to refresh everything. Delete and the check-all box both work on the "Chon" column of the same
' DataView.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity

Public Class frmTuyenSinhHoSoImport
    ''' <summary>
    ''' Also called directly by cmdSave_Click after a transfer, so it reloads the grid, recounts and
    ''' refills the combos again.
    ''' </summary>
    Private Sub frmChuyenDuLieuList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call SetUpDataGridView(grdDanhSachSinhVien)
        grdDanhSachSinhVien.DataSource = LoadDuLieu()
        CountNamNu()
        LoadCombos()
        Call SetQuyenTruyCap(cmdSave, cmdImport, Nothing, cmdDelete)
    End Sub

    Private Sub frmChuyenDuLieuList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As New Rectangle(0, 0, Width, Height)
        Using brush As New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(brush, 0, 0, Width, Height)
        End Using
    End Sub

    Private Sub frmChuyenDuLieuList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If

    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' AndAlso keeps CInt from running on an empty year; a non-numeric year such as "abc"
            ' makes CInt throw, and the Catch shows that message instead.
            If cmbID_he.SelectedValue > 0 AndAlso cmbNam_tuyen_sinh.Text <> "" AndAlso CInt(cmbNam_tuyen_sinh.Text) > 0 Then
                optCheckAll.Focus()
                Dim dv As DataView = grdDanhSachSinhVien.DataSource
                Dim objHSTS As New HoSoTuyenSinh_BLL
                Dim objHS As New HoSo_BLL
                Dim dr As DataRow = Nothing
                Dim i As Integer = 0
                ' Walks every row of the underlying table, so the Hoten_Order sort and the "Chon"
                ' ticks play no part here. Rows with a blank Ho_ten are skipped and stay staged.
                For Each dr In dv.Table.Rows
                    If dr("Ho_ten").ToString.Trim <> "" Then
                        ' If this insert throws, the loop stops. Rows already handled stay moved,
                        ' and neither the count message nor the reload runs.
                        objHSTS.Insert_HoSoTuyenSinh_Import(dr("ID_sv"), cmbID_he.SelectedValue, dr("ID_nganh_nhap_hoc"), cmbNam_tuyen_sinh.Text, cmbNguon_tuyen_sinh.SelectedValue, gobjUser.UserName)
                        objHS.Delete_HoSoTemp(dr("ID_sv"))
                        i += 1
                    End If
                Next
                ' i counts only rows actually moved. For example, 5 rows with one blank name
                ' report 4.
                Call Thongbao("Bạn đã chuyển dữ liệu " & i.ToString & " thí sinh thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                frmChuyenDuLieuList_Load(sender, e)
            Else
                Call Thongbao("Bạn phải chọn hệ đào tạo, năm tuyển sinh  !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                cmbID_he.Focus()
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter) : Exit Sub
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            ' A ticked box is still in the grid's editor when a toolbar button is clicked.
            grdDanhSachSinhVien.EndEdit()
            Dim dv As New DataView
            dv = grdDanhSachSinhVien.DataSource
            Dim objHS As New HoSo_BLL
            ' An empty view exits before the confirmation prompt.
            If dv.Count <= 0 Then Exit Sub
            If Thongbao("Bạn có muốn xóa sinh viên không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            ToolStripProgressBar.Visible = True
            ToolStripProgressBar.Minimum = 0
            ToolStripProgressBar.Maximum = dv.Count
            ToolStripProgressBar.Step = 1
            ToolStripProgressBar.Value = 0

            Dim i As Integer = 0
            Dim j As Integer
            ' Runs from the last index down because AcceptChanges removes the deleted row from the
            ' view, shifting later indices. With 3 rows where 0 and 2 are ticked, j=2 is removed,
            ' j=1 is skipped and j=0 is removed, with no index disturbed. i counts loop passes
            ' from 0, so the progress value never exceeds Maximum.
            For j = dv.Count - 1 To 0 Step -1
                If dv(j)("Chon") Then
                    ToolStripProgressBar.Value = i
                    objHS.Delete_HoSoTemp(dv(j)("ID_sv"))
                    dv(j).Delete()
                    dv.Table.AcceptChanges()
                End If
                i += 1
            Next
            ToolStripProgressBar.Visible = False
            CountNamNu()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter) : Exit Sub
        End Try
    End Sub

    Private Sub cmdImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImport.Click
        Using f As New frmChuyenDuLieu
            f.cmdUpdate.Visible = False
            f.ShowDialog()
            ' The grid is reloaded only when the dialog sets Tag to 1; otherwise the current rows
            ' are left as they are.
            If f.Tag = 1 Then
                grdDanhSachSinhVien.DataSource = LoadDuLieu()
                CountNamNu()
            End If
        End Using
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub optCheckAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCheckAll.CheckedChanged
        Try
            Dim dv As New DataView
            dv = grdDanhSachSinhVien.DataSource
            If dv.Count <= 0 Then Exit Sub
            ' Ends the grid's pending cell edit first, or Mono's grid would write its old value back over the row.
            grdDanhSachSinhVien.EndEdit()
            ' Sets "Chon" on every row in the view to the box's state, whether ticked or cleared.
            For i As Integer = 0 To dv.Count - 1
                dv(i)("Chon") = optCheckAll.Checked
            Next
            grdDanhSachSinhVien.DataSource = dv
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter) : Exit Sub
        End Try
    End Sub
#Region "Function"
    Private Sub LoadCombos()
        Dim objDM As New DanhMuc_BLL
        Dim dt As New DataTable
        ' Program types are read through a Lop_BLL built from the user's dsID_lop_sql.
        Dim objLopBLL As New Lop_BLL(gobjUser.dsID_lop_sql)
        dt = objLopBLL.He_dao_tao()
        FillCombo(cmbID_he, dt, "ID_he", "Ten_he")
        Call Add_Nam_HienTai(cmbNam_tuyen_sinh)

        ' Fills the admission source combo from the svNguonTuyenSinh list, using
        ' ID_nguon_tuyen_sinh as the value.
        dt = objDM.DanhMuc_Load("svNguonTuyenSinh", "ID_nguon_tuyen_sinh", "Nguon_tuyen_sinh")
        Call FillCombo(cmbNguon_tuyen_sinh, dt)
    End Sub

    Private Sub CountNamNu()
        Try
            Dim nam, nu, sum As Integer
            nam = 0 : nu = 0 : sum = 0
            Dim dv As New DataView
            dv = grdDanhSachSinhVien.DataSource
            ' An empty view sets all three boxes to 0 and skips the loop.
            If dv.Count <= 0 Then txtNam.Text = 0 : txtNu.Text = 0 : txtSo_sv.Text = 0 : Exit Sub
            For i As Integer = 0 To dv.Count - 1
                ' ID_gioi_tinh 0 is counted as nam and 1 as nu, while any other value counts only
                ' toward the total. Gender values 0, 1, 0, 2 give nam 2, nu 1 and a total of 4.
                If dv(i)("ID_gioi_tinh") = 0 Then
                    nam += 1
                ElseIf dv(i)("ID_gioi_tinh") = 1 Then
                    nu += 1
                End If
            Next
            txtNam.Text = nam
            txtNu.Text = nu
            txtSo_sv.Text = dv.Count
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter) : Exit Sub
        End Try
    End Sub
    Private Function LoadDuLieu() As DataView
        Try
            Dim objHoSoBLL As New ChuyenDuLieu_BLL
            Dim dv As New DataView
            ' Only the staged records for the current user's UserID are loaded.
            dv = objHoSoBLL.LoadHoSoTemp(gobjUser.UserID).DefaultView
            dv.Sort = "Hoten_Order"
            Return dv
        Catch ex As Exception
            ' On any failure the error is shown and an empty view is returned, so the grid shows
            ' no rows and counts 0.
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Dim dv As New DataView
            Return dv
        End Try
    End Function
#End Region
End Class
