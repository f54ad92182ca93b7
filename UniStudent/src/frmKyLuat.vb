' Provides a dialog for creating or editing one disciplinary decision and the list of students it
' covers. On load it fills the lookup combos and, in edit mode, pulls the decision header and its
' student list through KyLuat_BLL into the controls and the grid. The DataView bound to
' grdDanhSachSinhVien is the shared working list: the add button merges students picked in
' frmSearchSinhVien into it, the delete button marks rows deleted, and save reads it back. Saving
' validates the inputs, then updates or inserts the header, writes one link per listed student,
' logs the change and closes.
Imports System.Drawing.Drawing2D
Imports GarviLin.Entity.Entity
Imports GarviLin.BLL.Business
Public Class frmKyLuat
    ''' <summary>
    ''' Decision being edited; stays 0 unless passed in, and is used only when mEdit is True.
    ''' </summary>
    Private mID_ky_luat As Integer = 0
    ''' <summary>
    ''' Chooses between the edit path and the add path in both the Load and Save handlers.
    ''' </summary>
    Private mEdit As Boolean = False
    ''' <summary>
    ''' This value, mNgay_xoa and mLy_do are passed unchanged to every Insert_KyLuatSinhvien call.
    ''' </summary>
    Private mXoa_ky_luat As Integer = 0
    ''' <summary>
    ''' Set to today's date when the form is created; no constructor parameter changes it.
    ''' </summary>
    Private mNgay_xoa As Date = Now.Date
    Private mLy_do As String = ""
    ''' <summary>
    ''' Class identifier string handed to KyLuat_BLL, DanhSachSinhVien_BLL and the search form. The
    ''' parameterless constructor leaves it Nothing.
    ''' </summary>
    Private mID_lops As String
    ''' <summary>
    ''' Leaves every field at its default, so the form opens in add mode with mID_lops Nothing.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' The fields are only assigned here; the Load handler reads them afterwards.
    ''' </summary>
    Public Sub New(ByVal ID_lops As String, Optional ByVal ID_ky_luat As Integer = 0, Optional ByVal Edit As Boolean = False, Optional ByVal Xoa_ky_luat As Integer = 0, Optional ByVal Ly_do As String = "")

        mEdit = Edit
        mID_ky_luat = ID_ky_luat
        mXoa_ky_luat = Xoa_ky_luat
        mLy_do = Ly_do
        mID_lops = ID_lops
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub frmKyLuat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combos are filled first, because the SelectedValue assignments below match only once
        ' their data sources are bound.
        Fill_combo()
        SetUpDataGridView(grdDanhSachSinhVien)
        If mEdit Then
            Dim dv As New DataView
            Dim obBLL As New KyLuat_BLL(mID_lops)
            dv = obBLL.Load_SinhVienKyLuat(mID_ky_luat).DefaultView
            Dim obQD As New KyLuat
            obQD = obBLL.Load_KyLuat(mID_ky_luat)
            cmbHoc_ky.SelectedValue = obQD.Hoc_ky
            cmbNam_hoc.Text = obQD.Nam_hoc
            txtSo_QD.Text = obQD.So_qd
            ' Ticking the date picker keeps CheckInputData from rejecting the loaded date on save.
            dtmNgay_QD.Checked = True
            dtmNgay_QD.Value = obQD.Ngay_qd
            cmbID_cap.SelectedValue = obQD.ID_cap_ky_luat
            cmbID_hanh_vi.SelectedValue = obQD.ID_hanh_vi
            cmbID_xu_ly.SelectedValue = obQD.ID_xu_ly
            txtNoi_dung.Text = obQD.Noi_dung
            grdDanhSachSinhVien.DataSource = dv
        End If
        ' Runs in both modes, after any data has been loaded.
        SetQuyenTruyCap(cmdSave, cmdAdd, Nothing, cmdDelete)
    End Sub
    Private Sub frmKyLuat_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Paints the whole form with a vertical gradient from gBgColor1 to gBgColor2, disposing
        ' the brush after each paint.
        Dim oRecF As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim oLGBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(oRecF, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(oLGBrush, 0, 0, Me.Width, Me.Height)
        oLGBrush.Dispose()
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            Dim dv As New DataView
            ' Nothing until the grid has been bound, either by edit-mode loading or by an earlier
            ' add.
            dv = grdDanhSachSinhVien.DataSource
            Dim dt As New DataTable
            Dim obFrm As New frmSearchSinhVien
            obFrm.mID_lops = mID_lops
            obFrm.ShowDialog()
            ' Continues only when the search dialog sets its Tag to 1; pID_svs is a
            ' comma-separated list of student IDs.
            If obFrm.Tag = 1 Then
                Dim strSv As String = obFrm.pID_svs
                Dim arrSv() As String = strSv.Split(","c)
                Dim obBLL As New DanhSachSinhVien_BLL(mID_lops, False)
                dt = obBLL.Danh_sach_sinh_vien(arrSv)
                ' If the grid is still empty, the fetched table's view becomes the grid source
                ' directly; otherwise its rows are copied into the existing table so earlier rows
                ' stay.
                If dv Is Nothing Then
                    dv = dt.DefaultView()
                Else
                    ' Sorting by ID_sv puts repeated IDs next to each other, and isTrung holds the
                    ' last copied ID so a repeat is skipped; for IDs 7, 5, 7 the sorted order is
                    ' 5, 7, 7, and only 5 and 7 are copied.
                    dt.DefaultView.Sort = "ID_sv"
                    Dim isTrung As Integer = 0
                    Dim ir As DataRow
                    For count As Integer = 0 To dt.DefaultView.Count - 1
                        If isTrung <> dt.DefaultView(count)("ID_sv") Then
                            ir = dv.Table.NewRow
                            ir.Item("Chon") = dt.DefaultView(count).Item("Chon")
                            ir.Item("ID_SV") = dt.DefaultView(count).Item("ID_SV")
                            ir.Item("Ma_sv") = dt.DefaultView(count).Item("Ma_sv")
                            ir.Item("Ho_ten") = dt.DefaultView(count).Item("Ho_ten")
                            ' A blank birth date or class ID is left unset, so the new row keeps
                            ' its column default.
                            If dt.DefaultView(count).Item("Ngay_sinh").ToString() <> "" Then
                                ir.Item("Ngay_sinh") = dt.DefaultView(count).Item("Ngay_sinh")
                            End If
                            ir.Item("Ten_lop") = dt.DefaultView(count).Item("Ten_lop")
                            If dt.DefaultView(count).Item("ID_lop").ToString() <> "" Then
                                ir.Item("ID_lop") = dt.DefaultView(count).Item("ID_lop")
                            End If
                            dv.Table.Rows.Add(ir)
                            isTrung = dt.DefaultView(count)("ID_sv")
                        End If
                    Next
                End If
            End If
            ' The grid is rebound even when the search dialog was cancelled.
            grdDanhSachSinhVien.DataSource = dv
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Removes the grid's current row from the working list. Deleted rows drop out of the DataView,
    ''' so the save loop no longer sees them.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            Dim dv As DataView = grdDanhSachSinhVien.DataSource
            If dv Is Nothing OrElse grdDanhSachSinhVien.CurrentRow Is Nothing Then
                Return
            End If
            Dim Index As Integer = grdDanhSachSinhVien.CurrentRow.Index
            ' The grid row index is used directly as the index into the bound view.
            dv(Index).Delete()
            grdDanhSachSinhVien.DataSource = dv
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Nothing is saved if validation fails or the grid was never bound.
            If Not CheckInputData() Then Exit Sub
            Dim obBLL As New KyLuat_BLL
            Dim obKyLuat As New KyLuat
            Dim dv As DataView
            dv = grdDanhSachSinhVien.DataSource
            Dim txtNoi_dung As String = ""
            If dv Is Nothing Then
                Exit Sub
            End If
            obKyLuat.So_qd = Me.txtSo_QD.Text
            obKyLuat.Ngay_qd = Me.dtmNgay_QD.Value
            obKyLuat.Hoc_ky = Me.cmbHoc_ky.SelectedValue
            obKyLuat.Nam_hoc = Me.cmbNam_hoc.Text
            obKyLuat.ID_hanh_vi = Me.cmbID_hanh_vi.SelectedValue
            obKyLuat.ID_xu_ly = Me.cmbID_xu_ly.SelectedValue
            ' ID_cap and ID_cap_ky_luat both take the same combo value.
            obKyLuat.ID_cap = Me.cmbID_cap.SelectedValue
            obKyLuat.ID_cap_ky_luat = Me.cmbID_cap.SelectedValue
            obKyLuat.Noi_dung = Me.txtNoi_dung.Text
            Dim ID_kl As Integer
            Dim i As Integer
            Dim arrStr() As String
            If mEdit Then

                ' The header is updated first, then all student links for this decision are
                ' removed and recreated from the grid. As a result, rows deleted in the grid
                ' disappear from the decision.
                obBLL.Update_KyLuat(obKyLuat, mID_ky_luat)
                obBLL.Delete_KyLuatSinhvien(mID_ky_luat)
                arrStr = {"Sửa quyết định kỷ luật Số QĐ ", obKyLuat.So_qd.ToString(), "; ID_ky_luat=", mID_ky_luat.ToString(), " gồm những SV sau: "}
                txtNoi_dung = String.Concat(arrStr)
                For i = 0 To dv.Count - 1
                    ' Skips a student who is already linked, so a repeated ID_sv in the grid is
                    ' inserted once; only inserted students' Ma_sv values are appended to the log
                    ' text.
                    If Not obBLL.CheckExist_svKyLuatSinhVien(dv(i).Item("ID_sv"), mID_ky_luat) Then
                        obBLL.Insert_KyLuatSinhvien(dv(i).Item("ID_sv"), mID_ky_luat, mXoa_ky_luat, mNgay_xoa, mLy_do)
                        txtNoi_dung &= dv(i).Item("Ma_sv").ToString() & "; "
                    End If
                Next
                SaveLog(LoaiSuKien.Sua, txtNoi_dung)
            Else
                ' Insert_KyLuat returns the new decision ID, which every student link below uses.
                ID_kl = obBLL.Insert_KyLuat(obKyLuat)
                txtNoi_dung = "Thêm quyết định kỷ luật Số QĐ " & obKyLuat.So_qd.ToString() & " gồm những SV sau: "
                For i = 0 To dv.Count - 1
                    If Not obBLL.CheckExist_svKyLuatSinhVien(dv(i).Item("ID_sv"), ID_kl) Then
                        obBLL.Insert_KyLuatSinhvien(dv(i).Item("ID_sv"), ID_kl, mXoa_ky_luat, mNgay_xoa, mLy_do)
                        txtNoi_dung &= dv(i).Item("Ma_sv").ToString() & "; "
                    End If
                Next
                SaveLog(LoaiSuKien.Them, txtNoi_dung)
            End If
            ' The confirmation message and the close happen only if every call above completed
            ' without throwing.
            Thongbao("Đã cập nhật quyết định kỷ luật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Me.Close()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub Fill_combo()
        ' Helpers fill the semester and school-year lists; the three lookups load by table name,
        ' key column and display column.
        Add_Hocky(Me.cmbHoc_ky)
        Add_Namhoc(Me.cmbNam_hoc)
        Dim dv As DataView
        Dim obBLL As New DanhMuc_BLL
        dv = obBLL.DanhMuc_Load("svXuLy", "ID_xu_ly", "Xu_ly").DefaultView
        FillCombo(Me.cmbID_xu_ly, dv)
        dv = obBLL.DanhMuc_Load("svCapKhenThuongKyLuat", "ID_cap", "Ten_cap").DefaultView
        FillCombo(Me.cmbID_cap, dv)
        dv = obBLL.DanhMuc_Load("svHanhVi", "ID_hanh_vi", "Hanh_vi").DefaultView
        FillCombo(Me.cmbID_hanh_vi, dv)
    End Sub
    ''' <summary>
    ''' Checks every required field instead of stopping at the first error, so all bad fields are
    ''' flagged at once, and remembers the first failing control in ctl. A negative SelectedValue
    ''' counts as nothing chosen.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim ctl As Control = Nothing
        ' Disposing the provider clears the error icons left by a previous failed save.
        If Not ErrorProvider1 Is Nothing Then
            ErrorProvider1.Dispose()
        End If
        If cmbHoc_ky.SelectedValue < 0 Then
            SetErrPro(cmbHoc_ky, Me.ErrorProvider1, "Bạn hãy chọn học kỳ !", ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then
                ctl = cmbHoc_ky
            End If
        End If
        ' Validated by SelectedValue, although Save and Load use this combo's Text.
        If cmbNam_hoc.SelectedValue < 0 Then
            SetErrPro(cmbNam_hoc, Me.ErrorProvider1, "Bạn hãy chọn năm học !", ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then
                ctl = cmbNam_hoc
            End If
        End If
        If cmbID_cap.SelectedValue < 0 Then
            SetErrPro(cmbID_cap, Me.ErrorProvider1, "Bạn hãy chọn cấp kỷ luật !", ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then
                ctl = cmbID_cap
            End If
        End If
        If cmbID_hanh_vi.SelectedValue < 0 Then
            SetErrPro(cmbID_hanh_vi, Me.ErrorProvider1, "Bạn hãy chọn loại kỷ luật !", ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then
                ctl = cmbID_hanh_vi
            End If
        End If
        If cmbID_xu_ly.SelectedValue < 0 Then
            SetErrPro(cmbID_xu_ly, Me.ErrorProvider1, "Bạn hãy chọn hình thức xử lý !", ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then
                ctl = cmbID_xu_ly
            End If
        End If
        If txtNoi_dung.Text = "" Then
            SetErrPro(txtNoi_dung, Me.ErrorProvider1, "Bạn hãy nhập nội dung xử lý !", ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then
                ctl = txtNoi_dung
            End If
        End If
        If txtSo_QD.Text = "" Then
            SetErrPro(txtSo_QD, Me.ErrorProvider1, "Bạn hãy nhập số quyết định kỷ luật !", ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then
                ctl = txtSo_QD
            End If
        End If
        ' An unticked date picker counts as no decision date entered.
        If Not dtmNgay_QD.Checked Then
            SetErrPro(dtmNgay_QD, Me.ErrorProvider1, "Bạn hãy nhập ngày quyết kỷ luật !", ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then
                ctl = dtmNgay_QD
            End If
        End If
        ' On failure it beeps, shows one summary message and moves focus to the first control that
        ' failed, following the order of the checks above.
        If ctl Is Nothing Then
            Return True
        Else
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ctl.Focus()
            Return False
        End If

    End Function
End Class
