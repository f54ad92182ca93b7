''' <summary>
''' Moves the students ticked in frmDanhsachlop (ID_sv list "12,15") to another class of the same
''' system and cohort. Noi_dung is the log text the caller built.
''' </summary>
Public Class frmDanhSachLopChuyenLop
    ''' <summary>
    ''' The constructor sets these four fields once. mDanh_sach is the comma-separated ID_sv list,
    ''' and mID_he with mKhoa_hoc limit the target classes in Load_Lop.
    ''' </summary>
    Private mKhoa_hoc As Integer = 0
    Private mDanh_sach As String = ""
    Private mID_he As Integer = 0
    Private mNoi_dung As String = ""

    Public Sub New(ByVal Khoa_hoc As Integer, ByVal Danh_sach As String, ByVal ID_he As Integer, ByVal Noi_dung As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        mKhoa_hoc = Khoa_hoc
        mDanh_sach = Danh_sach
        mID_he = ID_he
        mNoi_dung = Noi_dung
        ' The label counts the comma-separated parts, so "12,15" shows 2. An empty list leaves the
        ' label's designer text.
        If Danh_sach <> "" Then lblSo_sv_value.Text = Danh_sach.Split(","c).Length.ToString
    End Sub

    Private Sub frmDanhSachLopChuyenLop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Load_Lop()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Load_Lop()
        ' Các lớp đang học cùng hệ và khóa học, trong các lớp người dùng được xem.
        Dim cls As New GarviLin.BLL.Business.Lop_BLL(gobjUser.dsID_lop_sql)
        Dim dt As DataTable = cls.Lop_hoc(mID_he, 0, mKhoa_hoc, 0)
        ' DataSource is cleared before the members are set so the rebinding uses them.
        ' SelectedIndex -1 leaves no class chosen, which makes the check in Chuyen_lop require an
        ' explicit choice.
        cmbID_lop.DataSource = Nothing
        cmbID_lop.DisplayMember = "Ten_lop"
        cmbID_lop.ValueMember = "ID_lop"
        cmbID_lop.DataSource = dt
        cmbID_lop.SelectedIndex = -1
    End Sub

    Private Sub Chuyen_lop()
        If cmbID_lop.SelectedIndex < 0 OrElse cmbID_lop.SelectedValue Is Nothing Then
            Thongbao("Bạn hãy chọn lớp chuyển đến !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            cmbID_lop.Focus()
            Exit Sub
        End If
        ' The target ID is read before the confirmation, and it is the only class the loop below
        ' keeps for each student.
        Dim ID_lop_moi As Integer = CInt(cmbID_lop.SelectedValue)
        If Thongbao("Bạn có muốn chuyển " & lblSo_sv_value.Text & " sinh viên sang lớp " & cmbID_lop.Text & " không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Exit Sub
        Dim clsDanhSach As New GarviLin.BLL.Business.DanhSach_BLL
        Dim clsDanhMuc As New GarviLin.BLL.Business.DanhMuc_BLL
        ' Each student is moved separately, and parts that do not parse as integers are skipped.
        ' An exception part-way leaves the earlier students already moved, and cmdSave_Click
        ' reports it with the form still open.
        For Each strID As String In mDanh_sach.Split(","c)
            Dim ID_sv As Integer
            If Not Integer.TryParse(strID.Trim, ID_sv) Then Continue For
            ' Bỏ sinh viên khỏi lớp đang học (khác lớp mới), rồi thêm vào lớp mới.
            Dim dtLop As DataTable = clsDanhMuc.DanhMuc_Load("SELECT ID_lop FROM svDanhSach WHERE Active = 1 AND ID_sv = " & ID_sv.ToString)
            For Each dr As DataRow In dtLop.Rows
                ' Active rows already in the target class are not deleted, and every other active
                ' class row of the student is.
                If CInt(dr("ID_lop")) <> ID_lop_moi Then clsDanhSach.Delete_DanhSach(ID_sv, CInt(dr("ID_lop")))
            Next
            Dim obj As New GarviLin.Entity.Entity.DanhSach
            obj.ID_sv = ID_sv
            obj.ID_lop = ID_lop_moi
            obj.Active = True
            clsDanhSach.Insert_DanhSach(obj)
        Next
        ' One log entry is written after the whole loop, joining the caller's text with the target
        ' class name.
        SaveLog(LoaiSuKien.Sua, mNoi_dung & " sang lớp " & cmbID_lop.Text)
        Thongbao("Bạn đã chuyển lớp thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Chuyen_lop()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
