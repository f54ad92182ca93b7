Imports GarviLin.Machine

''' <summary>
''' The record of one student (svHoSoSinhVien), stepping through the students of the list it was
''' opened from: New(list of ID_sv, position, classes) from the lists and searches, or New() with
''' marrID_sv from frmGoiNhapHocHoSo. Ghi saves the main fields of the shown student.
''' </summary>
Public Class frmHoSoSinhVien
    Public mID_lops As String = ""
    Public mID_dt As String = ""
    Public mID_he As Integer = 0
    ''' <summary>
    ''' The list is read with CInt at each position, so every item must convert to an Integer.
    ''' Callers that use New() fill this public field before the form loads.
    ''' </summary>
    Public marrID_sv As New ArrayList
    ''' <summary>
    ''' Index into marrID_sv of the shown student. Load and Move_to keep it between 0 and Count - 1.
    ''' </summary>
    Private mPos As Integer = 0
    ''' <summary>
    ''' ID of the student on screen. It is set only in Load_data, and Check_value and Save_data both
    ''' use it, so it must match the displayed record.
    ''' </summary>
    Private mID_sv As Integer = 0

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public Sub New(ByVal arrID_sv As ArrayList, ByVal Pos As Integer, ByVal ID_lops As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The caller's ArrayList reference is stored, not a copy.
        marrID_sv = arrID_sv
        mPos = Pos
        mID_lops = ID_lops
    End Sub

    Private Sub frmHoSoSinhVien_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The categories are loaded before Load_data so that Set_combo can select values in
            ' combos that are already filled.
            Load_DanhMuc()
            If marrID_sv Is Nothing Then marrID_sv = New ArrayList
            ' A missing list becomes empty, and an out-of-range position falls back to the first
            ' student. Example: Pos 5 with 3 IDs shows 1/3.
            If mPos < 0 Or mPos >= marrID_sv.Count Then mPos = 0
            Load_data()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Fill_combo(ByVal cmb As ComboBox, ByVal sql As String, ByVal ValueMember As String, ByVal DisplayMember As String)
        Dim dt As DataTable = UDB.SelectTable(sql)
        cmb.DataSource = Nothing
        cmb.DisplayMember = DisplayMember
        cmb.ValueMember = ValueMember
        cmb.DataSource = dt
        cmb.SelectedIndex = -1
    End Sub

    Private Sub Load_DanhMuc()
        Fill_combo(cmbID_gioi_tinh, "SELECT ID_gioi_tinh, Gioi_tinh FROM svGioiTinh ORDER BY ID_gioi_tinh", "ID_gioi_tinh", "Gioi_tinh")
        Fill_combo(cmbID_tinh_ns, "SELECT ID_tinh, Ten_tinh FROM svTinh ORDER BY Ten_tinh", "ID_tinh", "Ten_tinh")
        Fill_combo(cmbID_dan_toc, "SELECT ID_dan_toc, Dan_toc FROM svDanToc ORDER BY Dan_toc", "ID_dan_toc", "Dan_toc")
    End Sub

    Private Sub Set_combo(ByVal cmb As ComboBox, ByVal Value As Object)
        If IsDBNull(Value) OrElse Value Is Nothing Then
            ' A bound combo box may keep its item on the first -1, so it is set twice.
            cmb.SelectedIndex = -1
            cmb.SelectedIndex = -1
        Else
            cmb.SelectedValue = Value
        End If
    End Sub

    Private Sub Load_data()
        ' Example: with 3 IDs and mPos 0 the label shows "1/3", and an empty list shows "0/0".
        lblVi_tri.Text = IIf(marrID_sv.Count = 0, 0, mPos + 1).ToString & "/" & marrID_sv.Count.ToString
        ' At the first position First and Previous are off, and at the last Next and Last are off.
        ' A single student disables all four.
        cmdFirst.Enabled = mPos > 0 : cmdPrevious.Enabled = mPos > 0
        cmdNext.Enabled = mPos < marrID_sv.Count - 1 : cmdLast.Enabled = mPos < marrID_sv.Count - 1
        cmdSave.Enabled = marrID_sv.Count > 0
        ' With no students only the labels and buttons are updated. The fields keep whatever they
        ' held.
        If marrID_sv.Count = 0 Then Exit Sub
        mID_sv = CInt(marrID_sv(mPos))
        ' The LEFT JOINs keep a student who has no class row, in which case Ten_lop is DBNull and
        ' shows as "". A student in several classes returns several rows, and only the first is
        ' shown.
        Dim dt As DataTable = UDB.SelectTable("SELECT a.ID_sv, a.Ma_sv, a.Ho_ten, a.Ngay_sinh, a.ID_gioi_tinh, a.ID_tinh_ns, a.ID_dan_toc," _
            & " a.CMND, a.Dienthoai_canhan, a.Email, a.Dia_chi_tt, a.Ho_ten_cha, a.Ho_ten_me, a.Ghi_chu, c.Ten_lop" _
            & " FROM svHoSoSinhVien a LEFT JOIN svDanhSach b ON a.ID_sv = b.ID_sv LEFT JOIN svLop c ON b.ID_lop = c.ID_lop" _
            & " WHERE a.ID_sv = @ID_sv", "@ID_sv", mID_sv)
        ' When the student has no record, the fields are left as they were.
        If dt.Rows.Count = 0 Then
            Thongbao("Không tìm thấy hồ sơ của sinh viên này !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        Dim dr As DataRow = dt.Rows(0)
        txtMa_sv.Text = dr("Ma_sv").ToString
        txtHo_ten.Text = dr("Ho_ten").ToString
        lblTen_lop.Text = dr("Ten_lop").ToString
        ' A DBNull birth date unchecks the picker. Save_data writes DBNull for an unchecked
        ' picker, so a missing date stays missing after a save.
        If IsDBNull(dr("Ngay_sinh")) Then
            dtpNgay_sinh.Checked = False
        Else
            dtpNgay_sinh.Value = CDate(dr("Ngay_sinh"))
            dtpNgay_sinh.Checked = True
        End If
        Set_combo(cmbID_gioi_tinh, dr("ID_gioi_tinh"))
        Set_combo(cmbID_tinh_ns, dr("ID_tinh_ns"))
        Set_combo(cmbID_dan_toc, dr("ID_dan_toc"))
        txtCMND.Text = dr("CMND").ToString
        txtDienthoai_canhan.Text = dr("Dienthoai_canhan").ToString
        txtEmail.Text = dr("Email").ToString
        txtDia_chi_tt.Text = dr("Dia_chi_tt").ToString
        txtHo_ten_cha.Text = dr("Ho_ten_cha").ToString
        txtHo_ten_me.Text = dr("Ho_ten_me").ToString
        txtGhi_chu.Text = dr("Ghi_chu").ToString
        Me.Text = "Hồ sơ sinh viên: " & txtHo_ten.Text & " (" & txtMa_sv.Text & ")"
    End Sub

    Private Function Check_value() As Boolean
        If txtMa_sv.Text.Trim = "" Then
            Thongbao("Bạn phải nhập mã sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            txtMa_sv.Focus()
            Return False
        End If
        If txtHo_ten.Text.Trim = "" Then
            Thongbao("Bạn phải nhập họ tên sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            txtHo_ten.Focus()
            Return False
        End If
        ' The student's own row is excluded, so saving an unchanged Ma_sv passes. The trimmed text
        ' is compared, which is the same value Save_data writes.
        If CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svHoSoSinhVien WHERE Ma_sv = @Ma_sv AND ID_sv <> @ID_sv", "@Ma_sv", txtMa_sv.Text.Trim, "@ID_sv", mID_sv)) > 0 Then
            Thongbao("Mã sinh viên này đã tồn tại, hãy nhập mã khác !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            txtMa_sv.Focus()
            Return False
        End If
        Return True
    End Function

    Private Function Combo_value(ByVal cmb As ComboBox) As Object
        ' The ID columns of svHoSoSinhVien are NOT NULL, 0 when not chosen.
        If cmb.SelectedIndex < 0 OrElse cmb.SelectedValue Is Nothing Then Return 0
        Return cmb.SelectedValue
    End Function

    Private Function Text_value(ByVal txt As TextBox) As Object
        ' Blank or space-only text is stored as NULL rather than an empty string, and other text
        ' is trimmed.
        If txt.Text.Trim = "" Then Return DBNull.Value
        Return txt.Text.Trim
    End Function

    Private Sub Save_data()
        Dim Ngay_sinh As Object = DBNull.Value
        ' .Date drops the time part of the picker value.
        If dtpNgay_sinh.Checked Then Ngay_sinh = dtpNgay_sinh.Value.Date
        ' Only svHoSoSinhVien is updated, so the student's class in svDanhSach is unchanged.
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Ma_sv = @Ma_sv, Ho_ten = @Ho_ten, Ngay_sinh = @Ngay_sinh, ID_gioi_tinh = @ID_gioi_tinh," _
            & " ID_tinh_ns = @ID_tinh_ns, ID_dan_toc = @ID_dan_toc, CMND = @CMND, Dienthoai_canhan = @Dienthoai_canhan, Email = @Email," _
            & " Dia_chi_tt = @Dia_chi_tt, Ho_ten_cha = @Ho_ten_cha, Ho_ten_me = @Ho_ten_me, Ghi_chu = @Ghi_chu WHERE ID_sv = @ID_sv",
            "@Ma_sv", txtMa_sv.Text.Trim, "@Ho_ten", txtHo_ten.Text.Trim, "@Ngay_sinh", Ngay_sinh,
            "@ID_gioi_tinh", Combo_value(cmbID_gioi_tinh), "@ID_tinh_ns", Combo_value(cmbID_tinh_ns), "@ID_dan_toc", Combo_value(cmbID_dan_toc),
            "@CMND", Text_value(txtCMND), "@Dienthoai_canhan", Text_value(txtDienthoai_canhan), "@Email", Text_value(txtEmail),
            "@Dia_chi_tt", Text_value(txtDia_chi_tt), "@Ho_ten_cha", Text_value(txtHo_ten_cha), "@Ho_ten_me", Text_value(txtHo_ten_me),
            "@Ghi_chu", Text_value(txtGhi_chu), "@ID_sv", mID_sv)
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Validation runs before the update. Load_data afterwards re-reads the row so the form
            ' shows what was stored.
            If marrID_sv.Count = 0 Then Exit Sub
            If Check_value() = False Then Exit Sub
            Save_data()
            Thongbao("Đã cập nhật hồ sơ sinh viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Load_data()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Move_to(ByVal Pos As Integer)
        Try
            If marrID_sv.Count = 0 Then Exit Sub
            ' The position is clamped, so Move_to(-1) gives 0 and Move_to(Count) gives Count - 1.
            ' The guard above stops cmdLast on an empty list, where it would pass -1.
            mPos = Math.Max(0, Math.Min(Pos, marrID_sv.Count - 1))
            Load_data()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFirst.Click
        Move_to(0)
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        Move_to(mPos - 1)
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Move_to(mPos + 1)
    End Sub

    Private Sub cmdLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLast.Click
        Move_to(marrID_sv.Count - 1)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
