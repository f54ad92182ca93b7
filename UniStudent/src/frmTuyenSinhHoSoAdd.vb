' Declares the controls and the disposal logic of a Windows Forms dialog, plus three shared fields
' for handing state to it. The inputs are combo boxes, text boxes and check boxes, split across
' two tab pages and several group boxes, with a grid of check-box and text columns and an error
' provider. The constructor builds the control tree, Dispose tears it down, and the Imports let
' the rest of the partial class call shared members of the imported modules without qualifying
' them.
Imports GarviLin.UniLibrary.clsMain
Imports GarviLin.UniLibrary.clsError
Imports UniStudent.ERP
Imports UniStudent.clsThuChi
Imports UniStudent.ERP.ERPCommon
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports C1.C1FlexGrid.CellStyleFlags

Partial Public Class frmTuyenSinhHoSoAdd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The WithEvents control fields below are assigned only by InitializeComponent, so the
    ''' constructor must call it before any other code touches a control, or that code meets
    ''' Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Form still releases its window handle and child controls
        ' even if disposing the component container throws.
        Try
            ' When disposing is False the call comes from the finalizer, and managed objects such
            ' as the container must not be touched. The container is Nothing when no non-visual
            ' component was added, so the check also avoids a NullReferenceException.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This runs on both the disposing and the finalizer path, so the base class always
            ' gets its own cleanup.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmbID_chuyen_nganh As System.Windows.Forms.ComboBox
    Friend WithEvents cmbID_he As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtTong_diem As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cmbID_gioi_tinh As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    ''' <summary>
    ''' The ErrorProvider draws an icon beside a control once an error string is set for it;
    ''' clearing the string with an empty value removes the icon.
    ''' </summary>
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtTon_giao As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cmbID_khu_vuc_tuyen_sinh As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtDiem_UT_DT As System.Windows.Forms.TextBox
    Friend WithEvents txtDiem_UT_KV As System.Windows.Forms.TextBox
    Friend WithEvents txtNam_tot_nghiep As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtMa_truongTHPT As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtSo_dien_thoai_me As System.Windows.Forms.TextBox
    Friend WithEvents txtSo_dien_thoai_bo As System.Windows.Forms.TextBox
    Friend WithEvents txtDiem_TBHK As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents cmbXa_phuong_tt As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDot_thi_tuyen_sinh As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtTrinh_do_van_hoa As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtId_Noi_Cap_Cmnd As System.Windows.Forms.TextBox
    Friend WithEvents cmbID_dan_toc As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Cells in the check-box column return their state as an object value, which may be Nothing or
    ''' DBNull for new or unbound rows, so code that reads it should convert with care.
    ''' </summary>
    Friend WithEvents grdViewGiayTo As System.Windows.Forms.DataGridView
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ten_Giay_to As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_nop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtQue_quan As System.Windows.Forms.TextBox
    Friend WithEvents chkRut_ho_so As System.Windows.Forms.CheckBox
    Friend WithEvents cmbID_giao_vien_tu_van As System.Windows.Forms.ComboBox
    Friend WithEvents txtTu_van_tuyen_sinh As System.Windows.Forms.TextBox
    Friend WithEvents lblBo_mon As System.Windows.Forms.Label
    Friend WithEvents txtGhi_chu_tuyen_sinh As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents cmbID_bo_mon_tu_van As System.Windows.Forms.ComboBox
    Friend WithEvents GroupTALTEVEL As System.Windows.Forms.GroupBox
    Friend WithEvents lblNoi_dang_ky_bao_hiem As System.Windows.Forms.Label
    Friend WithEvents txtNoi_dang_ky_bao_hiem As System.Windows.Forms.TextBox
    Friend WithEvents txtSize_quan As System.Windows.Forms.TextBox
    Friend WithEvents txtSize_ao As System.Windows.Forms.TextBox
    Friend WithEvents lblSizeao As System.Windows.Forms.Label
    Friend WithEvents chkHoc_van_hoa_THPT As System.Windows.Forms.CheckBox
    Friend WithEvents lblSizequan As System.Windows.Forms.Label
    Friend WithEvents lblGiao_vien_tu_van As System.Windows.Forms.Label
    Friend WithEvents lblNguoi_tu_van As System.Windows.Forms.Label
    Friend WithEvents GroupSOLVEVIK As System.Windows.Forms.GroupBox
    Friend WithEvents chkDa_co_bang_so_cap As System.Windows.Forms.CheckBox
    Friend WithEvents chkCo_quan_cu_di_hoc As System.Windows.Forms.CheckBox
    Friend WithEvents GroupTuVanTuyenSinh As System.Windows.Forms.GroupBox
    Friend WithEvents chkNop_le_phi As System.Windows.Forms.CheckBox
    Friend WithEvents lblTo_hop_xet_tuyen As System.Windows.Forms.Label
    Friend WithEvents txtTo_hop_xet_tuyen As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Being Shared, these three values belong to the type, not to one form. Every instance reads
    ''' the same values, and whatever a caller sets stays until the next set, even after the form
    ''' closes. Until they are assigned, is_edit is False and ID_ho_so is 0.
    ''' </summary>
    Public Shared is_edit As Boolean
    Public Shared ID_ho_so As Integer
    ''' <summary>
    ''' The DataView is a reference type, so this field holds the caller's own view rather than a
    ''' copy. Filters or sorts applied through it are seen by every holder of that same view. It is
    ''' Nothing until assigned.
    ''' </summary>
    Public Shared Ho_so As DataView
End Class
