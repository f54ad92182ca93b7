' Print handlers for the admission form. Each one reads the DataView bound to a grid and passes
' it, with a report name and a title, to frmReportView.ShowDialog. An Excel handler exports the
' admitted-students grid. The summary print sets its sort and filter directly on that grid's view.
' Those settings stay after the report closes, so the grid and the detailed-list print then see
' only admitted rows.
Imports GarviLin.UniLibrary
Partial Public Class frmTuyenSinhHoSoXetDuyet
    Inherits System.Windows.Forms.Form

    Private Sub cmdPrint_QS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_QS.Click
        Try
            Try
                ' Each empty field adds its own line to sMsg, so the user sees every missing input
                ' in one message. Any non-empty sMsg skips printing entirely.
                Dim sMsg As String = ""
                If txtKhoa_hoc.Text = "" Then sMsg = sMsg & "Bạn cần nhập khóa học!" & vbCrLf
                If txtDia_diem.Text = "" Then sMsg = sMsg & "Bạn cần nhập địa điểm!" & vbCrLf
                If txtThoi_gian.Text = "" Then sMsg = sMsg & "Bạn cần nhập thời gian!" & vbCrLf
                If dtmNgay_nhap.Checked = False Then sMsg = sMsg & "Bạn cần chọn ngày nhập!" & vbCrLf

                If sMsg = "" Then
                    Dim vw As DataView = CType(grdViewGiayBaoNhaohoc.DataSource, DataView)
                    ' vwT is a separate view over the same table, so the filter below does not
                    ' touch vw or the grid bound to it. The loop's vwT.Item(i) walks only the
                    ' selected rows, and the grid keeps showing all its rows after printing.
                    Dim vwT As DataView = New DataView(vw.Table, "", vw.Sort, DataViewRowState.CurrentRows)
                    ' Clearing the current cell ends a pending cell edit, such as a just-ticked
                    ' Chon box, so the value reaches the table before the filter reads it.
                    grdViewGiayBaoNhaohoc.CurrentCell = Nothing
                    ' The expression becomes " Chon = True", which keeps only rows whose Chon
                    ' column is ticked.
                    vwT.RowFilter = " Chon = " & True.ToString
                    If vwT.Count = 0 Then
                        Call Thongbao("Bạn cần chọn sinh viên để in giấy báo nhập học!", MsgBoxStyle.Information, "Không có bản ghi nào được chọn", ContentAlignment.MiddleCenter)
                        ' This exit happens before the cursor changes, so nothing needs resetting.
                        Exit Sub
                    End If

                    ' The columns are added to the shared table only if missing, so repeated
                    ' prints reuse them. Table.Clone below copies them into every per-student
                    ' table. Added without a type, they are string columns and also appear in the
                    ' grid's table.
                    If vw.Table.Columns.Contains("Khoa_hoc") = False Then vw.Table.Columns.Add("Khoa_hoc")
                    If vw.Table.Columns.Contains("Dia_diem") = False Then vw.Table.Columns.Add("Dia_diem")
                    If vw.Table.Columns.Contains("Thoi_gian") = False Then vw.Table.Columns.Add("Thoi_gian")
                    If vw.Table.Columns.Contains("Ngay_nhap") = False Then vw.Table.Columns.Add("Ngay_nhap")
                    Cursor = Cursors.WaitCursor
                    ' The title spans the intake year and the next one. For example, "2015" gives
                    ' "...2015-2016". Val of an empty or non-numeric box is 0, so the suffix
                    ' becomes "-1".
                    Dim sTitle As String = "GIẤY BÁO NHẬP HỌC NĂM HỌC " & cmbNam_tuyen_sinh1.Text & "-" & (Val(cmbNam_tuyen_sinh1.Text) + 1).ToString
                    Dim sFooter As String = ""
                    Dim sSignature As String = ""
                    Dim frm As New frmReportView
                    Dim dt As DataTable
                    Dim sReportFile = "GiayBaoNhapHocQuanSu"
                    ' Each selected student gets a separate report. The same frmReportView
                    ' instance is shown once per row, and each dialog must close before the next
                    ' opens.
                    For i As Integer = 0 To vwT.Count - 1
                        dt = New DataTable
                        ' Clone copies only the schema, so each report table holds exactly one
                        ' row. The New DataTable on the line above is replaced at once.
                        dt = vw.Table.Clone
                        Dim r As DataRow = dt.NewRow
                        ' ItemArray is copied positionally, which works because the clone has the
                        ' same column order as the source table. The four extra columns are then
                        ' overwritten with the form's inputs.
                        r.ItemArray = vwT.Item(i).Row.ItemArray
                        r.Item("Khoa_hoc") = txtKhoa_hoc.Text
                        r.Item("Dia_diem") = txtDia_diem.Text
                        r.Item("Thoi_gian") = txtThoi_gian.Text
                        ' This keeps only the date part in the current culture's short date
                        ' format, e.g. "15/08/2015 07:30:00" becomes "15/08/2015".
                        r.Item("Ngay_nhap") = dtmNgay_nhap.Value.ToShortDateString
                        dt.Rows.Add(r)
                        ' The last argument passes the direct-print checkbox through to the report
                        ' form.
                        frm.ShowDialog(sReportFile, dt, sTitle, sFooter, sSignature, "", chkInTructiep.Checked)
                    Next
                    ' The cursor is only reset after the whole loop; on an exception the catch
                    ' below resets it instead.
                    Cursor = Cursors.Default
                Else
                    Call Thongbao(sMsg, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Catch ex As Exception
                Cursor = Cursors.Default
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdPrint_HSTuyenSinh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_HSTuyenSinh.Click
        Try
            Dim vw As New DataView
            vw = CType(grdDanhSachTrungTuyen.DataSource, DataView)
            ' The sort is set on the grid's own view, so the grid is reordered as well and stays
            ' sorted by major.
            vw.Sort = "Nganh_Trung_Tuyen ASC"
            ' An empty list exits silently, before the wait cursor is set.
            If vw.Count = 0 Then Exit Sub
            Cursor = Cursors.WaitCursor
            Dim sTitle As String = "DANH SÁCH HỒ SƠ TRÚNG TUYỂN "
            Dim sFooter As String = ""
            Dim sSignature As String = ""
            Dim frm As New frmReportView
            Dim sReportFile = "DanhSachHoSoTrungTuyenChiTiet"
            ' The view itself is passed rather than its table, so the report uses its current sort
            ' and any filter still on it.
            frm.ShowDialog(sReportFile, vw, sTitle, sFooter, sSignature, "", False)
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPrint_TongHopHoSo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_TongHopHoSo.Click
        Try
            Dim vw As New DataView
            Dim vwSource As DataView = CType(grdDanhSachTrungTuyen.DataSource, DataView)
            vwSource.Sort = "Nganh_Trung_Tuyen ASC"
            grdDanhSachTrungTuyen.CurrentCell = Nothing
            ' The filter reads " Trung_tuyen = True OR Trung_tuyen_nv2 = True". It keeps students
            ' admitted under either choice.
            vwSource.RowFilter = " Trung_tuyen = " & True.ToString & " OR Trung_tuyen_nv2 = " & (True).ToString
            ' If no row matches, the handler exits silently and the filter stays on the grid.
            If vwSource.Count = 0 Then Exit Sub
            Cursor = Cursors.WaitCursor
            Dim sTitle As String = "TỔNG HỢP HỒ SƠ TRÚNG TUYỂN NĂM " & cmbNam_tuyen_sinh.Text
            Dim sFooter As String = ""
            Dim sSignature As String = ""
            Dim frm As New frmReportView
            Dim sReportFile = "DanhSachHoSoTrungTuyenTongHop"
            frm.ShowDialog(sReportFile, vwSource, sTitle, sFooter, sSignature, "", False)
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' Without a bound source there is nothing to export, so the user is told and the
            ' handler stops.
            If grdDanhSachTrungTuyen.DataSource Is Nothing Then
                Call Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim ex As New ExportToExcel
            ' The grid control itself is passed, with Times New Roman at size 12 for the sheet.
            ex.ExportFromDataGridViewToExcel(grdDanhSachTrungTuyen, CType(Nothing, ArrayList), 1, 1, "Times New Roman", 12)

        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
