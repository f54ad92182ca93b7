' Lists the student party members for the classes picked in the HeKhoaKhoaLop1 selector, lets the
' user add, edit or delete entries through frmDangVienSinhVienAdd, and filters, exports and prints
' the grid. Each selector change, dialog close or search runs Load_DanhSachDangVienSinhVien_List,
' which builds a class subquery from the selector's combos and returns the business layer's table
' as a DataView bound to grdViewLop. Edit, delete and print read rows back from that bound view,
' so the grid must be bound before they run. The loader flag holds back searches until the form's
' Load handler has filled the selector.
Imports GarviLin.BLL
Imports GarviLin.BLL.Business

Public Class frmDangVienSinhVienList
    ''' <summary>
    ''' Both class fields are set together from the selector's class list each time a selection is
    ''' made; until then they keep these start values.
    ''' </summary>
    Private mID_lops As String = "0" 'Mã lớp đầu tiên đc edit
    Private mID_lops_new As String = "" 'mã lớp hiện tại
    ''' <summary>
    ''' Becomes True only at the end of Load, after the selector's combos are filled;
    ''' cmdSearch_Click returns at once while it is False.
    ''' </summary>
    Private loader As Boolean = False

    Private Sub frmKhenThuongList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpDataGridView(grdViewLop)
        SetQuyenTruyCap(Nothing, cmdAdd, cmdEdit, cmdDelete)

        'Load combo lop       
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        loader = True
    End Sub

    Private Sub frmKhenThuongList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Fills the whole client area with a vertical (90 degree) gradient from gBgColor1 to
        ' gBgColor2; the brush is disposed each time, since Paint runs on every repaint.
        Dim oRect As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        Dim oBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(oRect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(oBrush, 0, 0, Me.Width, Me.Height)
        oBrush.Dispose()
    End Sub
    Private Sub trvLop_Select() Handles HeKhoaKhoaLop1.HeKhoaKhoaChuyenNganhLop_Selected_
        ' A selection with no class list is ignored, so the grid and stored class IDs keep their
        ' previous values.
        If (HeKhoaKhoaLop1.ID_lop_list IsNot Nothing) Then
            mID_lops = HeKhoaKhoaLop1.ID_lop_list
            mID_lops_new = HeKhoaKhoaLop1.ID_lop_list

            Dim dtDanhSach As DataView = Load_DanhSachDangVienSinhVien_List()
            grdViewLop.DataSource = dtDanhSach
        End If
    End Sub
    Private Sub frmHoSoSinhVien_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' The Delete key is passed with the whole form to HandleCombo_Delkey rather than
            ' deleting a grid row.
            HandleCombo_Delkey(Me)
        End If
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try

            ' A new record is opened with the stored class list, ID 0 and False; after the modal
            ' dialog closes the list is reloaded so the new entry appears.
            Dim frm As frmDangVienSinhVienAdd = New frmDangVienSinhVienAdd(mID_lops_new, 0, False)
            frm.ShowDialog()
            grdViewLop.DataSource = Load_DanhSachDangVienSinhVien_List()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            Dim dtDanhSach As DataView = New DataView
            dtDanhSach = grdViewLop.DataSource
            ' An empty bound view is caught here; a missing current row raises an exception that
            ' the Catch turns into a message box.
            If (dtDanhSach.Count <= 0) Then
                Thongbao("Không có dữ liệu để sửa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The grid's row index addresses the DataView directly, which holds because the grid
            ' is bound to that same view and shows its rows in view order.
            Dim ID_sv As Integer = dtDanhSach.Item(grdViewLop.CurrentRow.Index)("ID_sv")
            Dim frm As frmDangVienSinhVienAdd = New frmDangVienSinhVienAdd(HeKhoaKhoaLop1.ID_lop_list, ID_sv, True)
            frm.ShowDialog()
            grdViewLop.DataSource = Load_DanhSachDangVienSinhVien_List()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            Dim dtDanhSach As DataView = New DataView
            dtDanhSach = grdViewLop.DataSource
            If (dtDanhSach.Count <= 0) Then
                Thongbao("Không có dữ liệu để xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim iRow As Integer = grdViewLop.CurrentRow.Index
            ' The confirmation quotes the student code; deletion goes through the business layer
            ' by ID_sv only on OK.
            If (Thongbao("Bạn có muốn xóa đảng viên là sinh viên " & dtDanhSach.Item(iRow)("Ma_sv") & " không ?", MsgBoxStyle.OkCancel, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Ok) Then
                Dim ds As DangVienSinhVien_BLL = New DangVienSinhVien_BLL()
                ds.Delete_DangVienSinhVien(dtDanhSach.Item(iRow)("ID_sv"))
            End If
            ' The list is reloaded even when the user cancels, which also drops any search filter
            ' that was on the view.
            grdViewLop.DataSource = Load_DanhSachDangVienSinhVien_List()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            If grdViewLop.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim exp As GarviLin.UniLibrary.ExportToExcel = New GarviLin.UniLibrary.ExportToExcel
            ' The export reads from the grid control itself, so it reflects whatever rows and
            ' columns the grid currently shows.
            exp.ExportFromDataGridViewToExcel(grdViewLop, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub grdViewLop_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdIn_ds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If grdViewLop.DataSource Is Nothing Then Exit Sub
            Dim dtDanhSach As DataView = grdViewLop.DataSource
            Dim reportview As frmReportView
            Dim iRow As Integer = grdViewLop.CurrentRow.Index
            Me.Cursor = Cursors.WaitCursor
            Dim reportname As String
            Dim titles As String = "DANH SÁCH SINH VIÊN KỶ LUẬT THEO QUYẾT ĐỊNH"
            Dim subtitles As String = ""
            Dim png As String = " "
            subtitles = "Quyết định số " & dtDanhSach.Item(iRow)("So_qd")
            dtDanhSach.RowFilter = "ID_Ky_luat= " & dtDanhSach.Item(iRow)("ID_Ky_luat")
            reportview = New frmReportView
            reportname = "DanhsachSinhVienQuyetDinhKyLuat"
            reportview.ShowDialog(reportname, dtDanhSach, titles, subtitles, png, "", False)
            dtDanhSach.RowFilter = "1=1"
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdIn_QD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIn_QD.Click
        Try
            If grdViewLop.DataSource Is Nothing Then Exit Sub
            Dim dtDanhSach As DataView = grdViewLop.DataSource
            Me.Cursor = Cursors.WaitCursor

            Dim titles As String = "DANH SÁCH ĐẢNG VIÊN"
            Dim subtitles As String = HeKhoaKhoaLop1.Tieu_de
            Dim png As String = " "
            Dim reportview As frmReportView = New frmReportView
            Dim reportname As String = "DanhSachSinhVienDangVien"
            ' The bound view is passed as is, so a RowFilter set by the search handlers also
            ' limits the printed report; the subtitle comes from the selector's Tieu_de.
            reportview.ShowDialog(reportname, dtDanhSach, titles, subtitles, png, "", False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is reset in the Catch too, so a failed report does not leave the wait
            ' cursor on.
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Function Load_DanhSachDangVienSinhVien_List() As DataView
        Try
            Dim dtDanhSach As DataTable = New DataTable
            Dim strSQLlop As String
            ' The query selects class IDs and starts with "Where 1=1" so every filter can be
            ' appended as " and ..."; a combo value of 0 or less means no filter on that level.
            strSQLlop = "Select ID_lop From svlop Where 1=1"
            If (HeKhoaKhoaLop1.cmbID_he.SelectedValue > 0) Then
                ' Example: ID_he 2 and ID_khoa 5, with the other combos unset, give "Select ID_lop
                ' From svlop Where 1=1 and ID_he= 2 and ID_khoa= 5".
                strSQLlop = strSQLlop + " and ID_he= " + HeKhoaKhoaLop1.cmbID_he.SelectedValue.ToString()
            End If
            If (HeKhoaKhoaLop1.cmbID_khoa.SelectedValue > 0) Then
                strSQLlop = strSQLlop + " and ID_khoa= " + HeKhoaKhoaLop1.cmbID_khoa.SelectedValue.ToString()
            End If
            If (HeKhoaKhoaLop1.cmbID_chuyen_nganh.SelectedValue > 0) Then
                strSQLlop = strSQLlop + " and ID_chuyen_nganh= " + HeKhoaKhoaLop1.cmbID_chuyen_nganh.SelectedValue.ToString()
            End If
            If (HeKhoaKhoaLop1.cmbKhoa_hoc.Text <> "") Then
                ' Khoa_hoc is compared as text, so it is quoted, and any apostrophe in it is
                ' doubled to keep the quoted literal intact.
                strSQLlop = strSQLlop + " and Khoa_hoc= '" + HeKhoaKhoaLop1.cmbKhoa_hoc.Text.ToString().Replace("'", "''") + "'"
            End If
            If (HeKhoaKhoaLop1.cmbID_lop.SelectedValue > 0) Then
                strSQLlop = strSQLlop + " and ID_lop= " + HeKhoaKhoaLop1.cmbID_lop.SelectedValue.ToString()
            End If

            ' The class subquery string, not a list of IDs, is handed to the business object,
            ' which produces the party-member table from it.
            Dim ds As DangVienSinhVien_BLL = New DangVienSinhVien_BLL(strSQLlop)
            dtDanhSach = ds.DanhSachDangVienSinhVien()
            Return dtDanhSach.DefaultView
        Catch ex As Exception
            ' Errors are rethrown so the calling handler shows them in its own message box.
            Throw (ex)
        End Try
    End Function
    Private Function DanhSach_SV_KyLuat() As DataTable
        Try
            Dim dt As DataTable = New DataTable
            Dim dtTam As DataTable = New DataTable
            dtTam = grdViewLop.DataSource
            If dtTam.Rows.Count <= 0 Then Return dt
            Dim CurrentRow As Integer = 0
            Dim ID_kyluat As Integer = 0
            If (grdViewLop.CurrentRow Is Nothing = False) Then
                CurrentRow = grdViewLop.CurrentRow.Index
            End If

            ID_kyluat = dtTam.Rows(CurrentRow).Item("ID_ky_luat")

            Dim mBll As KyLuat_BLL = New KyLuat_BLL(mID_lops_new)
            dt = mBll.Load_SinhVienKyLuat(ID_kyluat)
            Return dt
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            ' The text and combo events can fire before Load completes; those early calls do
            ' nothing.
            If (loader = False) Then
                Exit Sub
            End If
            ' The filter is a DataView RowFilter over freshly loaded data, not a new database
            ' query; each nonblank field adds a LIKE condition, with the text passed through
            ' EscapeLikeValue first.
            Dim strWhere As String = "1=1"
            If (txtMaSV.Text.Trim() <> "") Then
                ' Example: code "SV01" and empty name and type give "1=1 and ma_sv like '%SV01%'
                ' ".
                strWhere = strWhere & " and ma_sv like '%" & EscapeLikeValue(txtMaSV.Text.Trim()) & "%' "
            End If
            If (txtHo_ten.Text.Trim() <> "") Then
                strWhere = strWhere & " and Ho_ten like '%" & EscapeLikeValue(txtHo_ten.Text.Trim()) & "%' "
            End If
            If (cmbLoai_doi_tuong.Text.Trim() <> "") Then
                strWhere = strWhere & " and Doi_tuong_dang like '%" & EscapeLikeValue(cmbLoai_doi_tuong.Text.Trim()) & "%' "
            End If
            Dim dtv As DataView = Load_DanhSachDangVienSinhVien_List()
            dtv.RowFilter = strWhere
            grdViewLop.DataSource = dtv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub txtMaSV_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMaSV.TextChanged
        Try
            ' Each keystroke reloads the list from the database and reapplies every filter field.
            cmdSearch_Click(sender, e)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub txtHo_ten_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHo_ten.TextChanged
        Try
            cmdSearch_Click(sender, e)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdLoai_doi_tuong_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLoai_doi_tuong.SelectedIndexChanged
        Try
            ' A nonempty type choice reloads the list and filters on Doi_tuong_dang only; an empty
            ' choice leaves the grid unchanged.
            If (cmbLoai_doi_tuong.Text <> "") Then
                Dim strWhere As String = "1=1"
                If (cmbLoai_doi_tuong.Text.Trim() <> "") Then
                    strWhere = strWhere & " and Doi_tuong_dang like '%" & cmbLoai_doi_tuong.Text.Trim() & "%' "
                End If
                Dim dtv As DataView = Load_DanhSachDangVienSinhVien_List()
                dtv.RowFilter = strWhere
                grdViewLop.DataSource = dtv
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
