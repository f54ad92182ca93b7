Partial Class frmNhatKyDiemDanhLop
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Friend WithEvents cmdImport_excel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSaoChepDiemDanh As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdLuuTheoDanhSach As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdThongKeTyLeTheoGianVien As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtID_cb As System.Windows.Forms.TextBox
    Friend WithEvents txtTen_lop As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtTen_mon As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents chkChua_nhap_sv As System.Windows.Forms.CheckBox
    Friend WithEvents chkChua_nhap_so_tiet As System.Windows.Forms.CheckBox
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkNghi_hoc_tim_kiem As System.Windows.Forms.CheckBox
    Friend WithEvents chkNghi_hoc As System.Windows.Forms.CheckBox
    Friend WithEvents chkDi_hoc_tim_kiem As System.Windows.Forms.CheckBox
    Friend WithEvents cmdThongKeGioGiangGiaoVien As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdBaoCaoThatThoatGioTheoLop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdThongKeDiHocTheoKhoaHoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkKhong_ghi_hinh_tim_kiem As System.Windows.Forms.CheckBox
    Friend WithEvents chkKhong_thoat_lop_tim_kiem As System.Windows.Forms.CheckBox
    Friend WithEvents chkThat_thoat_gio_tim_kiem As System.Windows.Forms.CheckBox
    Friend WithEvents cmdTongHop As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtCreateUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents chkHoc_bu As System.Windows.Forms.CheckBox
    Friend WithEvents chkHoc_bu_tim_kiem As System.Windows.Forms.CheckBox
    Friend WithEvents chkHocTheoTKB_tim_kiem As System.Windows.Forms.CheckBox
    Friend WithEvents chkKhong_bat_cam As System.Windows.Forms.CheckBox
    Friend WithEvents chkKhong_bat_cam_tim_kiem As System.Windows.Forms.CheckBox
    Friend WithEvents txtSi_so_di_hoc_dd As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtSi_so_lop_dd As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents chkGVKhongDiemDanh As System.Windows.Forms.CheckBox
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ngay_diem_danh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop_tc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_mon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_khoa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Khoa_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hoc_ky As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_cb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Bo_mon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ky_hieu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nhom_thu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lop_ghep As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ten_lop_ghep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Thu_diem_danh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ca_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Phong_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Si_so_lop_dd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Si_so_lop As System.Windows.Forms.DataGridViewTextBoxColumn
#End Region
End Class
