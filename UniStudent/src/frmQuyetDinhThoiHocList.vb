' Lists student decisions of six kinds: suspension or deferment, withdrawal, school transfer,
' readmission, class change and removal from a class. The list covers the classes picked in
' HeKhoaKhoaLop2. Search_QuyetDinh loads the decisions through clsDSXetLenLop and binds the result
' to the grid as a DataView, and Fillter_QuyetDinh then narrows that view with a RowFilter built
' from the search box and combos. The action buttons gather the rows whose Chon column is ticked,
' open frmQuyetDinhThoiHoc with a preset decision code, and reload the list when it closes. flg
' stays False until Load finishes, so change events raised while the combos are filled do not
' query or filter.
Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary
Public Class frmQuyetDinhThoiHocList
    Private mdtDanhSachSinhVien As New DataTable
    ''' <summary>
    ''' Business object used both to load the decision list and to delete decisions and their
    ''' student rows.
    ''' </summary>
    Private clsDSXetLenLop As New DanhSachXetLenLop_BLL
    ''' <summary>
    ''' Set True only at the end of Load; Search_QuyetDinh and the decision-type handler check it so
    ''' that the change events fired during setup do nothing.
    ''' </summary>
    Private flg As Boolean = False

    Private clsDM As New GarviLin.BLL.Business.DanhMuc_BLL
    ''' <summary>
    ''' Class id list used for the last load; it starts as "0" and is overwritten on each successful
    ''' search.
    ''' </summary>
    Private mID_lops As String = "0"
    ''' <summary>
    ''' Builds a two-column table that pairs codes 1 to 6 with their labels and hands it to
    ''' FillCombo. It is used only on the dialog's combo, where the callers then set SelectedValue
    ''' to a code, for example 2 for withdrawal or 4 for readmission.
    ''' </summary>
    Private Sub FillLoai_QD(ByVal cmb As ComboBox)
        Dim dt As New DataTable
        Dim dr As DataRow
        dt.Columns.Add("Loai_QD", GetType(Integer))
        dt.Columns.Add("Ten_loai", GetType(String))

        dr = dt.NewRow
        dr("Loai_QD") = 1
        dr("Ten_loai") = "Ngừng học, Nghỉ học bảo lưu"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr("Loai_QD") = 2
        dr("Ten_loai") = "Thôi học"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr("Loai_QD") = 3
        dr("Ten_loai") = "Chuyển trường"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr("Loai_QD") = 4
        dr("Ten_loai") = "Xét học tiếp"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr("Loai_QD") = 5
        dr("Ten_loai") = "Chuyển lớp"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr("Loai_QD") = 6
        dr("Ten_loai") = "Xóa tên khỏi lớp"
        dt.Rows.Add(dr)

        FillCombo(cmb, dt)
    End Sub
    ''' <summary>
    ''' Reloads from the business layer only when a training system is chosen (ID_he greater than
    ''' 0), and otherwise only shows a message. It then reapplies the current filter, so the search
    ''' box and combos keep their effect across every reload.
    ''' </summary>
    Private Sub Search_QuyetDinh()
        If Not flg Then Exit Sub
        If HeKhoaKhoaLop2.ID_he > 0 Then
            mID_lops = HeKhoaKhoaLop2.ID_lop_list
            ' The grid always gets a new DataView over the freshly loaded table, so every other
            ' handler reads its rows through this view.
            Dim dv As DataView = clsDSXetLenLop.Load_QuyetDinhThoiHoc_List(mID_lops).DefaultView
            grdViewQuyetDinh.DataSource = dv
            Fillter_QuyetDinh()
        Else
            Thongbao("Bạn phải chọn hệ đào tạo !")
        End If
    End Sub
    ''' <summary>
    ''' Filters the grid's view in memory without going back to the business layer. The string
    ''' starts as "1=1" so that each condition can be added with " AND ". With no end year, it
    ''' filters by one year and by semester. With an end year, it filters by a year range and
    ''' ignores the semester. For example, search text "An" with type index 2 gives "1=1 AND
    ''' (Ma_sv='An' OR Ho_ten like '%An%') AND Loai_qd=2".
    ''' </summary>
    Private Sub Fillter_QuyetDinh()
        If grdViewQuyetDinh.DataSource Is Nothing Then Exit Sub
        Dim dv As DataView = DirectCast(grdViewQuyetDinh.DataSource, DataView)
        ' Clears the current cell before the filter changes, so that the grid holds no position on
        ' a row the new filter may hide.
        grdViewQuyetDinh.CurrentCell = Nothing
        If cmbDen_nam_hoc.Text = "" Then
            Dim str As String = "1=1"
            If txtHo_ten.Text <> "" Then
                ' Quotes are doubled so that text such as O'Neil stays a valid literal. The box
                ' matches either an exact student code or any part of the name.
                str += " AND (Ma_sv='" & txtHo_ten.Text.Replace("'", "''") & "' OR Ho_ten like '%" & txtHo_ten.Text.Replace("'", "''") & "%')"
            End If
            If cmbHoc_Ky.Text <> "" Then
                ' Appended without quotes, so Hoc_ky is compared as a number with the combo text.
                str += " AND Hoc_ky=" & cmbHoc_Ky.Text
            End If
            If cmbNam_Hoc.Text <> "" Then
                str += " AND Nam_hoc='" & cmbNam_Hoc.Text & "'"
            End If
            ' The combo index is used directly as the Loai_qd code, so index 0 means no type
            ' condition and indices 1 to 6 must line up with codes 1 to 6.
            If cmbLoai_QD.SelectedIndex > 0 Then
                str += " AND Loai_qd=" & cmbLoai_QD.SelectedIndex.ToString()
            End If
            dv.RowFilter = str
            ' Shows how many rows pass the filter.
            txtSo_sv.Text = dv.Count
        Else
            Dim str As String = "1=1"
            If txtHo_ten.Text <> "" Then
                str += " AND (Ma_sv='" & txtHo_ten.Text.Replace("'", "''") & "' OR Ho_ten like '%" & txtHo_ten.Text.Replace("'", "''") & "%')"
            End If
            If cmbNam_Hoc.Text <> "" Then
                ' Both bounds are compared as strings, so the range follows the text order of the
                ' year labels. If the start year is empty, no year condition is added even when an
                ' end year is set.
                str += " AND Nam_hoc>='" & cmbNam_Hoc.Text & "' AND Nam_hoc<='" & cmbDen_nam_hoc.Text & "'"
            End If
            If cmbLoai_QD.SelectedIndex > 0 Then
                str += " AND Loai_qd=" & cmbLoai_QD.SelectedIndex.ToString()
            End If
            dv.RowFilter = str
            txtSo_sv.Text = dv.Count
        End If

    End Sub
    ''' <summary>
    ''' Prepares the grid and the combos, empties the end-year combo so filtering starts in
    ''' single-year mode, and selects type index 0 (all types). It loads the selector and only then
    ''' sets flg, so every event raised above stays inert. Access rights and report display settings
    ''' are applied last.
    ''' </summary>
    Private Sub frmQuyetDinhNgungThoiHocList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SetUpDataGridView(Me.grdViewQuyetDinh)
        Add_Namhoc(cmbNam_Hoc)
        Add_Hocky(cmbHoc_Ky)
        Add_Namhoc(cmbDen_nam_hoc)
        ' Emptied after filling so that Fillter_QuyetDinh takes its single-year branch until the
        ' user picks an end year.
        cmbDen_nam_hoc.Text = ""
        cmbLoai_QD.SelectedIndex = 0
        HeKhoaKhoaLop2.Load_HeKhoaKhoa()
        flg = True
        SetQuyenTruyCap(Me.cmdNgungHoc, Me.cmdXetHocTiep, Me.cmbChuyen_truong)
        SetQuyenTruyCap(Nothing, Nothing, Nothing, Me.cmdDelete)
        ThietLapHienThiBaoCao(Me.cmdPrint)
    End Sub

    ''' <summary>
    ''' Paints a vertical gradient between the two shared background colours over the whole form,
    ''' and disposes the brush on every paint.
    ''' </summary>
    Private Sub frmQuyetDinhNgungThoiHocList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim gGrayBrush As Brush = New Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(gGrayBrush, 0, 0, Me.Width, Me.Height)
        gGrayBrush.Dispose()
    End Sub

    Private Sub frmHoSoSinhVien_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Delete) Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    ''' <summary>
    ''' Ticks or unticks Chon on every row of the current view only, since dv.Count counts just the
    ''' rows that pass the filter; hidden rows keep their value.
    ''' </summary>
    Private Sub chkAllSV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllSV.CheckedChanged
        Try
            If Not (grdViewQuyetDinh.DataSource Is Nothing) Then
                Dim dv As System.Data.DataView = CType(Me.grdViewQuyetDinh.DataSource, System.Data.DataView)
                Dim i As Integer
                ' Ends the grid's pending cell edit first, or Mono's grid would write its old value back over the row.
                grdViewQuyetDinh.EndEdit()
                For i = 0 To dv.Count - 1
                    dv.Item(i).Item("Chon") = chkAllSV.Checked
                Next
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Decides which action buttons are visible from the type index. Index 1 shows the new-decision
    ''' and readmission buttons. Index 3 shows the transfer and readmission buttons. Any other index
    ''' shows the new-decision and grade-transfer buttons. cmdDelete_Click also calls this handler
    ''' directly to reapply the filter.
    ''' </summary>
    Private Sub cmbLoai_QD_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLoai_QD.SelectedIndexChanged
        Dim ex As Exception
        Try
            ' Reads focus before filtering; the type test keeps the late-bound Focused call off
            ' any sender that is not a control.
            Dim focused As Boolean = TypeOf sender Is Control AndAlso sender.Focused
            Me.ErrorProvider1.Dispose()
            If cmbLoai_QD.SelectedIndex = 1 Then
                Me.cmdNgungHoc.Visible = True
                Me.cmdXetHocTiep.Visible = True
                Me.cmbChuyen_truong.Visible = False
                Me.cmdChuyenDiemLopMoi.Visible = False
            ElseIf cmbLoai_QD.SelectedIndex = 3 Then
                Me.cmbChuyen_truong.Visible = True
                Me.cmdNgungHoc.Visible = False
                Me.cmdXetHocTiep.Visible = True
                Me.cmdChuyenDiemLopMoi.Visible = False
            Else
                Me.cmbChuyen_truong.Visible = False
                Me.cmdNgungHoc.Visible = True
                Me.cmdXetHocTiep.Visible = False
                Me.cmdChuyenDiemLopMoi.Visible = True
            End If

            ' Skipped during Load, where setting SelectedIndex to 0 raises this event before any
            ' data is bound.
            If flg Then
                Fillter_QuyetDinh()
            End If
            ' Mono's grid takes the focus when it is filtered: the combo picked from gets it back, here and below.
            If focused Then sender.Focus()
        Catch ex
            Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Shared by the semester and start-year combos. It runs a full reload through the search
    ''' button handler, not just a refilter.
    ''' </summary>
    Private Sub cmbHocKy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHoc_Ky.SelectedIndexChanged, cmbNam_Hoc.SelectedIndexChanged
        Try
            Dim focused As Boolean = sender.Focused
            cmdSearch_Click(sender, e)
            If focused Then sender.Focus()
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Each change in the search box reloads the list from the business layer and refilters it.
    ''' </summary>
    Private Sub txtMaSV_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHo_ten.TextChanged
        Try
            cmdSearch_Click(sender, e)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub


    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            Search_QuyetDinh()
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the decision dialog in add mode with code 2 preset, by one of three paths. With an
    ''' empty type combo, it opens a blank dialog with the current semester and year and an editable
    ''' type. Otherwise it loads first if nothing is bound and collects the ticked rows. If some
    ''' rows are ticked, the dialog gets them with the type locked; if none are, it gets a blank
    ''' dialog with an editable type. The list is reloaded in every case once the dialog closes.
    ''' </summary>
    Private Sub cmdNgungHoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNgungHoc.Click
        Try
            If cmbLoai_QD.Text.Trim = "" Then
                ' Takes focus off the grid, as the other action handlers do before they read the
                ' ticked rows.
                Me.Label5.Focus()
                Dim frm As New frmQuyetDinhThoiHoc(HeKhoaKhoaLop2.ID_lop_list, "", 0, cmbHoc_Ky.SelectedValue, cmbNam_Hoc.Text, False)
                FillLoai_QD(frm.cmbLoai_qd)
                frm.cmbLoai_qd.SelectedValue = 2
                frm.mEdit = False
                frm.cmbLoai_qd.Enabled = True
                frm.ShowDialog()
            Else
                Me.Label5.Focus()
                If grdViewQuyetDinh.DataSource Is Nothing Then
                    Call cmdSearch_Click(sender, e)
                End If
                Dim dv As System.Data.DataView = CType(grdViewQuyetDinh.DataSource, System.Data.DataView)
                ' Clone copies only the schema, and ImportRow copies each ticked row with its
                ' values, so the dialog works on copies and the grid's table is left as it was.
                Dim dtTemp As DataTable = dv.Table.Clone
                For Each drv As DataRowView In dv
                    If drv.Item("Chon") Then dtTemp.ImportRow(drv.Row)
                Next
                If dtTemp.Rows.Count > 0 Then
                    Dim frm As New frmQuyetDinhThoiHoc(HeKhoaKhoaLop2.ID_lop_list, "", 0, 0, "", False)
                    FillLoai_QD(frm.cmbLoai_qd)
                    frm.cmbLoai_qd.SelectedValue = 2
                    frm.mEdit = False
                    frm.cmbLoai_qd.Enabled = False
                    frm.ShowDialog(dtTemp)
                Else

                    Dim frm As New frmQuyetDinhThoiHoc(HeKhoaKhoaLop2.ID_lop_list, "", 0, 0, "", False)
                    FillLoai_QD(frm.cmbLoai_qd)
                    frm.cmbLoai_qd.SelectedValue = 2
                    frm.mEdit = False
                    frm.cmbLoai_qd.Enabled = True
                    frm.ShowDialog()
                End If

            End If
            Search_QuyetDinh()
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the dialog for readmission (code 4, locked) with the ticked students. It shows the
    ''' system, course, major and class pickers, hides Add and passes the current system id. An
    ''' empty type combo stops it with an error mark. When no row is ticked, nothing opens and
    ''' nothing is reloaded.
    ''' </summary>
    Private Sub cmdXetHocTiep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXetHocTiep.Click
        Try
            If cmbLoai_QD.Text.Trim = "" Then
                Thongbao("Hãy chọn Loại quyết định !")
                SetErrPro(Me.cmbLoai_QD, ErrorProvider1, "Bạn hãy chọn Loại quyết định !")
                Exit Sub
            Else
                Me.Label5.Focus()
                Dim i As Integer
                Dim dv As System.Data.DataView = CType(grdViewQuyetDinh.DataSource, DataView)
                Dim dt As DataTable = dv.Table.Clone
                For i = 0 To dv.Count - 1
                    If dv.Item(i).Item("Chon") Then
                        Dim dr As DataRow = dt.NewRow
                        ' ItemArray copies every column value into the new row of the cloned
                        ' table, and the next steps then adjust two of them.
                        dr.ItemArray = dv.Item(i).Row.ItemArray
                        ' Starts each student from their former class: for example, an ID_lop_cu
                        ' of 15 gives ID_lop 15, and a null gives 0. Chon is cleared so that the
                        ' dialog's rows begin unticked.
                        dr("ID_lop") = IIf(IsDBNull(dr("ID_lop_cu")), 0, dr("ID_lop_cu"))
                        dr("Chon") = False
                        dt.Rows.Add(dr)
                    End If
                Next
                If dt.Rows.Count > 0 Then
                    Dim frm As New frmQuyetDinhThoiHoc(HeKhoaKhoaLop2.ID_lop_list, "", 0, 0, "", False)
                    FillLoai_QD(frm.cmbLoai_qd)
                    frm.cmbLoai_qd.SelectedValue = 4
                    frm.cmbLoai_qd.Enabled = False
                    frm.cmdAdd.Visible = False
                    frm.cmbID_lop.Visible = True
                    frm.lblLop.Visible = True
                    frm.lblHe.Visible = True
                    frm.cmbHe.Visible = True
                    frm.cmbKhoa_hoc.Visible = True
                    frm.lblKhoaHoc.Visible = True
                    frm.lblChuyenNganh.Visible = True

                    frm.cmbID_chuyen_nganh.Visible = True
                    frm.mID_he = HeKhoaKhoaLop2.ID_he
                    frm.ShowDialog(dt.DefaultView)
                    Search_QuyetDinh()
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' For each ticked student, calls the grade transfer with the current user name and adds up the
    ''' record counts it returns. For example, returns of 4, 0 and 2 report 6 records, and a total
    ''' of 0 shows the failure message. The cursor is reset on both the normal path and the error
    ''' path.
    ''' </summary>
    Private Sub cmdChuyenDiemLopMoi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChuyenDiemLopMoi.Click
        Try
            Dim dv As System.Data.DataView = CType(grdViewQuyetDinh.DataSource, DataView)
            Dim clsDiem As New GarviLin.MarkCore.Business.DiemSinhVien
            Dim i As Integer
            Dim count As Integer = 0
            Cursor = Cursors.WaitCursor
            For i = 0 To dv.Count - 1
                If dv.Item(i).Item("Chon") Then
                    count += clsDiem.Transfer_From_NamHocCu_To_NamHocMoi_SinhVienHocTiep(dv.Item(i).Item("ID_sv"), gobjUser.UserName)
                End If
            Next
            If count > 0 Then
                Thongbao("Đã cập nhật năm học theo lớp mới " & count.ToString() & " bản ghi thành công !")
            Else
                Thongbao("Không cập nhật được  bản ghi nào theo năm học của lớp mới, bạn hãy kiểm tra lại !")
            End If
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the dialog for a school transfer (code 3, locked) with Delete hidden. The ticked rows
    ''' are not used: the dialog gets a view over a new DataTable that has no columns and no rows.
    ''' The list is reloaded afterwards.
    ''' </summary>
    Private Sub cmbChuyen_truong_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbChuyen_truong.Click
        Try

            If cmbLoai_QD.Text.Trim = "" Then
                Thongbao("Hãy chọn Loại quyết định !")
                SetErrPro(Me.cmbLoai_QD, ErrorProvider1, "Bạn hãy chọn Loại quyết định !")
                Exit Sub
            Else
                Me.Label5.Focus()
                Dim dt As New DataTable
                Dim frm As New frmQuyetDinhThoiHoc(HeKhoaKhoaLop2.ID_lop_list, "", 0, 0, "", False)
                FillLoai_QD(frm.cmbLoai_qd)
                frm.cmbLoai_qd.SelectedValue = 3
                frm.cmbLoai_qd.Enabled = False
                frm.cmdDelete.Visible = False
                frm.ShowDialog(dt.DefaultView)
                Search_QuyetDinh()
            End If

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' After one confirmation, handles each ticked row in the current view. It narrows the view to
    ''' that row's decision, deletes the student rows of that decision and then the decision itself,
    ''' logs the student codes, and restores the filter. Every student row of the decision is
    ''' removed, including rows that were not ticked. The list is reloaded at the end, even when the
    ''' user answers No.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            Dim i As Integer
            Dim dv As System.Data.DataView
            Dim strMa_sv As String
            Me.Label5.Focus()
            dv = CType(grdViewQuyetDinh.DataSource, DataView)
            strMa_sv = ""
            If dv.Count > 0 Then

                If Thongbao("Bạn có muốn xóa quyết định này không ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' Saved so that the outer loop's index refers to the same rows again once the
                    ' filter is restored after each decision.
                    Dim strFilter As String = dv.RowFilter
                    For i = 0 To dv.Count - 1
                        If dv.Item(i).Item("Chon") Then
                            ' Reset for each decision, so that each log entry names one decision
                            ' number and its own students.
                            strMa_sv = "Xóa quyết định thôi học, ngừng học Số QĐ" & dv.Item(i).Item("So_QD").ToString() & "; ID_QD=" & dv.Item(i).Item("ID_QD").ToString() & " bao gồm SV sau: "
                            Dim ID_qd As Integer = dv.Item(i).Item("ID_QD")
                            ' While this filter holds, the view contains only the rows of this
                            ' decision, and the inner loop walks all of them.
                            dv.RowFilter = "ID_QD=" & ID_qd.ToString()
                            With dv
                                Dim j As Integer
                                For j = 0 To .Count - 1
                                    clsDSXetLenLop.Delete_QuyetDinhThoiHocChiTiet(ID_qd, .Item(j).Item("ID_SV"), .Item(j).Item("ID_lop_cu"), .Item(j).Item("Loai_QD"))
                                    strMa_sv += .Item(j).Item("Ma_sv").ToString() & "; "
                                    ' Unticked so that when the outer loop later reaches another
                                    ' row of the same decision, it does not delete that decision
                                    ' again.
                                    .Item(j).Item("Chon") = False
                                Next
                                clsDSXetLenLop.Delete_QuyetDinhThoiHoc(ID_qd)
                                ' Reruns the type-combo logic, which refreshes button visibility
                                ' and rebuilds the filter from the controls; the saved filter is
                                ' put back just after.
                                Call cmbLoai_QD_SelectedIndexChanged(sender, e)
                                SaveLog(LoaiSuKien.Xoa, strMa_sv)
                                dv.RowFilter = strFilter
                                Thongbao("Bạn đã xoá quyết định thành công !")
                            End With

                        End If
                    Next

                End If
                ' Reloads from the business layer, so rows deleted above disappear from the grid.
                Call cmdSearch_Click(sender, e)
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the decision under the grid's current row in edit mode. The grid row index is used as
    ''' an index into the view, which relies on the two sharing the same order. The whole table is
    ''' copied and the copy is filtered to that decision id, so the dialog gets every student of the
    ''' decision whatever the grid filter hides. When the view is empty, it only shows a message.
    ''' </summary>
    Private Sub cmdSua_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSua.Click
        Try
            Dim dv As DataView = CType(grdViewQuyetDinh.DataSource, DataView)
            Dim dt As DataTable = dv.Table.Copy()
            If dv.Count > 0 Then
                Dim ID_qd As Integer = dv.Item(grdViewQuyetDinh.CurrentRow.Index).Item("ID_QD")
                Dim strSo_qd As String = dv.Item(grdViewQuyetDinh.CurrentRow.Index).Item("So_qd").ToString()
                ' Passed to the dialog as the preset type of the decision being edited.
                Dim Loai_QD As Integer = dv.Item(grdViewQuyetDinh.CurrentRow.Index).Item("Loai_qd")
                dt.DefaultView.RowFilter = "ID_qd=" & ID_qd.ToString()
                Dim frm As New frmQuyetDinhThoiHoc(HeKhoaKhoaLop2.ID_lop_list, strSo_qd, ID_qd, cmbHoc_Ky.SelectedValue, cmbNam_Hoc.Text, True)
                FillLoai_QD(frm.cmbLoai_qd)
                frm.cmbLoai_qd.SelectedValue = Loai_QD
                frm.mID_he = HeKhoaKhoaLop2.ID_he
                frm.mEdit = True
                frm.ShowDialog(dt.DefaultView)
                Search_QuyetDinh()
            Else
                Thongbao("Bạn hãy chọn quyết định để sửa !")
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Exports what the grid shows to Excel in a fixed font and size; the wait cursor is reset
    ''' after both success and failure.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim ex As New ExportToExcel()
            Dim strTitle As String
            strTitle = ""
            ex.ExportFromDataGridViewToExcel(Me.grdViewQuyetDinh, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex1 As System.Exception
            Thongbao(ex1.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prints the current filtered view with the report "DanhSachThoiHocNgungHoc". The title
    ''' depends on two things: whether an end year is set (range or single year) and the type index
    ''' (0 for all types, 1 to 6 for one type). The school heading comes from the selector's Tieu_de
    ''' in upper case. The decision line is a fixed text with blank gaps for the number and date.
    ''' </summary>
    Private Sub cmdPrint_ds_qd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_ds_qd.Click
        Try
            Dim dv As DataView = DirectCast(grdViewQuyetDinh.DataSource, DataView)
            Dim Title As String = ""
            Dim SubTitle As String = ""
            Dim Ten_truong As String = ""
            Dim No_quyet_dinh As String = ""
            ' With an end year, the title names the span from the start year to the end year;
            ' otherwise it names only the start year.
            If cmbDen_nam_hoc.Text <> "" Then
                If cmbLoai_QD.SelectedIndex = 0 Then
                    Title = "DANH SÁCH SINH VIÊN NGHỈ HỌC BẢO LƯU, THÔI HỌC, HỌC TIẾP, CHUYỂN LỚP " & vbCrLf & " TỪ NĂM HỌC " & cmbNam_Hoc.Text & " ĐẾN NĂM HỌC " & cmbDen_nam_hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 1 Then
                    Title = "DANH SÁCH SINH VIÊN NGHỈ HỌC BẢO LƯU " & vbCrLf & " TỪ NĂM HỌC " & cmbNam_Hoc.Text & " ĐẾN NĂM HỌC " & cmbDen_nam_hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 2 Then
                    Title = "DANH SÁCH SINH VIÊN THÔI HỌC " & vbCrLf & " TỪ NĂM HỌC " & cmbNam_Hoc.Text & " ĐẾN NĂM HỌC " & cmbDen_nam_hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 3 Then
                    Title = "DANH SÁCH SINH VIÊN CHUYỂN TRƯỜNG " & vbCrLf & " TỪ NĂM HỌC " & cmbNam_Hoc.Text & " ĐẾN NĂM HỌC " & cmbDen_nam_hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 4 Then
                    Title = "DANH SÁCH SINH VIÊN XÉT HỌC TIẾP " & vbCrLf & " TỪ NĂM HỌC " & cmbNam_Hoc.Text & " ĐẾN NĂM HỌC " & cmbDen_nam_hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 5 Then
                    Title = "DANH SÁCH SINH VIÊN CHUYỂN LỚP " & vbCrLf & " TỪ NĂM HỌC " & cmbNam_Hoc.Text & " ĐẾN NĂM HỌC " & cmbDen_nam_hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 6 Then
                    Title = "DANH SÁCH SINH VIÊN XÓA TÊN KHỎI LỚP" & vbCrLf & " TỪ NĂM HỌC " & cmbNam_Hoc.Text & " ĐẾN NĂM HỌC " & cmbDen_nam_hoc.Text
                End If
            Else
                If cmbLoai_QD.SelectedIndex = 0 Then
                    Title = "DANH SÁCH SINH VIÊN NGHỈ HỌC BẢO LƯU, THÔI HỌC, HỌC TIẾP, CHUYỂN LỚP " & vbCrLf & " NĂM HỌC " & cmbNam_Hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 1 Then
                    Title = "DANH SÁCH SINH VIÊN NGHỈ HỌC BẢO LƯU " & vbCrLf & " NĂM HỌC " & cmbNam_Hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 2 Then
                    Title = "DANH SÁCH SINH VIÊN THÔI HỌC " & vbCrLf & " NĂM HỌC " & cmbNam_Hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 3 Then
                    Title = "DANH SÁCH SINH VIÊN CHUYỂN TRƯỜNG " & vbCrLf & " NĂM HỌC " & cmbNam_Hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 4 Then
                    Title = "DANH SÁCH SINH VIÊN XÉT HỌC TIẾP " & vbCrLf & " NĂM HỌC " & cmbNam_Hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 5 Then
                    Title = "DANH SÁCH SINH VIÊN CHUYỂN LỚP " & vbCrLf & " NĂM HỌC " & cmbNam_Hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 6 Then
                    Title = "DANH SÁCH SINH VIÊN XÓA TÊN KHỎI LỚP" & vbCrLf & " NĂM HỌC " & cmbNam_Hoc.Text
                End If
            End If
            ' Upper-cased heading taken from the class selector control.
            Ten_truong = Me.HeKhoaKhoaLop2.Tieu_de.ToUpper()
            No_quyet_dinh = "(Đính kèm theo quyết định sô:    /        ngày   tháng   năm    )"
            Dim frm As New frmReportView
            frm.ShowDialog("DanhSachThoiHocNgungHoc", dv, Title, Ten_truong, No_quyet_dinh)

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the same titles and heading as the print handler, but sends the filtered view to the
    ''' report "DanhSachThoiHocNgungHocTheoLoaiQD".
    ''' </summary>
    Private Sub cmdDanhSachTheoLoaiQuyetDinh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDanhSachTheoLoaiQuyetDinh.Click
        Try
            Dim dv As DataView = DirectCast(grdViewQuyetDinh.DataSource, DataView)
            Dim Title As String = ""
            Dim SubTitle As String = ""
            Dim Ten_truong As String = ""
            Dim No_quyet_dinh As String = ""
            If cmbDen_nam_hoc.Text <> "" Then
                If cmbLoai_QD.SelectedIndex = 0 Then
                    Title = "DANH SÁCH SINH VIÊN NGHỈ HỌC BẢO LƯU, THÔI HỌC, HỌC TIẾP, CHUYỂN LỚP " & vbCrLf & " TỪ NĂM HỌC " & cmbNam_Hoc.Text & " ĐẾN NĂM HỌC " & cmbDen_nam_hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 1 Then
                    Title = "DANH SÁCH SINH VIÊN NGHỈ HỌC BẢO LƯU " & vbCrLf & " TỪ NĂM HỌC " & cmbNam_Hoc.Text & " ĐẾN NĂM HỌC " & cmbDen_nam_hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 2 Then
                    Title = "DANH SÁCH SINH VIÊN THÔI HỌC " & vbCrLf & " TỪ NĂM HỌC " & cmbNam_Hoc.Text & " ĐẾN NĂM HỌC " & cmbDen_nam_hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 3 Then
                    Title = "DANH SÁCH SINH VIÊN CHUYỂN TRƯỜNG " & vbCrLf & " TỪ NĂM HỌC " & cmbNam_Hoc.Text & " ĐẾN NĂM HỌC " & cmbDen_nam_hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 4 Then
                    Title = "DANH SÁCH SINH VIÊN XÉT HỌC TIẾP " & vbCrLf & " TỪ NĂM HỌC " & cmbNam_Hoc.Text & " ĐẾN NĂM HỌC " & cmbDen_nam_hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 5 Then
                    Title = "DANH SÁCH SINH VIÊN CHUYỂN LỚP " & vbCrLf & " TỪ NĂM HỌC " & cmbNam_Hoc.Text & " ĐẾN NĂM HỌC " & cmbDen_nam_hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 6 Then
                    Title = "DANH SÁCH SINH VIÊN XÓA TÊN KHỎI LỚP" & vbCrLf & " TỪ NĂM HỌC " & cmbNam_Hoc.Text & " ĐẾN NĂM HỌC " & cmbDen_nam_hoc.Text
                End If
            Else
                If cmbLoai_QD.SelectedIndex = 0 Then
                    Title = "DANH SÁCH SINH VIÊN NGHỈ HỌC BẢO LƯU, THÔI HỌC, HỌC TIẾP, CHUYỂN LỚP " & vbCrLf & " NĂM HỌC " & cmbNam_Hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 1 Then
                    Title = "DANH SÁCH SINH VIÊN NGHỈ HỌC BẢO LƯU " & vbCrLf & " NĂM HỌC " & cmbNam_Hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 2 Then
                    Title = "DANH SÁCH SINH VIÊN THÔI HỌC " & vbCrLf & " NĂM HỌC " & cmbNam_Hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 3 Then
                    Title = "DANH SÁCH SINH VIÊN CHUYỂN TRƯỜNG " & vbCrLf & " NĂM HỌC " & cmbNam_Hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 4 Then
                    Title = "DANH SÁCH SINH VIÊN XÉT HỌC TIẾP " & vbCrLf & " NĂM HỌC " & cmbNam_Hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 5 Then
                    Title = "DANH SÁCH SINH VIÊN CHUYỂN LỚP " & vbCrLf & " NĂM HỌC " & cmbNam_Hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 6 Then
                    Title = "DANH SÁCH SINH VIÊN XÓA TÊN KHỎI LỚP" & vbCrLf & " NĂM HỌC " & cmbNam_Hoc.Text
                End If
            End If
            Ten_truong = Me.HeKhoaKhoaLop2.Tieu_de.ToUpper()
            No_quyet_dinh = "(Đính kèm theo quyết định sô:    /        ngày   tháng   năm    )"
            Dim frm As New frmReportView
            frm.ShowDialog("DanhSachThoiHocNgungHocTheoLoaiQD", dv, Title, Ten_truong, No_quyet_dinh)

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the same titles and heading again, for the report "DanhSachQuyetDinhXetHocTiep",
    ''' using the current filtered view.
    ''' </summary>
    Private Sub cmdDanhSachTheoXetHocTiep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDanhSachTheoXetHocTiep.Click
        Try
            Dim dv As DataView = DirectCast(grdViewQuyetDinh.DataSource, DataView)
            Dim Title As String = ""
            Dim SubTitle As String = ""
            Dim Ten_truong As String = ""
            Dim No_quyet_dinh As String = ""

            If cmbDen_nam_hoc.Text <> "" Then
                If cmbLoai_QD.SelectedIndex = 0 Then
                    Title = "DANH SÁCH SINH VIÊN NGHỈ HỌC BẢO LƯU, THÔI HỌC, HỌC TIẾP, CHUYỂN LỚP " & vbCrLf & " TỪ NĂM HỌC " & cmbNam_Hoc.Text & " ĐẾN NĂM HỌC " & cmbDen_nam_hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 1 Then
                    Title = "DANH SÁCH SINH VIÊN NGHỈ HỌC BẢO LƯU " & vbCrLf & " TỪ NĂM HỌC " & cmbNam_Hoc.Text & " ĐẾN NĂM HỌC " & cmbDen_nam_hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 2 Then
                    Title = "DANH SÁCH SINH VIÊN THÔI HỌC " & vbCrLf & " TỪ NĂM HỌC " & cmbNam_Hoc.Text & " ĐẾN NĂM HỌC " & cmbDen_nam_hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 3 Then
                    Title = "DANH SÁCH SINH VIÊN CHUYỂN TRƯỜNG " & vbCrLf & " TỪ NĂM HỌC " & cmbNam_Hoc.Text & " ĐẾN NĂM HỌC " & cmbDen_nam_hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 4 Then
                    Title = "DANH SÁCH SINH VIÊN XÉT HỌC TIẾP " & vbCrLf & " TỪ NĂM HỌC " & cmbNam_Hoc.Text & " ĐẾN NĂM HỌC " & cmbDen_nam_hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 5 Then
                    Title = "DANH SÁCH SINH VIÊN CHUYỂN LỚP " & vbCrLf & " TỪ NĂM HỌC " & cmbNam_Hoc.Text & " ĐẾN NĂM HỌC " & cmbDen_nam_hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 6 Then
                    Title = "DANH SÁCH SINH VIÊN XÓA TÊN KHỎI LỚP" & vbCrLf & " TỪ NĂM HỌC " & cmbNam_Hoc.Text & " ĐẾN NĂM HỌC " & cmbDen_nam_hoc.Text
                End If
            Else
                If cmbLoai_QD.SelectedIndex = 0 Then
                    Title = "DANH SÁCH SINH VIÊN NGHỈ HỌC BẢO LƯU, THÔI HỌC, HỌC TIẾP, CHUYỂN LỚP " & vbCrLf & " NĂM HỌC " & cmbNam_Hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 1 Then
                    Title = "DANH SÁCH SINH VIÊN NGHỈ HỌC BẢO LƯU " & vbCrLf & " NĂM HỌC " & cmbNam_Hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 2 Then
                    Title = "DANH SÁCH SINH VIÊN THÔI HỌC " & vbCrLf & " NĂM HỌC " & cmbNam_Hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 3 Then
                    Title = "DANH SÁCH SINH VIÊN CHUYỂN TRƯỜNG " & vbCrLf & " NĂM HỌC " & cmbNam_Hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 4 Then
                    Title = "DANH SÁCH SINH VIÊN XÉT HỌC TIẾP " & vbCrLf & " NĂM HỌC " & cmbNam_Hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 5 Then
                    Title = "DANH SÁCH SINH VIÊN CHUYỂN LỚP " & vbCrLf & " NĂM HỌC " & cmbNam_Hoc.Text
                ElseIf cmbLoai_QD.SelectedIndex = 6 Then
                    Title = "DANH SÁCH SINH VIÊN XÓA TÊN KHỎI LỚP" & vbCrLf & " NĂM HỌC " & cmbNam_Hoc.Text
                End If
            End If
            Ten_truong = Me.HeKhoaKhoaLop2.Tieu_de.ToUpper()
            No_quyet_dinh = "(Đính kèm theo quyết định sô:    /        ngày   tháng   năm    )"
            Dim frm As New frmReportView
            frm.ShowDialog("DanhSachQuyetDinhXetHocTiep", dv, Title, Ten_truong, No_quyet_dinh)

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Choosing an end year switches filtering to range mode, where the semester has no effect, so
    ''' the semester combo is cleared. Clearing it can fire the semester handler, which runs its own
    ''' search, before this handler reloads and returns focus to the combo.
    ''' </summary>
    Private Sub cmbDen_nam_hoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDen_nam_hoc.SelectedIndexChanged
        Dim focused As Boolean = sender.Focused
        If cmbDen_nam_hoc.SelectedIndex >= 0 Then
            cmbHoc_Ky.SelectedIndex = -1
        End If
        cmdSearch_Click(sender, e)
        If focused Then sender.Focus()
    End Sub

End Class
