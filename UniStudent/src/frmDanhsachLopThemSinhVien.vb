Imports System.Drawing.Drawing2D
Imports GarviLin
Imports GarviLin.BLL
Public Class frmDanhsachLopThemSinhVien
    ''' <summary>
    ''' Class id string handed in by the single-string constructor, stored before the designer code
    ''' runs.
    ''' </summary>
    Private ID_lops As String
    ''' <summary>
    ''' mID_he, mID_khoa, mKhoa_hoc and mID_lop are set by the five-argument constructor. Load
    ''' pushes them back into the selector only when mID_lop is above zero.
    ''' </summary>
    Private mID_he As Integer
    Private mID_khoa As Integer
    Private mID_chuyen_nganh As Integer
    Private mKhoa_hoc As Integer
    Private mID_lop As Integer
    Private dv As DataView
    Private dvDSLop As DataView
    ''' <summary>
    ''' Stays False until Load has bound the document grid. Until then, selection events raised
    ''' while the selector is being filled do not reload the grid early.
    ''' </summary>
    Dim Loader As Boolean = False
    Dim clsTS As BLL.Business.ThamSoHeThong_BLL = New BLL.Business.ThamSoHeThong_BLL
    ''' <summary>
    ''' Becomes True only at the very end of a save that raised no error. It stays False when the
    ''' form is closed with the close button or validation stops the save.
    ''' </summary>
    Public flag As Boolean = False
    ''' <summary>
    ''' These three are read from the system parameter store in Load. LoadGiayTo uses Don_vi_su_dung
    ''' and the per-course value to choose which document list to load.
    ''' </summary>
    Dim Don_vi_su_dung As String
    Dim Goi_nhap_hoc_giay_to_theo_khoa_hoc As String
    Dim Goi_nhap_hoc_giay_to_theo_phong As String
    ''' <summary>
    ''' Leaves the selector fields at zero, so Load keeps whatever the selector picks by itself.
    ''' </summary>
    Public Sub New(ByVal ID_lops As String)
        Me.ID_lops = ID_lops
        InitializeComponent()
    End Sub
    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Every check runs before returning, so all bad fields get their red mark in one pass.
    ''' objMyControl keeps only the first failing control, which then gets the focus. The function
    ''' returns True only when no check failed.
    ''' </summary>
    Private Function CheckInputData() As Boolean

        Dim objMyControl As Control = Nothing
        Dim oSinhVien_BLL As BLL.Business.HoSo_BLL = New BLL.Business.HoSo_BLL
        ' Disposing the provider drops marks left from an earlier save attempt before this pass
        ' sets new ones.
        If Not ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()
        If txtMa_sv.Text.Trim = "" Then
            SetErrPro(txtMa_sv, ErrorProvider1, "Bạn hãy nhập mã sinh viên !", ErrorIconAlignment.MiddleLeft)
            If objMyControl Is Nothing Then objMyControl = txtMa_sv
        Else '---Check xem Mã SV đã có chưa
            ' A code that already exists is rejected here, before any insert is attempted.
            If oSinhVien_BLL.CheckExist_MaSinhVien(txtMa_sv.Text) = True Then
                SetErrPro(txtMa_sv, ErrorProvider1, "Bạn hãy nhập lại mã sinh viên,mã này đã tồn tại!", ErrorIconAlignment.MiddleLeft)
                If objMyControl Is Nothing Then objMyControl = txtMa_sv
            End If
        End If
        If txtHo_Ten.Text.Trim = "" Then
            SetErrPro(txtHo_Ten, ErrorProvider1, "Bạn hãy nhập họ tên sinh viên !", ErrorIconAlignment.MiddleLeft)
            If objMyControl Is Nothing Then objMyControl = txtHo_Ten
        End If
        ' An unchecked date picker means no birth date was chosen, so it counts as missing.
        If dtmNgay_sinh.Checked = False Then
            SetErrPro(dtmNgay_sinh, ErrorProvider1, "Bạn hãy nhập ngày sinh của sinh viên !", ErrorIconAlignment.MiddleLeft)
            If objMyControl Is Nothing Then objMyControl = dtmNgay_sinh
        End If
        If Not objMyControl Is Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckInputData = False
            objMyControl.Focus()
        Else
            CheckInputData = True
        End If
    End Function
    ''' <summary>
    ''' Each combo is filled from a catalogue table, given as table name, key column and display
    ''' column.
    ''' </summary>
    Private Sub LoadCombos()
        Dim ocls As BLL.Business.Lop_BLL = New BLL.Business.Lop_BLL(gobjUser.dsID_lop_sql)
        Dim dt As DataTable = New DataTable
        Dim dm_BLL As BLL.Business.DanhMuc_BLL = New BLL.Business.DanhMuc_BLL
        '---Tỉnh
        dt = dm_BLL.DanhMuc_Load("svTinh", "ID_tinh", "Ten_tinh")
        FillCombo(cmbID_tinh_ns, dt)
        '---Đối tượng
        dt = dm_BLL.DanhMuc_Load("svDoiTuong", "ID_dt", "Ten_dt")
        FillCombo(cmbID_doi_tuong, dt)
        '---Giới tính
        dt = dm_BLL.DanhMuc_Load("svGioiTinh", "ID_gioi_tinh", "Gioi_tinh")
        FillCombo(cmbID_gioi_tinh, dt)
    End Sub
    ''' <summary>
    ''' Reads system and course from the selector itself rather than from its arguments. For the
    ''' JALROBEX unit, or when the per-course parameter is "0" or blank, the list depends on the
    ''' system alone. Otherwise the system-and-course list is tried first; for example, with course
    ''' 15 and no rows for it, the system-only list replaces it. When no system is chosen (ID_he 0),
    ''' an empty view is returned.
    ''' </summary>
    Private Function LoadGiayTo(ByVal ID_he As Integer, ByVal Khoa_hoc As Integer) As DataView
        Try
            Dim dv As New DataView
            If HeKhoaKhoaLop1.ID_he > 0 Then
                If Don_vi_su_dung = "JALROBEX" Or Goi_nhap_hoc_giay_to_theo_khoa_hoc = "0" Or Goi_nhap_hoc_giay_to_theo_khoa_hoc = "" Then
                    Dim dtNgoaiNgu As New BLL.Business.LoaiGiayTo_BLL(HeKhoaKhoaLop1.ID_he)
                    dv = dtNgoaiNgu.Loai_GiayTo(HeKhoaKhoaLop1.ID_he).DefaultView
                Else
                    Dim dtNgoaiNgu As New BLL.Business.LoaiGiayTo_BLL(HeKhoaKhoaLop1.ID_he, HeKhoaKhoaLop1.Khoa_hoc)
                    dv = dtNgoaiNgu.Loai_GiayTo(HeKhoaKhoaLop1.ID_he, HeKhoaKhoaLop1.Khoa_hoc).DefaultView
                    If dv.Count = 0 Then
                        dtNgoaiNgu = New BLL.Business.LoaiGiayTo_BLL(HeKhoaKhoaLop1.ID_he)
                        dv = dtNgoaiNgu.Loai_GiayTo(HeKhoaKhoaLop1.ID_he).DefaultView
                    End If
                End If
            End If
            Return dv
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Copies the choices into the shared globals and into this form's fields before
    ''' InitializeComponent. The fields are re-applied to the selector in Load.
    ''' </summary>
    Public Sub New(ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_chuyen_nganh As Integer, ByVal ID_lop As Integer)
        gKhoa_hoc = Khoa_hoc
        gID_he = ID_he
        gID_khoa = ID_khoa
        gID_chuyen_nganh = ID_chuyen_nganh
        gID_lop = ID_lop
        mID_he = ID_he
        mID_khoa = ID_khoa
        mKhoa_hoc = Khoa_hoc
        mID_lop = ID_lop
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Gets a suggested student code for the selected class list from the list layer. The code is
    ''' still checked for duplicates on save.
    ''' </summary>
    Private Sub btnHelp_code_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp_code.Click
        Dim clsDS As New BLL.Business.DanhSach_BLL(HeKhoaKhoaLop1.ID_lop_list)
        txtMa_sv.Text = clsDS.GetMa_sv().ToString
    End Sub
    ''' <summary>
    ''' Reloads the document grid when the selector's choice changes, but only after Load is done.
    ''' Errors are shown in a message instead of being raised.
    ''' </summary>
    Private Sub HeKhoaKhoaChuyenNganhLop_Selected() Handles HeKhoaKhoaLop1.HeKhoaKhoaChuyenNganhLop_Selected_
        Try
            If Not Loader Then Exit Sub
            Dim dt As DataView = LoadGiayTo(HeKhoaKhoaLop1.ID_he, HeKhoaKhoaLop1.Khoa_hoc)
            grdViewGiayTo.DataSource = dt
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Order matters here. The selector is loaded before its choices are set, and the parameters
    ''' are read before LoadGiayTo, which depends on them.
    ''' </summary>
    Private Sub frmDanhsach_lop_add_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing) '---Kiểm tra truy cập
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        ' Under Mono the selector's refills overwrite the choices passed in: the tree's class is picked again.
        If mID_lop > 0 Then
            HeKhoaKhoaLop1.cmbID_he.SelectedValue = mID_he
            HeKhoaKhoaLop1.cmbID_khoa.SelectedValue = mID_khoa
            HeKhoaKhoaLop1.cmbKhoa_hoc.SelectedValue = mKhoa_hoc
            HeKhoaKhoaLop1.cmbID_lop.SelectedValue = mID_lop
        End If
        LoadCombos()
        Don_vi_su_dung = clsTS.Doc_tham_so("Don_vi_su_dung")
        Goi_nhap_hoc_giay_to_theo_khoa_hoc = clsTS.Doc_tham_so("Goi_nhap_hoc_giay_to_theo_khoa_hoc")
        Goi_nhap_hoc_giay_to_theo_phong = clsTS.Doc_tham_so("Goi_nhap_hoc_giay_to_theo_phong")
        Dim dt As DataView = LoadGiayTo(HeKhoaKhoaLop1.ID_he, HeKhoaKhoaLop1.Khoa_hoc)
        SetUpDataGridView(grdViewGiayTo)
        grdViewGiayTo.DataSource = dt
        ' Set last, so that only choices made after the form is up trigger a grid reload.
        Loader = True
    End Sub
    ''' <summary>
    ''' Paints a gradient between the two shared background colours over the whole form; the angle
    ''' of 90 makes it run vertically.
    ''' </summary>
    Private Sub frmDanhsach_lop_add_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim bgBrush = New Object()
        Dim backRect As Rectangle = New Rectangle(0, 0, Width, Height)
        bgBrush = New Drawing2D.LinearGradientBrush(backRect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(bgBrush, 0, 0, Width, Height)
        ' A new brush is made on every Paint, so it is disposed each time.
        CType(bgBrush, IDisposable).Dispose()
    End Sub
    Private Sub frmDanhsach_lop_add_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The Delete key is passed to HandleCombo_Delkey together with the whole form.
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub
    ''' <summary>
    ''' Inserts the student record. When the returned id is positive, it then enrols the student in
    ''' the class and records each ticked document. The log entry and the success message run even
    ''' when the id is not positive.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Label6.Focus() '---Process Text có focus
            If CheckInputData() = False Then Exit Sub
            Dim obj As New Entity.Entity.HoSo
            obj.Ho_ten = txtHo_Ten.Text
            obj.Ngay_sinh = dtmNgay_sinh.Value
            Dim stream As New IO.MemoryStream()
            obj.Anh = stream.GetBuffer
            obj.Ma_sv = txtMa_sv.Text.Trim
            ' Gender and object are set only for a positive selected id; the province is copied as
            ' it is.
            If cmbID_gioi_tinh.SelectedValue > 0 Then obj.ID_gioi_tinh = cmbID_gioi_tinh.SelectedValue
            obj.ID_tinh_ns = cmbID_tinh_ns.SelectedValue
            If cmbID_doi_tuong.SelectedValue > 0 Then obj.ID_doi_tuong_TC = cmbID_doi_tuong.SelectedValue
            Dim oSinhVien_BLL As New BLL.Business.HoSo_BLL

            Dim ID_sv As Integer = 0
            ' Built before the insert from the name and the trimmed code.
            Dim strLog As String = "Thêm sinh viên mới " & obj.Ho_ten & "; " & "Ma_sv=" & obj.Ma_sv
            If HeKhoaKhoaLop1.ID_chuyen_nganh > 0 Then
                obj.Nganh_tuyen_sinh = HeKhoaKhoaLop1.Nganh_dao_tao
            Else
                obj.Nganh_tuyen_sinh = ""
            End If
            ' The major's ID_nganh is looked up from svChuyenNganh. When no row comes back, the
            ' admission major is stored as 0.
            If HeKhoaKhoaLop1.ID_chuyen_nganh > 0 Then
                Dim _sqlcmd As String = "Select * from svChuyenNganh where ID_chuyen_nganh = '" & HeKhoaKhoaLop1.ID_chuyen_nganh.ToString & "'"
                Dim oDanhMucBLL As New BLL.Business.DanhMuc_BLL()
                Dim dtTb As DataTable = oDanhMucBLL.LoadDanhMuc(_sqlcmd)
                Dim ID_nganh As Integer = 0
                If Not dtTb Is Nothing AndAlso dtTb.Rows.Count > 0 Then
                    ID_nganh = CType(dtTb.Rows(0)("ID_nganh"), Integer)
                End If
                obj.ID_nganh_nhap_hoc = ID_nganh
            End If
            obj.Ngay_nhap_hoc = Date.Now()
            ID_sv = oSinhVien_BLL.Insert_HoSo(obj)
            ' The grid's bound view holds the Chon ticks the user set, including those made
            ' through chkAll1.
            Dim dvGrid As DataView = CType(grdViewGiayTo.DataSource, DataView)
            If ID_sv > 0 Then
                Dim obj_DS As New Entity.Entity.DanhSach
                obj_DS.ID_sv = ID_sv
                obj_DS.ID_lop = HeKhoaKhoaLop1.ID_lop_list
                ' Mat_khau is set to the trimmed student code.
                obj_DS.Mat_khau = txtMa_sv.Text.Trim
                obj_DS.Active = True

                Dim clsDanhSach As New BLL.Business.DanhSach_BLL
                clsDanhSach.Insert_DanhSach(obj_DS)

                Dim obj_HSN As New Entity.Entity.HoSoNop
                Dim clsHoSoNop As New BLL.Business.HoSoNop_BLL
                Dim ID_giay_to As Integer = 0
                ' A row counts as ticked when Chon is 1 or "True". One HoSoNop object is reused
                ' for every row, with only ID_giay_to changing. Documents already on file for the
                ' student are skipped, so no student-document pair is inserted twice.
                For i = 0 To dvGrid.Count - 1
                    If dvGrid(i)("Chon") = 1 Or dvGrid(i)("Chon") = "True" Then
                        obj_HSN.ID_sv = ID_sv
                        If Not clsHoSoNop.CheckExist_svHoSoNop(ID_sv, CType(dvGrid(i)("ID_giay_to").ToString, Integer)) Then
                            obj_HSN.ID_giay_to = CType(dvGrid(i)("ID_giay_to").ToString, Integer)
                            clsHoSoNop.Insert_HoSoNop(obj_HSN)
                        End If
                    End If
                Next
            End If
            ' The event is logged before the message is shown and the form is closed.
            SaveLog(LoaiSuKien.Them, strLog)
            Thongbao("Đã bổ sung thành công sinh viên :" & txtHo_Ten.Text & " Vào lớp :" & HeKhoaKhoaLop1.Tieu_de, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Me.Close()
            flag = True
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Sets every row's Chon to the box's state, then rebinds the view so the grid shows the new
    ''' ticks.
    ''' </summary>
    Private Sub chkAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll1.CheckedChanged
        Try
            Dim dv As New DataView
            dv = CType(grdViewGiayTo.DataSource, DataView)
            ' With no view bound, for example before Load binds one, there is nothing to tick.
            If dv Is Nothing Then Exit Sub
            ' Ends the grid's pending cell edit first, or Mono's grid would write its old value back over the row.
            grdViewGiayTo.EndEdit()
            For i As Integer = 0 To dv.Count - 1
                dv(i)("Chon") = chkAll1.Checked
            Next
            grdViewGiayTo.DataSource = dv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
