' Lets the user browse, filter, export, print and maintain class attendance-log records for the
' classes chosen in the HeKhoaKhoaLop1 selector. On load the form sets permissions, fills the
' combos and disables the entry panel, then sets loader so that selection events from the selector
' start refreshing the grid through trvLop_Select. That refresh pulls records for the selected
' class list, term and year, then narrows them with the optional from/to date pickers in
' Load_NhatKyDiemDanhLop. Add and Edit set the shared mAdd/mEdit flags and swap the button set,
' and CheckInputData reads those flags to decide which fields are required. Delete and Save reload
' through trvLop_Select.
Imports GarviLin.UniLibrary
Imports GarviLin.Entity.Entity
Imports GarviLin.BLL.Business
Partial Public Class frmNhatKyDiemDanhLop
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Runs at form load. loader is set last, so any selector event raised before this point
    ''' returns early from trvLop_Select.
    ''' </summary>
    Private Sub frmQuanLyHopLop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '--- Kiểm tra quyền truy cập
        SetQuyenTruyCap(cmdAdd, cmdEdit, cmdDelete, Nothing, Nothing)
        SetQuyenTruyCap(cmdAdd, cmdEdit, cmdDelete, Nothing, Nothing)
        '--- Thiết lặp các control trên grid
        SetUpDataGridView(grdNhatKyDiemDanhLop)
        '--- Nạp danh sách các lớp 
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        LoadComboBox()
        '--- Disable contronl
        Enable_Controls(False)
        '
        loader = True
    End Sub
#End Region

    Private Sub frmKhenThuongList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Paints a vertical gradient (angle 90) over the full form size from gBgColor1 to
        ' gBgColor2. The brush is disposed right after use because it holds a GDI+ resource.
        Dim linGrBrush As Drawing2D.LinearGradientBrush = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(linGrBrush, 0, 0, Me.Width, Me.Height)
        linGrBrush.Dispose()
    End Sub


    ''' <summary>
    ''' Refreshes everything that depends on the selected classes: the subject list, the grid, the
    ''' row count and, in add mode, the class size. Delete and Save also call it directly to reload.
    ''' </summary>
    Private Sub trvLop_Select() Handles HeKhoaKhoaLop1.HeKhoaKhoaChuyenNganhLop_Selected_
        ' loader stays False until frmQuanLyHopLop_Load finishes, so early selection events are
        ' dropped here.
        If loader = False Then
            Exit Sub
        End If
        If HeKhoaKhoaLop1.ID_lop_list Is Nothing Then
            Exit Sub
        End If
        'PHAN THONG TIN HOC
        If HeKhoaKhoaLop1.cmbID_lop.SelectedValue > 0 Then
            ' Subjects are loaded only when the class combo holds a positive ID. mdtMonHoc keeps
            ' the full table, while the combo is bound to a copy.
            Dim NhatKyDiemDanhLop_BLL As New GarviLin.BLL.Business.NhatKyDiemDanhLop_BLL
            mdtMonHoc = NhatKyDiemDanhLop_BLL.ChuongTrinhDaoTaoChiTietTheoLop_Load_List(HeKhoaKhoaLop1.cmbID_lop.SelectedValue)
            FillCombo(cmbID_mon, mdtMonHoc.Copy())
        End If

        Dim dv As DataView

        ' The selector's class list is stored and passed unchanged to the loader below.
        mID_lops_new = HeKhoaKhoaLop1.ID_lop_list

        ' The grid is loaded only when the term combo shows numeric text; CInt raises an exception for anything else.
        If IsNumeric(cmbHoc_ky.Text) Then
            dv = Load_NhatKyDiemDanhLop(mID_lops_new, CInt(cmbHoc_ky.Text), cmbNam_hoc.Text)
            grdNhatKyDiemDanhLop.DataSource = dv
            ' Shows the number of rows left after the date filter, not the total returned by the
            ' query.
            labSo_lop.Text = dv.Count
        End If

        'Hàm xử lý load sỉ số lớp
        If HeKhoaKhoaLop1.cmbID_lop.SelectedIndex >= 0 And mAdd = True Then

            ' Runs only in add mode, so editing does not overwrite a stored class size. Count
            ' always returns one row, so Rows(0) exists even for a class with no students; in that
            ' case Tong_so_sv is 0.
            Dim sSql As String = "Select Count(ID_sv) Tong_so_sv from svDanhSach where ID_lop = " + CInt(HeKhoaKhoaLop1.cmbID_lop.SelectedValue).ToString()
            Dim objDanhMuc As New DanhMuc_BLL
            Dim Tong_so_sv As Integer = objDanhMuc.LoadDanhMuc(sSql).Rows(0)("Tong_so_sv")

            txtSi_so_lop.Text = Tong_so_sv.ToString()
        End If
    End Sub

    Private Sub frmHoSoSinhVien_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The Delete key is passed, together with the whole form, to HandleCombo_Delkey.
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
#Region " My Function2 "

    ''' <summary>
    ''' Shows either the browse buttons (Add/Edit/Delete/Close) or the entry buttons (Save/Cancel),
    ''' never both. For example, VisibleCmd(False) hides the four browse buttons and shows Save and
    ''' Cancel.
    ''' </summary>
    Private Sub VisibleCmd(ByVal status As Boolean)
        cmdAdd.Visible = status
        cmdEdit.Visible = status
        cmdDelete.Visible = status
        cmdClose.Visible = status

        cmdSave.Visible = Not status
        cmdCancel.Visible = Not status
    End Sub
    ''' <summary>
    ''' Resets the entry fields for a new record. The attendance date is left unchecked, so
    ''' CheckInputData rejects the record until the user ticks it. cmbID_bm and cmbID_mon keep their
    ''' selections.
    ''' </summary>
    Private Sub Clear_Control()

        dtpNgay_diem_danh.Checked = False
        dtpNgay_diem_danh.Value = Date.Now
        cmbCa_hoc.SelectedIndex = -1
        txtPhong_hoc.Text = ""
        cmbNhom_thu.SelectedIndex = -1
        txtTen_lop_ghep.Text = ""
        chkLop_ghep.Checked = False
        txtSi_so_lop.Text = ""
        txtSi_so_di_hoc.Text = ""
        txtTong_so_tiet.Text = ""
        txtSo_tiet_day.Text = ""
        txtSo_phut_that_thoat.Text = ""
        chkKhong_ghi_hinh.Checked = False
        chkKhong_thoat_lop.Checked = False
        chkKhong_bat_cam.Checked = False
        cmbID_cb.SelectedIndex = -1
        txtGhi_chu.Text = ""
        chkNghi_hoc.Checked = False
    End Sub
    ''' <summary>
    ''' The entry date keeps its checked state, and stays enabled in browse mode, where the copy
    ''' command reads it as the target date.
    ''' </summary>
    Private Sub Enable_Controls(ByVal Status As Boolean)
        ' cmbID_mon and the date filter pickers are not in this list, so they stay usable in both
        ' modes.
        cmbCa_hoc.Enabled = Status
        txtPhong_hoc.Enabled = Status
        cmbNhom_thu.Enabled = Status
        txtTen_lop_ghep.Enabled = Status
        chkLop_ghep.Enabled = Status
        txtSi_so_lop.Enabled = Status
        txtSi_so_di_hoc.Enabled = Status
        txtTong_so_tiet.Enabled = Status
        txtSo_tiet_day.Enabled = Status
        txtSo_phut_that_thoat.Enabled = Status
        chkKhong_ghi_hinh.Enabled = Status
        chkKhong_thoat_lop.Enabled = Status
        chkKhong_bat_cam.Enabled = Status
        txtGhi_chu.Enabled = Status
        cmbID_bm.Enabled = Status
        cmbID_cb.Enabled = Status
        chkNghi_hoc.Enabled = Status
    End Sub
#End Region


    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' Export requires a bound grid. Any failure inside the exporter is shown as a message
            ' instead of propagating.
            If grdNhatKyDiemDanhLop.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim ReportExcel As New ExportToExcel
            ReportExcel.ExportFromDataGridViewToExcel(grdNhatKyDiemDanhLop, Nothing, 1, 1, "Times New Roman", 12, "", False)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub cmdIn_ds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Sends the grid's current DataView to the report, so the printout has the same date
            ' filter and sort as the screen. DataSource is expected to be the DataView set by
            ' trvLop_Select; any other type fails the cast and is reported. The cursor is reset on
            ' both the success and the error path.
            If grdNhatKyDiemDanhLop.DataSource Is Nothing Then Exit Sub

            Dim dvData As DataView
            Dim tenDoiTuong As String

            dvData = grdNhatKyDiemDanhLop.DataSource
            Cursor = Cursors.WaitCursor
            Dim rpt As New frmReportView
            Dim TieuDe As String = "DANH SÁCH NHẬT KÝ ĐIỂM DANH"
            tenDoiTuong = ""
            Dim DiaChi As String = " "
            Dim rptName As String = "DanhSachNhatKyDiemDanh"
            rpt.ShowDialog(rptName, dvData, TieuDe, tenDoiTuong, DiaChi, "", False)
            rpt.Dispose()
            Cursor = Cursors.Default

        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Fetches the log rows for the class list, term and year, then filters and sorts them in
    ''' memory. The filter starts from "1 = 1" so that each optional date condition can be appended
    ''' with " AND". With both pickers checked it becomes "1 = 1 AND Ngay_diem_danh
    ''' &gt;='&lt;from&gt;' AND Ngay_diem_danh &lt;='&lt;to&gt;'"; with neither checked it matches
    ''' every row. Both bounds are inclusive and use only the picker's date part.
    ''' </summary>
    Public Function Load_NhatKyDiemDanhLop(ByVal dsID_lop As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataView

        Dim objNhatKyDiemDanhLop_BLL As New NhatKyDiemDanhLop_BLL
        ' Assigning to the function name sets the return value. The following lines change that
        ' same view.
        Load_NhatKyDiemDanhLop = objNhatKyDiemDanhLop_BLL.NhatKyDiemDanhLop_Load(dsID_lop, Hoc_ky, Nam_hoc).DefaultView
        Dim Filter_grid As String = "1 = 1"

        If dtpTu_ngay.Checked Then
            Filter_grid += " AND Ngay_diem_danh >='" + dtpTu_ngay.Value.Date.ToString & "'"
        End If

        If dtpDen_ngay.Checked Then
            Filter_grid += " AND Ngay_diem_danh <='" + dtpDen_ngay.Value.Date.ToString & "'"
        End If
        Load_NhatKyDiemDanhLop.RowFilter = Filter_grid

        ' Rows are ordered by attendance date, then Khoa_hoc, then Ten_lop.
        Load_NhatKyDiemDanhLop.Sort = "Ngay_diem_danh, Khoa_hoc, Ten_lop"
    End Function


    ''' <summary>
    ''' Validates the entry panel and marks each failing control through SetErrPro. Every check
    ''' runs, so all errors are flagged at once, but only the first failing control gets focus.
    ''' Returns True only when no check failed.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim ctrToValidate As Control = Nothing
        '
        If ErrorProvider1 IsNot Nothing Then
            ' Disposed first so that marks from an earlier validation are not left behind.
            ErrorProvider1.Dispose()
        End If
        'Check for emty data
        If mEdit = False Then
            ' A class is required only when mEdit is False, which covers add mode and the case
            ' where neither flag is set.
            If HeKhoaKhoaLop1.cmbID_lop.SelectedIndex < 0 Then
                SetErrPro(HeKhoaKhoaLop1.cmbID_lop, ErrorProvider1, "Bạn hãy chọn đến Lớp để thêm mới!", ErrorIconAlignment.MiddleLeft)

                '--- Trỏ tới field lỗi đầu tiên
                If ctrToValidate Is Nothing Then
                    ctrToValidate = HeKhoaKhoaLop1.cmbID_lop
                End If
            End If
        End If
        If cmbHoc_ky.SelectedIndex < 0 Then
            SetErrPro(cmbHoc_ky, ErrorProvider1, "Bạn hãy chọn Học kỳ!", ErrorIconAlignment.MiddleLeft)

            '--- Trỏ tới field lỗi đầu tiên
            If ctrToValidate Is Nothing Then
                ctrToValidate = cmbHoc_ky
            End If
        End If
        If Me.cmbNam_hoc.SelectedIndex < 0 Then
            SetErrPro(cmbNam_hoc, ErrorProvider1, "Bạn hãy chọn Năm học!", ErrorIconAlignment.MiddleLeft)

            '--- Trỏ tới field lỗi đầu tiên
            If ctrToValidate Is Nothing Then
                ctrToValidate = cmbNam_hoc
            End If
        End If

        If mAdd = True Then
            ' A subject is required only in add mode; in edit mode the subject combo is not
            ' checked.
            If Me.cmbID_mon.SelectedIndex < 0 Then
                SetErrPro(cmbID_mon, ErrorProvider1, "Bạn hãy chọn Môn học để điểm danh!", ErrorIconAlignment.MiddleLeft)

                '--- Trỏ tới field lỗi đầu tiên
                If ctrToValidate Is Nothing Then
                    ctrToValidate = cmbID_mon
                End If
            End If
        End If

        ' Whether a date counts as entered depends on the picker's Checked state, not on its
        ' value. Clear_Control leaves it unchecked.
        If Not dtpNgay_diem_danh.Checked Then

            SetErrPro(dtpNgay_diem_danh, ErrorProvider1, "Bạn hãy nhập Ngày điểm danh!", ErrorIconAlignment.MiddleLeft)
            '--- Trỏ tới field lỗi đầu tiên
            If ctrToValidate Is Nothing Then
                ctrToValidate = dtpNgay_diem_danh
            End If
        End If
        If cmbCa_hoc.SelectedIndex < 0 Then
            SetErrPro(cmbCa_hoc, ErrorProvider1, "Bạn hãy chọn Ca học!", ErrorIconAlignment.MiddleLeft)

            '--- Trỏ tới field lỗi đầu tiên
            If ctrToValidate Is Nothing Then
                ctrToValidate = cmbCa_hoc
            End If
        End If

        If txtPhong_hoc.Text.Trim = "" Then
            SetErrPro(txtPhong_hoc, ErrorProvider1, "Bạn hãy nhập phòng học!", ErrorIconAlignment.MiddleLeft)
            '--- Trỏ tới field lỗi đầu tiên
            If ctrToValidate Is Nothing Then
                ctrToValidate = txtPhong_hoc
            End If
        End If

        If txtSi_so_lop.Text.Trim = "" Then
            SetErrPro(txtSi_so_lop, ErrorProvider1, "Bạn hãy nhập Sĩ số lớp", ErrorIconAlignment.MiddleLeft)
            '--- Trỏ tới field lỗi đầu tiên
            If ctrToValidate Is Nothing Then
                ctrToValidate = txtSi_so_lop
            End If
        End If

        'Neu lon hon khong thi phai la 1 so
        If txtSi_so_lop.Text.Trim <> "" Then
            If Not IsNumeric(txtSi_so_lop.Text.Trim) Then
                SetErrPro(txtSi_so_lop, ErrorProvider1, "Bạn hãy nhập Sĩ số lớp là một số!", ErrorIconAlignment.MiddleLeft)

                '--- Trỏ tới field lỗi đầu tiên
                If ctrToValidate Is Nothing Then
                    ctrToValidate = txtSi_so_lop
                End If
            End If
        End If

        If txtSi_so_di_hoc.Text.Trim = "" Then
            SetErrPro(txtSi_so_di_hoc, ErrorProvider1, "Bạn hãy nhập Số sinh viên đi học!", ErrorIconAlignment.MiddleLeft)
            '--- Trỏ tới field lỗi đầu tiên
            If ctrToValidate Is Nothing Then
                ctrToValidate = txtSi_so_di_hoc
            End If
        End If

        'Neu lon hon khong thi phai la 1 so
        If txtSi_so_di_hoc.Text.Trim <> "" Then
            If Not IsNumeric(txtSi_so_di_hoc.Text.Trim) Then
                SetErrPro(txtSi_so_di_hoc, ErrorProvider1, "Bạn hãy nhập Số sinh viên đi học là một số!", ErrorIconAlignment.MiddleLeft)

                '--- Trỏ tới field lỗi đầu tiên
                If ctrToValidate Is Nothing Then
                    ctrToValidate = txtSi_so_di_hoc
                End If
            End If
        End If
        ' The attended count may not exceed the class size. Because of AndAlso, CDbl runs only
        ' after both values pass IsNumeric. Example: a size of 40 with 42 attended flags
        ' txtSi_so_di_hoc, while 40 with 40 passes.
        If txtSi_so_lop.Text.Trim <> "" And txtSi_so_di_hoc.Text.Trim <> "" Then
            If IsNumeric(txtSi_so_lop.Text.Trim) AndAlso IsNumeric(txtSi_so_di_hoc.Text.Trim) AndAlso CDbl(txtSi_so_lop.Text.Trim) < CDbl(txtSi_so_di_hoc.Text.Trim) Then
                SetErrPro(txtSi_so_di_hoc, ErrorProvider1, "Bạn hãy nhập Số sinh viên đi học nhỏ hơn Sĩ số lớp là một số!", ErrorIconAlignment.MiddleLeft)

                '--- Trỏ tới field lỗi đầu tiên
                If ctrToValidate Is Nothing Then
                    ctrToValidate = txtSi_so_di_hoc
                End If
            End If
        End If
        If txtTong_so_tiet.Text.Trim = "" Then

            SetErrPro(txtTong_so_tiet, ErrorProvider1, "Bạn hãy nhập Tổng số tiết!", ErrorIconAlignment.MiddleLeft)
            '--- Trỏ tới field lỗi đầu tiên
            If ctrToValidate Is Nothing Then
                ctrToValidate = txtTong_so_tiet
            End If
        End If
        If txtTong_so_tiet.Text.Trim <> "" Then
            If Not IsNumeric(txtTong_so_tiet.Text.Trim) Then
                SetErrPro(txtTong_so_tiet, ErrorProvider1, "Bạn hãy nhập Tổng số tiết là một số!", ErrorIconAlignment.MiddleLeft)

                '--- Trỏ tới field lỗi đầu tiên
                If ctrToValidate Is Nothing Then
                    ctrToValidate = txtTong_so_tiet
                End If
            End If
        End If

        If txtSo_tiet_day.Text.Trim = "" Then
            SetErrPro(txtSo_tiet_day, ErrorProvider1, "Bạn hãy nhập Số tiết dạy!", ErrorIconAlignment.MiddleLeft)
            '--- Trỏ tới field lỗi đầu tiên
            If ctrToValidate Is Nothing Then
                ctrToValidate = txtSo_tiet_day
            End If
        End If

        'Neu lon hon khong thi phai la 1 so
        If txtSo_tiet_day.Text.Trim <> "" Then
            If Not IsNumeric(txtSo_tiet_day.Text.Trim) Then
                SetErrPro(txtSo_tiet_day, ErrorProvider1, "Bạn hãy nhập Số tiết dạy là một số!", ErrorIconAlignment.MiddleLeft)

                '--- Trỏ tới field lỗi đầu tiên
                If ctrToValidate Is Nothing Then
                    ctrToValidate = txtSo_tiet_day
                End If
            End If
        End If

        ' If any control was recorded, validation fails: the form beeps, shows one summary message
        ' and moves focus to the first bad field.
        If ctrToValidate IsNot Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckInputData = False
            ctrToValidate.Focus()
        Else
            CheckInputData = True
        End If
    End Function
    ''' <summary>
    ''' Fills the term, year, department and teacher combos used by the entry panel. An error is
    ''' reported and leaves the later combos unfilled.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Add_Hocky(cmbHoc_ky)
            Add_Namhoc(cmbNam_hoc)
            Dim obj As New DanhMuc_BLL
            Dim sSQL As String = ""
            '-ID_bm, Bo_mon 
            sSQL = "SELECT ID_bm, Bo_mon FROM tkbBoMon WHERE 1=1 "
            ' A user tied to a department (ID_Bomon above zero) sees only that department.
            ' Otherwise "WHERE 1=1" lets every department through.
            If gobjUser.ID_Bomon > 0 Then
                sSQL = sSQL + " AND ID_bm=" & gobjUser.ID_Bomon.ToString()
            End If

            mdtBoMon = obj.DanhMuc_Load(sSQL)
            FillCombo(cmbID_bm, mdtBoMon)

            'Nap du lieu cho combo giáo viên
            sSQL = "SELECT DISTINCT Isnull(a.ID_cb,0) ID_cb,  Ho_ten, So_dien_thoai, ID_khoa, Isnull(c.ID_bm,0) ID_bm , ISNULL(cd.ID_chuc_danh, 0) as ID_chuc_danh, ISNULL(hv.ID_hoc_vi,0) as ID_hoc_vi FROM tkbGiaoVien a LEFT JOIN tkbBoMonGiangVien b ON a.ID_cb=b.ID_cb left join tkbBoMon c ON b.ID_bm = c.ID_bm LEFT JOIN tkbChucDanh cd ON a.ID_chuc_danh = cd.ID_chuc_danh LEFT JOIN tkbHocVi hv ON a.ID_hoc_vi = hv.ID_hoc_vi"

            ' The LEFT JOINs keep teachers who have no department, title or degree, and ISNULL
            ' turns their missing IDs into 0. DISTINCT removes identical rows, but a teacher
            ' linked to several departments still gives one row per department.
            mdtGiaoVien = obj.DanhMuc_Load(sSQL)
            ' The combo is bound to a copy's view, so mdtGiaoVien is unaffected by the combo's
            ' view.
            FillCombo(cmbID_cb, mdtGiaoVien.Copy.DefaultView)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            ' Reports success and then reloads the grid through trvLop_Select. The button set and
            ' the mAdd/mEdit flags are left as they are.
            Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            trvLop_Select()

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try

            ' Enters add mode: swaps the buttons, clears and enables the fields, and sets the mode
            ' flags. Any exception in this block is ignored.
            VisibleCmd(False)
            Clear_Control()
            Enable_Controls(True)
            mAdd = True
            mEdit = False
            ' Reset to 0 so that no previously selected record ID carries into add mode.
            mID_nhat_ky_diem_danh = 0

            If HeKhoaKhoaLop1.cmbID_lop.SelectedIndex >= 0 Then

                ' Pre-fills the class size with the student count from svDanhSach, using the same
                ' query as trvLop_Select.
                Dim sSql As String = "Select Count(ID_sv) Tong_so_sv from svDanhSach where ID_lop = " + CInt(HeKhoaKhoaLop1.cmbID_lop.SelectedValue).ToString()
                Dim objDanhMuc As New DanhMuc_BLL
                Dim Tong_so_sv As Integer = objDanhMuc.LoadDanhMuc(sSql).Rows(0)("Tong_so_sv")

                txtSi_so_lop.Text = Tong_so_sv.ToString()
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' Edit mode keeps the current field values. Unlike add mode, CheckInputData then
            ' requires neither the class nor the subject.
            VisibleCmd(False)
            Enable_Controls(True)
            mAdd = False
            mEdit = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Returns to browse mode, then re-runs the grid selection handler with the same sender and
        ' event args.
        VisibleCmd(True)
        Enable_Controls(False)
        grdQuanLyHopLop_SelectionChanged(sender, e)
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            Dim obj As New NhatKyDiemDanhLop_BLL
            Dim dv As DataView
            Dim a As Boolean
            ' Restores the browse buttons before the prompt, so they return even when the user
            ' answers No. Rows whose Chon column is ticked are then deleted, with one call per
            ' row.
            VisibleCmd(True)
            If Thongbao("Chắc chắn bạn muốn xoá điểm của tất cả các sinh viên không?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then

                ' EndEdit commits a checkbox that is still being edited, so the last tick is seen
                ' in Chon.
                grdNhatKyDiemDanhLop.EndEdit()
                dv = grdNhatKyDiemDanhLop.DataSource
                For i As Integer = 0 To dv.Count - 1
                    ' Chon is converted to Boolean. A null value throws, and the handler reports
                    ' it after the rows before it have already been deleted.
                    a = dv(i).Item("Chon")
                    If a = True Then
                        obj.Delete_NhatKyDiemDanhLop(dv(i).Item("ID_nhat_ky_diem_danh"))
                    End If
                Next
                Thongbao("Xóa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                ' Reloads the grid after deletion so that the removed rows disappear.
                trvLop_Select()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
