' Dialog that either adds a new HoSo record or edits one passed in, depending on which constructor
' built it. The Load handler fills the lookup combos and, in edit mode, copies the record's fields
' into the controls. cmdSave_Click runs CheckInputData, builds a fresh HoSo from the controls,
' then inserts it or updates it by the stored ID_sv, logs the action and closes. The objHSSV field
' is the shared state that switches validation, loading and saving between the two modes.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports Janus.Windows.GridEX
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Data
Imports System.Data.SqlClient


Public Class frmThemSinhVienDangKyTuyenSinh


#Region "declare"
    Private ID_lops As String
    ''' <summary>
    ''' Nothing means insert mode; a value means edit mode and supplies the original Ma_sv, ID_sv
    ''' and field values.
    ''' </summary>
    Private objHSSV As HoSo
    Dim isEdited As Boolean = False
#End Region

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Stores ID_lops and leaves objHSSV as Nothing, so the form opens in insert mode.
    ''' </summary>
    Public Sub New(ByVal ID_lops As String)
        MyBase.New()
        Me.ID_lops = ID_lops
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call

    End Sub
    Public Sub New()
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call

    End Sub
    ''' <summary>
    ''' Edit-mode constructor; objHSSV is set here, before the Load handler reads it.
    ''' </summary>
    Public Sub New(ByVal _objHSSV As HoSo)
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call
        objHSSV = _objHSSV
    End Sub

#End Region

#Region "Function&Subs"



#Region "Data & Business"
    ''' <summary>
    ''' Runs every rule instead of stopping at the first, so each bad control gets its own error
    ''' icon. oCtrlFocus keeps only the first failing control in check order, and True is returned
    ''' only when none failed.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim oCtrlFocus As Control = Nothing


        Dim hosobll As New HoSo_BLL()
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()


        ' An empty Ma_sv passes; the duplicate check runs only on a non-empty value.
        If txtMa_sv.Text.Trim = "" Then
        Else
            ' In edit mode the record's own unchanged code skips the lookup, so it is not reported
            ' as its own duplicate; e.g. objHSSV.Ma_sv "SV01" with the box holding " SV01 " trims
            ' to equal and no query is made.
            If (objHSSV Is Nothing OrElse txtMa_sv.Text.Trim <> CStr(objHSSV.Ma_sv).Trim) AndAlso hosobll.CheckExist_MaSinhVien(txtMa_sv.Text) = True Then
                SetErrPro(txtMa_sv, ErrorProvider1, "Bạn hãy nhập lại mã sinh viên,mã này đã tồn tại!", ErrorIconAlignment.MiddleLeft)
                If (oCtrlFocus Is Nothing) Then oCtrlFocus = txtMa_sv
            End If
        End If

        If txtHo_Ten.Text.Trim = "" Then
            SetErrPro(txtHo_Ten, ErrorProvider1, "Bạn hãy nhập họ tên sinh viên !", ErrorIconAlignment.MiddleLeft)
            If (oCtrlFocus Is Nothing) Then oCtrlFocus = txtHo_Ten
        End If

        ' An unchecked DateTimePicker means no birth date was chosen.
        If dtmNgay_sinh.Checked = False Then
            SetErrPro(dtmNgay_sinh, ErrorProvider1, "Bạn hãy nhập ngày sinh của sinh viên !", ErrorIconAlignment.MiddleLeft)
            If (oCtrlFocus Is Nothing) Then oCtrlFocus = dtmNgay_sinh
        End If

        ' Trimmed empty text is not numeric, so the total score is effectively required.
        If Not IsNumeric(txtTongDiem.Text.Trim) Then
            SetErrPro(txtTongDiem, ErrorProvider1, "Tổng điểm phải là số !", ErrorIconAlignment.MiddleLeft)
            If (oCtrlFocus Is Nothing) Then oCtrlFocus = txtTongDiem
        End If

        If cmbHe.Text = "" Then
            SetErrPro(cmbHe, ErrorProvider1, "Bạn phải chọn hệ nhập học !", ErrorIconAlignment.MiddleLeft)
            If (oCtrlFocus Is Nothing) Then oCtrlFocus = cmbHe
        End If

        If cmbNam_nhap_hoc.Text = "" Then
            SetErrPro(cmbNam_nhap_hoc, ErrorProvider1, "Bạn phải chọn năm nhập học !", ErrorIconAlignment.MiddleLeft)
            If (oCtrlFocus Is Nothing) Then oCtrlFocus = cmbNam_nhap_hoc
        End If

        ' Under late binding a Nothing SelectedValue compares as zero, so having no selection also
        ' fails this rule.
        If cmbChuyenNganh.SelectedValue <= 0 Then
            SetErrPro(cmbChuyenNganh, ErrorProvider1, "Bạn phải chọn chuyên ngành !", ErrorIconAlignment.MiddleLeft)
            If (oCtrlFocus Is Nothing) Then oCtrlFocus = cmbChuyenNganh
        End If

        ' Note focus to the first wrong item and return false.
        If oCtrlFocus Is Nothing Then : Return True

        Else
            Beep()
            ThongBao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            oCtrlFocus.Focus()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Each table is loaded into its combo in turn; the class list comes from a Lop_BLL built with
    ''' the current user's dsID_lop_sql value.
    ''' </summary>
    Private Sub LoadCombos()
        Dim dmbll As New DanhMuc_BLL()
        Dim dt As New DataTable
        Dim bll As New Lop_BLL(gobjUser.dsID_lop_sql)
        dt = bll.He_dao_tao()
        FillCombo(cmbHe, dt)
        dt = bll.Lop
        FillCombo(cmbID_lop, dt)
        dt = dmbll.DanhMuc_Load("svTinh", "ID_tinh", "Ten_tinh")
        FillCombo(cmbID_tinh_ns, dt)
        dt = dmbll.DanhMuc_Load("svDoiTuong", "ID_dt", "Ten_dt")
        FillCombo(cmbID_doi_tuong, dt)
        dt = dmbll.DanhMuc_Load("svChuyenNganh", "ID_Chuyen_nganh", "Chuyen_nganh")
        FillCombo(cmbChuyenNganh, dt)
    End Sub
#End Region
#End Region

#Region "Event handlers"

    ''' <summary>
    ''' Fills Ma_sv with the value DanhSach_BLL returns for the selected class, and does nothing
    ''' when no class or a negative value is selected.
    ''' </summary>
    Private Sub btnHelp_code_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp_code.Click
        If cmbID_lop.SelectedValue Is Nothing Then Exit Sub
        If cmbID_lop.SelectedValue < 0 Then Exit Sub
        Dim bllDanhSach As DanhSach_BLL
        bllDanhSach = New DanhSach_BLL(CInt(cmbID_lop.SelectedValue))
        txtMa_sv.Text = bllDanhSach.GetMa_sv.ToString
    End Sub

    ''' <summary>
    ''' Combos must be filled before the record is copied in, otherwise the SelectedValue
    ''' assignments find no matching item.
    ''' </summary>
    Private Sub frmDanhsach_lop_add_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
        LoadCombos()
        Add_Nam_HienTai(cmbNam_nhap_hoc)
        If Not objHSSV Is Nothing Then
            Me.Text = "Cập nhật thông tin sinh viên nhập học"
            lblTitle.Text = "CẬP NHẬT THÔNG TIN SINH VIÊN NHẬP HỌC"
            cmbID_lop.SelectedText = objHSSV.Lop
            txtMa_sv.Text = objHSSV.Ma_sv
            txtSBD.Text = objHSSV.SBD
            txtHo_Ten.Text = objHSSV.Ho_ten
            dtmNgay_sinh.Checked = True
            dtmNgay_sinh.Value = objHSSV.Ngay_sinh
            txtTongDiem.Text = objHSSV.Tong_diem
            ' Gender is stored as the combo's item index, matching the save path, which writes
            ' SelectedIndex back as ID_gioi_tinh.
            cmbID_gioi_tinh.SelectedIndex = objHSSV.ID_gioi_tinh
            cmbID_tinh_ns.SelectedValue = objHSSV.ID_tinh_ns
            txtTongDiem.Text = objHSSV.Tong_diem
            cmbID_doi_tuong.SelectedValue = objHSSV.ID_doi_tuong_TC
            ' These two combos are matched by display text, not by key.
            cmbChuyenNganh.Text = objHSSV.Nganh_tuyen_sinh
            cmbHe.Text = objHSSV.He_nhap_hoc
        End If

    End Sub

    ''' <summary>
    ''' Fills the whole form with a top-to-bottom gradient (90 degrees) from gBgColor1 to gBgColor2,
    ''' disposing the brush after each paint.
    ''' </summary>
    Private Sub frmDanhsach_lop_add_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim myBrush As New Object
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        myBrush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(myBrush, 0, 0, Me.Width, Me.Height)
        CType(myBrush, IDisposable).Dispose()
    End Sub

    Private Sub frmDanhsach_lop_add_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If Not CheckInputData() Then Exit Sub
            Dim hoso As New HoSo, ID_sv As Integer, strDescriptionLog As String = ""
            Dim x As System.IO.MemoryStream
            hoso.Ho_ten = txtHo_Ten.Text
            hoso.Ngay_sinh = dtmNgay_sinh.Value
            hoso.He_nhap_hoc = cmbHe.Text
            hoso.ID_he_nhap_hoc = cmbHe.SelectedValue
            hoso.Nam_nhap_hoc = cmbNam_nhap_hoc.Text
            x = New System.IO.MemoryStream
            hoso.Anh = x.GetBuffer
            hoso.Ma_sv = txtMa_sv.Text.Trim
            hoso.SBD = txtSBD.Text
            hoso.Nganh_tuyen_sinh = cmbChuyenNganh.Text.Trim
            ' Derives ID_nganh_nhap_hoc from the chosen specialization row: selecting 7 reads the
            ' row whose ID_chuyen_nganh is 7 and takes its ID_nganh, or 0 if no row comes back.
            ' With no positive selection the field keeps the HoSo default.
            If cmbChuyenNganh.SelectedValue > 0 Then
                Dim sSql As String = "Select * from svChuyenNganh where ID_chuyen_nganh = '" + CInt(cmbChuyenNganh.SelectedValue).ToString + "'"
                Dim bllDanhmuc As New GarviLin.BLL.Business.DanhMuc_BLL()
                Dim dtbDanhmuc As DataTable = bllDanhmuc.LoadDanhMuc(sSql)
                Dim ID_nganh As Integer = 0
                If Not dtbDanhmuc Is Nothing AndAlso dtbDanhmuc.Rows.Count > 0 Then
                    ID_nganh = dtbDanhmuc.Rows(0).Item("ID_nganh")
                End If
                hoso.ID_nganh_nhap_hoc = ID_nganh
            End If

            hoso.Tong_diem = txtTongDiem.Text.Trim
            ' With the admission date picker unchecked, the current date and time is used.
            If dtpNgay_nhap_hoc.Checked Then
                hoso.Ngay_nhap_hoc = dtpNgay_nhap_hoc.Value
            Else
                hoso.Ngay_nhap_hoc = Date.Now
            End If
            ' Gender and target group are only assigned when a selection exists, otherwise the
            ' HoSo defaults remain.
            If cmbID_gioi_tinh.SelectedIndex >= 0 Then hoso.ID_gioi_tinh = cmbID_gioi_tinh.SelectedIndex
            hoso.ID_tinh_ns = cmbID_tinh_ns.SelectedValue

            If cmbID_doi_tuong.SelectedValue > 0 Then hoso.ID_doi_tuong_TC = cmbID_doi_tuong.SelectedValue
            Dim hosobll As New HoSo_BLL()
            ID_sv = 0
            strDescriptionLog = ""
            ' Insert mode: Insert_HoSo's result is not read, so the new ID_sv is fetched back by
            ' the Ma_sv text afterwards.
            If objHSSV Is Nothing Then
                hosobll.Insert_HoSo(hoso)
                ID_sv = hosobll.GetID_SV(txtMa_sv.Text)
                strDescriptionLog = "Thêm mới sinh viên " + hoso.Ho_ten + "; Ma_sv=" + hoso.Ma_sv
                SaveLog(LoaiSuKien.Them, strDescriptionLog)
                ThongBao("Đã bổ xung thành công sinh viên :" + txtHo_Ten.Text, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                'Update
                ID_sv = objHSSV.ID_sv
                ' The log line uses objHSSV.ID_sv, not the value Update_HoSo returns.
                ID_sv = hosobll.Update_HoSo(hoso, ID_sv)
                strDescriptionLog = "Cập nhật sinh viên " + hoso.Ho_ten + "; ID_sv=" + objHSSV.ID_sv.ToString()
                SaveLog(LoaiSuKien.Sua, strDescriptionLog)
                ThongBao("Đã cập nhật thành công thông tin sinh viên :" + txtHo_Ten.Text, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

            ' Reached only after a successful save; failed validation exits earlier and leaves the
            ' form open for correction.
            Me.Close()
        Catch ex As Exception
            ' Any exception from the business calls leaves the handler before Close, so the form
            ' stays open.
            Throw ex
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub
#End Region

End Class
