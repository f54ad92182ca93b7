' Declares a Windows Forms form's grid columns and private working state, and sets up its
' construction and disposal. There are eighteen grid columns: the first is a check-box column and
' the rest are text columns. The private fields hold data tables, business-layer objects and
' numeric settings that other code in the class reads and fills. Creating the form builds its
' controls, and disposing it releases its component container before the base form cleans up.
Imports GarviLin.Catalogue
Imports GarviLin.BLL.Business
Imports GarviLin.BLL.Utilities
Imports HttpDownload.DownloadFile
Imports GarviLin.MarkCore.Business
Imports GarviLin.Entity
Imports GarviLin.UniLibrary.StringLibrary
Imports ADODB
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmXetHocBong
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each column is declared WithEvents, so handlers in the class can attach to it with Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_dt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBCHT10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_thuong_hoc_bong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Xep_loai_HT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBCHT4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Xep_loai_HT4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_diem_rl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Xep_loai_RL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Xep_loai_HB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tien As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Xu_ly_ky_luat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_mon_diem_thi_duoi_5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_mon_thi_lai As System.Windows.Forms.DataGridViewTextBoxColumn

    Private Loader As Boolean = False
    Private dsID_lop As String = ""
    ''' <summary>
    ''' These tables stay Nothing until code assigns them, so reading one before that raises a null
    ''' reference error.
    ''' </summary>
    Private dtDSSV As DataTable
    Private dtDiem As DataTable
    Private dtKL As DataTable
    Private dtRL As DataTable
    Private dtXetHocBong As DataTable
    ''' <summary>
    ''' A new business object is created with each form instance, so separate forms never share one.
    ''' </summary>
    Private clsXetHocBong As New DanhSachHocBong_BLL
    Private Diem_hoc_phan_dat_xethocbong As Double = 0
    Private Diem_thi_dat_xethocbong As Double = 0
    Private Diem_kiem_tra_dat_xethocbong As Double = 0
    Private ThangDiem_XetHocBong As Integer = 0
    Private Kiem_tra_diem_thi_duoi5 As Integer = 0
    Private DiemRenluyen_QuyDoi As Double = 0
    Private TBCMR_XetHocBong As Integer = 0
    Private TBCHT_lam_tron As Integer = 0
    Private Diem_RL_QD_LamTron As Integer = 0
    ''' <summary>
    ''' This is the only numeric setting that starts at 1; the ones without an initializer default
    ''' to 0.
    ''' </summary>
    Private Uu_tien_diem_hoc_tap As Integer = 1
    Private Muc_xu_ly_ky_luat As Double
    Private Muc_xu_ly_TBK As Double
    Private TBCRL_lam_tron As Integer
    Private clsDiemCore As New DiemTongHop
    Private QC As New QuyCheDaoTao
    Private dsXepLoaiHocTap As GarviLin.Entity.Entity.XepLoaiHocTap
    Private dsXepLoaiHocTap10 As GarviLin.Entity.Entity.Xeploaihoctap_thangdiem10
    ''' <summary>
    ''' A class-level Dim is Private by default, so this counter behaves like the fields above.
    ''' </summary>
    Dim Tong_so_sv As Integer = 0

    ''' <summary>
    ''' InitializeComponent runs first so the declared controls exist before any other code touches
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call, and the check skips a
        ' container that was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
