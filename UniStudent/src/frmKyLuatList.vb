' Lists records keyed by ID_ky_luat for the classes chosen in HeKhoaKhoaLop1, narrowed by the term
' and school-year combos. Load_ky_luat builds a class-ID subquery from the selector's combos,
' fetches rows through KyLuat_BLL and copies them into a fixed-schema table. That table's
' DefaultView becomes the grid's DataSource, and every handler that changes data or filters calls
' it again and rebinds. Add, edit and the Xoa_ky_luat action open modal forms and reload once they
' close, while delete calls two BLL deletes and writes a log entry. Printing and Excel export read
' whatever view the grid is bound to at that moment.
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary
Imports GarviLin.Machine
Public Class frmKyLuatList
    ''' <summary>
    ''' Updated on each class selection and starts as "0"; mID_lops_new below gets the same value
    ''' but starts empty, and it is what the add and edit forms receive.
    ''' </summary>
    Dim mID_lops As String = "0"
    Dim mID_lops_new As String = ""
    ''' <summary>
    ''' Stays False until Load has finished filling the combos, because filling them raises
    ''' SelectedIndexChanged before the class selector is ready to be queried.
    ''' </summary>
    Dim loader As Boolean = False
    ''' <summary>
    ''' Order matters here: loader is set to True last, so the combo events raised while Add_Hocky
    ''' and Add_Namhoc fill the lists are ignored.
    ''' </summary>
    Private Sub frmKhenThuongList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Add_Hocky(Me.cmbHoc_ky)
        Add_Namhoc(Me.cmbNam_hoc)
        SetUpDataGridView(Me.grdViewLop)
        SetQuyenTruyCap(Nothing, cmdAdd, cmdEdit, cmdDelete)
        Me.HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        loader = True
    End Sub
    ''' <summary>
    ''' Fills the whole form with a vertical (90 degree) gradient from gBgColor1 to gBgColor2, and
    ''' disposes the brush on every paint.
    ''' </summary>
    Private Sub frmKhenThuongList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim br As System.Drawing.Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()

    End Sub
    ''' <summary>
    ''' A Nothing list means there is no usable selection, so the grid keeps its current rows.
    ''' Load_ky_luat reads the selector's combos directly, and ID_lop_list is only stored for the
    ''' dialogs.
    ''' </summary>
    Private Sub trvLop_Select() Handles HeKhoaKhoaLop1.HeKhoaKhoaChuyenNganhLop_Selected_

        If HeKhoaKhoaLop1.ID_lop_list Is Nothing Then Exit Sub
        mID_lops = HeKhoaKhoaLop1.ID_lop_list
        Me.mID_lops_new = HeKhoaKhoaLop1.ID_lop_list
        Dim dtview As DataView = Load_ky_luat()
        Me.grdViewLop.DataSource = dtview
    End Sub
    Private Sub frmHoSoSinhVien_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If


    End Sub
    ''' <summary>
    ''' A new record is opened with ID 0 and edit mode False, and the grid is reloaded however the
    ''' dialog was closed.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            Dim frm As New frmKyLuat(mID_lops_new, 0, False, 0, "")
            frm.ShowDialog()
            Me.grdViewLop.DataSource = Load_ky_luat()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' A grid that was never bound leaves dtview as Nothing, so Count raises an exception
            ' that the catch turns into a message.
            Dim dtview As New DataView
            dtview = Me.grdViewLop.DataSource
            If dtview.Count <= 0 Then
                Thongbao("Không có dữ liệu để sửa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' CurrentRow.Index can index the DataView because the grid is bound straight to that
            ' view, so grid rows and view rows share one order. With no current row, the exception
            ' reaches the catch.
            Dim ID_ky_luat As Integer = CInt(dtview(Me.grdViewLop.CurrentRow.Index).Item("ID_ky_luat"))
            ' Xoa_ky_luat is a Boolean column, so CInt passes -1 for True and 0 for False to the
            ' edit form.
            Dim frm As New frmKyLuat(mID_lops_new, ID_ky_luat, True, CInt(dtview(Me.grdViewLop.CurrentRow.Index).Item("Xoa_ky_luat")), CStr(dtview(Me.grdViewLop.CurrentRow.Index).Item("Lydo_xoa")))
            frm.ShowDialog()
            Me.grdViewLop.DataSource = Load_ky_luat()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        Try
            Dim dtview As New DataView
            dtview = Me.grdViewLop.DataSource
            If dtview.Count <= 0 Then
                Thongbao("Không có dữ liệu để xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The index is captured once, before any reload replaces the DataSource, so every read
            ' below refers to the confirmed row.
            Dim irow As Integer = Me.grdViewLop.CurrentRow.Index
            ' Thongbao returns the dialog result, and nothing is deleted unless the user answers
            ' OK.
            If Thongbao("Bạn có muốn xóa quyết định kỷ luật số " & dtview(irow).Item("So_qd") & " không ?", MsgBoxStyle.OkCancel, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Ok Then
                Dim mBll As New KyLuat_BLL
                ' The log text is built from the row before the deletes and the rebind, so it
                ' records the decision number and ID that were actually removed.
                Dim mName As String = "Xóa quyết định kỷ luật số " & dtview(irow).Item("So_QD").ToString & "; ID_Ky_luat=" & dtview(irow).Item("ID_Ky_luat").ToString
                ' Delete_KyLuatSinhvien runs before Delete_KyLuat for the same ID; keep this order
                ' when changing the delete path.
                mBll.Delete_KyLuatSinhvien(CInt(dtview(irow).Item("ID_Ky_luat")))
                mBll.Delete_KyLuat(CInt(dtview(irow).Item("ID_Ky_luat")))
                SaveLog(LoaiSuKien.Xoa, mName)
                Thongbao("Bạn đã xóa quyết định kỷ luật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Me.grdViewLop.DataSource = Load_ky_luat()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdExportExcel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExportExcel.Click

        Try
            ' Only an unbound grid is refused; an empty view is still passed on to the export.
            If Me.grdViewLop.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim ClsExportExcel As New ExportToExcel
            ClsExportExcel.ExportFromDataGridViewToExcel(Me.grdViewLop, Nothing, 1, 1, "Times New Roman", 12)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Serves both the term and the year combo. The reload does not reapply the search-box
    ''' RowFilter, so the grid shows all matches until the search text changes again.
    ''' </summary>
    Private Sub cmbHoc_ky_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        Try
            If loader = False Then Exit Sub

            Dim dtview As DataView = Me.Load_ky_luat()
            Me.grdViewLop.DataSource = dtview
            txtSo_sv.Text = dtview.Count
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grdViewLop_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub cmdXoa_an_ky_luat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXoa_an_ky_luat.Click
        Try
            Dim dtview As New DataView
            dtview = Me.grdViewLop.DataSource
            If dtview.Count <= 0 Then
                Thongbao("Không có dữ liệu để xóa án kỷ luật !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' CInt of the Boolean gives 0 for False and -1 for True, so any nonzero value means
            ' the action was already done for this row and the form is not opened.
            If CInt(dtview(Me.grdViewLop.CurrentRow.Index).Item("Xoa_ky_luat")) <> 0 Then
                Thongbao("Đã xóa án kỷ luật rồi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The Xoa_ky_luat form gets the student ID and the record ID from the same current
            ' row.
            Dim frm As New frmKyLuatXoaAn(CInt(dtview(Me.grdViewLop.CurrentRow.Index).Item("ID_sv")), CInt(dtview(Me.grdViewLop.CurrentRow.Index).Item("ID_ky_luat")))
            frm.ShowDialog()
            Me.grdViewLop.DataSource = Me.Load_ky_luat()

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdIn_ds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIn_ds.Click
        Try
            If Me.grdViewLop.DataSource Is Nothing Then
                Exit Sub
            End If
            Dim dtview As DataView = Me.grdViewLop.DataSource
            Dim irow As Integer = Me.grdViewLop.CurrentRow.Index
            Me.Cursor = Cursors.WaitCursor

            Dim strTitle As String = "DANH SÁCH SINH VIÊN KỶ LUẬT THEO QUYẾT ĐỊNH"
            Dim strSubTitle As String = ""
            Dim str As String = " "
            strSubTitle = "Quyết định số " & dtview(irow).Item("So_qd")
            ' The filter narrows the bound view itself to rows sharing the current row's
            ' ID_Ky_luat. For example, if the current row has ID 7 and three rows carry 7, the
            ' report gets those three rows. While the modal report is open, the grid also shows
            ' only them.
            dtview.RowFilter = "ID_Ky_luat= " & dtview(irow).Item("ID_Ky_luat")
            Dim frm As New frmReportView
            Dim strReport As String = "DanhsachSinhVienQuyetDinhKyLuat"
            frm.ShowDialog(strReport, dtview, strTitle, strSubTitle, str, "", False)

            ' Resetting to "1=1" brings back every row after the report closes, and it also drops
            ' any filter set by cmdSearch.
            dtview.RowFilter = "1=1"
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Prints the whole bound view, including any search filter in effect, with the subtitle built
    ''' from the combos' displayed text.
    ''' </summary>
    Private Sub cmdIn_QD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIn_QD.Click
        Try
            If Me.grdViewLop.DataSource Is Nothing Then
                Exit Sub
            End If
            Dim dt As DataView = Me.grdViewLop.DataSource
            Me.Cursor = Cursors.WaitCursor
            Dim strTitle As String = "DANH SÁCH SINH VIÊN KỶ LUẬT"
            Dim strSubTitle As String = "Học kỳ: " & cmbHoc_ky.Text & " - Năm hoc: " & Me.cmbNam_hoc.Text
            Dim str As String = " "

            Dim frm As New frmReportView
            Dim strReport As String = "DanhsachSinhVienQuyetDinhKyLuat"
            frm.ShowDialog(strReport, dt, strTitle, strSubTitle, str, "", False)

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Builds an ID_lop subquery in which each selector level with a value above 0 (or a non-empty
    ''' Khoa_hoc) adds one AND condition. For example, he 2, khoa 5 and the others unset give
    ''' "Select ID_lop From svlop Where 1=1 and ID_he= 2 and ID_khoa= 5". The "1=1" lets every
    ''' condition start with " and".
    ''' </summary>
    Private Function Load_ky_luat() As System.Data.DataView
        Try
            Dim dt As New DataTable
            Dim LopList As String = "Select ID_lop From svlop Where 1=1"
            If HeKhoaKhoaLop1.cmbID_he.SelectedValue > 0 Then LopList = LopList & " and ID_he= " & HeKhoaKhoaLop1.cmbID_he.SelectedValue.ToString
            If HeKhoaKhoaLop1.cmbID_khoa.SelectedValue > 0 Then LopList = LopList & " and ID_khoa= " & HeKhoaKhoaLop1.cmbID_khoa.SelectedValue.ToString
            If HeKhoaKhoaLop1.cmbID_chuyen_nganh.SelectedValue > 0 Then LopList = LopList & " and ID_chuyen_nganh= " & HeKhoaKhoaLop1.cmbID_chuyen_nganh.SelectedValue.ToString
            ' Khoa_hoc goes through CInt, so non-numeric text throws, and the caller's catch shows
            ' the error.
            If Me.HeKhoaKhoaLop1.cmbKhoa_hoc.Text <> "" Then LopList = LopList & " and Khoa_hoc= " & CInt(Me.HeKhoaKhoaLop1.cmbKhoa_hoc.Text).ToString
            If HeKhoaKhoaLop1.cmbID_lop.SelectedValue > 0 Then LopList = LopList + (" and ID_lop= " & HeKhoaKhoaLop1.cmbID_lop.SelectedValue)

            ' The constructor receives the subquery text and True; the load is then narrowed by
            ' the term's SelectedValue and the year's displayed text.
            Dim mBll As New KyLuat_BLL(LopList, True)
            dt = mBll.Load_KyLuat_SQD_NEW(CInt(Me.cmbHoc_ky.SelectedValue), Me.cmbNam_hoc.Text)
            ' Sorting by ID_ky_luat keeps rows of one decision next to each other, and the copy
            ' loop below follows this sorted order.
            dt.DefaultView.Sort = "ID_ky_luat"
            ' With no rows, the BLL's own view is returned, so its columns are whatever the query
            ' produced rather than the schema built below.
            If dt.DefaultView.Count <= 0 Then
                Return dt.DefaultView
            End If
            ' Fixed schema for the grid and the report. The last four columns repeat Cap_ky_luat,
            ' Hanh_vi, Xu_ly and Noi_dung as strings.
            Dim mTable As New DataTable
            mTable.Columns.Add("ID_ky_luat", GetType(Integer))
            mTable.Columns.Add("ID_sv", GetType(Integer))
            mTable.Columns.Add("So_QD", GetType(String))
            mTable.Columns.Add("Ngay_QD", GetType(DateTime))
            mTable.Columns.Add("ID_hanh_vi", GetType(Integer))
            mTable.Columns.Add("Hanh_vi", GetType(String))
            mTable.Columns.Add("ID_xu_ly", GetType(Integer))
            mTable.Columns.Add("Xu_ly", GetType(String))
            mTable.Columns.Add("Xoa_ky_luat", GetType(Boolean))
            ' Columns added without a type are String, so the values copied into Ngay_xoa,
            ' Lydo_xoa and Noi_dung are stored as text.
            mTable.Columns.Add("Ngay_xoa")
            mTable.Columns.Add("Lydo_xoa")
            mTable.Columns.Add("Noi_dung")
            mTable.Columns.Add("Ngay_sinh", GetType(DateTime))
            mTable.Columns.Add("Ma_sv", GetType(String))
            mTable.Columns.Add("Ho_ten", GetType(String))
            mTable.Columns.Add("Ten_lop", GetType(String))
            mTable.Columns.Add("Ho", GetType(String))
            mTable.Columns.Add("Ten", GetType(String))
            ' Object type keeps whatever value type the query returns for this column.
            mTable.Columns.Add("Hoten_Order", GetType(Object))
            mTable.Columns.Add("Gioi_tinh", GetType(String))
            mTable.Columns.Add("Cap_ky_luat", GetType(String))
            mTable.Columns.Add("Noi_dung_vi_pham", GetType(String))
            mTable.Columns.Add("Hinh_thuc_xu_ly", GetType(String))
            mTable.Columns.Add("Noi_dung_xu_ly", GetType(String))

            Dim mID_Ky_luat As Integer = 0
            Dim mRowRep As DataRow
            For i As Integer = 0 To dt.DefaultView.Count - 1
                mRowRep = mTable.NewRow
                mRowRep.Item("ID_ky_luat") = dt.DefaultView.Item(i).Item("ID_ky_luat")
                mRowRep.Item("ID_sv") = dt.DefaultView.Item(i).Item("ID_sv")
                mRowRep.Item("So_QD") = dt.DefaultView.Item(i).Item("So_QD")
                mRowRep.Item("Ngay_QD") = dt.DefaultView.Item(i).Item("Ngay_QD")
                mRowRep.Item("ID_hanh_vi") = dt.DefaultView.Item(i).Item("ID_hanh_vi")
                mRowRep.Item("Hanh_vi") = dt.DefaultView.Item(i).Item("Hanh_vi")
                mRowRep.Item("ID_xu_ly") = dt.DefaultView.Item(i).Item("ID_xu_ly")
                mRowRep.Item("Xu_ly") = dt.DefaultView.Item(i).Item("Xu_ly")
                mRowRep.Item("Xoa_ky_luat") = dt.DefaultView.Item(i).Item("Xoa_ky_luat")
                mRowRep.Item("Ngay_xoa") = dt.DefaultView.Item(i).Item("Ngay_xoa")
                mRowRep.Item("Lydo_xoa") = dt.DefaultView.Item(i).Item("Lydo_xoa")
                mRowRep.Item("Noi_dung") = dt.DefaultView.Item(i).Item("Noi_dung")
                mRowRep.Item("Ngay_sinh") = dt.DefaultView.Item(i).Item("Ngay_sinh")
                mRowRep.Item("Ho_ten") = dt.DefaultView.Item(i).Item("Ho_ten")
                mRowRep.Item("Ma_sv") = dt.DefaultView.Item(i).Item("Ma_sv")
                mRowRep.Item("Ten_lop") = dt.DefaultView.Item(i).Item("Ten_lop")
                mRowRep.Item("Ho") = dt.DefaultView.Item(i).Item("Ho")
                mRowRep.Item("Ten") = dt.DefaultView.Item(i).Item("Ten")
                mRowRep.Item("Hoten_Order") = dt.DefaultView.Item(i).Item("Hoten_Order")
                mRowRep.Item("Gioi_tinh") = dt.DefaultView.Item(i).Item("Gioi_tinh")
                ' ToString turns DBNull into an empty string, so these four columns never hold
                ' DBNull.
                mRowRep.Item("Cap_ky_luat") = dt.DefaultView.Item(i).Item("Cap_ky_luat").ToString
                mRowRep.Item("Noi_dung_vi_pham") = dt.DefaultView.Item(i).Item("Hanh_vi").ToString
                mRowRep.Item("Hinh_thuc_xu_ly") = dt.DefaultView.Item(i).Item("Xu_ly").ToString
                mRowRep.Item("Noi_dung_xu_ly") = dt.DefaultView.Item(i).Item("Noi_dung").ToString
                mTable.Rows.Add(mRowRep)
                mID_Ky_luat = CInt(dt.DefaultView.Item(i).Item("ID_ky_luat"))
            Next
            ' The new table has no Sort, yet its rows already follow ID_ky_luat order because they
            ' were added from the sorted view.
            Return mTable.DefaultView
        Catch ex As Exception
            ' Errors go to the calling handler, whose catch shows the message.
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns an empty table when the source has no rows, and falls back to row 0 when the grid
    ''' has no current row. Rows are loaded for that record's ID through a KyLuat_BLL built with
    ''' mID_lops_new.
    ''' </summary>
    Private Function DanhSach_SV_KyLuat() As System.Data.DataTable
        Try
            Dim mSV As New DataTable

            Dim dt As New DataTable
            dt = Me.grdViewLop.DataSource
            If dt.Rows.Count <= 0 Then Return mSV
            Dim mID_KL As Integer = 0
            Dim irow As Integer = 0
            If Not Me.grdViewLop.CurrentRow Is Nothing Then irow = Me.grdViewLop.CurrentRow.Index

            mID_KL = dt.Rows(irow).Item("ID_ky_luat")
            Dim mBLL As New KyLuat_BLL(mID_lops_new)
            mSV = mBLL.Load_SinhVienKyLuat(mID_KL)
            Return (mSV)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Each call re-queries and then applies an in-memory filter: an exact match on Ma_sv, or a
    ''' substring match on Ho_ten.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            If loader = False Then Exit Sub
            Dim strFilter As String = "1=1"
            If txtMaSV_HoTen.Text.Trim <> "" Then

                ' Single quotes are doubled for the RowFilter literal, so "O'Ha" becomes 'O''Ha'
                ' instead of ending the string early.
                strFilter = strFilter & " and (Ma_sv = '" & txtMaSV_HoTen.Text.Trim.Replace("'", "''") & "' OR Ho_ten like '%" & txtMaSV_HoTen.Text.Trim.Replace("'", "''") & "%')"
            End If

            Dim dtview As DataView = Me.Load_ky_luat()
            dtview.RowFilter = strFilter
            Me.grdViewLop.DataSource = dtview
            ' The count reflects the filtered view, not the full query result.
            Me.txtSo_sv.Text = dtview.Count
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Every keystroke runs a full search, which means a database reload plus a filter; the loader
    ''' guard in cmdSearch_Click skips it during Load.
    ''' </summary>
    Private Sub txtMaSV_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMaSV_HoTen.TextChanged
        Try
            cmdSearch_Click(sender, e)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub txtHo_ten_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            cmdSearch_Click(sender, e)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
