''' <summary>
''' Moves the students ticked in frmDanhsachlop (ID_sv list "12,15") to another class of the same
''' system and cohort. Noi_dung is the log text the caller built. Loading the classes and the
''' move belong to the class-list part (issue 7).
''' </summary>
Public Class frmDanhSachLopChuyenLop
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
        Throw New NotImplementedException()
    End Sub

    Private Sub Chuyen_lop()
        Throw New NotImplementedException()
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
