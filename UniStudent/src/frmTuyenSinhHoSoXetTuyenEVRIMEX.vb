' Declares the fields of a Windows Forms form: a tool strip of command buttons and drop-down print
' menu items, two tab pages of filter combo boxes, text boxes and labels, two DataGridViews with
' their column objects, an ErrorProvider, and one private Boolean flag. Every control field is
' declared WithEvents, so any method in the class with a matching Handles clause is attached to
' that control's events, and it is reattached automatically if the field is assigned a different
' instance. The DesignerGenerated attribute marks the class as maintained by the Windows Forms
' designer, which generates these declarations together with the code that creates and places the
' controls.
Imports GarviLin.BLL
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTuyenSinhHoSoXetTuyenEVRIMEX
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Standard designer container. Components created against it are disposed when it is disposed,
    ''' so it ties their lifetime to the form's.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDel As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A ToolStripDropDownButton shows a menu rather than raising a single click action. Its Click
    ''' handler fires when the button is pressed, and each ToolStripMenuItem under it raises its own
    ''' Click event.
    ''' </summary>
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrint_HSTuyenSinh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_TongHopHoSo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdXet_tuyen As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' This grid is a separate control from grdViewGiayBaoNhaohoc below. Selection, sorting and
    ''' edits in one do not affect the other.
    ''' </summary>
    Friend WithEvents grdDanhSachThiSinh As System.Windows.Forms.DataGridView
    Friend WithEvents cmbID_he As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_tuyen_sinh As System.Windows.Forms.ComboBox
    Friend WithEvents lblDan_toc As System.Windows.Forms.Label
    Friend WithEvents optCheckAll As System.Windows.Forms.CheckBox
    Friend WithEvents lblSo_ho_so As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    ''' <summary>
    ''' An ErrorProvider shows an icon beside whichever control is passed to its SetError method. It
    ''' holds one message per control until that message is replaced.
    ''' </summary>
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    ''' <summary>
    ''' A TabPage's controls still exist while another tab is selected. Fields on either page can be
    ''' read or set from any handler, whatever tab is visible.
    ''' </summary>
    Friend WithEvents TabXetDuyetHoSo As System.Windows.Forms.TabPage
    Friend WithEvents TabInGiayBaoNhapHoc As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPhan_tram_chi_tieu_vuot_can_tren As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblCheckNganh As System.Windows.Forms.Label
    Friend WithEvents grdViewGiayBaoNhaohoc As System.Windows.Forms.DataGridView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' cmbID_he1, cmbNam_tuyen_sinh1 and cmbID_chuyen_nganh1 are independent of cmbID_he and
    ''' cmbNam_tuyen_sinh. Choosing a value in one combo box does not change its counterpart unless
    ''' code copies it across, and each raises its own events.
    ''' </summary>
    Friend WithEvents cmbID_he1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_tuyen_sinh1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbID_chuyen_nganh1 As System.Windows.Forms.ComboBox
    Friend WithEvents txtKhoa_hoc As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtDia_diem As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents optCheckAll_GoiNhapHoc As System.Windows.Forms.CheckBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtThoi_gian As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblSo_ho_so_nhap_hoc As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    ''' <summary>
    ''' This is a plain CheckBox, so its Checked value is read when needed. It raises CheckedChanged
    ''' only when a handler for that event is attached.
    ''' </summary>
    Friend WithEvents chkInTructiep As System.Windows.Forms.CheckBox
    Friend WithEvents cmdChuyenDuLieuTrungTuyen As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdInGiayBao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdInPhongBiThu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdViewXetTuyen As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbPhuong_an_xet As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The generically numbered column fields from here to DataGridViewTextBoxColumn34 belong to
    ''' whichever grid's Columns collection they are added to. Their order on screen follows that
    ''' collection and each column's DisplayIndex, not the order of these declarations.
    ''' </summary>
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_he2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdPrint_QS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_DS1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_DS2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtSo_nguyen_vong As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMa_ho_so As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbKet_qua_xet As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cmbID_nganh As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cmbHienThi As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtPhan_tram_chi_tieu_vuot_can_duoi As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtDiem_thay_doi As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Chon is a check-box column. An unchecked cell's Value may be Nothing or False depending on
    ''' the data source, so code reading it should treat both as unchecked.
    ''' </summary>
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    ''' <summary>
    ''' These named columns are fields for code access. Looking up a cell by a string such as
    ''' Cells("Ma_ho_so") uses the column's Name property, which is separate from the field name.
    ''' Renaming one without the other breaks string lookups.
    ''' </summary>
    Friend WithEvents Ma_ho_so As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gioi_tinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Noi_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dienthoai_canhan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Email As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_nganh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_to_hop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Thu_tu_xet As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Tong_diem_xet_tuyen and Tong_diem are distinct columns. A grid cell holds whatever value its
    ''' source supplies, so any arithmetic on these scores must convert the cell Value first.
    ''' </summary>
    Friend WithEvents Tong_diem_xet_tuyen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_diem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_UT_DT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_UT_DT1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_UT_KV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_KV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nguoi_tiep_nhan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_tiep_nhan As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' These two declarations use unqualified Label and ComboBox. They resolve through namespace
    ''' imports to the same System.Windows.Forms types as the fully qualified fields above.
    ''' </summary>
    Friend WithEvents Label27 As Label
    Friend WithEvents cmbDot_xet As ComboBox
    ''' <summary>
    ''' Private and not WithEvents, so it raises nothing and is visible only inside this class. As a
    ''' Boolean field it starts as False until code assigns it.
    ''' </summary>
    Private mIn_nhieu As Boolean

End Class
