' A form removes a set of students from their classes and records a decision for that removal. The
' constructor receives the student IDs as comma-separated text. Load turns that text into
' integers, queries each student together with their class, and binds the result to the grid. It
' also fixes the decision type to its sixth entry. Save first validates the decision fields and
' asks for confirmation. It then deletes each grid row from its class, writes one decision header
' and one detail row per student, logs the removed student codes, and closes the form.
Imports GarviLin.Entity.Entity
Imports GarviLin.BLL.Business


Public Class frmDanhSachLopXoaSinhVien
    Private mID_he As Int32 = 0
    Private mKhoa_hoc As Int32 = 0
    Private mID_sv As String = 0
    Private mNoi_dung_su_kien As String
    Private loader As Boolean = False
    ''' <summary>
    ''' Form-level instance used by CheckInputData to test whether the decision number is already
    ''' taken.
    ''' </summary>
    Private clsDSXetLenLop As DanhSachXetLenLop_BLL = New DanhSachXetLenLop_BLL
#Region "Initialize Form"
    ''' <summary>
    ''' Builds an in-memory table of six decision types (Loai_QD 1 to 6) in insertion order and
    ''' hands it to FillCombo for binding.
    ''' </summary>
    Private Sub FillLoai_QD(ByVal cmb As ComboBox)
        Dim dr As DataRow
        Dim dtb As DataTable
        dtb = New DataTable
        dtb.Columns.Add("Loai_QD", GetType(Int32))
        dtb.Columns.Add("Ten_loai", GetType(String))
        dr = dtb.NewRow
        dr("Loai_QD") = 1
        dr("Ten_loai") = "Ngừng học, Nghỉ học bảo lưu"
        dtb.Rows.Add(dr)

        dr = dtb.NewRow
        dr("Loai_QD") = 2
        dr("Ten_loai") = "Thôi học"
        dtb.Rows.Add(dr)

        dr = dtb.NewRow
        dr("Loai_QD") = 3
        dr("Ten_loai") = "Chuyển trường"
        dtb.Rows.Add(dr)

        dr = dtb.NewRow
        dr("Loai_QD") = 4
        dr("Ten_loai") = "Xét học tiếp"
        dtb.Rows.Add(dr)

        dr = dtb.NewRow
        dr("Loai_QD") = 5
        dr("Ten_loai") = "Chuyển lớp"
        dtb.Rows.Add(dr)

        dr = dtb.NewRow
        dr("Loai_QD") = 6
        dr("Ten_loai") = "Xóa tên khỏi lớp"
        dtb.Rows.Add(dr)

        FillCombo(cmb, dtb)
    End Sub
    ''' <summary>
    ''' Called from cmdSave only after the class deletions have run. It inserts one decision header
    ''' from the form fields, then adds one detail row per grid row under the header's returned id.
    ''' </summary>
    Private Sub ThemQuyetDinhXoaSinhVienKhoiLop()
        Dim clsDSXetLenLop As DanhSachXetLenLop_BLL = New DanhSachXetLenLop_BLL
        Dim objQuyetDinh As DanhSachXetLenLop
        Dim idQuyetDinh As Int32
        Dim dv As DataView
        Dim i As Int32
        Dim obj As DanhSachXetLenLop
        objQuyetDinh = New DanhSachXetLenLop
        objQuyetDinh.Hoc_ky = cmbHoc_ky.Text
        objQuyetDinh.Nam_hoc = cmbNam_hoc.Text
        objQuyetDinh.So_qd = txtSo_QD.Text
        objQuyetDinh.Ngay_qd = dtmNgay_qd.Value
        objQuyetDinh.Ly_do = txtLy_do.Text
        objQuyetDinh.Loai_qd = cmbLoai_qd.SelectedValue
        objQuyetDinh.UserName = gobjUser.UserName
        ' The id returned here is stamped as ID_qd on every detail row in the loop below, which
        ' ties the students to this decision.
        idQuyetDinh = clsDSXetLenLop.Insert_QuyetDinhThoiHoc(objQuyetDinh)
        dv = grdDanhSachSinhVien.DataSource
        For i = 0 To dv.Count - 1
            obj = New DanhSachXetLenLop
            obj.ID_sv = dv(i)("ID_SV")
            obj.ID_lop_cu = dv(i)("ID_lop")
            obj.ID_qd = idQuyetDinh
            ' Set to 0 because a removal has no destination class.
            obj.ID_lop_moi = 0
            obj.Loai_qd = cmbLoai_qd.SelectedValue
            clsDSXetLenLop.Insert_QuyetDinhThoiHocChiTiet(obj)
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Only stores the arguments, and does so before InitializeComponent. ID_sv is expected as a
    ''' comma-separated list that Load parses.
    ''' </summary>
    Public Sub New(ByVal Khoa_hoc As Int32, ByVal ID_sv As String, ByVal ID_he As Int32, ByVal Noi_dung_su_kien As String)
        mKhoa_hoc = Khoa_hoc
        mID_sv = ID_sv
        mID_he = ID_he
        mNoi_dung_su_kien = Noi_dung_su_kien
        Me.InitializeComponent()
    End Sub
    Private Sub frmChuyenLopHoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetUpDataGridView(grdDanhSachSinhVien)
        Dim ObjDM As DanhMuc_BLL = New DanhMuc_BLL
        Dim DT As DataTable
        Dim lstID As New List(Of String)
        ' Keeps only entries that parse as integers. For example, "12, 7,x" becomes {"12","7"}, so
        ' only digits reach the SQL IN list built below.
        For Each strID As String In Split(mID_sv, ",")
            Dim intID As Integer
            If Integer.TryParse(Trim(strID), intID) Then lstID.Add(intID.ToString())
        Next
        ' The joins give each row its ID_lop, which both the delete and the detail rows need. A
        ' student listed in two classes yields two rows.
        Dim strSelect As String = "SELECT a.ID_sv, a.Ma_sv,a.Ho_ten,a.Ngay_sinh, c.ID_lop, c.Ten_lop FROM svHoSoSinhVien  a INNER JOIN svDanhSach b ON b.ID_sv=a.ID_sv INNER JOIN svLop c ON b.ID_lop=c.ID_lop WHERE a.ID_sv in (" & String.Join(",", lstID) & ")"
        DT = ObjDM.DanhMuc_Load(strSelect)
        grdDanhSachSinhVien.DataSource = DT.DefaultView
        Call SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
        FillLoai_QD(cmbLoai_qd)
        ' Index 5 is the sixth row added by FillLoai_QD (Loai_QD 6). Disabling the combo keeps the
        ' decision type fixed to that removal type.
        cmbLoai_qd.SelectedIndex = 5
        cmbLoai_qd.Enabled = False
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
        loader = True
    End Sub
    ''' <summary>
    ''' Fills the whole form with a vertical (90 degree) gradient between the shared colours
    ''' gBgColor1 and gBgColor2.
    ''' </summary>
    Private Sub frmChuyenLopHoc_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim mBgColor_1 As New Rectangle(0, 0, Me.Width, Me.Height)
        Using myBgBrush_1 As New Drawing2D.LinearGradientBrush(mBgColor_1, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(myBgBrush_1, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub
    Private Sub frmChuyenLopHoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            Call HandleCombo_Delkey(Me)
        End If
    End Sub

    ''' <summary>
    ''' Returns without action on invalid input, an empty grid, or a No answer. Any exception is
    ''' shown as a message and leaves the form open.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If Not CheckInputData() Then Return
            Dim dv As DataView
            Dim Msv As String
            Dim ObjDanhSach As DanhSach_BLL
            Dim i As Int32
            Dim DsTruong As String
            dv = CType(grdDanhSachSinhVien.DataSource, DataView)
            Msv = ""
            If dv.Count = 0 Then Return
            ObjDanhSach = New DanhSach_BLL
            If Thongbao("Bạn có muốn xóa sinh viên khỏi lớp không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then
                Return
            End If
            For i = 0 To dv.Count - 1
                ' Each code is added with a leading comma, e.g. ",SV01,SV02". Mid(Msv, 2) later
                ' drops the first character, giving "SV01,SV02" for the log text.
                Msv &= "," & dv(i)("Ma_sv")
                ObjDanhSach.Delete_DanhSach(dv(i)("ID_sv"), dv(i)("ID_lop"))
            Next
            Call ThemQuyetDinhXoaSinhVienKhoiLop()
            Msv = Mid(Msv, 2)
            DsTruong = "Xóa các sinh viên có mã sau: " & Msv
            Call SaveLog(LoaiSuKien.Xoa, DsTruong)
            Call Thongbao("Bạn đã xóa thành công sinh viên khỏi danh sách lớp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Me.Close()
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs every check rather than stopping at the first one, so each bad field gets an error
    ''' icon. ctrFocus remembers the first failure, which receives focus after a single message.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim ctrFocus As Control = Nothing
        Dim clsHoSo As HoSo_BLL = New HoSo_BLL
        ' Disposes the current ErrorProvider1 so that icons left from an earlier attempt are
        ' cleared before checking again.
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()
        ' A negative SelectedValue is treated as no term chosen; the same rule is used for the
        ' school year below.
        If cmbHoc_ky.SelectedValue < 0 Then
            Call SetErrPro(cmbHoc_ky, ErrorProvider1, "Bạn hãy chọn học kỳ !", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = cmbHoc_ky
        End If
        If cmbNam_hoc.SelectedValue < 0 Then
            Call SetErrPro(cmbNam_hoc, ErrorProvider1, "Bạn hãy chọn năm học !", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = cmbNam_hoc
        End If
        ' Checked is False when the picker's check box is cleared, which means no decision date
        ' was given.
        If dtmNgay_qd.Checked = False Then
            Call SetErrPro(dtmNgay_qd, ErrorProvider1, "Bạn hãy chọn ngày QĐ !", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = dtmNgay_qd
        End If
        If cmbLoai_qd.Text.Trim = "" Then
            Call SetErrPro(cmbLoai_qd, ErrorProvider1, "Bạn hãy chọn Loại quyết định !", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = cmbLoai_qd
        End If
        If txtLy_do.Text = "" Then
            Call SetErrPro(txtLy_do, ErrorProvider1, "Bạn hãy nhập nội dung của quyết định !", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = txtLy_do
        End If
        ' Rejects a decision number that Check_QuyetDinhThoiHoc reports as already existing.
        If clsDSXetLenLop.Check_QuyetDinhThoiHoc(txtSo_QD.Text) Then
            Call SetErrPro(txtSo_QD, ErrorProvider1, "Số quyết định này đã tồn tại, bạn nhập số QĐ khác !", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = txtSo_QD
        End If
        ' An empty first branch means every check passed, so execution falls through to return
        ' True.
        If ctrFocus Is Nothing Then
        Else
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ctrFocus.Focus()
            Return False
        End If
        Return True
    End Function


End Class
