' Lets a user pick a class group in a tree, list its students, and record or remove the papers
' each student has handed in. Selecting a tree node fills dtSV and the student grid. Moving the
' current cell in that grid reloads two paper grids, both keyed by the student's ID_sv: one of
' papers still owed and one of papers already handed in. Save and delete walk the rows ticked in
' the Chon column of one grid, call HoSoNop_BLL for each row, then reload both grids and write a
' log entry. The print buttons build report tables from dtSV and dsID_lop, so they depend on a
' tree selection having been made first.
Imports GarviLin.BLL
Imports C1.Win.C1Chart
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity

Public Class frmNhapGiayToNhan
    ''' <summary>
    ''' Student table for the selected tree node. Its DefaultView is the student grid's data source,
    ''' and both print handlers pass it to the report queries. It stays Nothing until a node is
    ''' accepted.
    ''' </summary>
    Private dtSV As DataTable
    ''' <summary>
    ''' Class ID list from the last accepted tree selection, handed to HoSoNop_BLL when printing.
    ''' </summary>
    Private dsID_lop As String
    ''' <summary>
    ''' Stays False until Load finishes, so cell-change events raised while the grids are being set
    ''' up do not trigger paper reloads.
    ''' </summary>
    Private Loader As Boolean = False

    Private Sub frmGiayToNhan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        trvLop.Load_TreeView()
        SetUpDataGridView(grdDanhSachSinhVien)
        SetUpDataGridView(grdGiayToNop)
        SetUpDataGridView(grdGiayToConThieu)
        SetQuyenTruyCap(cmdSave, Nothing, Nothing, cmdDelete)
        Loader = True
    End Sub

    Private Sub frmGiayToNhan_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Fills the whole form with a gradient between the two shared colours at a 90 degree
        ' angle. A new brush is made on every paint, so it is disposed right after use.
        Dim rec As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim gDrawBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rec, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(gDrawBrush, 0, 0, Me.Width, Me.Height)
        gDrawBrush.Dispose()
    End Sub

    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_
        ' The selection is ignored unless the tree reports a class list and a positive
        ' ID_chuyen_nganh. In that case dtSV and the student grid keep their previous contents.
        If trvLop.ID_lop_list Is Nothing OrElse trvLop.ID_chuyen_nganh <= 0 Then Exit Sub
        dsID_lop = trvLop.ID_lop_list
        ' load du lieu
        Dim objDSSV As New DanhSachSinhVien_BLL(dsID_lop, False)
        dtSV = objDSSV.Danh_sach_sinh_vien()
        ' The view allows cell edits but no added or deleted rows, so the set of students stays as
        ' loaded.
        dtSV.DefaultView.AllowDelete = False
        dtSV.DefaultView.AllowEdit = True
        dtSV.DefaultView.AllowNew = False
        grdDanhSachSinhVien.DataSource = dtSV.DefaultView
        lblSo_sv.Text = dtSV.Rows.Count
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Nothing happens unless there is both a current student and a current row in the
            ' owed-papers grid.
            If grdDanhSachSinhVien.CurrentRow Is Nothing Then Exit Sub
            If grdGiayToConThieu.CurrentRow Is Nothing Then Exit Sub
            Dim dv As New DataView
            ' The grid source is used as a DataView, which is what LoadGiayToThieu returns. Any
            ' failure here is caught and shown as a message.
            dv = grdGiayToConThieu.DataSource
            Dim bll As New HoSoNop_BLL()
            Dim ob As HoSoNop
            Dim ID_sv As Integer = grdDanhSachSinhVien.CurrentRow.Cells("ID_sv").Value
            Dim Co_tb As Boolean
            Dim noi_dung As String
            ' The log text starts with the student code, and each ticked paper name is appended
            ' followed by "; ".
            noi_dung = "Nhận giấy tờ của sinh viên sau: " + grdDanhSachSinhVien.CurrentRow.Cells("Ma_sv").Value.ToString + " gồm giấy tờ sau: "
            ' A ticked row is inserted only if the student has no record for that paper yet, so
            ' repeated saves do not duplicate records. Co_tb turns True only when an insert
            ' happens. Example: with three ticked rows and one already recorded, two inserts run,
            ' but all three names go into the log text.
            For i As Integer = 0 To dv.Count - 1
                If CBool(dv(i)("Chon")) Then
                    ob = New HoSoNop()
                    ob.ID_sv = ID_sv
                    ob.ID_giay_to = CInt(dv(i)("ID_giay_to").ToString())
                    noi_dung += dv(i)("Ten_giay_to").ToString() + "; "
                    If Not bll.CheckExist_svHoSoNop(ob.ID_sv, ob.ID_giay_to) Then
                        bll.Insert_HoSoNop(ob)
                        Co_tb = True
                    End If
                End If
            Next
            ' If every ticked paper already existed, or none was ticked, the user is asked to tick
            ' papers and nothing is logged.
            If Co_tb Then
                Thongbao("Bạn đã nộp thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                ' Both grids are reloaded so the saved papers move from the owed list to the
                ' handed-in list.
                grdGiayToConThieu.DataSource = LoadGiayToThieu()
                grdGiayToNop.DataSource = LoadHoSoNop()
                SaveLog(LoaiSuKien.Them, noi_dung)
            Else
                Thongbao("Bạn hãy chọn giấy tờ cần nộp!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub cmdDelte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If grdDanhSachSinhVien.CurrentRow Is Nothing Then Exit Sub
            If grdGiayToNop.CurrentRow Is Nothing Then Exit Sub
            Dim dv As New DataView
            dv = grdGiayToNop.DataSource
            Dim bll As New HoSoNop_BLL()
            Dim ob As HoSoNop
            Dim ID_sv As Integer = 0
            Dim noi_dung As String
            noi_dung = "Nhận giấy tờ của sinh viên sau: " + grdDanhSachSinhVien.CurrentRow.Cells("Ma_sv").Value.ToString + " gồm giấy tờ sau: "
            ID_sv = grdDanhSachSinhVien.CurrentRow.Cells("ID_sv").Value
            Dim Co_tb As Boolean = False
            ' Each ticked handed-in record is deleted without an existence check. Any ticked row
            ' sets Co_tb, so a single tick is enough to trigger the reload and the log.
            For i As Integer = 0 To dv.Count - 1
                If CBool(dv(i)("Chon")) Then
                    ob = New HoSoNop()
                    ob.ID_sv = ID_sv
                    ob.ID_giay_to = CInt(dv(i)("ID_giay_to").ToString())
                    bll.Delete_HoSoNop(ob.ID_sv, ob.ID_giay_to)
                    Co_tb = True
                    noi_dung += dv(i)("Ten_giay_to").ToString() + "; "
                End If
            Next

            If Co_tb Then
                ' Reloading after the deletes moves the removed papers back into the owed list.
                grdGiayToConThieu.DataSource = LoadGiayToThieu()
                grdGiayToNop.DataSource = LoadHoSoNop()
                SaveLog(LoaiSuKien.Xoa, noi_dung)
                Thongbao("Bạn đã hủy thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn hãy chọn giấy tờ để hủy!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub PrintNop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintNop.Click
        Try
            ' in giay in nhan
            Dim Bll As New HoSoNop_BLL(dsID_lop)
            Dim dt As DataTable

            ' Builds the handed-in report from dtSV for the classes in dsID_lop. If the result is
            ' empty, no report is shown.
            dt = Bll.Load_DSSV_HoSoNop(dtSV)
            If dt.Rows.Count = 0 Then Exit Sub
            ' The wait cursor covers the report dialog, and the Catch restores it if anything
            ' fails.
            Cursor = Cursors.WaitCursor
            Dim title As String = ""
            title = trvLop.Tieu_de
            Dim frm As New frmReportView
            frm.ShowDialog("RpGiayToDaNop", dt, "", title, "", "", False)
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPrintThieu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintThieu.Click
        ' in giay tờ còn thiếu
        Dim Bll As New HoSoNop_BLL(dsID_lop)
        Dim dt, dtLoaiGT As DataTable
        Dim objLoaiGT As New LoaiGiayTo_BLL
        dtLoaiGT = objLoaiGT.Loai_GiayTo()
        ' Passes dtSV together with the full paper-type table, so the query can work out which
        ' types each student still lacks.
        dt = Bll.Load_DSSV_HoSoThieu(dtSV, dtLoaiGT)
        If dt.Rows.Count = 0 Then Exit Sub
        Cursor = Cursors.WaitCursor
        Dim title As String = ""
        title = trvLop.Tieu_de
        Dim frm As New frmReportView
        frm.ShowDialog("RpGiayToThieu", dt, "", title, "", "", False)
        Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub optAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll.CheckedChanged
        Try
            Dim dv As New DataView
            dv = grdGiayToConThieu.DataSource
            ' Sets Chon on every owed-paper row to match the option, then rebinds the same view so
            ' the grid shows the change.
            If dv.Count > 0 Then
                For i As Integer = 0 To dv.Count - 1
                    dv(i)("Chon") = optAll.Checked
                Next
                grdGiayToConThieu.DataSource = dv
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub chkCheckAllNop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCheckAllNop.CheckedChanged
        Try
            Dim dv As New DataView
            dv = grdGiayToNop.DataSource
            If dv.Count > 0 Then
                For i As Integer = 0 To dv.Count - 1
                    ' Same as the owed-grid toggle, applied to the handed-in grid using its own
                    ' check box.
                    dv(i)("Chon") = chkCheckAllNop.Checked
                Next
                grdGiayToNop.DataSource = dv
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Function LoadGiayToNop() As DataView
        Dim Bll As New LoaiGiayTo_BLL()
        Dim dv As New DataView
        ' Returns all paper types sorted by ID_giay_to.
        dv = Bll.DanhSach_GiayTo.DefaultView
        dv.Sort = "ID_giay_to"
        Return dv
    End Function

    Private Sub grdDanhSachSinhVien_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDanhSachSinhVien.CurrentCellChanged
        Try
            If Not Loader Then Exit Sub
            If grdDanhSachSinhVien.CurrentRow Is Nothing Then Exit Sub
            ' Reloads both document lists for the newly selected student. On error both grids are
            ' cleared and the message is shown.
            grdGiayToConThieu.DataSource = LoadGiayToThieu()
            grdGiayToNop.DataSource = LoadHoSoNop()
        Catch ex As Exception
            grdGiayToConThieu.DataSource = Nothing
            grdGiayToNop.DataSource = Nothing
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Function LoadHoSoNop() As DataView
        Try
            Dim dvSV As New DataView
            dvSV = grdDanhSachSinhVien.DataSource
            ' When there are no students, the empty student view is returned unchanged.
            If dvSV.Count <= 0 Then Return dvSV
            Dim stt As Integer 'sinh vien
            Dim idSv As Integer
            ' The grid row index is used as an index into the bound view. This lines up because
            ' the grid shows that same view in the same order.
            stt = grdDanhSachSinhVien.CurrentRow.Index
            idSv = dvSV(stt).Row("ID_sv")
            ' The BLL is built from the logged-in user's class list, not from dsID_lop.
            Dim bll As New HoSoNop_BLL(gobjUser.dsID_lop_sql)
            Dim dv As DataView
            dv = bll.Load_HoSoNop(idSv).DefaultView
            ' Sorting by ID_giay_to gives both paper grids the same ordering.
            dv.Sort = "ID_giay_to"
            Return dv
        Catch ex As Exception
            ' Rethrows to the caller, whose Catch clears both grids and shows the message.
            Throw ex
        End Try
    End Function

    Private Function LoadGiayToThieu() As DataView
        Try
            Dim dvSV As New DataView
            dvSV = grdDanhSachSinhVien.DataSource
            If dvSV.Count <= 0 Then Return dvSV
            Dim stt As Integer 'sinh vien
            Dim idSv As Integer
            stt = grdDanhSachSinhVien.CurrentRow.Index
            idSv = dvSV(stt).Row("ID_sv")
            Dim bllGiayTo As New LoaiGiayTo_BLL()
            Dim dv As DataView
            ' Same student lookup as LoadHoSoNop, but it returns the paper types the student has
            ' not handed in yet.
            dv = bllGiayTo.Load_LoaiGiayTo_ConThieu(idSv).DefaultView
            dv.Sort = "ID_giay_to"
            Return dv
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Private Function CheckInputData() As Boolean
        Dim obj As Control = Nothing

        ' Disposes ErrorProvider1 and returns True while obj stays Nothing. The beep, message and
        ' focus steps run only if some control has been assigned to obj.
        If Not ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()

        If obj Is Nothing Then
            Return True
        End If
        Beep()
        Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        CheckInputData = False
        obj.Focus()
    End Function

End Class
