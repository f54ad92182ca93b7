' Splits the students of the classes picked in HeKhoaKhoaLop1 into two grids: those whose Ma_dt_hb
' is empty go in grdDanhSachSinhVien, and those with a value go in grdDanhSachSinhVienToiDuong.
' cmdSeach loads the student table once into mdtSinhVien, and the three loader functions derive
' their lists from it through DoiTuongTroCap_BLL, so a search must come before any load. btnAdd1
' and btnReMove1 move checked rows between the bound DataTables in memory, then write every row
' visible in both views through HoSo_BLL.Update_HoSoDTTroCap and log the change. cmbDoi_tuong_hb
' supplies the ID_dt_hb given to added rows and also filters the right grid, while the two text
' boxes filter the left grid.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports GarviLin.UniLibrary
Public Class frmDoiTuongTroCap
    ''' <summary>
    ''' Student table from the last search; Nothing until cmdSeach runs, and passed to the BLL by
    ''' every loader below.
    ''' </summary>
    Dim mdtSinhVien As DataTable
    Dim mID_lops As String
    ''' <summary>
    ''' Becomes True only at the end of the Load handler, so a handler that checks it does not
    ''' reload the grid while the form is still being set up.
    ''' </summary>
    Dim mLoader As Boolean = False
    ''' <summary>
    ''' True when the last search had no single class selected in HeKhoaKhoaLop1; the print buttons
    ''' then choose the multi-class report names.
    ''' </summary>
    Dim mIn_nhieu As Boolean = False

    Private Sub frmDoiTuongTroCap_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Paints a vertical gradient (90 degrees) from gBgColor1 at the top to gBgColor2 across
        ' the whole form, and disposes the brush after each paint.
        Dim objBrush As System.Drawing.Drawing2D.LinearGradientBrush
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        objBrush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(objBrush, 0, 0, Me.Width, Me.Height)
        objBrush.Dispose()
    End Sub

    Private Sub frmDoiTuongTroCap_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dmKhoa_BLL As New DanhMuc_BLL()
        Dim tbl As New DataTable

        ' Fills the class selector first, because every later search and loader reads ID_lop_list
        ' from it.
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()

        ' The combo is bound to the svDoiTuongHocBong list, with ID_dt_hb as the value and
        ' Ten_dt_hb as the text; that ID_dt_hb is what added rows receive and what the right grid
        ' is filtered on.
        tbl = dmKhoa_BLL.DanhMuc_Load("svDoiTuongHocBong", "ID_dt_hb", "Ten_dt_hb")
        FillCombo(cmbDoi_tuong_hb, tbl)

        SetUpDataGridView(grdDanhSachSinhVien)
        SetUpDataGridView(grdDanhSachSinhVienToiDuong)

        SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
        ThietLapHienThiBaoCao(cmdPrint, Nothing)

        mLoader = True
    End Sub
    ''' <summary>
    ''' Returns an empty table when no class is selected; otherwise returns the BLL list with every
    ''' row that has a Ma_dt_hb removed, and shows the remaining count in lblSo_sv.
    ''' </summary>
    Private Function LoadDanhSach_SinhVien() As DataTable
        Dim tbl As New DataTable
        If HeKhoaKhoaLop1.ID_lop_list Is Nothing Then Return tbl

        Dim doiTuongTroCap_BLL As New DoiTuongTroCap_BLL(HeKhoaKhoaLop1.ID_lop_list)

        tbl = doiTuongTroCap_BLL.DanhSachChuaCoDT(mdtSinhVien)

        Dim i As Integer = 0
        ' Walks from the last row down, so deleting a row cannot shift the index of a row not yet
        ' checked. A DBNull Ma_dt_hb gives "" from ToString, so such a row counts as having none
        ' and stays.
        For i = tbl.Rows.Count - 1 To 0 Step -1
            If tbl.Rows(i)("Ma_dt_hb").ToString() <> "" Then
                tbl.Rows(i).Delete()
            End If
        Next
        ' AcceptChanges removes the rows marked Deleted, so the count and the grid see only the
        ' rows that were kept.
        tbl.AcceptChanges()

        lblSo_sv.Text = tbl.Rows.Count
        Return tbl
    End Function

    ''' <summary>
    ''' Mirror of LoadDanhSach_SinhVien: it keeps only rows that do have a Ma_dt_hb. It is the
    ''' source for the right grid.
    ''' </summary>
    Private Function LoadDanhSach_SinhVien_dt() As DataTable
        Dim tbl As New DataTable
        If HeKhoaKhoaLop1.ID_lop_list Is Nothing Then Return tbl

        Dim doiTuongTroCap_BLL As New DoiTuongTroCap_BLL(HeKhoaKhoaLop1.ID_lop_list)
        tbl = doiTuongTroCap_BLL.DanhSachSVDT(mdtSinhVien)
        Dim i As Integer = 0
        For i = tbl.Rows.Count - 1 To 0 Step -1
            If tbl.Rows(i)("Ma_dt_hb").ToString() = "" Then
                tbl.Rows(i).Delete()
            End If
        Next
        tbl.AcceptChanges()
        Return tbl
    End Function
    ''' <summary>
    ''' Returns the DanhSachSVDT list without removing any rows; only the print-by-class button uses
    ''' it.
    ''' </summary>
    Private Function LoadDanhSach_SinhVien_dt_in() As DataTable
        Dim tbl As New DataTable
        If HeKhoaKhoaLop1.ID_lop_list Is Nothing Then Return tbl

        Dim doiTuongTroCap_BLL As New DoiTuongTroCap_BLL(HeKhoaKhoaLop1.ID_lop_list)
        tbl = doiTuongTroCap_BLL.DanhSachSVDT(mdtSinhVien)
        Return tbl
    End Function


    ''' <summary>
    ''' Returns False after warning the user and moving focus to the first control it flagged,
    ''' tracked in ctrlFocus; returns True when nothing was flagged.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim ctrlFocus As Control = Nothing

        If Not ErrorProvider1 Is Nothing Then
            ErrorProvider1.Dispose()
        End If

        If cmbDoi_tuong_hb.SelectedValue Is Nothing Then
            SetErrPro(cmbDoi_tuong_hb, ErrorProvider1, "Bạn hãy chọn loại đối tượng !", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = cmbDoi_tuong_hb
        End If

        ' Flags a negative selected value the same way as a missing one.
        If cmbDoi_tuong_hb.SelectedValue < 0 Then
            SetErrPro(cmbDoi_tuong_hb, ErrorProvider1, "Bạn hãy chọn loại đối tượng !", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = cmbDoi_tuong_hb
        End If

        If ctrlFocus Is Nothing Then
            'Thong bao nhung thieu sot
        Else
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ' Assigning the function name and then leaving sets the result to False, just as
            ' Return False would.
            CheckInputData = False
            ctrlFocus.Focus()
            Exit Function
        End If
        Return True
    End Function

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If Not CheckInputData() Then Exit Sub

        ' Commits a checkbox or cell edit that is still pending, so the views below read the value
        ' the user last entered.
        grdDanhSachSinhVien.EndEdit()

        Dim objHoSo_BLL As New HoSo_BLL
        Dim objHoSo_Info As New HoSo

        objHoSo_Info.ID_doi_tuong_TC = cmbDoi_tuong_hb.SelectedValue

        Dim dtv_Add As DataView = grdDanhSachSinhVien.DataSource
        Dim dtv_Delete As DataView = grdDanhSachSinhVienToiDuong.DataSource
        ' Stops without writing if either grid is unbound, or if both views are empty.
        If dtv_Add Is Nothing OrElse dtv_Delete Is Nothing Then Exit Sub
        If dtv_Add.Count <= 0 And dtv_Delete.Count <= 0 Then Exit Sub


        Dim I As Integer = 0
        ' Writes every row of the left view with -1 as the first argument, not only the rows that
        ' were moved.
        For I = 0 To dtv_Add.Count - 1
            objHoSo_BLL.Update_HoSoDTTroCap(-1, dtv_Add(I)("ID_sv"))
        Next

        ' Each right-view row is written with its own ID_dt_hb. A DataView's Count and indexer
        ' cover only rows that pass its RowFilter, so rows hidden by the combo filter are not
        ' written here.
        For I = 0 To dtv_Delete.Count - 1
            objHoSo_BLL.Update_HoSoDTTroCap(dtv_Delete(I)("ID_dt_hb"), dtv_Delete(I)("ID_sv"))
        Next

        Thongbao("Đã cập nhật đối tượng thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        ' Reloads both grids from the BLL so they show what the save left, not the edited
        ' in-memory tables.
        grdDanhSachSinhVien.DataSource = LoadDanhSach_SinhVien().DefaultView
        grdDanhSachSinhVienToiDuong.DataSource = LoadDanhSach_SinhVien_dt.DefaultView
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Thongbao("Bạn có muốn xóa đối tượng không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Exit Sub

        grdDanhSachSinhVien.EndEdit()
        Dim dtv As DataView = grdDanhSachSinhVien.DataSource
        If dtv.Count <= 0 Then Exit Sub

        Dim objHoSo_BLL As New HoSo_BLL
        Dim MaSo As String = ""

        ' Only rows with Chon checked are written with -1, and their Ma_sv values are collected
        ' with a trailing space each for the log text.
        For I As Integer = 0 To dtv.Count - 1
            If CBool(dtv(I)("Chon")) Then
                objHoSo_BLL.Update_HoSoDTTroCap(-1, dtv(I)("ID_sv"))
                MaSo += dtv(I)("Ma_sv").ToString() + " "
            End If
        Next

        'Save the event log
        Dim mContent As String = ""
        mContent = "Xóa đối tượng chính sách của các sv : " + MaSo
        SaveLog(LoaiSuKien.Sua, mContent)
        'End of save the event log

        Thongbao("Đã xóa đối tượng thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        grdDanhSachSinhVien.DataSource = LoadDanhSach_SinhVien()

    End Sub

    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            If grdDanhSachSinhVienToiDuong.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Dim objExportExcel As New ExportToExcel()
                ' Exports the right grid as it is shown, in Times New Roman size 12; any exception
                ' from the export is reported in a message box.
                objExportExcel.ExportFromDataGridViewToExcel(grdDanhSachSinhVienToiDuong, Nothing, 1, 1, "Times New Roman", 12)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub optAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll.CheckedChanged
        Dim dtv As New DataView

        dtv = grdDanhSachSinhVien.DataSource

        If dtv Is Nothing OrElse dtv.Count = 0 Then Exit Sub

        Dim I As Integer = 0
        ' Ends the grid's pending cell edit first, or Mono's grid would write its old value back over the row.
        grdDanhSachSinhVien.EndEdit()
        ' The indexer covers only rows that pass the view's filter, so select-all sets Chon only
        ' on the rows currently shown.
        For I = 0 To dtv.Count - 1
            dtv(I)("Chon") = optAll.Checked
        Next

        ' Rebinding the same view makes the grid show the new Chon values.
        grdDanhSachSinhVien.DataSource = dtv
    End Sub

    Private Sub optChua_xac_dinhDT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If mLoader Then
            grdDanhSachSinhVien.DataSource = LoadDanhSach_SinhVien()
        End If
    End Sub

    Private Sub btnAdd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd1.Click
        Try
            grdDanhSachSinhVien.EndEdit()
            ' A blank combo text stops the move before anything changes, because the moved rows
            ' take their ID_dt_hb and Ten_dt_hb from the combo.
            If cmbDoi_tuong_hb.Text = "" Then
                Thongbao("Bạn phải chọn đối tượng trợ cấp", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Cursor = Cursors.WaitCursor
            Dim dt_Add As New DataTable
            Dim strNoiDung As String = "Thêm đối tượng trợ cấp " & cmbDoi_tuong_hb.Text & " gồm những sinh viên sau: "
            ' DataSource is used late-bound here, and its Table is the DataTable behind the left
            ' grid's DataView.
            dt_Add = grdDanhSachSinhVien.DataSource.Table
            If dt_Add.Rows.Count <= 0 Then Cursor = Cursors.Default : Exit Sub

            Dim dt_New As New DataTable
            dt_New = grdDanhSachSinhVienToiDuong.DataSource.Table
            ' When the right table has no rows it is replaced by an empty copy of the left table's
            ' structure, so the ItemArray copy below finds the same columns in the same order.
            If dt_New.Rows.Count = 0 Then
                Dim dTemp As DataTable = dt_Add.Clone
                dt_New = dTemp
            End If

            ' Iterates backwards so that deleting a row cannot shift an index the loop has yet to
            ' visit.
            For iRow As Integer = dt_Add.Rows.Count - 1 To 0 Step -1
                If CBool(dt_Add.Rows(iRow)("Chon")) Then
                    ' As on 215 (a sorted list takes rows out from above the cursor): Mono's edit is dropped, the cursor let go.
                    grdDanhSachSinhVien.CancelEdit() : grdDanhSachSinhVien.CurrentCell = Nothing
                    ' The row's values are changed before they are copied. The copy therefore
                    ' reaches the right list unchecked and carries the combo's ID_dt_hb and text,
                    ' for example ID_dt_hb 3 when the combo value is 3.
                    dt_Add.Rows(iRow)("Chon") = False
                    dt_Add.Rows(iRow)("ID_dt_hb") = cmbDoi_tuong_hb.SelectedValue
                    dt_Add.Rows(iRow)("Ten_dt_hb") = cmbDoi_tuong_hb.Text
                    strNoiDung &= dt_Add.Rows(iRow)("Ma_sv").ToString & "; "
                    Dim newrow As DataRow = dt_New.NewRow
                    newrow.ItemArray = dt_Add.Rows(iRow).ItemArray
                    dt_New.Rows.Add(newrow)
                    ' The source row is only marked Deleted here; the AcceptChanges call below
                    ' removes it from the left table.
                    dt_Add.Rows(iRow).Delete()
                End If
            Next
            dt_Add.AcceptChanges()
            dt_New.AcceptChanges()
            grdDanhSachSinhVien.DataSource = dt_Add.DefaultView()
            grdDanhSachSinhVienToiDuong.DataSource = dt_New.DefaultView()

            'Update

            Dim objHoSo_BLL As New HoSo_BLL
            Dim objHoSo_Info As New HoSo
            objHoSo_Info.ID_doi_tuong_TC = cmbDoi_tuong_hb.SelectedValue

            ' The rest of the handler repeats cmdSave's writing step over the newly bound views,
            ' so the move is stored right away. Only rows visible through each view's filter are
            ' written.
            Dim dtv_Add As DataView = grdDanhSachSinhVien.DataSource
            Dim dtv_Delete As DataView = grdDanhSachSinhVienToiDuong.DataSource
            If dtv_Add.Count <= 0 And dtv_Delete.Count <= 0 Then Exit Sub

            Dim I As Integer = 0
            For I = 0 To dtv_Add.Count - 1
                objHoSo_BLL.Update_HoSoDTTroCap(-1, dtv_Add(I)("ID_sv"))
            Next

            For I = 0 To dtv_Delete.Count - 1
                objHoSo_BLL.Update_HoSoDTTroCap(dtv_Delete(I)("ID_dt_hb"), dtv_Delete(I)("ID_sv"))
            Next
            ' The log text lists each moved Ma_sv followed by "; ".
            SaveLog(LoaiSuKien.Them, strNoiDung)
            ' Shows the number of rows in the left view after the move.
            lblSo_sv.Text = dtv_Add.Count
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnReMove1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReMove1.Click
        Try
            ' Nothing changes unless the user answers Yes to the confirmation.
            If Thongbao("Chắc chắn bạn có muốn xóa đối tượng trợ cấp không?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                Cursor = Cursors.WaitCursor
                grdDanhSachSinhVienToiDuong.EndEdit()
                Dim dtv_Delete As DataView = grdDanhSachSinhVienToiDuong.DataSource
                Dim dtv_Add As New DataView
                Dim strNoiDung As String = "Xóa đối tượng trợ cấp gồm những sinh viên sau: "
                If dtv_Delete.Count <= 0 Then Cursor = Cursors.Default : Exit Sub
                dtv_Add.AllowNew = True
                dtv_Add.AllowDelete = True

                dtv_Add = grdDanhSachSinhVien.DataSource
                ' When the left grid is unbound, an empty copy of the right table's structure
                ' receives the rows.
                If dtv_Add Is Nothing Then
                    Dim dtv_Temp As DataTable = dtv_Delete.Table.Clone()
                    dtv_Add = dtv_Temp.DefaultView
                End If
                For iR As Integer = dtv_Delete.Table.Rows.Count - 1 To 0 Step -1
                    ' Reading a field of a row in Deleted state throws, so rows already marked
                    ' Deleted are skipped.
                    If dtv_Delete.Table.Rows(iR).RowState <> DataRowState.Deleted Then
                        Dim IsDelete As Boolean = CBool(dtv_Delete.Table.Rows(iR)("Chon"))
                        If IsDelete Then
                            grdDanhSachSinhVienToiDuong.CancelEdit() : grdDanhSachSinhVienToiDuong.CurrentCell = Nothing
                            dtv_Delete.Table.Rows(iR)("Chon") = False
                            ' Clears ID_dt_hb, Ten_dt_hb and Ma_dt_hb before the copy. The row
                            ' then reaches the left list with an empty Ma_dt_hb, matching the rule
                            ' LoadDanhSach_SinhVien uses for that list.
                            dtv_Delete.Table.Rows(iR)("ID_dt_hb") = DBNull.Value
                            dtv_Delete.Table.Rows(iR)("Ten_dt_hb") = DBNull.Value
                            dtv_Delete.Table.Rows(iR)("Ma_dt_hb") = DBNull.Value
                            strNoiDung &= dtv_Delete.Table.Rows(iR)("Ma_sv").ToString & "; "

                            Dim newrow As DataRow = dtv_Add.Table.NewRow
                            newrow.ItemArray = dtv_Delete.Table.Rows(iR).ItemArray
                            dtv_Add.Table.Rows.Add(newrow)
                            ' The row is only marked Deleted here; AcceptChanges on the right
                            ' table below removes it.
                            dtv_Delete.Table.Rows(iR).Delete()
                        End If
                    End If
                Next
                dtv_Delete.Table.AcceptChanges()
                dtv_Add.Table.AcceptChanges()
                grdDanhSachSinhVien.DataSource = dtv_Add
                grdDanhSachSinhVienToiDuong.DataSource = dtv_Delete

                'Update

                Dim objHoSo_BLL As New HoSo_BLL
                Dim objHoSo_Info As New HoSo
                objHoSo_Info.ID_doi_tuong_TC = cmbDoi_tuong_hb.SelectedValue

                ' Rereads both views from the grids and writes them exactly as cmdSave does, so
                ' the removal is stored right away.
                dtv_Add = grdDanhSachSinhVien.DataSource
                dtv_Delete = grdDanhSachSinhVienToiDuong.DataSource
                If dtv_Add.Count <= 0 And dtv_Delete.Count <= 0 Then Exit Sub

                Dim I As Integer = 0
                For I = 0 To dtv_Add.Count - 1
                    objHoSo_BLL.Update_HoSoDTTroCap(-1, dtv_Add(I)("ID_sv"))
                Next

                For I = 0 To dtv_Delete.Count - 1
                    objHoSo_BLL.Update_HoSoDTTroCap(dtv_Delete(I)("ID_dt_hb"), dtv_Delete(I)("ID_sv"))
                Next
                SaveLog(LoaiSuKien.Xoa, strNoiDung)
                ' Shows the number of rows in the left view after the removal.
                lblSo_sv.Text = dtv_Add.Count
                Cursor = Cursors.Default
            Else
                Exit Sub
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub optAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll1.CheckedChanged
        Dim dtv As New DataView
        dtv = grdDanhSachSinhVienToiDuong.DataSource

        If dtv Is Nothing OrElse dtv.Count = 0 Then
            Exit Sub
        Else
            Dim I As Integer = 0
            ' As in optAll: the grid's pending cell edit is ended first.
            grdDanhSachSinhVienToiDuong.EndEdit()
            For I = 0 To dtv.Count - 1
                ' The indexer covers only rows that pass the current combo filter, so only the
                ' shown rows change.
                dtv(I)("Chon") = optAll1.Checked
            Next

            grdDanhSachSinhVienToiDuong.DataSource = dtv
        End If

    End Sub

    Private Sub cmbDoi_tuong_hb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDoi_tuong_hb.SelectedIndexChanged
        Try
            ' Stores whether the combo had focus before the filter changes, so that focus can be
            ' returned afterwards.
            Dim focused As Boolean = sender.Focused
            Dim dtView As DataView = grdDanhSachSinhVienToiDuong.DataSource
            If dtView Is Nothing Then Exit Sub
            ' The current cell is cleared before filtering, for the same reason as in the name
            ' filter below.
            grdDanhSachSinhVienToiDuong.CurrentCell = Nothing
            If cmbDoi_tuong_hb.Text <> "" Then
                ' Shows only the students with the chosen object; for example, a selected value of
                ' 7 gives the filter "ID_dt_hb=7". A blank combo text shows every row instead.
                dtView.RowFilter = "ID_dt_hb=" & cmbDoi_tuong_hb.SelectedValue.ToString()
            Else
                dtView.RowFilter = "1=1"
            End If
            ' Shows the number of rows left after filtering.
            lblTong_so_doi_tuong.Text = dtView.Count
            ' Mono's grid takes the focus when it is filtered: the combo picked from gets it back.
            If focused Then sender.Focus()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSeach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSeach.Click
        If Not HeKhoaKhoaLop1.ID_lop_list Is Nothing Then
            mID_lops = HeKhoaKhoaLop1.ID_lop_list
            ' A SelectedIndex below 0 means no single class was chosen, which later switches
            ' printing to the multi-class reports.
            If HeKhoaKhoaLop1.cmbID_lop.SelectedIndex < 0 Then
                mIn_nhieu = True
            Else
                mIn_nhieu = False
            End If
            Dim sinhVien_BLL As New DanhSachSinhVien_BLL(mID_lops, False)
            ' The student table must be loaded before the two loaders below run, because both of
            ' them pass mdtSinhVien to the BLL.
            mdtSinhVien = sinhVien_BLL.Danh_sach_sinh_vien()
            grdDanhSachSinhVien.DataSource = LoadDanhSach_SinhVien.DefaultView

            Dim dtView As DataView = LoadDanhSach_SinhVien_dt.DefaultView
            grdDanhSachSinhVienToiDuong.DataSource = dtView

            ' The right list's count is shown before any combo filter is applied to it.
            lblTong_so_doi_tuong.Text = dtView.Count
        End If

    End Sub

    Private Sub txtHo_ten_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHo_ten.TextChanged
        Try
            Dim dtView As DataView = grdDanhSachSinhVien.DataSource
            Dim filter As String = "1=1"
            If txtHo_ten.Text <> "" Then
                ' Single quotes are doubled so the filter expression still parses; for example,
                ' input ab'c gives "1=1 and Ho_ten like '%ab''c%' ".
                filter += " and Ho_ten like '%" & txtHo_ten.Text.Replace("'", "''") & "%' "
            End If
            ' Each text box replaces the whole RowFilter, so the name filter and the code filter
            ' do not combine. Typing in one drops the other.
            ' Mono's grid keeps the cell of a row the filter hides, and takes the focus: the box being typed in gets it back.
            grdDanhSachSinhVien.CurrentCell = Nothing
            dtView.RowFilter = filter
            grdDanhSachSinhVien.DataSource = dtView
            lblSo_sv.Text = dtView.Count
            txtHo_ten.Focus()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub txtMa_sv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMa_sv.TextChanged
        Try
            Dim dtView As DataView = grdDanhSachSinhVien.DataSource
            Dim filter As String = "1=1"
            If txtMa_sv.Text <> "" Then
                ' Builds the same kind of filter as the name box, matched on Ma_sv, with single
                ' quotes doubled in the same way.
                filter += " and Ma_sv like '%" & txtMa_sv.Text.Replace("'", "''") & "%' "
            End If
            ' The current cell is cleared and focus is taken back for the same reasons as in the
            ' name filter.
            grdDanhSachSinhVien.CurrentCell = Nothing
            dtView.RowFilter = filter
            grdDanhSachSinhVien.DataSource = dtView
            lblSo_sv.Text = dtView.Count
            txtMa_sv.Focus()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmDoiTuongTroCap_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' On the Delete key, the whole form is passed to HandleCombo_Delkey.
            HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub cmdPrint_DanhSachTheoLop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DanhSachTheoLop.Click
        Try
            Dim dtReport As New DataTable
            ' Prints from a fresh unfiltered list from the BLL, not from either grid, so grid
            ' filters do not affect this report.
            dtReport = LoadDanhSach_SinhVien_dt_in()
            If Not dtReport Is Nothing Then
                dtReport = LoadDanhSach_SinhVien_dt_in()

                Cursor = Cursors.WaitCursor
                Dim tenRPT As String = "DanhsachSinhVienDoiTuongTroCap"
                Dim Tieude1 As String = "DANH SÁCH SINH VIÊN TRỢ CẤP"
                Dim Tieude2 As String = ""
                Dim Tieude3 As String = " "

                Tieude2 = HeKhoaKhoaLop1.Tieu_de

                Dim frm As New frmReportView()
                ' The report name changes when the last search covered several classes; the report
                ' title always comes from the class selector's Tieu_de.
                If mIn_nhieu Then
                    tenRPT = "DanhsachSinhVienDoiTuongTroCapNhieuLop"
                End If
                frm.ShowDialog(tenRPT, dtReport, Tieude1, Tieude2, Tieude3, "", False)

                Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPrint_DanhSachDoiTuongTheoLop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DanhSachDoiTuongTheoLop.Click
        Try
            If Not grdDanhSachSinhVienToiDuong Is Nothing Then
                Dim dtReport As New DataTable
                Dim dtView As DataView = grdDanhSachSinhVienToiDuong.DataSource
                If dtView.Count = 0 Then
                    Exit Sub
                Else
                    ' Resetting the filter makes the report receive every row of the right list.
                    ' The grid shares this view, so it also stops showing only the combo's object.
                    dtView.RowFilter = "1=1"
                    Cursor = Cursors.WaitCursor
                    Dim tenRPT As String = "DanhsachSinhVienDoiTuongTroCap"
                    Dim Tieude1 As String = "DANH SÁCH SINH VIÊN TRỢ CẤP"
                    Dim Tieude2 As String = ""
                    Dim Tieude3 As String = " "

                    Tieude2 = HeKhoaKhoaLop1.Tieu_de

                    Dim frm As New frmReportView()
                    ' Uses the same choice of report name as the print-by-class button.
                    If mIn_nhieu Then
                        tenRPT = "DanhsachSinhVienDoiTuongTroCapNhieuLop"
                    End If
                    frm.ShowDialog(tenRPT, dtView, Tieude1, Tieude2, Tieude3, "", False)

                    Cursor = Cursors.Default
                End If
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPrint_DanhSachDoiTuongTheoDoiTuong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DanhSachDoiTuongTheoDoiTuong.Click
        Try
            If Not grdDanhSachSinhVienToiDuong Is Nothing Then
                Dim dtReport As New DataTable
                Dim dtView As DataView = grdDanhSachSinhVienToiDuong.DataSource
                If dtView.Count = 0 Then
                    Exit Sub
                Else
                    ' Clears the combo filter before printing, as the previous button does.
                    dtView.RowFilter = "1=1"
                    Cursor = Cursors.WaitCursor
                    ' These report names group the rows by object; the _NhieuLop name is used when
                    ' several classes were searched.
                    Dim tenRPT As String = "DanhsachSinhVienNhomTheoDoiTuong_NhieuLop"
                    Dim Tieude1 As String = "DANH SÁCH SINH VIÊN TRỢ CẤP"
                    Dim Tieude2 As String = ""
                    Dim Tieude3 As String = " "

                    Tieude2 = HeKhoaKhoaLop1.Tieu_de

                    Dim frm As New frmReportView()
                    If mIn_nhieu Then
                        tenRPT = "DanhsachSinhVienNhomTheoDoiTuongTroCap_NhieuLop"
                    End If
                    ' The right grid's view is passed straight to the report viewer as its data.
                    frm.ShowDialog(tenRPT, dtView, Tieude1, Tieude2, Tieude3, "", False)

                    Cursor = Cursors.Default
                End If
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
