' Manages which students receive a social-aid category for one semester and school year, across
' the classes picked in HeKhoaKhoaLop1. A search first loads the aid list for those classes into
' mdtDSTroCap and then the class roster into mdtSinhVien, and it shows in the left grid only the
' students who are not yet on the aid list. Moving checked students right writes each one to the
' database. Removing deletes them in the database and then searches again. Other handlers copy the
' aid list to the next semester, export the aid grid to Excel or build reports from it.
Imports GarviLin

Public Class frmDanhSachTroCap

#Region "Khai báo các biến toàn cục"
    ''' <summary>
    ''' Full student roster for the classes of the last search; LoadDanhSach_SinhVien derives the
    ''' left grid's table from it.
    ''' </summary>
    Private mdtSinhVien As DataTable
    ''' <summary>
    ''' Aid records for the chosen semester, year and classes; LoadDanhSach_SinhVien reads it to
    ''' exclude students already granted aid, so it must be loaded first.
    ''' </summary>
    Private mdtDSTroCap As DataTable
    Private mID_lops As String
    ''' <summary>
    ''' Stays False until Form_Load has finished, so that filling the combos does not run a search
    ''' before the form is ready.
    ''' </summary>
    Private mLoader As Boolean = False
    ''' <summary>
    ''' True when the search covered several classes (no single class selected); the print handlers
    ''' use it to pick the multi-class report layout.
    ''' </summary>
    Private mIn_nhieu As Boolean = False
#End Region
#Region "Private Sub & Function"

    ''' <summary>
    ''' Paints the form background with a vertical gradient (angle 90) from gBgColor1 to gBgColor2
    ''' over the whole client size. The brush is disposed after each paint.
    ''' </summary>
    Private Sub frmDoiTuongTroCap_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim bgBrush As Drawing.Brush
        bgBrush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(bgBrush, 0, 0, Me.Width, Me.Height)
        bgBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Loads every aid category into cmbDoi_tuong_hb, configures both grids and fills the semester
    ''' and year combos. mLoader is set last so that combo events raised during setup skip the
    ''' search in cmbDoi_tuong_hb_SelectedIndexChanged.
    ''' </summary>
    Private Sub frmDoiTuongTroCap_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As DataTable = New DataTable
        Dim objDanhMucBLL As BLL.Business.DanhMuc_BLL = New BLL.Business.DanhMuc_BLL
        Dim sql As String = ""
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        sql = "SELECT * FROM svDoiTuongHocBong"
        dt = objDanhMucBLL.DanhMuc_Load(sql)
        ' The combo is bound to the table's DefaultView. cmbDoi_tuong_hb_SelectedIndexChanged
        ' depends on this to read the amount and percentage by SelectedIndex.
        FillCombo(cmbDoi_tuong_hb, dt.DefaultView, "ID_dt_hb", "Ten_dt_hb")
        SetUpDataGridView(grdDanhSachSinhVien)
        SetUpDataGridView(grdDanhSachSinhVienTroCap)
        Fill_Combo()
        SetQuyenTruyCap(btnAdd1, btnAdd1, Nothing, btnReMove1)
        ThietLapHienThiBaoCao(cmdPrint, Nothing)
        mLoader = True
    End Sub

    Private Sub frmDoiTuongTroCap_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub Fill_Combo()
        Add_Hocky(Me.cmbHoc_ky)
        Add_Namhoc(Me.cmbNam_hoc)
    End Sub

    ''' <summary>
    ''' Builds the left grid's table by copying the roster and dropping every student whose ID
    ''' already appears in mdtDSTroCap. With no class list it returns the roster itself, unfiltered.
    ''' Example: 5 roster rows, 2 of them on the aid list, gives 3 rows and lblSo_sv shows 3.
    ''' </summary>
    Private Function LoadDanhSach_SinhVien() As DataTable
        Dim dt As DataTable
        If HeKhoaKhoaLop1.ID_lop_list Is Nothing Then
            Return Me.mdtSinhVien
        End If
        dt = mdtSinhVien.Copy
        Dim i As Integer, j As Integer
        ' Both loops run from the end, so the lower indices stay the same in the copy and in the
        ' source while rows are deleted. Row i of the copy is therefore the same student as row i
        ' of mdtSinhVien.
        For i = mdtSinhVien.Rows.Count - 1 To 0 Step -1
            For j = mdtDSTroCap.Rows.Count - 1 To 0 Step -1
                ' DataTable column lookup ignores case, so "ID_sv" and "ID_SV" name the same
                ' column. The inner loop stops at the first match.
                If mdtSinhVien.Rows(i).Item("ID_sv") = mdtDSTroCap.Rows(j).Item("ID_SV") Then
                    dt.Rows(i).Delete()
                    Exit For
                End If
            Next
        Next
        ' Commits the deletions so that the row count and the grid no longer include the removed
        ' students.
        dt.AcceptChanges()
        lblSo_sv.Text = dt.Rows.Count
        Return dt
    End Function

    ''' <summary>
    ''' Loads the aid records for the semester, year and class list shown in the combos, keeps only
    ''' rows that have a category code, and caches the result in mdtDSTroCap. With no class list it
    ''' caches an empty table and returns it.
    ''' </summary>
    Private Function LoadDanhSach_SinhVien_TroCap() As DataTable
        If HeKhoaKhoaLop1.ID_lop_list Is Nothing Then
            Me.mdtDSTroCap = New DataTable
            Return Me.mdtDSTroCap
        End If

        Dim objBll As BLL.Business.DanhSachTroCap_BLL = New BLL.Business.DanhSachTroCap_BLL
        Me.mdtDSTroCap = objBll.DanhSach_TroCap(cmbHoc_ky.Text, cmbNam_hoc.Text, HeKhoaKhoaLop1.ID_lop_list)
        Dim i As Integer
        For i = mdtDSTroCap.Rows.Count - 1 To 0 Step -1
            ' A null Ma_dt_hb also gives "" through ToString, so rows with no category joined are
            ' dropped as well.
            If mdtDSTroCap.Rows(i).Item("Ma_dt_hb").ToString = "" Then
                mdtDSTroCap.Rows(i).Delete()
            End If
        Next
        mdtDSTroCap.AcceptChanges()
        Return mdtDSTroCap
    End Function

#End Region

#Region "Xử lý các sự kiện"

    ''' <summary>
    ''' Sets the Chon flag on every row visible in the left grid's view to the state of the
    ''' select-all box, then binds the same view to the grid again. Rows hidden by the view's filter
    ''' are left unchanged.
    ''' </summary>
    Private Sub optAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll.CheckedChanged
        Dim dv As New DataView
        Dim i As Integer
        dv = CType(Me.grdDanhSachSinhVien.DataSource, DataView)
        If dv Is Nothing OrElse dv.Count = 0 Then Exit Sub
        ' Ends the grid's pending cell edit first, or Mono's grid would write its old value back over the row.
        Me.grdDanhSachSinhVien.EndEdit()
        For i = 0 To dv.Count - 1 Step 1
            dv.Item(i).Item("Chon") = optAll.Checked
        Next
        Me.grdDanhSachSinhVien.DataSource = dv
    End Sub

    ''' <summary>
    ''' Does the same as optAll_CheckedChanged, but for the aid grid and optAll1.
    ''' </summary>
    Private Sub optAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll1.CheckedChanged
        Dim dv As New DataView
        Dim i As Integer
        dv = CType(Me.grdDanhSachSinhVienTroCap.DataSource, DataView)
        If dv Is Nothing OrElse dv.Count = 0 Then Exit Sub
        ' As in optAll: the grid's pending cell edit is ended first.
        Me.grdDanhSachSinhVienTroCap.EndEdit()
        For i = 0 To dv.Count - 1 Step 1
            dv.Item(i).Item("Chon") = optAll1.Checked
        Next
        Me.grdDanhSachSinhVienTroCap.DataSource = dv
    End Sub

    ''' <summary>
    ''' When the aid category changes after load, this runs the search again so that the left grid
    ''' is filtered by that category. It then shows the category's default amount and percentage
    ''' from the combo's bound view. The row is read by SelectedIndex, which matches the view's
    ''' order because the combo is bound directly to it.
    ''' </summary>
    Private Sub cmbDoi_tuong_hb_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDoi_tuong_hb.SelectedIndexChanged
        Try
            ' Late-bound read of the sender's focus state, taken before the search can move focus.
            Dim focused As Boolean = sender.Focused
            If mLoader = True Then
                cmdSeach_Click(sender, e)
                Dim dv As DataView = Me.cmbDoi_tuong_hb.DataSource
                Dim index As Integer = cmbDoi_tuong_hb.SelectedIndex
                If index >= 0 Then
                    txtSotien_trocap.Text = dv.Item(index).Item("Sotien_trocap").ToString
                    txtPhantram_trocap.Text = dv.Item(index).Item("Phantram_trocap").ToString
                End If
            End If
            ' Mono's grid takes the focus when it is filtered: the combo picked from gets it back.
            If focused Then sender.Focus()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the category and the amount, then moves every checked student from the left table
    ''' to the aid table. For each student it updates the existing record if Check_DanhSachTroCap
    ''' finds one, or inserts a new record otherwise. Both grids and counters are refreshed at the
    ''' end.
    ''' </summary>
    Private Sub btnAdd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd1.Click
        Try
            grdDanhSachSinhVien.EndEdit()
            If cmbDoi_tuong_hb.Text = "" Then
                Thongbao("Bạn phải chọn đối tượng trợ cấp", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If txtSotien_trocap.Text.Trim = "" Then
                Thongbao("Bạn phải nhập số tiền trợ cấp", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The amount must be non-empty and numeric. The percentage is not checked here and is
            ' passed on as typed.
            If (txtSotien_trocap.Text.Trim <> "") AndAlso (Not IsNumeric(txtSotien_trocap.Text.Trim)) Then
                Thongbao("Bạn nhập số tiền sai định dạng vui lòng nhập lại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Cursor = Cursors.WaitCursor
            Dim nRow, i As Integer
            Dim newrow As DataRow
            Dim dt1, dt2 As New DataTable
            ' Works on the view's underlying table, so checked rows that the current RowFilter
            ' hides are also moved.
            dt1 = Me.grdDanhSachSinhVien.DataSource.Table
            If dt1.Rows.Count <= 0 Then
                Cursor = Cursors.Default
                Exit Sub
            End If
            dt2 = Me.grdDanhSachSinhVienTroCap.DataSource.Table
            Dim objBll As BLL.Business.DanhSachTroCap_BLL = New BLL.Business.DanhSachTroCap_BLL
            Dim objInfor As Entity.Entity.DanhSachTroCap = New Entity.Entity.DanhSachTroCap
            ' Walks from the last row so that deleting row nRow does not shift the rows still to
            ' be visited.
            For nRow = dt1.Rows.Count - 1 To 0 Step -1
                If CType(dt1.Rows(nRow).Item("Chon"), Boolean) = True Then
                    grdDanhSachSinhVien.CancelEdit() : grdDanhSachSinhVien.CurrentCell = Nothing   ' as on 215
                    newrow = dt2.NewRow
                    newrow.Item("ID_sv") = dt1.Rows(nRow).Item("ID_sv").ToString
                    newrow.Item("Ma_sv") = dt1.Rows(nRow).Item("Ma_sv").ToString
                    newrow.Item("Ho_ten") = dt1.Rows(nRow).Item("Ho_ten").ToString
                    newrow.Item("Ngay_sinh") = dt1.Rows(nRow).Item("Ngay_sinh").ToString
                    newrow.Item("Gioi_tinh") = dt1.Rows(nRow).Item("Gioi_tinh").ToString
                    newrow.Item("ID_dt_hb") = cmbDoi_tuong_hb.SelectedValue
                    newrow.Item("Ten_dt_hb") = cmbDoi_tuong_hb.Text
                    newrow.Item("Hoc_ky") = cmbHoc_ky.Text
                    newrow.Item("Nam_hoc") = cmbNam_hoc.Text
                    newrow.Item("Sotien_trocap") = txtSotien_trocap.Text
                    newrow.Item("Phantram_trocap") = txtPhantram_trocap.Text
                    newrow.Item("Ghi_chu") = ""
                    newrow.Item("Ten_lop") = dt1.Rows(nRow).Item("Ten_lop")
                    dt2.Rows.Add(newrow)
                    dt1.Rows(nRow).Delete()
                    objInfor = New Entity.Entity.DanhSachTroCap
                    ' The entity is filled from the new row rather than from the controls, so the
                    ' database gets the same values that the grid shows.
                    objInfor.ID_sv = newrow.Item("ID_sv")
                    objInfor.Hoc_ky = newrow.Item("Hoc_ky")
                    objInfor.Nam_hoc = newrow.Item("Nam_hoc")
                    objInfor.ID_dt_hb = newrow.Item("ID_dt_hb")
                    objInfor.Sotien_trocap = newrow.Item("Sotien_trocap")
                    objInfor.Phantram_trocap = newrow.Item("Phantram_trocap")
                    objInfor.Ghi_chu = newrow.Item("Ghi_chu")
                    If objBll.Check_DanhSachTroCap(objInfor) = True Then
                        objBll.Update_DanhSachTroCap(objInfor)
                    Else
                        objBll.Insert_DanhSachTroCap(objInfor)
                    End If
                End If
            Next
            ' Commits both tables only after the loop; the counters then show the committed row
            ' counts.
            dt1.AcceptChanges()
            dt2.AcceptChanges()
            grdDanhSachSinhVien.DataSource = dt1.DefaultView
            grdDanhSachSinhVienTroCap.DataSource = dt2.DefaultView
            lblSo_sv.Text = dt1.Rows.Count
            lblSo_sv_trocap.Text = dt2.Rows.Count
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the database aid record for each checked row in the aid grid's
    ''' underlying table, keyed by student, semester, year and category. The grid rows are not
    ''' removed here; when anything was deleted, a new search reloads both grids from the database.
    ''' </summary>
    Private Sub btnReMove1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReMove1.Click
        Try
            Cursor = Cursors.WaitCursor
            grdDanhSachSinhVienTroCap.EndEdit()
            Dim i, nCount As Integer
            Dim dv As DataView
            nCount = 0
            dv = grdDanhSachSinhVienTroCap.DataSource
            ' A grid with no bound view makes dv Nothing here; the resulting exception ends in the
            ' Catch message.
            If dv.Count <= 0 Then
                Cursor = Cursors.Default
                Exit Sub
            End If
            If Thongbao("Chắc chắn bạn muốn xóa không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                For i = dv.Table.Rows.Count - 1 To 0 Step -1
                    If CType(dv.Table.Rows(i).Item("Chon"), Boolean) = True Then
                        Dim objBll As BLL.Business.DanhSachTroCap_BLL = New BLL.Business.DanhSachTroCap_BLL
                        Dim objInfor As Entity.Entity.DanhSachTroCap = New Entity.Entity.DanhSachTroCap
                        objInfor.ID_sv = dv.Table.Rows(i).Item("ID_sv")
                        objInfor.Hoc_ky = dv.Table.Rows(i).Item("Hoc_ky")
                        objInfor.Nam_hoc = dv.Table.Rows(i).Item("Nam_hoc")
                        objInfor.ID_dt_hb = dv.Table.Rows(i).Item("ID_dt_hb")
                        objBll.Delete_DanhSachTroCap(objInfor.ID_sv, objInfor.Hoc_ky, objInfor.Nam_hoc, objInfor.ID_dt_hb)
                        nCount += 1
                    End If
                Next
                If nCount > 0 Then
                    Thongbao("Đã xóa " & nCount.ToString & " sinh viên thành công ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    cmdSeach_Click(sender, e)
                Else
                    Thongbao("Không có sinh viên nào được xóa, bạn hãy chọn sinh viên để xóa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the summary report per class. dt1 counts aid students per class and category, dv
    ''' lists the distinct categories, and dt lists the distinct classes. Each class row in dt is
    ''' then widened into one column per category. The semester and year come from the combos, with
    ''' the year's quotes doubled for the SQL literal.
    ''' </summary>
    Private Sub cmdTong_hop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTong_hop.Click
        Try
            Dim objBll As New BLL.Business.DanhMuc_BLL
            Dim dt, dt1, dv As DataTable
            Dim ss As String = ""
            Dim objRpt As frmReportView
            ss = ""
            ss = "select c.ID_lop,c.Khoa_hoc,c.Ten_lop,d.ID_dt_hb,Count(d.ID_dt_hb) as So_luong, e.Ten_dt_hb,d.Hoc_ky,d.Nam_hoc " _
            & "from svhososinhvien a inner join svdanhsach b on a.ID_sv=b.ID_sv inner join svlop c on b.ID_lop=c.ID_lop inner join svDanhSachTroCap d On a.ID_sv=d.ID_sv " _
            & " inner join svDoituonghocbong e on d.ID_dt_hb=e.ID_dt_hb " _
            & " inner join svHe f on c.ID_he=f.ID_he where c.ID_lop in (" & HeKhoaKhoaLop1.ID_lop_list & ") and d.Hoc_ky=" & cmbHoc_ky.SelectedValue & " and d.Nam_hoc='" & Replace(cmbNam_hoc.Text, "'", "''") & "' " _
            & "group by c.ID_lop,c.Khoa_hoc,c.Ten_lop,d.ID_dt_hb,e.Ten_dt_hb,d.Hoc_ky,d.Nam_hoc " _
            & "order by c.Khoa_hoc DESC,c.Ten_lop,d.ID_dt_hb"
            dt1 = objBll.DanhMuc_Load(ss)

            ss = "select distinct d.ID_dt_hb,e.Ten_dt_hb,e.Ma_dt_hb " _
            & "from svhososinhvien a inner join svdanhsach b on a.ID_sv=b.ID_sv inner join svlop c on b.ID_lop=c.ID_lop inner join svDanhSachTroCap d On a.ID_sv=d.ID_sv " _
            & " inner join svDoituonghocbong e on d.ID_dt_hb=e.ID_dt_hb " _
            & " inner join svHe f on c.ID_he=f.ID_he where c.ID_lop in (" & HeKhoaKhoaLop1.ID_lop_list & ") and d.Hoc_ky=" & cmbHoc_ky.SelectedValue & " and d.Nam_hoc='" & Replace(cmbNam_hoc.Text, "'", "''") & "' "
            dv = objBll.DanhMuc_Load(ss)

            ss = "select distinct c.ID_lop,c.Khoa_hoc,c.Ten_lop,f.Ten_he " _
            & "from svhososinhvien a inner join svdanhsach b on a.ID_sv=b.ID_sv inner join svlop c on b.ID_lop=c.ID_lop inner join svDanhSachTroCap d On a.ID_sv=d.ID_sv " _
            & " inner join svDoituonghocbong e on d.ID_dt_hb=e.ID_dt_hb " _
            & " inner join svHe f on c.ID_he=f.ID_he where c.ID_lop in (" & HeKhoaKhoaLop1.ID_lop_list & ") and d.Hoc_ky=" & cmbHoc_ky.SelectedValue & " and d.Nam_hoc='" & Replace(cmbNam_hoc.Text, "'", "''") & "' " _
            & "order by c.Khoa_hoc DESC,c.Ten_lop"
            dt = objBll.DanhMuc_Load(ss)

            ' Pivot example: class 5 with category 1 counted 3 and category 2 counted 4 gives
            ' SL1=3, SL2=4, Tong_so=7. Columns are added once, on first use.
            For Each dr As DataRow In dt.Rows
                For i As Integer = 0 To dv.Rows.Count - 1 Step 1
                    If dt.Columns.Contains("Tong_so") = False Then
                        dt.Columns.Add("Tong_so")
                    End If
                    If dt.Columns.Contains("SL" & dv.Rows(i).Item("ID_dt_hb")) = False Then
                        dt.Columns.Add("SL" & dv.Rows(i).Item("ID_dt_hb"))
                    End If

                    If dt.Columns.Contains("Hoc_ky") = False Then
                        dt.Columns.Add("Hoc_ky")
                    End If

                    If dt.Columns.Contains("Nam_hoc") = False Then
                        dt.Columns.Add("Nam_hoc")
                    End If
                    ' The filter narrows dt1 to one class and one category; the count comes from
                    ' the first (only) grouped row.
                    dt1.DefaultView.RowFilter = "ID_lop=" & dr("ID_lop") & " And ID_dt_hb=" & dv.Rows(i).Item("ID_dt_hb")
                    If dt1.DefaultView.Count > 0 Then
                        dr("SL" & dv.Rows(i).Item("ID_dt_hb")) = dt1.DefaultView(0).Item("So_luong")
                        dr("Hoc_ky") = dt1.DefaultView(0).Item("Hoc_ky")
                        dr("Nam_hoc") = dt1.DefaultView(0).Item("Nam_hoc")
                    End If
                    ' Tong_so is the sum of So_luong over all categories of this class. It gives
                    ' the same value on each inner pass.
                    dt1.DefaultView.RowFilter = "ID_lop=" & dr("ID_lop")
                    If dt1.DefaultView.Count > 0 Then
                        Dim Tong As Integer = 0
                        For j As Integer = 0 To dt1.DefaultView.Count - 1
                            Tong += dt1.DefaultView(j).Item("So_luong")
                        Next
                        dr("Tong_so") = Tong
                    End If
                Next
            Next
            ' The report receives the widened class table and the category list, so it can lay out
            ' one column for each SL column.
            TaoBaoCaoTongHop_HuongTroCap_XaHoi(C1Report1, "Tong_hop_huong_tro_cap", dt.DefaultView, dv, "", "", "", "")
            objRpt = New frmReportView
            objRpt.mReportName = "Tong_hop_huong_tro_cap"
            objRpt.ShowDialog(C1Report1)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the aid grid's current view, with its filter and sort, as the summary layout, titled
    ''' with the class selector's caption. Nothing happens when the grid has no view.
    ''' </summary>
    Private Sub cmdTong_hop_mau2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTong_hop_mau2.Click
        Try


            Dim dv As New DataView
            dv = CType(Me.grdDanhSachSinhVienTroCap.DataSource, DataView)
            If Not dv Is Nothing Then
                Cursor = Cursors.WaitCursor
                Dim objRpt As frmReportView
                Dim sTieuDe As String = "TỔNG HỢP SINH VIÊN TRỢ CẤP"
                Dim sTitle As String = ""
                Dim sSBD As String = " "
                sTitle = Me.HeKhoaKhoaLop1.Tieu_de
                objRpt = New frmReportView
                objRpt.ShowDialog("DanhsachSinhVienTroCapTongHop", dv, sTieuDe, sTitle, sSBD, "", False)
                Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when a class list is selected. Records whether several classes are covered, loads
    ''' the aid list before the roster (the roster filter reads it), and then filters the left grid
    ''' by the chosen category.
    ''' </summary>
    Private Sub cmdSeach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSeach.Click
        If Not HeKhoaKhoaLop1.ID_lop_list Is Nothing Then
            mID_lops = HeKhoaKhoaLop1.ID_lop_list
            If HeKhoaKhoaLop1.cmbID_lop.SelectedIndex < 0 Then
                mIn_nhieu = True
            Else
                mIn_nhieu = False
            End If
            Me.grdDanhSachSinhVienTroCap.DataSource = LoadDanhSach_SinhVien_TroCap().DefaultView
            Dim objBll As New BLL.Business.DanhSachSinhVien_BLL(mID_lops, False)
            mdtSinhVien = objBll.Danh_sach_sinh_vien
            Dim dv As New DataView
            dv = LoadDanhSach_SinhVien().DefaultView
            ' A selected category value above 0 keeps only students whose ID_doi_tuong_TC equals
            ' it; otherwise "1=1" shows every remaining student.
            If cmbDoi_tuong_hb.SelectedValue > 0 Then
                dv.RowFilter = "ID_doi_tuong_TC = '" & cmbDoi_tuong_hb.SelectedValue.ToString & "'"
                Me.grdDanhSachSinhVien.DataSource = dv
                lblSo_sv.Text = dv.Count

            Else
                dv.RowFilter = "1=1"
                Me.grdDanhSachSinhVien.DataSource = dv
                lblSo_sv.Text = dv.Count
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the aid list from the selected semester to the next one in the database. Semester 1
    ''' moves to semester 2 of the same year. Any other semester moves to semester 1 of the next
    ''' year, built from the first four characters of the year text: a year beginning with N becomes
    ''' (N+1)-(N+2). A log entry is saved after the copy.
    ''' </summary>
    Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopy.Click

        Try
            Dim objBll As New BLL.Business.DanhSachTroCap_BLL
            Dim Hoc_ky_cu As Integer
            Dim Hoc_ky_moi As Integer
            Dim Nam_hoc_cu As String
            Dim Nam_hoc_moi As String

            Hoc_ky_cu = Me.cmbHoc_ky.SelectedValue
            Nam_hoc_cu = Me.cmbNam_hoc.Text

            If Hoc_ky_cu = 1 Then
                Hoc_ky_moi = 2
                Nam_hoc_moi = Nam_hoc_cu
            Else
                Hoc_ky_moi = 1
                ' CInt fails if the year text does not start with four digits; the Catch shows
                ' that message.
                Nam_hoc_moi = CInt(Mid(Nam_hoc_cu, 1, 4)) + 1 & "-" & CInt(Mid(Nam_hoc_cu, 1, 4)) + 2
            End If
            If Thongbao("Chắc chắn bạn muốn sao chép sang học kỳ " & Hoc_ky_moi.ToString & " năm hoc " & Nam_hoc_moi & " không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                objBll.Coppy_DanhSachDoiTuongTroCap(Hoc_ky_cu, Nam_hoc_cu, Hoc_ky_moi, Nam_hoc_moi)


                Dim sNoibo As String = "Sao chép đối tượng học phí từ học kỳ" & Hoc_ky_cu.ToString & " năm học " & Nam_hoc_cu & " sang học kỳ " & Hoc_ky_moi.ToString & " năm học " & Nam_hoc_moi
                SaveLog(mdlEnumNConst.LoaiSuKien.Them, sNoibo)

                Thongbao("Đã sao chép danh sách đối tượng học phí sang học kỳ " & Hoc_ky_moi.ToString & " năm hoc " & Nam_hoc_moi & " sau thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the aid grid, as displayed, to Excel. It stops with a message only when the grid has
    ''' no data source at all.
    ''' </summary>
    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            If Me.grdDanhSachSinhVienTroCap.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim objErl As New UniLibrary.ExportToExcel
            objErl.ExportFromDataGridViewToExcel(Me.grdDanhSachSinhVienTroCap, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the aid grid's current view with the amount layout, titled with the class selector's
    ''' caption.
    ''' </summary>
    Private Sub cmdPrint_DanhSachTheoLop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint_DanhSachTheoLop.Click
        Try
            Dim dv As New DataView
            dv = CType(Me.grdDanhSachSinhVienTroCap.DataSource, DataView)
            If Not dv Is Nothing Then
                Cursor = Cursors.WaitCursor
                Dim objRpt As frmReportView
                Dim sTieuDe As String = "DANH SÁCH SINH VIÊN TRỢ CẤP"
                Dim sTitle As String = ""
                Dim sSBD As String = " "
                sTitle = Me.HeKhoaKhoaLop1.Tieu_de
                objRpt = New frmReportView
                objRpt.ShowDialog("DanhsachSinhVienTroCapSoTien", dv, sTieuDe, sTitle, sSBD, "", False)
                Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the aid view's filter before printing, so the grid itself shows all rows afterwards
    ''' too. Uses the multi-class layout when the last search covered several classes.
    ''' </summary>
    Private Sub cmdPrint_DanhSachDoiTuongTheoLop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If Not grdDanhSachSinhVienTroCap Is Nothing Then
                Dim dt As New DataTable
                Dim dv As DataView = CType(Me.grdDanhSachSinhVienTroCap.DataSource, DataView)
                ' An unbound grid makes dv Nothing here and the Catch reports it; an empty view
                ' just returns.
                If dv.Count = 0 Then Exit Sub
                dv.RowFilter = "1=1"
                Dim objRpt As frmReportView
                Cursor = Cursors.WaitCursor
                Dim sTieuDe As String = "DANH SÁCH SINH VIÊN TRỢ CẤP"
                Dim sTitle As String = ""
                Dim sSBD As String = " "

                sTitle = Me.HeKhoaKhoaLop1.Tieu_de
                objRpt = New frmReportView
                Dim sReportName As String = "DanhsachSinhVienDoiTuongTroCap"
                If mIn_nhieu Then
                    sReportName = "DanhsachSinhVienDoiTuongTroCapNhieuLop"
                End If

                objRpt.ShowDialog(sReportName, dv, sTieuDe, sTitle, sSBD, "", False)
                Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as cmdPrint_DanhSachDoiTuongTheoLop_Click, with the layouts that group students by
    ''' aid category.
    ''' </summary>
    Private Sub cmdPrint_DanhSachDoiTuongTheoDoiTuong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If Not grdDanhSachSinhVienTroCap Is Nothing Then
                Dim dt As New DataTable
                Dim dv As DataView = CType(Me.grdDanhSachSinhVienTroCap.DataSource, DataView)
                If dv.Count = 0 Then Exit Sub
                dv.RowFilter = "1=1"
                Dim objRpt As frmReportView
                Cursor = Cursors.WaitCursor
                Dim sTieuDe As String = "DANH SÁCH SINH VIÊN TRỢ CẤP"
                Dim sTitle As String = ""
                Dim sSBD As String = " "

                sTitle = Me.HeKhoaKhoaLop1.Tieu_de
                objRpt = New frmReportView
                Dim sReportName As String = "DanhsachSinhVienNhomTheoDoiTuong_NhieuLop"

                If mIn_nhieu Then
                    sReportName = "DanhsachSinhVienNhomTheoDoiTuongTroCap_NhieuLop"
                End If
                objRpt.ShowDialog(sReportName, dv, sTieuDe, sTitle, sSBD, "", False)
                Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub


#End Region

End Class
