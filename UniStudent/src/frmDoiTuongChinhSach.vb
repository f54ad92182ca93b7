' Lets a user attach a policy category to students of chosen classes for one semester and school
' year, remove it, copy it to the next term, stamp a decision number on it, and print or export
' the result. A search loads the students of the classes picked in HeKhoaKhoaLop1 into
' mdtSinhVien, and two list builders derive two grid views from it: students without a category
' for the term on the left, and students with one on the right. The add, remove and copy handlers
' write through DoiTuongChinhSach_BLL, log the affected student codes with SaveLog, and then
' re-run the search so both grids are rebuilt. The semester and year combos re-run the search only
' after mLoader has been set at the end of Load. The print buttons hand the right grid's view to
' frmReportView, and mIn_nhieu, recorded at search time, picks the multi-class report.
Imports System.Data
Imports System.Data.SqlClient
Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary


Public Class frmDoiTuongChinhSach
    ''' <summary>
    ''' Student table for the selected classes, filled only by cmdSeach_Click; the list builders
    ''' pass it to the business layer, so it is Nothing until the first search.
    ''' </summary>
    Dim mdtSinhVien As DataTable
    ''' <summary>
    ''' Stays False while Load fills the semester and year combos, so their SelectedIndexChanged
    ''' handlers do not search before the form is ready; set True as Load's last step.
    ''' </summary>
    Dim mLoader As Boolean = False
    ''' <summary>
    ''' True when the last search ran with no single class picked (class combo SelectedIndex below
    ''' 0); read by cmdPrints_theo_doi_tuong_Click to choose the multi-class report.
    ''' </summary>
    Dim mIn_nhieu As Boolean = False

    ''' <summary>
    ''' Paints a vertical gradient (angle 90) from gBgColor1 to gBgColor2 over the whole form on
    ''' every repaint, and disposes the brush each time because Paint runs often.
    ''' </summary>
    Private Sub frmDoiTuongChinhSach_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect = New Rectangle(0, 0, Me.Width, Me.Height)
        Dim lgBrush = New Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(lgBrush, 0, 0, Me.Width, Me.Height)
        lgBrush.Dispose()
    End Sub

    ''' <summary>
    ''' The order matters: the category lists and term combos are filled before mLoader turns True,
    ''' so the term handlers raised during filling do not run a search.
    ''' </summary>
    Private Sub frmDoiTuongChinhSach_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dtDoiTuong As DataTable

        '------------------------------------------------------------------
        Dim objDanhMuc As DanhMuc_BLL
        objDanhMuc = New DanhMuc_BLL
        '--------------------------------------------------------------------

        dtDoiTuong = New DataTable
        ' One query returns ID_dt and Ten_dt pairs, which feed both the category picker and the
        ' category filter.
        dtDoiTuong = objDanhMuc.DanhMuc_Load("svDoiTuong", "ID_dt", "Ten_dt")
        FillCombo(cmbID_doi_tuong, dtDoiTuong)
        ' The filter combo gets its own copy of the table, so the two combos do not share one data
        ' source.
        FillCombo(cmbID_doi_tuong_filter, dtDoiTuong.Copy)
        LoadComboBox()

        'Load đơn vị
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()

        'Thiết lập thông tin trên lưới
        SetUpDataGridView(grdDanhSachSinhVien)
        SetUpDataGridView(grdDanhSachSinhVienToiDuong)

        'Thiết lập các quyền với các đối tượng trên form
        SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)

        'Thiết lập danh mục Báo cáo hiển thị trên trên form
        ThietLapHienThiBaoCao(cmdPrint, Nothing)
        ' From here on, a change of semester or school year reloads both grids.
        mLoader = True
    End Sub

    Private Sub frmHoSoSinhVien_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If (e.KeyCode = Keys.Delete) Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

#Region "Function"

    ''' <summary>
    ''' Fills the semester and year combos through shared helpers; any failure is shown as a
    ''' message, so Load still continues.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            'Load Học kỳ
            Add_Hocky(Me.cmbHoc_ky)

            'Load Năm học
            Add_Namhoc(Me.cmbNam_hoc)

        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' Writes the category onto each student's record through HoSo_BLL: rows on the left get -1,
    ''' rows on the right get their own ID_dt, and then both grids reload. The loops read
    ''' DataView.Count and Item, so only rows that pass the grids' current RowFilter are written.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim objDoi_tuong_chinh_sach As HoSo_BLL

        Dim objDoiTuongChinhSach As GarviLin.Entity.Entity.HoSo
        Dim dv_da_coDT, dv_chua_coDT As DataView
        Dim i, j As Integer

        'Kiểm tra tính hợp lệ của dữ liệu đầu vào
        If CheckInputData() = False Then
            Exit Sub
        End If

        ' Commits a pending cell edit so the view holds the values on screen before they are read.
        grdDanhSachSinhVien.EndEdit()

        '-------------------------------------------------------------------------
        objDoi_tuong_chinh_sach = New HoSo_BLL
        objDoiTuongChinhSach = New GarviLin.Entity.Entity.HoSo
        '-----------------------------------------------------------------

        objDoiTuongChinhSach.ID_doi_tuong_TS = cmbID_doi_tuong.SelectedValue

        dv_chua_coDT = grdDanhSachSinhVien.DataSource
        dv_da_coDT = grdDanhSachSinhVienToiDuong.DataSource
        ' Before any search the grids have no view, and nothing is written.
        If dv_chua_coDT Is Nothing OrElse dv_da_coDT Is Nothing Then
            Exit Sub
        End If
        ' Because And evaluates both sides, the save stops only when both views are empty; if
        ' either has rows it goes on.
        If dv_chua_coDT.Count <= 0 And dv_da_coDT.Count <= 0 Then
            Exit Sub
        End If

        '- Update đối tượng rỗng cho đối tượng bị xóa
        For i = 0 To dv_chua_coDT.Count - 1
            ' The left side is cleared before the right side is written, so for a student present
            ' in both views the right-hand category is the one that remains.
            objDoi_tuong_chinh_sach.Update_HoSoDTChinhSanh(-1, dv_chua_coDT.Item(i).Item("ID_sv"))
        Next

        '- Insert và Update đối tượng chính sách
        For i = 0 To dv_da_coDT.Count - 1
            objDoi_tuong_chinh_sach.Update_HoSoDTChinhSanh(dv_da_coDT.Item(i).Item("ID_dt"), dv_da_coDT.Item(i).Item("ID_sv"))
        Next

        ThongBao("Đã cập nhật đối tượng thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        ' Rebuilds both views from mdtSinhVien and the current term, so the grids show the stored
        ' state.
        grdDanhSachSinhVien.DataSource = LoadDanhSach_SinhVien()
        grdDanhSachSinhVienToiDuong.DataSource = LoadDanhSach_SinhVien_DT()

    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Exports the right-hand grid only; the guard covers a grid that has never been searched, and
    ''' any export failure ends in a message box.
    ''' </summary>
    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Dim objExportToExcel As ExportToExcel

        Try
            If grdDanhSachSinhVienToiDuong.DataSource Is Nothing Then
                ThongBao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            '----------------------------------------------------
            objExportToExcel = New ExportToExcel
            objExportToExcel.ExportFromDataGridViewToExcel(grdDanhSachSinhVienToiDuong, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
#End Region

    ''' <summary>
    ''' Sets the Chon checkbox on every row the left view currently shows to the state of optAll, so
    ''' rows hidden by a filter keep their old value.
    ''' </summary>
    Private Sub optAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll.CheckedChanged
        Try
            Dim dataRow_temp As DataView = New DataView()
            dataRow_temp = grdDanhSachSinhVien.DataSource
            If dataRow_temp.Count = 0 Then
                Exit Sub
            End If
            ' Ends the grid's pending cell edit first, or Mono's grid would write its old value back over the row.
            grdDanhSachSinhVien.EndEdit()
            For i As Int32 = 0 To dataRow_temp.Count - 1
                dataRow_temp.Item(i).Item("Chon") = optAll.Checked
            Next
            grdDanhSachSinhVien.DataSource = dataRow_temp
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' For each ticked row on the left, builds a term record and updates it if the student already
    ''' has one for the chosen semester and year, or inserts it otherwise. The student codes are
    ''' collected into one log entry, and the search is re-run so those students move to the right
    ''' grid.
    ''' </summary>
    Private Sub btnAdd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd1.Click
        Dim objDoi_tuong_chinh_sach As DoiTuongChinhSach_BLL
        Dim objDoiTuongChinhSach As GarviLin.Entity.Entity.DoiTuongChinhSach
        Dim dv_da_coDT As DataView
        Dim i As Integer
        Dim sJustification As String

        Try
            lblDoi_tuong.Focus()
            ' An empty combo text means no category is picked; the selected category is used later
            ' for rows that carry none of their own.
            If cmbID_doi_tuong.Text = "" Then
                ThongBao("Bạn phải chọn đối tượng trợ cấp", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            '------------------------------------------------------
            objDoi_tuong_chinh_sach = New DoiTuongChinhSach_BLL
            '-----------------------------------------------------
            dv_da_coDT = grdDanhSachSinhVien.DataSource
            'Gán nội dung cho sự kiện
            sJustification = "Thêm đối tượng chính sách " & cmbID_doi_tuong.Text & " học kỳ " & cmbHoc_ky.SelectedValue.ToString & " năm học " & cmbNam_hoc.Text & " gồm những sinh viên sau: "

            For i = 0 To dv_da_coDT.Count - 1
                If CBool(dv_da_coDT.Item(i).Item("Chon")) Then
                    objDoiTuongChinhSach = New GarviLin.Entity.Entity.DoiTuongChinhSach

                    objDoiTuongChinhSach.ID_sv = dv_da_coDT.Item(i).Item("ID_sv")
                    ' A row's own category wins when it has one. For example, ID_dt "5" is kept,
                    ' while "" (also from DBNull) or "0" takes the combo's SelectedValue instead.
                    If dv_da_coDT.Item(i).Item("ID_dt").ToString <> "" And dv_da_coDT.Item(i).Item("ID_dt").ToString <> "0" Then
                        objDoiTuongChinhSach.ID_dt = dv_da_coDT.Item(i).Item("ID_dt")
                    Else
                        objDoiTuongChinhSach.ID_dt = cmbID_doi_tuong.SelectedValue
                    End If
                    objDoiTuongChinhSach.Hoc_ky = cmbHoc_ky.Text
                    objDoiTuongChinhSach.Nam_hoc = cmbNam_hoc.Text

                    ' So_QD is set only when the box holds more than blanks, so an empty box
                    ' leaves the entity's decision number unset.
                    If txtSo_QD.Text.Trim <> "" Then
                        objDoiTuongChinhSach.So_QD = txtSo_QD.Text.Trim
                    End If

                    ' Existence is keyed on student, semester and year, so each student keeps one
                    ' record per term and a second add overwrites its category.
                    If objDoi_tuong_chinh_sach.CheckExist_svDoiTuongChinhSach_HocKy(dv_da_coDT.Item(i).Item("ID_sv"), cmbHoc_ky.Text, cmbNam_hoc.Text) Then
                        objDoi_tuong_chinh_sach.Update_DoiTuongChinhSach(objDoiTuongChinhSach)
                    Else
                        objDoi_tuong_chinh_sach.Insert_DoiTuongChinhSach(objDoiTuongChinhSach)
                    End If

                    ' The log text grows one code at a time, for example "...sinh viên sau: SV01;
                    ' SV02; ".
                    sJustification = sJustification & dv_da_coDT.Item(i).Item("Ma_sv").ToString & "; "
                End If

            Next

            ' The log entry is written even when no row was ticked, and then it holds only the
            ' prefix text.
            SaveLog(LoaiSuKien.Them, sJustification)

            ' The search reloads mdtSinhVien and both grids, so changes made by the loop become
            ' visible.
            cmdSeach_Click(Nothing, Nothing)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the term record of each ticked row on the right, using the row's own Hoc_ky and
    ''' Nam_hoc rather than the combos. The column is read as "chon", and DataColumnCollection falls
    ''' back to a case-insensitive match, so it finds Chon.
    ''' </summary>
    Private Sub btnReMove1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReMove1.Click
        Dim objDoi_tuong_chinh_sach As DoiTuongChinhSach_BLL
        Dim dv_da_coDT As DataView
        Dim i, dem As Integer
        Dim sJustification As String

        Try
            lblDoi_tuong.Focus()
            '-----------------------------------------------------
            objDoi_tuong_chinh_sach = New DoiTuongChinhSach_BLL
            '----------------------------------------------------
            dv_da_coDT = grdDanhSachSinhVienToiDuong.DataSource
            ' Counts the deleted rows; the log entry and the success message depend on the count
            ' being above zero.
            dem = 0
            'Gán nội dung cho sự kiện
            sJustification = "Xóa đối tượng chính sách học kỳ " & cmbHoc_ky.SelectedValue.ToString & " năm học " & cmbNam_hoc.Text & " gồm những sinh viên sau: "
            For i = 0 To dv_da_coDT.Count - 1
                If CBool(dv_da_coDT.Item(i).Item("chon")) Then
                    dem = dem + 1
                    objDoi_tuong_chinh_sach.Delete_DoiTuongChinhSach(dv_da_coDT.Item(i).Item("ID_sv"), dv_da_coDT.Item(i).Item("Hoc_ky"), dv_da_coDT.Item(i).Item("Nam_hoc"))
                    sJustification = sJustification & dv_da_coDT.Item(i).Item("Ma_sv").ToString & "; "
                End If
            Next

            If dem > 0 Then
                SaveLog(LoaiSuKien.Xoa, sJustification)
                ThongBao("Bạn đã xóa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                ThongBao("Bạn chưa chọn dòng nào để xóa!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

            ' The refresh runs in both cases, so the grids match the stored records even when
            ' nothing was ticked.
            cmdSeach_Click(Nothing, Nothing)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same as optAll for the right grid, with an explicit guard for a grid that has not been
    ''' searched yet.
    ''' </summary>
    Private Sub optAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll1.CheckedChanged
        Dim dataRow_temp As DataView = New DataView()
        dataRow_temp = grdDanhSachSinhVienToiDuong.DataSource
        If dataRow_temp Is Nothing OrElse dataRow_temp.Count = 0 Then
            Exit Sub
        End If
        ' As in optAll: the grid's pending cell edit is ended first.
        grdDanhSachSinhVienToiDuong.EndEdit()
        For i As Int32 = 0 To dataRow_temp.Count - 1
            dataRow_temp.Item(i).Item("Chon") = optAll1.Checked
        Next
        grdDanhSachSinhVienToiDuong.DataSource = dataRow_temp
    End Sub

    ''' <summary>
    ''' Builds the left list: all students of the selected classes who have no category, minus every
    ''' student whose record for the chosen term carries a category. The label showing the student
    ''' count is updated as a side effect.
    ''' </summary>
    Private Function LoadDanhSach_SinhVien() As DataView
        Dim objDoi_tuong_chinh_sach As DoiTuongChinhSach_BLL
        Dim objDoi_tuong_chinh_sach_da_co_DT As DoiTuongChinhSach_BLL
        Dim dtChuaCoDT, dtDaCoDT As DataTable
        Dim objDataView_Chuacodoituong As DataView = New DataView()
        Dim objDataView_coDoiTuong As DataView = New DataView()
        Dim i As Integer

        ' With no class chosen, an empty view with no table is returned; its Count is 0.
        If HeKhoaKhoaLop1.ID_lop_list Is Nothing Then
            Return objDataView_Chuacodoituong
        End If
        'Lấy danh sách sinh viên chưa có đối tượng
        objDoi_tuong_chinh_sach = New DoiTuongChinhSach_BLL(HeKhoaKhoaLop1.ID_lop_list)
        objDataView_Chuacodoituong = objDoi_tuong_chinh_sach.DanhSachChuaCoDoiTuongChinhSach(mdtSinhVien)


        'Lấy những sinh viên đã có đối tượng
        objDoi_tuong_chinh_sach_da_co_DT = New DoiTuongChinhSach_BLL(HeKhoaKhoaLop1.ID_lop_list, cmbHoc_ky.Text, cmbNam_hoc.Text)
        objDataView_coDoiTuong = objDoi_tuong_chinh_sach_da_co_DT.DanhSachDoiTuongChinhSach(mdtSinhVien)

        '----Trừ danh sách chưa có đối tượng với danh sách đã có đối tượng-------
        dtChuaCoDT = objDataView_Chuacodoituong.Table
        ' Walks backwards so that deleting row i leaves the indexes of the rows still to be
        ' visited unchanged.
        For i = dtChuaCoDT.Rows.Count - 1 To 0 Step -1
            ' Narrows the term list to one student, for example "ID_sv = 123"; the value is not
            ' quoted, so ID_sv has to be numeric.
            objDataView_coDoiTuong.RowFilter = "ID_sv = " & dtChuaCoDT.Rows(i).Item("ID_sv").ToString
            If objDataView_coDoiTuong.Count > 0 Then
                ' A match whose ID_doi_tuong_chinh_sach is blank (DBNull prints as "") keeps the
                ' student on the left.
                If dtChuaCoDT.Rows(i).Item("ID_sv") = objDataView_coDoiTuong.Item(0).Item("ID_sv") And objDataView_coDoiTuong.Item(0).Item("ID_doi_tuong_chinh_sach").ToString <> "" Then
                    dtChuaCoDT.Rows(i).Delete()
                End If
            End If

        Next
        ' Commits the deletions so the removed rows leave the table, and Count and the grid no
        ' longer see them.
        dtChuaCoDT.AcceptChanges()
        ' The table's DefaultView is returned, so the later RowFilter handlers work on this view.
        objDataView_Chuacodoituong = dtChuaCoDT.DefaultView

        ' Shows the number of students still without a category.
        lblSo_sv.Text = objDataView_Chuacodoituong.Count

        ' AllowEdit lets the Chon checkbox be ticked in the grid.
        objDataView_Chuacodoituong.AllowDelete = True
        objDataView_Chuacodoituong.AllowEdit = True
        objDataView_Chuacodoituong.AllowNew = True

        Return objDataView_Chuacodoituong

    End Function

    ''' <summary>
    ''' Builds the right list: the term's category list for the selected classes, with rows that
    ''' have no category code removed.
    ''' </summary>
    Private Function LoadDanhSach_SinhVien_DT() As DataView
        Dim objDoi_tuong_chinh_sach As DoiTuongChinhSach_BLL
        Dim dtDaCoDT As DataTable
        Dim i As Integer

        Dim objDataView_coDoiTuong As DataView = New DataView()

        If HeKhoaKhoaLop1.ID_lop_list Is Nothing Then
            Return objDataView_coDoiTuong
        End If

        '-------------------------------------------------------------
        'Lấy những sinh viên đã có đối tượng
        objDoi_tuong_chinh_sach = New DoiTuongChinhSach_BLL(HeKhoaKhoaLop1.ID_lop_list, cmbHoc_ky.Text, cmbNam_hoc.Text)
        objDataView_coDoiTuong = objDoi_tuong_chinh_sach.DanhSachDoiTuongChinhSach(mdtSinhVien)

        '----Xóa đối tượng rỗng trong danh sách đã có đối tượng-------
        dtDaCoDT = objDataView_coDoiTuong.Table
        For i = dtDaCoDT.Rows.Count - 1 To 0 Step -1
            ' A blank Ma_dt (DBNull or "") marks a student without a category for this term.
            If dtDaCoDT.Rows(i).Item("Ma_dt").ToString = "" Then
                dtDaCoDT.Rows(i).Delete()
            End If
        Next
        ' Commits the deletions so the view and the label count only real assignments.
        dtDaCoDT.AcceptChanges()
        objDataView_coDoiTuong = dtDaCoDT.DefaultView

        objDataView_coDoiTuong.AllowDelete = True
        objDataView_coDoiTuong.AllowEdit = True
        objDataView_coDoiTuong.AllowNew = True
        Return objDataView_coDoiTuong
    End Function

    ''' <summary>
    ''' Builds the list from the class list alone, without the semester and year that
    ''' LoadDanhSach_SinhVien_DT passes, and keeps rows with a blank category.
    ''' </summary>
    Private Function LoadDanhSach_SinhVien_DT_in() As DataView
        Dim objDoi_tuong_chinh_sach As DoiTuongChinhSach_BLL
        Dim objDataView_coDoiTuong As DataView = New DataView()

        If HeKhoaKhoaLop1.ID_lop_list Is Nothing Then
            Return objDataView_coDoiTuong
        End If

        '-------------------------------------------------------------
        'Lấy những sinh viên đã có đối tượng
        objDoi_tuong_chinh_sach = New DoiTuongChinhSach_BLL(HeKhoaKhoaLop1.ID_lop_list)
        objDataView_coDoiTuong = objDoi_tuong_chinh_sach.DanhSachDoiTuongChinhSach(mdtSinhVien)
        objDataView_coDoiTuong.AllowDelete = True
        objDataView_coDoiTuong.AllowEdit = True
        objDataView_coDoiTuong.AllowNew = True
        Return objDataView_coDoiTuong
    End Function

    ''' <summary>
    ''' Checks that a category is picked before a save. Each failing check marks the combo through
    ''' SetErrPro, and link keeps the first failing control so focus can be sent to it.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim link As Control = Nothing
        If Not ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()

        If cmbID_doi_tuong.SelectedValue Is Nothing Then
            SetErrPro(cmbID_doi_tuong, ErrorProvider1, "Bạn hãy chọn loại đối tượng !", ErrorIconAlignment.MiddleLeft)
            If link Is Nothing Then link = cmbID_doi_tuong
        End If
        If cmbID_doi_tuong.SelectedValue < 0 Then
            SetErrPro(cmbID_doi_tuong, ErrorProvider1, "Bạn hãy chọn loại đối tượng !", ErrorIconAlignment.MiddleLeft)
            If link Is Nothing Then link = cmbID_doi_tuong
        End If

        '----------------------------------------------------------------------------------------'
        If Not link Is Nothing Then
            Beep()
            ThongBao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ' Assigning to the function name sets the False return value before Exit Function.
            CheckInputData = False
            link.Focus()
            Exit Function
        End If

        Return True
    End Function

    ''' <summary>
    ''' Runs only when a class list is chosen. It loads mdtSinhVien first, because both list
    ''' builders pass it to the business layer, and then fills the left grid and the right grid.
    ''' </summary>
    Private Sub cmdSeach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSeach.Click
        Dim Lop_list As String
        Dim objDanhSach As GarviLin.BLL.Business.DanhSachSinhVien_BLL
        Dim dv_dtChinh_sach As DataView
        If Not HeKhoaKhoaLop1.ID_lop_list Is Nothing Then
            Lop_list = HeKhoaKhoaLop1.ID_lop_list
            'Kiểm tra in nhiều lớp

            If HeKhoaKhoaLop1.cmbID_lop.SelectedIndex < 0 Then
                ' No single class is picked, so the list covers several classes and printing uses
                ' the multi-class report.
                mIn_nhieu = True
            Else
                mIn_nhieu = False
            End If
            objDanhSach = New GarviLin.BLL.Business.DanhSachSinhVien_BLL(HeKhoaKhoaLop1.ID_lop_list, False)
            mdtSinhVien = objDanhSach.Danh_sach_sinh_vien()
            grdDanhSachSinhVien.DataSource = LoadDanhSach_SinhVien()
            dv_dtChinh_sach = LoadDanhSach_SinhVien_DT()
            grdDanhSachSinhVienToiDuong.DataSource = dv_dtChinh_sach

            ' Shows the right-hand total before any category filter is applied.
            lblTong_so_doi_tuong.Text = dv_dtChinh_sach.Count
        End If
    End Sub

    ''' <summary>
    ''' Filters the left grid by student code, for example "1=1 and Ma_sv like '%0215%' ". Single
    ''' quotes are doubled, so O'Ha becomes 'O''Ha'. The whole RowFilter is replaced, so a name or
    ''' category filter set earlier is dropped.
    ''' </summary>
    Private Sub txtMa_sv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMa_sv.TextChanged
        Try
            Dim myDataView As DataView = grdDanhSachSinhVien.DataSource
            Dim stringRowFilter As String
            stringRowFilter = "1=1"
            If txtMa_sv.Text <> "" Then
                stringRowFilter = stringRowFilter & " and Ma_sv like '%" & txtMa_sv.Text.Replace("'", "''") & "%' "
            End If
            ' Clears the current cell first so it does not sit on a row the new filter may hide.
            grdDanhSachSinhVien.CurrentCell = Nothing
            myDataView.RowFilter = stringRowFilter
            grdDanhSachSinhVien.DataSource = myDataView
            ' Keeps the student count in step with the rows that pass the filter.
            lblSo_sv.Text = myDataView.Count
            ' Mono's grid takes the focus when it is filtered: the box being typed in gets it back.
            txtMa_sv.Focus()
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Also handles txtSo_QD.TextChanged, so typing a decision number re-applies the name filter.
    ''' The filter replaces any code or category filter already in place.
    ''' </summary>
    Private Sub txtHo_ten_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHo_ten.TextChanged, txtSo_QD.TextChanged
        Try
            Dim myDataView As DataView = grdDanhSachSinhVien.DataSource
            Dim stringRowFilter As String
            stringRowFilter = "1=1"
            If txtHo_ten.Text <> "" Then
                stringRowFilter = stringRowFilter & " and Ho_ten like '%" & txtHo_ten.Text.Replace("'", "''") & "%' "
            End If
            grdDanhSachSinhVien.CurrentCell = Nothing
            myDataView.RowFilter = stringRowFilter
            grdDanhSachSinhVien.DataSource = myDataView
            lblSo_sv.Text = myDataView.Count
            ' sender is whichever text box raised the event, and the late-bound Focus gives focus
            ' back to it.
            sender.Focus()
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the right-hand list. The report name switches to the multi-class layout when the last
    ''' search covered several classes.
    ''' </summary>
    Private Sub cmdPrints_theo_doi_tuong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            If Not grdDanhSachSinhVienToiDuong Is Nothing Then
                '------------------------------------------------------
                Dim dt As DataTable = New DataTable
                Dim dv As DataView
                '------------------------------------------------------
                dv = grdDanhSachSinhVienToiDuong.DataSource
                If dv.Count = 0 Then Exit Sub
                ' Clearing the RowFilter prints every row of the view, and because the grid shares
                ' this view, the grid also drops its category filter.
                dv.RowFilter = "1=1"

                Me.Cursor = Cursors.WaitCursor

                Dim TieuDe As String = "DANH SÁCH SINH VIÊN CHÍNH SÁCH"
                Dim tieude1 As String = ""
                Dim DieuKienIn As String = " "
                tieude1 = HeKhoaKhoaLop1.Tieu_de
                Dim frm As frmReportView = New frmReportView
                Dim Reportfrom As String = "DanhsachSinhVienDoiTuong"
                If mIn_nhieu = True Then
                    Reportfrom = "DanhsachSinhVienDoiTuongNhieuLopNhieuLop"
                End If
                frm.ShowDialog(Reportfrom, dv, TieuDe, tieude1, DieuKienIn, "", False)
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmDoiTuongChinhSach_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Delete) Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    ''' <summary>
    ''' Passes dv.Table rather than the view, so the report gets every row of the underlying table
    ''' whatever filter the grid shows. There is no empty-list check here.
    ''' </summary>
    Private Sub cmdPrint_DanhSachTheoLop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DanhSachTheoLop.Click
        'In danh sách sinh viên chính sách theo lớp và  đốit tượng
        Try
            '------------------------------------------------------
            Dim dv As DataView = New DataView
            '------------------------------------------------------
            dv = grdDanhSachSinhVienToiDuong.DataSource

            Me.Cursor = Cursors.WaitCursor
            Dim TieuDe As String = "DANH SÁCH SINH VIÊN CHÍNH SÁCH"

            Dim tieude1 As String = ""
            Dim DieuKienIn As String = " "

            tieude1 = HeKhoaKhoaLop1.Tieu_de
            '----------------------------------------------------------------------

            Dim frm As frmReportView = New frmReportView
            Dim Reportfrom As String = "DanhsachSinhVienDoiTuong"
            frm.ShowDialog(Reportfrom, dv.Table, TieuDe, tieude1, DieuKienIn, "", False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the summary layout; like the other view-based prints, it clears the grid's filter
    ''' first and skips an empty list.
    ''' </summary>
    Private Sub cmdPrint_DanhSachDoiTuongTheoLop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DanhSachDoiTuongTheoLop.Click
        'In danh sách sinh viên chính sách theo lớp và  đốit tượng
        Try
            If Not grdDanhSachSinhVienToiDuong Is Nothing Then
                '------------------------------------------------------
                Dim dt As DataTable = New DataTable
                Dim dv As DataView
                '------------------------------------------------------
                dv = grdDanhSachSinhVienToiDuong.DataSource

                If dv.Count = 0 Then Exit Sub
                dv.RowFilter = "1=1"
                Me.Cursor = Cursors.WaitCursor
                Dim TieuDe As String = "DANH SÁCH SINH VIÊN CHÍNH SÁCH"

                Dim tieude1 As String = ""
                Dim DieuKienIn As String = " "

                tieude1 = HeKhoaKhoaLop1.Tieu_de
                '----------------------------------------------------------------------

                Dim frm As frmReportView = New frmReportView
                Dim Reportfrom As String = "DanhsachSinhVienDoiTuongTongHop"
                frm.ShowDialog(Reportfrom, dv, TieuDe, tieude1, DieuKienIn, "", False)
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Prints the layout grouped by category for several classes; the full view is passed after its
    ''' filter is cleared.
    ''' </summary>
    Private Sub cmdPrint_DanhSachDoiTuongTheoDoiTuong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DanhSachDoiTuongTheoDoiTuong.Click
        Try
            If Not grdDanhSachSinhVienToiDuong Is Nothing Then
                '------------------------------------------------------
                Dim dt As DataTable = New DataTable
                Dim dv As DataView
                '------------------------------------------------------
                dv = grdDanhSachSinhVienToiDuong.DataSource
                If dv.Count = 0 Then Exit Sub
                dv.RowFilter = "1=1"
                Me.Cursor = Cursors.WaitCursor
                Dim TieuDe As String = "DANH SÁCH SINH VIÊN CHÍNH SÁCH"

                Dim tieude1 As String = ""
                Dim DieuKienIn As String = " "

                tieude1 = HeKhoaKhoaLop1.Tieu_de
                '----------------------------------------------------------------------

                Dim frm As frmReportView = New frmReportView
                Dim Reportfrom As String = "DanhsachSinhVienNhomTheoDoiTuong_NhieuLop"
                frm.ShowDialog(Reportfrom, dv, TieuDe, tieude1, DieuKienIn, "", False)
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Filters the left grid by category, for example "ID_dt=5", or removes the filter when the
    ''' combo text is empty. The student count label is not updated here.
    ''' </summary>
    Private Sub cmbID_doi_tuong_filter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_doi_tuong_filter.SelectedIndexChanged
        Try
            ' The focus state is read before filtering, because the grid may take the focus.
            Dim focused As Boolean = sender.Focused
            Dim dv As DataView
            dv = grdDanhSachSinhVien.DataSource
            If dv Is Nothing Then
                Exit Sub
            End If
            grdDanhSachSinhVien.CurrentCell = Nothing
            If cmbID_doi_tuong_filter.Text <> "" Then
                dv.RowFilter = "ID_dt=" & cmbID_doi_tuong_filter.SelectedValue.ToString
            Else

                dv.RowFilter = "1=1"
            End If
            ' Mono's grid takes the focus when it is filtered: the combo picked from gets it back.
            If focused Then sender.Focus()
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Changing the semester reloads both grids for the new term once Load has finished.
    ''' </summary>
    Private Sub cmbHoc_ky_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHoc_ky.SelectedIndexChanged
        Try
            Dim focused As Boolean = sender.Focused
            If mLoader = True Then
                cmdSeach_Click(Nothing, Nothing)
            End If
            ' Mono's grid takes the focus when it is filtered: the combo picked from gets it back.
            If focused Then sender.Focus()
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Changing the school year reloads both grids for the new term once Load has finished.
    ''' </summary>
    Private Sub cmbNam_hoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNam_hoc.SelectedIndexChanged
        Try
            Dim focused As Boolean = sender.Focused
            If mLoader = True Then
                cmdSeach_Click(Nothing, Nothing)
            End If
            ' Mono's grid takes the focus when it is filtered: the combo picked from gets it back.
            If focused Then sender.Focus()
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Filters the right grid by category. The same combo also supplies the category for add and
    ''' save. The total label is refreshed only when the filter is cleared, so it shows the
    ''' unfiltered count.
    ''' </summary>
    Private Sub cmbID_doi_tuong_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_doi_tuong.SelectedIndexChanged
        Try
            Dim focused As Boolean = sender.Focused
            Dim dv As DataView
            dv = grdDanhSachSinhVienToiDuong.DataSource
            If dv Is Nothing Then
                Exit Sub
            End If
            grdDanhSachSinhVienToiDuong.CurrentCell = Nothing
            If cmbID_doi_tuong.Text <> "" Then
                dv.RowFilter = "ID_doi_tuong_chinh_sach=" & cmbID_doi_tuong.SelectedValue.ToString
            Else
                dv.RowFilter = "1=1"
                lblTong_so_doi_tuong.Text = dv.Count
            End If
            ' Mono's grid takes the focus when it is filtered: the combo picked from gets it back.
            If focused Then sender.Focus()

        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Copies every row on the right into the following term, skipping students who already have a
    ''' record there, and then switches the combos to that term. Only rows that pass the current
    ''' filter are copied, and each copy keeps its row's category.
    ''' </summary>
    Private Sub cmdSaoChep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaoChep.Click
        Dim objDoi_tuong_chinh_sach As DoiTuongChinhSach_BLL
        Dim objDoiTuongChinhSach As GarviLin.Entity.Entity.DoiTuongChinhSach
        Dim dv_da_coDT As DataView
        Dim hocky As Integer
        Dim namhoc_de, namhoc As String
        Dim hocky_de As Integer
        Dim sJustification As String
        Dim i As Integer = 0

        Try
            '----------Đã có đối tượng chính sách-----------------------------
            dv_da_coDT = grdDanhSachSinhVienToiDuong.DataSource
            If dv_da_coDT Is Nothing Then
                Exit Sub
            End If

            ' The semester text is converted to Integer, so non-numeric text raises an exception
            ' that ends in the message box.
            hocky = cmbHoc_ky.Text
            namhoc = cmbNam_hoc.Text

            hocky_de = hocky
            namhoc_de = namhoc
            ' Semester 1 of "2023-2024" goes to semester 2 of the same year. Semester 2 goes to
            ' semester 1 of the next year: "2023" + 1 is converted to 2024, which gives
            ' "2024-2025". Any other semester leaves the target equal to the source.
            If hocky = 1 Then
                hocky_de = 2
                namhoc_de = namhoc
            Else
                If hocky = 2 Then
                    hocky_de = 1
                    namhoc_de = (namhoc.Substring(0, 4) + 1).ToString + "-" + (namhoc.Substring(0, 4) + 2).ToString
                End If
            End If


            objDoi_tuong_chinh_sach = New DoiTuongChinhSach_BLL

            'Gán nội dung cho sự kiện
            sJustification = "Sao chép đối tượng chính sách từ học kỳ " & cmbHoc_ky.Text & " năm học " & cmbNam_hoc.Text & " đến học kỳ " & hocky_de.ToString & " năm học " & namhoc_de & " gồm những sinh viên sau: "

            For i = 0 To dv_da_coDT.Count - 1
                ' Students with an existing target record are left untouched, not overwritten, and
                ' do not appear in the log.
                If Not objDoi_tuong_chinh_sach.CheckExist_svDoiTuongChinhSach_HocKy(dv_da_coDT.Item(i).Item("ID_sv").ToString, hocky_de, namhoc_de) Then
                    objDoiTuongChinhSach = New GarviLin.Entity.Entity.DoiTuongChinhSach

                    objDoiTuongChinhSach.ID_sv = dv_da_coDT.Item(i).Item("ID_sv")
                    objDoiTuongChinhSach.ID_dt = dv_da_coDT.Item(i).Item("ID_doi_tuong_chinh_sach")
                    objDoiTuongChinhSach.Hoc_ky = hocky_de
                    objDoiTuongChinhSach.Nam_hoc = namhoc_de
                    If txtSo_QD.Text <> "" Then
                        objDoiTuongChinhSach.So_QD = txtSo_QD.Text.Trim
                    End If

                    objDoi_tuong_chinh_sach.Insert_DoiTuongChinhSach(objDoiTuongChinhSach)

                    sJustification = sJustification & dv_da_coDT.Item(i).Item("Ma_sv").ToString & "; "
                End If


            Next
            SaveLog(LoaiSuKien.Them, sJustification)
            ' The index is semester minus 1 (semester 2 gives index 1). Setting the combos raises
            ' their SelectedIndexChanged handlers, which reload the grids for the target term.
            cmbHoc_ky.SelectedIndex = hocky_de - 1
            cmbNam_hoc.Text = namhoc_de
            ThongBao("Bạn đã sao chép thành công đối tượng chính sách sang kỳ tiếp theo!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the decision number onto each row the right view shows, using each row's own semester
    ''' and year; a blank box is rejected first. It shows no success message and writes no log
    ''' entry.
    ''' </summary>
    Private Sub cmdUpdate_So_QD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate_So_QD.Click
        Dim objDoi_tuong_chinh_sach As DoiTuongChinhSach_BLL
        Dim dv_da_coDT As DataView
        Dim objDoiTuongChinhSach As GarviLin.Entity.Entity.DoiTuongChinhSach
        Dim i As Integer

        Try
            '----------Đã có đối tượng chính sách--------------------
            dv_da_coDT = grdDanhSachSinhVienToiDuong.DataSource
            If dv_da_coDT Is Nothing Then
                Exit Sub
            End If

            If txtSo_QD.Text.Trim = "" Then
                ThongBao("Bạn phải nhập số quyết đinh!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            objDoi_tuong_chinh_sach = New DoiTuongChinhSach_BLL

            For i = 0 To dv_da_coDT.Count - 1

                objDoiTuongChinhSach = New GarviLin.Entity.Entity.DoiTuongChinhSach

                objDoiTuongChinhSach.ID_sv = dv_da_coDT.Item(i).Item("ID_sv")
                objDoiTuongChinhSach.ID_dt = dv_da_coDT.Item(i).Item("ID_doi_tuong_chinh_sach")
                objDoiTuongChinhSach.Hoc_ky = dv_da_coDT.Item(i).Item("Hoc_ky")
                objDoiTuongChinhSach.Nam_hoc = dv_da_coDT.Item(i).Item("Nam_hoc")

                If txtSo_QD.Text.Trim <> "" Then
                    objDoiTuongChinhSach.So_QD = txtSo_QD.Text.Trim
                End If

                objDoi_tuong_chinh_sach.Update_DoiTuongChinhSach_So_QD(objDoiTuongChinhSach)
            Next

        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Prints the second template of the grouped-by-category report, after clearing the grid's
    ''' filter and skipping an empty list.
    ''' </summary>
    Private Sub cmdPrint_DanhSachDoiTuongTheoDoiTuongMau2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DanhSachDoiTuongTheoDoiTuongMau2.Click
        Try
            If Not grdDanhSachSinhVienToiDuong Is Nothing Then
                '------------------------------------------------------
                Dim dt As DataTable = New DataTable
                Dim dv As DataView
                '------------------------------------------------------
                dv = grdDanhSachSinhVienToiDuong.DataSource
                If dv.Count = 0 Then Exit Sub
                dv.RowFilter = "1=1"
                Me.Cursor = Cursors.WaitCursor
                Dim TieuDe As String = "DANH SÁCH SINH VIÊN CHÍNH SÁCH"

                Dim tieude1 As String = ""
                Dim DieuKienIn As String = " "

                tieude1 = HeKhoaKhoaLop1.Tieu_de
                '----------------------------------------------------------------------

                Dim frm As frmReportView = New frmReportView
                Dim Reportfrom As String = "DanhsachSinhVienNhomTheoDoiTuong_NhieuLopMau2"
                frm.ShowDialog(Reportfrom, dv, TieuDe, tieude1, DieuKienIn, "", False)
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
