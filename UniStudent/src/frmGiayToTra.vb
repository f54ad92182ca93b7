' A Windows Forms screen that records which of a student's submitted documents have been handed
' back. Picking a node in trvLop fills grdDanhSachSinhVien with students. Moving the current cell
' then reloads that student's document rows into grdHoSoNop through LoadHoSoNop. cmdSave writes
' every document row back through HoSoNop_BLL, logs one event and reloads. optAll ticks or clears
' Da_tra on all rows. cmdPrint adds student fields to the document table and opens a report. The
' handlers share state by reading each grid's DataSource back as a DataView.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity

Public Class frmGiayToTra


    Private Sub frmGiayToTra_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        trvLop.Load_TreeView()
        SetUpDataGridView(grdDanhSachSinhVien)
        SetUpDataGridView(grdHoSoNop)
        ' Access rights are applied to the save button alone; the other three slots are passed as
        ' Nothing.
        SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
    End Sub

    Private Sub frmGiayToTra_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 makes the gradient run vertically, from gBgColor1 at the top to gBgColor2
        ' at the bottom; the brush is disposed right after the single fill.
        Dim br As System.Drawing.Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
    End Sub


    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_
        ' Students load only when a class list exists and ID_chuyen_nganh is positive; otherwise
        ' the grid keeps whatever it showed before.
        If Not (trvLop.ID_lop_list Is Nothing) AndAlso trvLop.ID_chuyen_nganh > 0 Then
            Dim objsinhvien As New DanhSachSinhVien_BLL(trvLop.ID_lop_list, False)
            Dim dv As DataView = objsinhvien.Danh_sach_sinh_vien().DefaultView

            ' The grid can edit cells but cannot add or delete rows, so the row count shown in
            ' lblSo_sv stays equal to the loaded list.
            dv.AllowDelete = False
            dv.AllowEdit = True
            dv.AllowNew = False

            grdDanhSachSinhVien.DataSource = dv
            lblSo_sv.Text = dv.Count
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim dv_ds As New DataView
        dv_ds = grdDanhSachSinhVien.DataSource

        If dv_ds Is Nothing OrElse dv_ds.Count <= 0 Then
            Exit Sub
        End If

        ' Commits a pending checkbox or note edit in the document grid, so the loop below reads
        ' the latest values.
        grdHoSoNop.EndEdit()

        ' The grid row index is used directly on dv_ds because the grid is bound to that same
        ' view, so their row orders match.
        Dim vCurrent_sv_row As Integer = grdDanhSachSinhVien.CurrentRow.Index()
        Dim vId_sv As Integer = dv_ds(vCurrent_sv_row).Row("ID_sv")

        Dim dv_GiayToTra As DataView = CType(grdHoSoNop.DataSource, DataView)
        If dv_GiayToTra Is Nothing OrElse dv_GiayToTra.Count <= 0 Then
            Exit Sub
        End If

        Dim GTDB As New HoSoNop_BLL(vId_sv)
        ' One entity is reused for every row; both branches below set all six fields, so no value
        ' carries over from the previous row.
        Dim giaytotra As New HoSoNop()

        Dim vSukienDetail As String = "Trả giấy tờ sinh viên ngày " & dtpNgay_tra.Value.ToString & " sinh viên sau: " _
                                        & dv_ds(vCurrent_sv_row).Row("Ma_sv").ToString

        For i As Integer = 0 To dv_GiayToTra.Count - 1

            giaytotra.Da_tra = dv_GiayToTra(i)("Da_tra")
            giaytotra.ID_sv = vId_sv
            giaytotra.ID_giay_to = dv_GiayToTra(i)("ID_giay_to")
            giaytotra.Ten_giay_to = dv_GiayToTra(i)("Ten_giay_to").ToString


            If dv_GiayToTra(i)("Da_tra") Then
                giaytotra.Ghi_chu_tra = dv_GiayToTra(i)("Ghi_chu_tra").ToString
                ' A ticked row with a blank or unparsable Ngay_tra falls back to the picker. For
                ' example, Da_tra True with an empty date saves dtpNgay_tra.Value, while a valid
                ' stored date is kept as is.
                If dv_GiayToTra(i)("Ngay_tra") Is Nothing Or _
                     dv_GiayToTra(i)("Ngay_tra").ToString = "" Or _
                      Not IsDate(dv_GiayToTra(i)("Ngay_tra")) Then
                    giaytotra.Ngay_tra = dtpNgay_tra.Value
                Else
                    giaytotra.Ngay_tra = CDate(dv_GiayToTra(i)("Ngay_tra"))
                End If
            Else
                ' Unticked rows have their return note and return date cleared.
                giaytotra.Ghi_chu_tra = ""
                giaytotra.Ngay_tra = Nothing
            End If


            GTDB.Update_HoSoNop(giaytotra)
        Next
        ' One log entry covers the whole save. The reload then shows the values as stored rather
        ' than as edited.
        SaveLog(LoaiSuKien.Sua, vSukienDetail)
        Thongbao("Bạn đã lưu trả thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        grdHoSoNop.DataSource = LoadHoSoNop()

    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click

        Try
            If grdHoSoNop.DataSource Is Nothing Or grdDanhSachSinhVien.DataSource Is Nothing Then
                Exit Sub
            End If

            Dim dt As DataTable
            ' Takes the DataTable behind the view, so rows come in table order, not in the
            ' ID_giay_to sort order.
            dt = grdHoSoNop.DataSource.Table()

            If dt.Rows.Count = 0 Then
                Exit Sub
            End If

            Dim dv_ds As DataView
            dv_ds = grdDanhSachSinhVien.DataSource
            Dim Ho_ten As String = dv_ds(grdDanhSachSinhVien.CurrentRow.Index).Row.Item("Ho_ten").ToString()
            Dim Ngay_sinh As String = CDate((dv_ds(grdDanhSachSinhVien.CurrentRow.Index).Row.Item("Ngay_sinh"))).Date
            Dim Ten_lop As String = dv_ds(grdDanhSachSinhVien.CurrentRow.Index).Row.Item("Ten_lop").ToString()
            Dim Ma_sv As String = dv_ds(grdDanhSachSinhVien.CurrentRow.Index).Row.Item("Ma_sv").ToString()

            ' Columns are added only if missing, so printing again reuses them. Only the first row
            ' receives the student fields.
            If Not dt.Columns.Contains("Ma_sv") Then
                dt.Columns.Add("Ma_sv")
            End If

            If Not dt.Columns.Contains("Ho_ten") Then
                dt.Columns.Add("Ho_ten")
            End If
            If Not dt.Columns.Contains("Ngay_sinh") Then
                dt.Columns.Add("Ngay_sinh", GetType(Date))
            End If
            If Not dt.Columns.Contains("Ten_lop") Then
                dt.Columns.Add("Ten_lop")
            End If
            If Not dt.Columns.Contains("Da_tra1") Then
                dt.Columns.Add("Da_tra1")
            End If

            dt.Rows(0).Item("Ma_sv") = Ma_sv
            dt.Rows(0).Item("Ho_ten") = Ho_ten
            dt.Rows(0).Item("Ngay_sinh") = CDate(Ngay_sinh).Date
            dt.Rows(0).Item("Ten_lop") = Ten_lop

            ' For the report, Da_tra True becomes "X" and anything else becomes "". For example,
            ' rows True, False give "X", "".
            For Each dr As DataRow In dt.Rows
                If dr.Item("Da_tra") = True Then
                    dr.Item("Da_tra1") = "X"
                Else
                    dr.Item("Da_tra1") = ""

                End If
            Next
            Cursor = Cursors.WaitCursor
            Dim frm As New frmReportView
            frm.ShowDialog("PhieuTraHoSo", dt, "", "", "", "", False)
            Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is reset on both the success and the failure path; any error only shows a
            ' message.
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every cell move, even within the same student. If loading fails, the
    ''' document list is cleared.
    ''' </summary>
    Private Sub grdDanhSachSinhVien_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDanhSachSinhVien.CurrentCellChanged
        Try
            ' Any error from LoadHoSoNop, rethrown there, ends here and leaves the document grid
            ' empty.
            grdHoSoNop.DataSource = LoadHoSoNop()
        Catch ex As Exception
            grdHoSoNop.DataSource = Nothing
        End Try
    End Sub

    Private Sub optAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll.CheckedChanged
        Dim dv_giaytotra As New DataView
        dv_giaytotra = grdHoSoNop.DataSource
        Dim _row As Integer
        ' Ends the grid's pending cell edit first, or Mono's grid would write its old value back over the row.
        grdHoSoNop.EndEdit()

        If dv_giaytotra IsNot Nothing AndAlso dv_giaytotra.Count > 0 Then
            For _row = 0 To dv_giaytotra.Count - 1
                ' Every row's Da_tra takes the radio button's state; rebinding the same view
                ' refreshes the grid.
                dv_giaytotra(_row).Item("Da_tra") = optAll.Checked
            Next
            grdHoSoNop.DataSource = dv_giaytotra
        End If
    End Sub

    '' ham load giay to cua sinh vien
    Private Function LoadHoSoNop() As DataView
        Try
            Dim dv_ds As New DataView
            dv_ds = grdDanhSachSinhVien.DataSource

            ' With no students, the empty student view itself is returned and bound to the
            ' document grid.
            If dv_ds.Count <= 0 Then Return dv_ds

            Dim _rowHS As Integer
            Dim dv As DataView

            _rowHS = grdDanhSachSinhVien.CurrentRow.Index
            Dim ID_sv As Integer = dv_ds(_rowHS).Row("ID_sv")
            ' The business object is built from the class list and then asked for one student's
            ' documents by ID_sv.
            Dim GTDB As New HoSoNop_BLL(trvLop.ID_lop_list)
            dv = GTDB.Load_HoSoNop(ID_sv).DefaultView

            dv.Sort = "ID_giay_to"
            Return dv
        Catch ex As Exception
            ' Rethrows to the caller; grdDanhSachSinhVien_CurrentCellChanged catches it, while
            ' cmdSave_Click does not.
            Throw ex

        End Try

    End Function

End Class
