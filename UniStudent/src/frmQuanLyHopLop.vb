' Lists class-meeting records for the classes chosen in HeKhoaKhoaLop1, limited by the semester
' and school-year combos, and lets the user add, edit, delete and print them. A class-picker
' selection or a semester/year change reloads rows through Load_QuanLyHopLop into a DataView
' sorted by date and class name, which is bound to grdQuanLyHopLop. Selecting a grid row copies
' its values into the input controls and into the m-prefixed fields. Save validates the inputs,
' builds a HopLopSinhVien entity, inserts or updates it according to mEdit, and reloads. The date
' pickers filter the bound view in place, and the print buttons report whatever rows that view
' holds.
Imports GarviLin.BLL.Business
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Data
Imports System
Imports GarviLin.UniLibrary
Imports GarviLin.Entity
Imports GarviLin.BLL
Public Class frmQuanLyHopLop
    ''' <summary>
    ''' Class-id list string taken from the picker the last time the grid was loaded.
    ''' </summary>
    Private mID_lops_new As String = ""
    ''' <summary>
    ''' Id of the row selected in the grid. It is used by update and delete, and 0 means no row,
    ''' which Delete rejects and Add sets.
    ''' </summary>
    Private mID_hop_lop As Integer = 0
    ''' <summary>
    ''' Teacher, class and class size copied from the selected grid row. An edit saves these stored
    ''' values instead of re-reading the current picker selection.
    ''' </summary>
    Private mID_gv As Integer = 0
    Private mID_lop As Integer = 0
    Private mSo_sv_lop As Integer = 0
    Private mAdd As Boolean = False
    ''' <summary>
    ''' mEdit chooses update over insert on save and makes the class picker optional during
    ''' validation.
    ''' </summary>
    Private mEdit As Boolean = False
    ''' <summary>
    ''' Stays False until Load has finished, so events raised while the combos and picker are being
    ''' filled do not query the database.
    ''' </summary>
    Private loader As Boolean = False

#Region "Main Form"
    ''' <summary>
    ''' Order matters here. The picker and combos are filled before loader is set, so the selection
    ''' events they raise return early. Inputs start disabled until Add or Edit is pressed.
    ''' </summary>
    Private Sub frmQuanLyHopLop_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetQuyenTruyCap(cmdAdd, cmdEdit, cmdDelete, Nothing, Nothing)
        SetUpDataGridView(grdQuanLyHopLop)
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        LoadComboBox()
        Enable_Controls(False)
        loader = True
    End Sub
    Private Sub frmKhenThuongList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Fills the whole form with a vertical gradient from gBgColor1 to gBgColor2 on every
        ' repaint. The brush is disposed after each paint.
        Dim b As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub
    ''' <summary>
    ''' Runs when the class picker's selection changes and rebuilds the grid for the new class list.
    ''' </summary>
    Private Sub trvLop_Select() Handles HeKhoaKhoaLop1.HeKhoaKhoaChuyenNganhLop_Selected_
        If loader = False Then Exit Sub
        ' The test is on ID_lop_list, while the query uses ID_lop_list_new.
        If HeKhoaKhoaLop1.ID_lop_list Is Nothing = False Then
            mID_lops_new = HeKhoaKhoaLop1.ID_lop_list_new 'get list id lop 
            ' The semester text is converted to Integer for the Hoc_ky parameter. The year is
            ' passed as text.
            Dim dv As DataView = Load_QuanLyHopLop(mID_lops_new, cmbHoc_ky.Text, cmbNam_hoc.Text).DefaultView
            ' A new table's DefaultView has no RowFilter, so any date range set in
            ' dtpTu_ngay/dtpDen_ngay stops applying after a reload until a picker value changes
            ' again.
            dv.Sort = "Ngay_hop_lop, Ten_lop"
            grdQuanLyHopLop.DataSource = dv
            ' Shows the number of rows in the view, which is the number of meetings listed.
            labSo_lop.Text = dv.Count
        End If
    End Sub

    ''' <summary>
    ''' The Delete key is handed to HandleCombo_Delkey together with this form.
    ''' </summary>
    Private Sub frmHoSoSinhVien_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
    ''' <summary>
    ''' True shows the browse buttons and hides Save/Cancel. False does the reverse, putting the
    ''' form in edit mode.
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
    ''' Unchecking the date picker makes validation treat the date as not entered until the user
    ''' sets it.
    ''' </summary>
    Private Sub Clear_Control()
        dtpNgay_hop_lop.Checked = False
        dtpNgay_hop_lop.Value = Date.Now()
        cmbCa_hoc.SelectedIndex = -1
        txtPhong_hoc.Text = ""
        txtSo_sv_tham_gia.Text = ""
        txtNoi_dung.Text = ""
        txtGhi_chu.Text = ""
    End Sub
    ''' <summary>
    ''' Toggles only the meeting-detail inputs. The semester and year combos and the class picker
    ''' stay usable while editing.
    ''' </summary>
    Private Sub Enable_Controls(ByVal Status As Boolean)
        dtpNgay_hop_lop.Enabled = Status
        cmbCa_hoc.Enabled = Status
        txtPhong_hoc.Enabled = Status
        txtSo_sv_tham_gia.Enabled = Status
        txtNoi_dung.Enabled = Status
        txtGhi_chu.Enabled = Status
    End Sub
    Private Sub cmdExportExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            If grdQuanLyHopLop.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim exc As ExportToExcel = New ExportToExcel()
            exc.ExportFromDataGridViewToExcel(Me.grdQuanLyHopLop, Nothing, 1, 1, "Times New Roman", 12, "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub cmdIn_ds_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Me.grdQuanLyHopLop.DataSource Is Nothing Then Exit Sub
            Dim dv As DataView = Me.grdQuanLyHopLop.DataSource
            Me.Cursor = Cursors.WaitCursor
            Dim Tieu_de As String = "DANH SÁCH HỌP LỚP"
            Dim strTitle1 As String = ""
            Dim strTitle2 As String = " "
            Dim rptView As New frmReportView
            rptView.ShowDialog("DanhSachHopLop", dv, Tieu_de, strTitle1, strTitle2, "", False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Creates a new HopLopSinhVien_BLL on each call and returns its table for the given class-id
    ''' list, semester and year.
    ''' </summary>
    Function Load_QuanLyHopLop(ByVal dsID_lop As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataTable
        Dim qlHopLop_BLL As New HopLopSinhVien_BLL
        Return qlHopLop_BLL.HopLopSinhVien_Load(dsID_lop, Hoc_ky, Nam_hoc)
    End Function
#End Region

#Region "Data Validation"
    ''' <summary>
    ''' Marks every failing control and collects the first one in check order into HasErr. After all
    ''' checks it shows a single message and focuses that control. The class is required only when
    ''' not editing, because an edit saves the stored mID_lop.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim HasErr As Control = Nothing
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()
        If mEdit = False Then
            If HeKhoaKhoaLop1.cmbID_lop.SelectedIndex < 0 Then
                SetErrPro(HeKhoaKhoaLop1.cmbID_lop, ErrorProvider1, "Bạn hãy chọn đến Lớp để thêm mới!", ErrorIconAlignment.MiddleLeft)
                If HasErr Is Nothing Then HasErr = HeKhoaKhoaLop1.cmbID_lop
            End If
        End If
        If cmbHoc_ky.SelectedIndex < 0 Then
            SetErrPro(cmbHoc_ky, ErrorProvider1, "Bạn hãy chọn Học kỳ!", ErrorIconAlignment.MiddleLeft)
            If HasErr Is Nothing Then HasErr = cmbHoc_ky
        End If
        If cmbNam_hoc.SelectedIndex < 0 Then
            SetErrPro(cmbNam_hoc, ErrorProvider1, "Bạn hãy chọn Năm học!", ErrorIconAlignment.MiddleLeft)
            If HasErr Is Nothing Then HasErr = cmbNam_hoc
        End If
        If dtpNgay_hop_lop.Checked = False Then
            SetErrPro(dtpNgay_hop_lop, ErrorProvider1, "Bạn hãy nhập Ngày họp lớp!", ErrorIconAlignment.MiddleLeft)
            If HasErr Is Nothing Then HasErr = dtpNgay_hop_lop
        End If
        If cmbCa_hoc.SelectedIndex < 0 Then
            SetErrPro(cmbCa_hoc, ErrorProvider1, "Bạn hãy chọn Ca học!", ErrorIconAlignment.MiddleLeft)
            If HasErr Is Nothing Then HasErr = cmbCa_hoc
        End If
        If cmbCa_hoc.SelectedIndex < 0 Then
            SetErrPro(cmbCa_hoc, ErrorProvider1, "Bạn hãy chọn Ca học!", ErrorIconAlignment.MiddleLeft)
            If HasErr Is Nothing Then HasErr = cmbCa_hoc
        End If
        If txtPhong_hoc.Text.Trim = "" Then
            SetErrPro(txtPhong_hoc, ErrorProvider1, "Bạn hãy nhập phòng học!", ErrorIconAlignment.MiddleLeft)
            If HasErr Is Nothing Then HasErr = txtPhong_hoc
        End If

        If txtPhong_hoc.Text.Trim = "" Then
            SetErrPro(txtPhong_hoc, ErrorProvider1, "Bạn hãy nhập phòng học!", ErrorIconAlignment.MiddleLeft)
            If HasErr Is Nothing Then HasErr = txtPhong_hoc
        End If
        If txtSo_sv_tham_gia.Text.Trim = "" Then
            SetErrPro(txtSo_sv_tham_gia, ErrorProvider1, "Bạn hãy nhập Số sinh viên tham gia!", ErrorIconAlignment.MiddleLeft)
            If HasErr Is Nothing Then HasErr = txtSo_sv_tham_gia
        End If
        ' The numeric check runs only on non-empty text, so an empty box gets one message and not
        ' two. IsNumeric also accepts values such as 12.5.
        If txtSo_sv_tham_gia.Text.Trim <> "" Then
            If IsNumeric(txtSo_sv_tham_gia.Text.Trim) = False Then
                SetErrPro(txtSo_sv_tham_gia, ErrorProvider1, "Bạn hãy nhập Số sinh viên tham gia là một số!", ErrorIconAlignment.MiddleLeft)
                If HasErr Is Nothing Then HasErr = txtSo_sv_tham_gia
            End If
        End If
        ' HasErr holds the first failing control, or Nothing when every check passed.
        If HasErr Is Nothing = False Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckInputData = False
            HasErr.Focus()
        Else
            CheckInputData = True
        End If
    End Function
#End Region

#Region "Other"
    ''' <summary>
    ''' Fills the semester and year combos. Any exception is shown as a message and the form still
    ''' opens.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Add_Hocky(cmbHoc_ky)
            Add_Namhoc(cmbNam_hoc)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Call trvLop_Select()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a new record with cleared inputs. Setting mID_hop_lop to 0 detaches the form from the
    ''' grid row until the selection changes.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            VisibleCmd(False)
            Clear_Control()
            Enable_Controls(True)

            mAdd = True
            mEdit = False

            mID_hop_lop = 0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Keeps the values already loaded from the selected row. The update later targets mID_hop_lop.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            VisibleCmd(False)
            Enable_Controls(True)

            mAdd = False
            mEdit = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Re-running the selection handler reloads the current row into the inputs, which throws away
    ''' any unsaved typing.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        VisibleCmd(True)
        Enable_Controls(False)
        grdQuanLyHopLop_SelectionChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Deletes the selected record without asking for confirmation, then reloads the grid for the
    ''' current class, semester and year.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            VisibleCmd(True)

            Dim HopLopSinhVienBLL As New HopLopSinhVien_BLL
            If mID_hop_lop > 0 Then
                HopLopSinhVienBLL.Delete_HopLopSinhVien(mID_hop_lop)
                Thongbao("Xóa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Call trvLop_Select()
            Else
                Thongbao("Bạn phải chọn thông tin điểm danh bên dưới để xóa!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Validates, checks the teacher, builds the entity, checks class size, then updates or inserts
    ''' after a duplicate check. Each failure exits with a message and leaves the form in edit mode.
    ''' </summary>
    Private Sub cmdSave_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If CheckInputData() = False Then Exit Sub
            Dim gvBll As New GiaoVienChuNhiemLop_BLL
            Dim idGV As Integer = 0
            Dim soSVLop As Integer = 0
            ' Looks up the teacher for the class currently selected in the picker. This also runs
            ' when editing.
            idGV = gvBll.Load_GiaoVienChuNhiemLop_ID_lop(HeKhoaKhoaLop1.cmbID_lop.SelectedValue)
            ' Blocks the save when the picker's class has no teacher and the user is either adding
            ' or editing a row whose stored ID_gv is 0. Example: editing a row with mID_gv = 5
            ' while the picker's class has no teacher goes ahead and saves teacher 5.
            If idGV = 0 And (mEdit = False Or mID_gv = 0) Then
                Thongbao("Bạn phải gán giáo viên chủ nhiệm cho lớp!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim new_HopLopSV As New GarviLin.Entity.Entity.HopLopSinhVien
            Dim HopLopSVBLL As New HopLopSinhVien_BLL
            ' An edit keeps the class, class size and teacher stored with the row. An add reads the
            ' class's current size and teacher.
            If mEdit = True Then
                new_HopLopSV.ID_lop = mID_lop
                new_HopLopSV.So_sv_lop = mSo_sv_lop
                new_HopLopSV.ID_gv = mID_gv
            Else
                new_HopLopSV.ID_lop = HeKhoaKhoaLop1.cmbID_lop.SelectedValue
                soSVLop = HopLopSVBLL.HopLopSinhVien_Load_SoSV(HeKhoaKhoaLop1.cmbID_lop.SelectedValue)
                new_HopLopSV.ID_gv = idGV
                new_HopLopSV.So_sv_lop = soSVLop
            End If

            ' The semester number comes from the combo's position: the first item gives 1 and the
            ' second gives 2.
            new_HopLopSV.Hoc_ky = cmbHoc_ky.SelectedIndex + 1
            new_HopLopSV.Nam_hoc = cmbNam_hoc.Text

            new_HopLopSV.Ngay_hop_lop = dtpNgay_hop_lop.Value.Date
            ' DayOfWeek runs from Sunday = 0, so Sunday gives Thu = 1, Monday gives 2 and Saturday
            ' gives 7.
            new_HopLopSV.Thu = dtpNgay_hop_lop.Value.Date.DayOfWeek + 1
            new_HopLopSV.Ca_hoc = cmbCa_hoc.Text

            new_HopLopSV.Phong_hoc = txtPhong_hoc.Text.Trim
            new_HopLopSV.So_sv_tham_gia = txtSo_sv_tham_gia.Text.Trim
            new_HopLopSV.Noi_dung = txtNoi_dung.Text.Trim
            new_HopLopSV.Ghi_chu = txtGhi_chu.Text.Trim

            ' Both creator and modifier fields are set to the current user and time on every save,
            ' whether it is an insert or an update.
            new_HopLopSV.CreateUserName = gobjUser.UserName
            new_HopLopSV.CreateDate = Date.Now
            new_HopLopSV.ModifyUserName = gobjUser.UserName
            new_HopLopSV.ModifyDate = Date.Now

            ' Rejects a participant count above the class size. For example, 45 against a class of
            ' 40 stops the save, while 40 against 40 is allowed.
            If new_HopLopSV.So_sv_lop < new_HopLopSV.So_sv_tham_gia Then
                Thongbao("Số sinh viên tham gia lớn hơn sĩ số lớp, Vui lòng kiểm tra lại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If mEdit = True Then
                HopLopSVBLL.Update_HopLopSinhVien(new_HopLopSV, mID_hop_lop)
            Else
                ' When adding, a meeting that already matches on class, teacher, date, semester
                ' and year is reported and nothing is written.
                If HopLopSVBLL.CheckExist_svHopLopSinhVien(new_HopLopSV.ID_lop, new_HopLopSV.ID_gv, new_HopLopSV.Ngay_hop_lop, _
                                                               new_HopLopSV.Hoc_ky, new_HopLopSV.Nam_hoc) = False Then
                    HopLopSVBLL.Insert_HopLopSinhVien(new_HopLopSV)
                Else
                    Thongbao("Buổi họp lớp này đã tồn tại, Vui lòng kiểm tra lại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If

            End If

            ' On success the form leaves edit mode and reloads the grid, which clears any date
            ' filter as noted in the load handler.
            Thongbao("Lưu thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Enable_Controls(False)
            VisibleCmd(True)
            Call trvLop_Select()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' CurrentRow.Index is used as a position in the bound DataView. This lines up because the grid
    ''' displays that same view, including its sort and row filter.
    ''' </summary>
    Private Sub grdQuanLyHopLop_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdQuanLyHopLop.SelectionChanged
        Try
            If grdQuanLyHopLop.DataSource Is Nothing Then Exit Sub
            If grdQuanLyHopLop.CurrentRow Is Nothing Then Exit Sub
            Dim dv As DataView = grdQuanLyHopLop.DataSource
            Dim iRow As Integer = grdQuanLyHopLop.CurrentRow.Index
            ' Columns are converted straight to Integer, so a DBNull value raises an exception,
            ' which is caught and shown as a message.
            mID_hop_lop = dv.Item(iRow).Item("ID_hop_lop")
            mID_gv = dv.Item(iRow).Item("ID_gv")
            mID_lop = dv.Item(iRow).Item("ID_lop")
            mSo_sv_lop = dv.Item(iRow).Item("So_sv_lop")
            ' Checked is set before Value so that the loaded date counts as entered during
            ' validation.
            dtpNgay_hop_lop.Checked = True
            dtpNgay_hop_lop.Value = dv.Item(iRow).Item("Ngay_hop_lop")
            cmbCa_hoc.Text = dv.Item(iRow).Item("Ca_hoc").ToString
            txtPhong_hoc.Text = dv.Item(iRow).Item("Phong_hoc").ToString
            txtSo_sv_tham_gia.Text = dv.Item(iRow).Item("So_sv_tham_gia").ToString
            txtNoi_dung.Text = dv.Item(iRow).Item("Noi_dung").ToString
            txtGhi_chu.Text = dv.Item(iRow).Item("Ghi_chu").ToString
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

    Private Sub cmdClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The filter starts from "1 = 1" so each optional clause can begin with And. With both pickers
    ''' unchecked, every row shows. Dates are inserted as quoted text from Date.ToString, which uses
    ''' the current culture.
    ''' </summary>
    Private Sub dtpTu_ngay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTu_ngay.ValueChanged, dtpDen_ngay.ValueChanged
        Try
            Dim filters As String = "1 = 1"
            If dtpTu_ngay.Checked = True Then
                filters = filters & " And Ngay_hop_lop >='" & dtpTu_ngay.Value.Date.ToString & "'"
            End If
            If dtpDen_ngay.Checked = True Then
                filters = filters & " And Ngay_hop_lop <='" & dtpDen_ngay.Value.Date.ToString & "'"
            End If
            ' The filter is applied to the view already bound to the grid, and the view is then
            ' rebound. Any exception, such as no data loaded yet, is ignored.
            Dim dv As DataView = grdQuanLyHopLop.DataSource
            dv.RowFilter = filters
            grdQuanLyHopLop.DataSource = dv
            labSo_lop.Text = dv.Count
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reports the rows left by the date filter, with the picker's Tieu_de as subtitle. An empty
    ''' view returns without a report. If the grid was never loaded, dv is Nothing and the resulting
    ''' exception message is shown.
    ''' </summary>
    Private Sub cmdPrint_DanhSachHopLop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DanhSachHopLop.Click
        Try
            Dim dv As New DataView
            dv = grdQuanLyHopLop.DataSource
            If dv.Count = 0 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            Dim Tieu_de As String = "DANH SÁCH HỌP LỚP"
            Dim strTitle1 As String = ""
            Dim strTitle2 As String = ""
            strTitle1 = HeKhoaKhoaLop1.Tieu_de
            Dim rpt As New frmReportView
            ' dv.ToTable passes only the rows left by the date filter, in the view's sort order.
            rpt.ShowDialog("BaoCaoDanhSachHopLop", dv.ToTable(), Tieu_de, strTitle1, strTitle2, "", False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same row source and checks as the list report, under a per-faculty title.
    ''' </summary>
    Private Sub cmdPrint_ThongKeHopLopKhoa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_ThongKeHopLopKhoa.Click
        Try
            Dim dv As New DataView
            dv = grdQuanLyHopLop.DataSource
            If dv.Count = 0 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            Dim Tieu_de As String = "BÁO CÁO TẦN XUẤT HỌP LỚP THEO KHOA"
            Dim strTitle1 As String = ""
            Dim strTitle2 As String = ""
            strTitle1 = HeKhoaKhoaLop1.Tieu_de
            Dim rpt As New frmReportView
            ' Gets the same rows as the list report. The report grouping by faculty is done
            ' by the report layout named here.
            rpt.ShowDialog("BaoCaoTanXuatHopLopTheoKhoa", dv.ToTable(), Tieu_de, strTitle1, strTitle2, "", False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same row source as the other reports, with the layout and title for the per-teacher
    ''' frequency report.
    ''' </summary>
    Private Sub cmdPrint_ThongKeHopLopGVCN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_ThongKeHopLopGVCN.Click
        Try
            Dim dv As New DataView
            dv = grdQuanLyHopLop.DataSource
            If dv.Count = 0 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            Dim Tieu_de As String = "BÁO CÁO TẦN XUẤT HỌP LỚP THEO GIÁO VIÊN CHỦ NHIỆM"
            Dim strTitle1 As String = ""
            Dim strTitle2 As String = ""
            strTitle1 = HeKhoaKhoaLop1.Tieu_de
            Dim rpt As New frmReportView
            rpt.ShowDialog("BaoCaoTanXuatHopLopGiaoVienChuNhiem", dv.ToTable(), Tieu_de, strTitle1, strTitle2, "", False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads when either the semester or the year changes, but not before Load finishes and not
    ''' while the semester text is empty, since that text is converted to Integer for the query.
    ''' </summary>
    Private Sub cmbNam_hoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNam_hoc.SelectedIndexChanged, cmbHoc_ky.SelectedIndexChanged
        If loader = False Then Exit Sub
        If cmbHoc_ky.Text.Trim = "" Then Exit Sub
        If HeKhoaKhoaLop1.ID_lop_list Is Nothing = False Then
            mID_lops_new = HeKhoaKhoaLop1.ID_lop_list_new 'get list id lop 
            Dim dv As DataView = Load_QuanLyHopLop(mID_lops_new, cmbHoc_ky.Text, cmbNam_hoc.Text).DefaultView
            dv.Sort = "Ngay_hop_lop, Ten_lop"
            grdQuanLyHopLop.DataSource = dv
            labSo_lop.Text = dv.Count
        End If
    End Sub

End Class
