<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDanhSachHoTroHocPhiOnline
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDanhSachHoTroHocPhiOnline))
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Me.ToolStrip = New System.Windows.Forms.ToolStrip
		Me.cmdSearchDK = New System.Windows.Forms.ToolStripButton
		Me.cmdDangKy = New System.Windows.Forms.ToolStripButton
		Me.cmdDuyet_dang_ky = New System.Windows.Forms.ToolStripButton
		Me.cmdXoaXetDuyet = New System.Windows.Forms.ToolStripButton
		Me.cmdLich_dang_ky = New System.Windows.Forms.ToolStripButton
		Me.cmdLoaiChiTieuTinh = New System.Windows.Forms.ToolStripButton
		Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton
		Me.cmdPrintChiTiet = New System.Windows.Forms.ToolStripMenuItem
		Me.cmdPrintTongHop = New System.Windows.Forms.ToolStripMenuItem
		Me.cmdPrintChiTietMau2 = New System.Windows.Forms.ToolStripMenuItem
		Me.cmdPrintChiTietMau3 = New System.Windows.Forms.ToolStripMenuItem
		Me.cmdPrintChiTietMau4 = New System.Windows.Forms.ToolStripMenuItem
		Me.cmdExcel = New System.Windows.Forms.ToolStripButton
		Me.cmdClose = New System.Windows.Forms.ToolStripButton
		Me.Label1 = New System.Windows.Forms.Label
		Me.cmbNam_hoc = New System.Windows.Forms.ComboBox
		Me.lblLan_cap = New System.Windows.Forms.Label
		Me.cmbHoc_ky = New System.Windows.Forms.ComboBox
		Me.C1Report1 = New C1.C1Report.C1Report
		Me.chkAll = New System.Windows.Forms.CheckBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.txtMa_ten_sv = New System.Windows.Forms.TextBox
		Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.radKhongDuDK = New System.Windows.Forms.RadioButton
		Me.radDuDK = New System.Windows.Forms.RadioButton
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.txtLy_do = New System.Windows.Forms.TextBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.dtmNgay_qd = New System.Windows.Forms.DateTimePicker
		Me.txtSo_QD = New System.Windows.Forms.TextBox
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.grdViewSinhVienHoTroHPDangKy = New System.Windows.Forms.DataGridView
		Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
		Me.labSo_ban_ghi = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.dtpTu_ngay = New System.Windows.Forms.DateTimePicker
		Me.Label13 = New System.Windows.Forms.Label
		Me.dtpDen_ngay = New System.Windows.Forms.DateTimePicker
		Me.cmbTrang_thai = New System.Windows.Forms.ComboBox
		Me.Label15 = New System.Windows.Forms.Label
		Me.cmbID_loai_chi_tieu = New System.Windows.Forms.ComboBox
		Me.Label5 = New System.Windows.Forms.Label
		Me.cmbID_tinh_dau_thau = New System.Windows.Forms.ComboBox
		Me.Label14 = New System.Windows.Forms.Label
		Me.cmbThu_tu_uu_tien = New System.Windows.Forms.ComboBox
		Me.Label16 = New System.Windows.Forms.Label
		Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop
		Me.Label17 = New System.Windows.Forms.Label
		Me.cmbNhom_chi_tieu = New System.Windows.Forms.ComboBox
		Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn
		Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Khoa_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Ten_loai_chi_tieu = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Thu_tu_uu_tien = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Ten_tinh_dau_thau = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Ten_tinh_tt = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Ngay_dang_ky = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Ten_trang_thai = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.SoQD = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Ngay_quyet_dinh = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Hoc_ky = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Nam_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Noi_dung = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Nguoi_duyet = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Ngay_duyet = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.cmbID_tinh_thuong_tru = New System.Windows.Forms.ComboBox
		Me.Label18 = New System.Windows.Forms.Label
		Me.Label19 = New System.Windows.Forms.Label
		Me.cmbHienThi = New System.Windows.Forms.ComboBox
		Me.ToolStrip.SuspendLayout()
		CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox1.SuspendLayout()
		CType(Me.grdViewSinhVienHoTroHPDangKy, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'ToolStrip
		'
		resources.ApplyResources(Me.ToolStrip, "ToolStrip")
		Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSearchDK, Me.cmdDangKy, Me.cmdDuyet_dang_ky, Me.cmdXoaXetDuyet, Me.cmdLich_dang_ky, Me.cmdLoaiChiTieuTinh, Me.cmdPrint, Me.cmdExcel, Me.cmdClose})
		Me.ToolStrip.Name = "ToolStrip"
		Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
		'
		'cmdSearchDK
		'
		Me.cmdSearchDK.Image = My.Resources.Resources.search_pointer
		resources.ApplyResources(Me.cmdSearchDK, "cmdSearchDK")
		Me.cmdSearchDK.Name = "cmdSearchDK"
		'
		'cmdDangKy
		'
		Me.cmdDangKy.Image = My.Resources.Resources.Add
		resources.ApplyResources(Me.cmdDangKy, "cmdDangKy")
		Me.cmdDangKy.Name = "cmdDangKy"
		'
		'cmdDuyet_dang_ky
		'
		Me.cmdDuyet_dang_ky.Image = My.Resources.Resources.ok
		resources.ApplyResources(Me.cmdDuyet_dang_ky, "cmdDuyet_dang_ky")
		Me.cmdDuyet_dang_ky.Name = "cmdDuyet_dang_ky"
		'
		'cmdXoaXetDuyet
		'
		Me.cmdXoaXetDuyet.Image = My.Resources.Resources.Delete
		resources.ApplyResources(Me.cmdXoaXetDuyet, "cmdXoaXetDuyet")
		Me.cmdXoaXetDuyet.Name = "cmdXoaXetDuyet"
		'
		'cmdLich_dang_ky
		'
		Me.cmdLich_dang_ky.Image = My.Resources.Resources.ChuongTrinhDaoTao
		resources.ApplyResources(Me.cmdLich_dang_ky, "cmdLich_dang_ky")
		Me.cmdLich_dang_ky.Name = "cmdLich_dang_ky"
		'
		'cmdLoaiChiTieuTinh
		'
		Me.cmdLoaiChiTieuTinh.Image = My.Resources.Resources.checkmark
		resources.ApplyResources(Me.cmdLoaiChiTieuTinh, "cmdLoaiChiTieuTinh")
		Me.cmdLoaiChiTieuTinh.Name = "cmdLoaiChiTieuTinh"
		'
		'cmdPrint
		'
		Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrintChiTiet, Me.cmdPrintTongHop, Me.cmdPrintChiTietMau2, Me.cmdPrintChiTietMau3, Me.cmdPrintChiTietMau4})
		Me.cmdPrint.Image = My.Resources.Resources.Print
		resources.ApplyResources(Me.cmdPrint, "cmdPrint")
		Me.cmdPrint.Name = "cmdPrint"
		'
		'cmdPrintChiTiet
		'
		Me.cmdPrintChiTiet.Image = My.Resources.Resources.Print
		Me.cmdPrintChiTiet.Name = "cmdPrintChiTiet"
		resources.ApplyResources(Me.cmdPrintChiTiet, "cmdPrintChiTiet")
		'
		'cmdPrintTongHop
		'
		Me.cmdPrintTongHop.Image = My.Resources.Resources.Print
		Me.cmdPrintTongHop.Name = "cmdPrintTongHop"
		resources.ApplyResources(Me.cmdPrintTongHop, "cmdPrintTongHop")
		'
		'cmdPrintChiTietMau2
		'
		Me.cmdPrintChiTietMau2.Image = My.Resources.Resources.Print
		Me.cmdPrintChiTietMau2.Name = "cmdPrintChiTietMau2"
		resources.ApplyResources(Me.cmdPrintChiTietMau2, "cmdPrintChiTietMau2")
		'
		'cmdPrintChiTietMau3
		'
		Me.cmdPrintChiTietMau3.Image = My.Resources.Resources.Print
		Me.cmdPrintChiTietMau3.Name = "cmdPrintChiTietMau3"
		resources.ApplyResources(Me.cmdPrintChiTietMau3, "cmdPrintChiTietMau3")
		'
		'cmdPrintChiTietMau4
		'
		Me.cmdPrintChiTietMau4.Image = My.Resources.Resources.Print
		Me.cmdPrintChiTietMau4.Name = "cmdPrintChiTietMau4"
		resources.ApplyResources(Me.cmdPrintChiTietMau4, "cmdPrintChiTietMau4")
		'
		'cmdExcel
		'
		Me.cmdExcel.Image = My.Resources.Resources.excel
		resources.ApplyResources(Me.cmdExcel, "cmdExcel")
		Me.cmdExcel.Name = "cmdExcel"
		'
		'cmdClose
		'
		Me.cmdClose.Image = My.Resources.Resources.Close
		resources.ApplyResources(Me.cmdClose, "cmdClose")
		Me.cmdClose.Name = "cmdClose"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.Label1, "Label1")
		Me.Label1.Name = "Label1"
		'
		'cmbNam_hoc
		'
		Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
		Me.cmbNam_hoc.Name = "cmbNam_hoc"
		'
		'lblLan_cap
		'
		Me.lblLan_cap.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblLan_cap, "lblLan_cap")
		Me.lblLan_cap.Name = "lblLan_cap"
		'
		'cmbHoc_ky
		'
		Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cmbHoc_ky, "cmbHoc_ky")
		Me.cmbHoc_ky.Name = "cmbHoc_ky"
		'
		'C1Report1
		'
		Me.C1Report1.ReportDefinition = resources.GetString("C1Report1.ReportDefinition")
		Me.C1Report1.ReportName = "C1Report1"
		'
		'chkAll
		'
		resources.ApplyResources(Me.chkAll, "chkAll")
		Me.chkAll.BackColor = System.Drawing.Color.Transparent
		Me.chkAll.Name = "chkAll"
		Me.chkAll.UseVisualStyleBackColor = False
		'
		'Label3
		'
		resources.ApplyResources(Me.Label3, "Label3")
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Name = "Label3"
		'
		'txtMa_ten_sv
		'
		resources.ApplyResources(Me.txtMa_ten_sv, "txtMa_ten_sv")
		Me.txtMa_ten_sv.Name = "txtMa_ten_sv"
		'
		'DataGridViewTextBoxColumn1
		'
		Me.DataGridViewTextBoxColumn1.DataPropertyName = "ID_lop"
		resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
		Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
		Me.DataGridViewTextBoxColumn1.ReadOnly = True
		'
		'DataGridViewTextBoxColumn2
		'
		Me.DataGridViewTextBoxColumn2.DataPropertyName = "Ma_sv"
		resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
		Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
		Me.DataGridViewTextBoxColumn2.ReadOnly = True
		'
		'DataGridViewTextBoxColumn3
		'
		Me.DataGridViewTextBoxColumn3.DataPropertyName = "Ho_ten"
		resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
		Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
		Me.DataGridViewTextBoxColumn3.ReadOnly = True
		'
		'DataGridViewTextBoxColumn4
		'
		Me.DataGridViewTextBoxColumn4.DataPropertyName = "Ngay_sinh"
		DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle1.Format = "dd/MM/yyyy"
		Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle1
		resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
		Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
		Me.DataGridViewTextBoxColumn4.ReadOnly = True
		'
		'DataGridViewTextBoxColumn5
		'
		Me.DataGridViewTextBoxColumn5.DataPropertyName = "Ten_lop"
		resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
		Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
		Me.DataGridViewTextBoxColumn5.ReadOnly = True
		'
		'DataGridViewTextBoxColumn6
		'
		Me.DataGridViewTextBoxColumn6.DataPropertyName = "ID_khoa"
		resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
		Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
		Me.DataGridViewTextBoxColumn6.ReadOnly = True
		'
		'DataGridViewTextBoxColumn7
		'
		Me.DataGridViewTextBoxColumn7.DataPropertyName = "Ten_khoa"
		resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
		Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
		Me.DataGridViewTextBoxColumn7.ReadOnly = True
		'
		'DataGridViewTextBoxColumn8
		'
		Me.DataGridViewTextBoxColumn8.DataPropertyName = "Ghi_chu"
		resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
		Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
		'
		'DataGridViewTextBoxColumn9
		'
		Me.DataGridViewTextBoxColumn9.DataPropertyName = "ID_sv"
		resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
		Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
		Me.DataGridViewTextBoxColumn9.ReadOnly = True
		'
		'DataGridViewTextBoxColumn10
		'
		Me.DataGridViewTextBoxColumn10.DataPropertyName = "Ma_sv"
		resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
		Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
		Me.DataGridViewTextBoxColumn10.ReadOnly = True
		'
		'DataGridViewTextBoxColumn11
		'
		Me.DataGridViewTextBoxColumn11.DataPropertyName = "Ho_ten"
		resources.ApplyResources(Me.DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
		Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
		Me.DataGridViewTextBoxColumn11.ReadOnly = True
		'
		'DataGridViewTextBoxColumn12
		'
		Me.DataGridViewTextBoxColumn12.DataPropertyName = "Ngay_sinh"
		DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle4.Format = "dd/MM/yyyy"
		Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle4
		resources.ApplyResources(Me.DataGridViewTextBoxColumn12, "DataGridViewTextBoxColumn12")
		Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
		Me.DataGridViewTextBoxColumn12.ReadOnly = True
		'
		'DataGridViewTextBoxColumn13
		'
		Me.DataGridViewTextBoxColumn13.DataPropertyName = "ID_lop"
		resources.ApplyResources(Me.DataGridViewTextBoxColumn13, "DataGridViewTextBoxColumn13")
		Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
		Me.DataGridViewTextBoxColumn13.ReadOnly = True
		'
		'DataGridViewTextBoxColumn14
		'
		Me.DataGridViewTextBoxColumn14.DataPropertyName = "Ten_lop"
		resources.ApplyResources(Me.DataGridViewTextBoxColumn14, "DataGridViewTextBoxColumn14")
		Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
		Me.DataGridViewTextBoxColumn14.ReadOnly = True
		'
		'DataGridViewTextBoxColumn15
		'
		Me.DataGridViewTextBoxColumn15.DataPropertyName = "ID_khoa"
		resources.ApplyResources(Me.DataGridViewTextBoxColumn15, "DataGridViewTextBoxColumn15")
		Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
		Me.DataGridViewTextBoxColumn15.ReadOnly = True
		'
		'DataGridViewTextBoxColumn16
		'
		Me.DataGridViewTextBoxColumn16.DataPropertyName = "Ten_khoa"
		resources.ApplyResources(Me.DataGridViewTextBoxColumn16, "DataGridViewTextBoxColumn16")
		Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
		Me.DataGridViewTextBoxColumn16.ReadOnly = True
		'
		'GroupBox1
		'
		Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
		Me.GroupBox1.Controls.Add(Me.radKhongDuDK)
		Me.GroupBox1.Controls.Add(Me.radDuDK)
		Me.GroupBox1.Controls.Add(Me.Label9)
		Me.GroupBox1.Controls.Add(Me.Label8)
		Me.GroupBox1.Controls.Add(Me.Label7)
		Me.GroupBox1.Controls.Add(Me.Label2)
		Me.GroupBox1.Controls.Add(Me.txtLy_do)
		Me.GroupBox1.Controls.Add(Me.Label4)
		Me.GroupBox1.Controls.Add(Me.dtmNgay_qd)
		Me.GroupBox1.Controls.Add(Me.txtSo_QD)
		Me.GroupBox1.Controls.Add(Me.Label1)
		Me.GroupBox1.Controls.Add(Me.Label6)
		Me.GroupBox1.Controls.Add(Me.cmbNam_hoc)
		Me.GroupBox1.Controls.Add(Me.lblLan_cap)
		Me.GroupBox1.Controls.Add(Me.Label10)
		Me.GroupBox1.Controls.Add(Me.cmbHoc_ky)
		resources.ApplyResources(Me.GroupBox1, "GroupBox1")
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.TabStop = False
		'
		'radKhongDuDK
		'
		resources.ApplyResources(Me.radKhongDuDK, "radKhongDuDK")
		Me.radKhongDuDK.Name = "radKhongDuDK"
		Me.radKhongDuDK.UseVisualStyleBackColor = True
		'
		'radDuDK
		'
		resources.ApplyResources(Me.radDuDK, "radDuDK")
		Me.radDuDK.Checked = True
		Me.radDuDK.Name = "radDuDK"
		Me.radDuDK.TabStop = True
		Me.radDuDK.UseVisualStyleBackColor = True
		'
		'Label9
		'
		resources.ApplyResources(Me.Label9, "Label9")
		Me.Label9.BackColor = System.Drawing.Color.Transparent
		Me.Label9.ForeColor = System.Drawing.Color.Red
		Me.Label9.Name = "Label9"
		'
		'Label8
		'
		resources.ApplyResources(Me.Label8, "Label8")
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.ForeColor = System.Drawing.Color.Red
		Me.Label8.Name = "Label8"
		'
		'Label7
		'
		resources.ApplyResources(Me.Label7, "Label7")
		Me.Label7.BackColor = System.Drawing.Color.Transparent
		Me.Label7.ForeColor = System.Drawing.Color.Red
		Me.Label7.Name = "Label7"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.Label2, "Label2")
		Me.Label2.Name = "Label2"
		'
		'txtLy_do
		'
		resources.ApplyResources(Me.txtLy_do, "txtLy_do")
		Me.txtLy_do.Name = "txtLy_do"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.Label4, "Label4")
		Me.Label4.Name = "Label4"
		'
		'dtmNgay_qd
		'
		Me.dtmNgay_qd.Format = System.Windows.Forms.DateTimePickerFormat.Short
		resources.ApplyResources(Me.dtmNgay_qd, "dtmNgay_qd")
		Me.dtmNgay_qd.Name = "dtmNgay_qd"
		Me.dtmNgay_qd.ShowCheckBox = True
		'
		'txtSo_QD
		'
		resources.ApplyResources(Me.txtSo_QD, "txtSo_QD")
		Me.txtSo_QD.Name = "txtSo_QD"
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.Label6, "Label6")
		Me.Label6.Name = "Label6"
		'
		'Label10
		'
		resources.ApplyResources(Me.Label10, "Label10")
		Me.Label10.BackColor = System.Drawing.Color.Transparent
		Me.Label10.ForeColor = System.Drawing.Color.Red
		Me.Label10.Name = "Label10"
		'
		'grdViewSinhVienHoTroHPDangKy
		'
		Me.grdViewSinhVienHoTroHPDangKy.AllowUserToAddRows = False
		Me.grdViewSinhVienHoTroHPDangKy.AllowUserToDeleteRows = False
		resources.ApplyResources(Me.grdViewSinhVienHoTroHPDangKy, "grdViewSinhVienHoTroHPDangKy")
		Me.grdViewSinhVienHoTroHPDangKy.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.grdViewSinhVienHoTroHPDangKy.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.DataGridViewTextBoxColumn21, Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn24, Me.Khoa_hoc, Me.Ten_loai_chi_tieu, Me.Thu_tu_uu_tien, Me.Ten_tinh_dau_thau, Me.Ten_tinh_tt, Me.Ngay_dang_ky, Me.Ten_trang_thai, Me.SoQD, Me.Ngay_quyet_dinh, Me.Hoc_ky, Me.Nam_hoc, Me.Noi_dung, Me.Nguoi_duyet, Me.Ngay_duyet})
		Me.grdViewSinhVienHoTroHPDangKy.Name = "grdViewSinhVienHoTroHPDangKy"
		Me.grdViewSinhVienHoTroHPDangKy.ShowCellErrors = False
		Me.grdViewSinhVienHoTroHPDangKy.ShowCellToolTips = False
		Me.grdViewSinhVienHoTroHPDangKy.ShowRowErrors = False
		'
		'ErrorProvider1
		'
		Me.ErrorProvider1.ContainerControl = Me
		'
		'labSo_ban_ghi
		'
		resources.ApplyResources(Me.labSo_ban_ghi, "labSo_ban_ghi")
		Me.labSo_ban_ghi.BackColor = System.Drawing.Color.Transparent
		Me.labSo_ban_ghi.Name = "labSo_ban_ghi"
		'
		'Label11
		'
		resources.ApplyResources(Me.Label11, "Label11")
		Me.Label11.BackColor = System.Drawing.Color.Transparent
		Me.Label11.Name = "Label11"
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.Label12, "Label12")
		Me.Label12.Name = "Label12"
		'
		'dtpTu_ngay
		'
		Me.dtpTu_ngay.Checked = False
		Me.dtpTu_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Short
		resources.ApplyResources(Me.dtpTu_ngay, "dtpTu_ngay")
		Me.dtpTu_ngay.Name = "dtpTu_ngay"
		Me.dtpTu_ngay.ShowCheckBox = True
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.Label13, "Label13")
		Me.Label13.Name = "Label13"
		'
		'dtpDen_ngay
		'
		Me.dtpDen_ngay.Checked = False
		Me.dtpDen_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Short
		resources.ApplyResources(Me.dtpDen_ngay, "dtpDen_ngay")
		Me.dtpDen_ngay.Name = "dtpDen_ngay"
		Me.dtpDen_ngay.ShowCheckBox = True
		'
		'cmbTrang_thai
		'
		Me.cmbTrang_thai.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbTrang_thai.Items.AddRange(New Object() {resources.GetString("cmbTrang_thai.Items"), resources.GetString("cmbTrang_thai.Items1"), resources.GetString("cmbTrang_thai.Items2")})
		resources.ApplyResources(Me.cmbTrang_thai, "cmbTrang_thai")
		Me.cmbTrang_thai.Name = "cmbTrang_thai"
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.Label15, "Label15")
		Me.Label15.Name = "Label15"
		'
		'cmbID_loai_chi_tieu
		'
		Me.cmbID_loai_chi_tieu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cmbID_loai_chi_tieu, "cmbID_loai_chi_tieu")
		Me.cmbID_loai_chi_tieu.Name = "cmbID_loai_chi_tieu"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.Label5, "Label5")
		Me.Label5.Name = "Label5"
		'
		'cmbID_tinh_dau_thau
		'
		Me.cmbID_tinh_dau_thau.DropDownHeight = 400
		Me.cmbID_tinh_dau_thau.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cmbID_tinh_dau_thau, "cmbID_tinh_dau_thau")
		Me.cmbID_tinh_dau_thau.Name = "cmbID_tinh_dau_thau"
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.Label14, "Label14")
		Me.Label14.Name = "Label14"
		'
		'cmbThu_tu_uu_tien
		'
		Me.cmbThu_tu_uu_tien.DropDownHeight = 400
		Me.cmbThu_tu_uu_tien.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cmbThu_tu_uu_tien, "cmbThu_tu_uu_tien")
		Me.cmbThu_tu_uu_tien.Name = "cmbThu_tu_uu_tien"
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.Label16, "Label16")
		Me.Label16.Name = "Label16"
		'
		'HeKhoaKhoaLop1
		'
		resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
		Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
		Me.HeKhoaKhoaLop1.dtLop = Nothing
		Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.Label17, "Label17")
		Me.Label17.Name = "Label17"
		'
		'cmbNhom_chi_tieu
		'
		Me.cmbNhom_chi_tieu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbNhom_chi_tieu.Items.AddRange(New Object() {resources.GetString("cmbNhom_chi_tieu.Items"), resources.GetString("cmbNhom_chi_tieu.Items1")})
		resources.ApplyResources(Me.cmbNhom_chi_tieu, "cmbNhom_chi_tieu")
		Me.cmbNhom_chi_tieu.Name = "cmbNhom_chi_tieu"
		'
		'Chon
		'
		Me.Chon.DataPropertyName = "Chon"
		Me.Chon.Frozen = True
		resources.ApplyResources(Me.Chon, "Chon")
		Me.Chon.Name = "Chon"
		Me.Chon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
		Me.Chon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
		'
		'DataGridViewTextBoxColumn21
		'
		Me.DataGridViewTextBoxColumn21.DataPropertyName = "Ma_sv"
		DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.DataGridViewTextBoxColumn21.DefaultCellStyle = DataGridViewCellStyle5
		Me.DataGridViewTextBoxColumn21.Frozen = True
		resources.ApplyResources(Me.DataGridViewTextBoxColumn21, "DataGridViewTextBoxColumn21")
		Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
		Me.DataGridViewTextBoxColumn21.ReadOnly = True
		'
		'DataGridViewTextBoxColumn22
		'
		Me.DataGridViewTextBoxColumn22.DataPropertyName = "Ho_ten"
		Me.DataGridViewTextBoxColumn22.Frozen = True
		resources.ApplyResources(Me.DataGridViewTextBoxColumn22, "DataGridViewTextBoxColumn22")
		Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
		Me.DataGridViewTextBoxColumn22.ReadOnly = True
		'
		'DataGridViewTextBoxColumn23
		'
		Me.DataGridViewTextBoxColumn23.DataPropertyName = "Ngay_sinh"
		DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.DataGridViewTextBoxColumn23.DefaultCellStyle = DataGridViewCellStyle2
		Me.DataGridViewTextBoxColumn23.Frozen = True
		resources.ApplyResources(Me.DataGridViewTextBoxColumn23, "DataGridViewTextBoxColumn23")
		Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
		'
		'DataGridViewTextBoxColumn24
		'
		Me.DataGridViewTextBoxColumn24.DataPropertyName = "Ten_lop"
		DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.DataGridViewTextBoxColumn24.DefaultCellStyle = DataGridViewCellStyle3
		Me.DataGridViewTextBoxColumn24.Frozen = True
		resources.ApplyResources(Me.DataGridViewTextBoxColumn24, "DataGridViewTextBoxColumn24")
		Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
		Me.DataGridViewTextBoxColumn24.ReadOnly = True
		'
		'Khoa_hoc
		'
		Me.Khoa_hoc.DataPropertyName = "Khoa_hoc"
		resources.ApplyResources(Me.Khoa_hoc, "Khoa_hoc")
		Me.Khoa_hoc.Name = "Khoa_hoc"
		'
		'Ten_loai_chi_tieu
		'
		Me.Ten_loai_chi_tieu.DataPropertyName = "Ten_loai_chi_tieu"
		resources.ApplyResources(Me.Ten_loai_chi_tieu, "Ten_loai_chi_tieu")
		Me.Ten_loai_chi_tieu.Name = "Ten_loai_chi_tieu"
		'
		'Thu_tu_uu_tien
		'
		Me.Thu_tu_uu_tien.DataPropertyName = "Thu_tu_uu_tien"
		DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.Thu_tu_uu_tien.DefaultCellStyle = DataGridViewCellStyle6
		resources.ApplyResources(Me.Thu_tu_uu_tien, "Thu_tu_uu_tien")
		Me.Thu_tu_uu_tien.Name = "Thu_tu_uu_tien"
		Me.Thu_tu_uu_tien.ReadOnly = True
		'
		'Ten_tinh_dau_thau
		'
		Me.Ten_tinh_dau_thau.DataPropertyName = "Ten_tinh_dau_thau"
		resources.ApplyResources(Me.Ten_tinh_dau_thau, "Ten_tinh_dau_thau")
		Me.Ten_tinh_dau_thau.Name = "Ten_tinh_dau_thau"
		'
		'Ten_tinh_tt
		'
		Me.Ten_tinh_tt.DataPropertyName = "Ten_tinh_tt"
		resources.ApplyResources(Me.Ten_tinh_tt, "Ten_tinh_tt")
		Me.Ten_tinh_tt.Name = "Ten_tinh_tt"
		Me.Ten_tinh_tt.ReadOnly = True
		'
		'Ngay_dang_ky
		'
		Me.Ngay_dang_ky.DataPropertyName = "Ngay_dang_ky"
		DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle7.Format = "dd/MM/yyyy"
		Me.Ngay_dang_ky.DefaultCellStyle = DataGridViewCellStyle7
		resources.ApplyResources(Me.Ngay_dang_ky, "Ngay_dang_ky")
		Me.Ngay_dang_ky.Name = "Ngay_dang_ky"
		'
		'Ten_trang_thai
		'
		Me.Ten_trang_thai.DataPropertyName = "Ten_trang_thai"
		resources.ApplyResources(Me.Ten_trang_thai, "Ten_trang_thai")
		Me.Ten_trang_thai.Name = "Ten_trang_thai"
		Me.Ten_trang_thai.ReadOnly = True
		'
		'SoQD
		'
		Me.SoQD.DataPropertyName = "So_quyet_dinh"
		resources.ApplyResources(Me.SoQD, "SoQD")
		Me.SoQD.Name = "SoQD"
		'
		'Ngay_quyet_dinh
		'
		Me.Ngay_quyet_dinh.DataPropertyName = "Ngay_quyet_dinh"
		DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle8.Format = "dd/MM/yyyy"
		Me.Ngay_quyet_dinh.DefaultCellStyle = DataGridViewCellStyle8
		resources.ApplyResources(Me.Ngay_quyet_dinh, "Ngay_quyet_dinh")
		Me.Ngay_quyet_dinh.Name = "Ngay_quyet_dinh"
		'
		'Hoc_ky
		'
		Me.Hoc_ky.DataPropertyName = "Hoc_ky"
		DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.Hoc_ky.DefaultCellStyle = DataGridViewCellStyle9
		resources.ApplyResources(Me.Hoc_ky, "Hoc_ky")
		Me.Hoc_ky.Name = "Hoc_ky"
		'
		'Nam_hoc
		'
		Me.Nam_hoc.DataPropertyName = "Nam_hoc"
		DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.Nam_hoc.DefaultCellStyle = DataGridViewCellStyle10
		resources.ApplyResources(Me.Nam_hoc, "Nam_hoc")
		Me.Nam_hoc.Name = "Nam_hoc"
		'
		'Noi_dung
		'
		Me.Noi_dung.DataPropertyName = "Noi_dung"
		resources.ApplyResources(Me.Noi_dung, "Noi_dung")
		Me.Noi_dung.Name = "Noi_dung"
		'
		'Nguoi_duyet
		'
		Me.Nguoi_duyet.DataPropertyName = "Nguoi_duyet"
		resources.ApplyResources(Me.Nguoi_duyet, "Nguoi_duyet")
		Me.Nguoi_duyet.Name = "Nguoi_duyet"
		'
		'Ngay_duyet
		'
		Me.Ngay_duyet.DataPropertyName = "Ngay_duyet"
		resources.ApplyResources(Me.Ngay_duyet, "Ngay_duyet")
		Me.Ngay_duyet.Name = "Ngay_duyet"
		'
		'cmbID_tinh_thuong_tru
		'
		Me.cmbID_tinh_thuong_tru.DropDownHeight = 400
		Me.cmbID_tinh_thuong_tru.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cmbID_tinh_thuong_tru, "cmbID_tinh_thuong_tru")
		Me.cmbID_tinh_thuong_tru.Name = "cmbID_tinh_thuong_tru"
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.Label18, "Label18")
		Me.Label18.Name = "Label18"
		'
		'Label19
		'
		Me.Label19.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.Label19, "Label19")
		Me.Label19.Name = "Label19"
		'
		'cmbHienThi
		'
		Me.cmbHienThi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbHienThi.Items.AddRange(New Object() {resources.GetString("cmbHienThi.Items"), resources.GetString("cmbHienThi.Items1"), resources.GetString("cmbHienThi.Items2"), resources.GetString("cmbHienThi.Items3")})
		resources.ApplyResources(Me.cmbHienThi, "cmbHienThi")
		Me.cmbHienThi.Name = "cmbHienThi"
		'
		'frmDanhSachHoTroHocPhiOnline
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
		resources.ApplyResources(Me, "$this")
		Me.Controls.Add(Me.Label19)
		Me.Controls.Add(Me.cmbHienThi)
		Me.Controls.Add(Me.cmbID_tinh_thuong_tru)
		Me.Controls.Add(Me.Label18)
		Me.Controls.Add(Me.Label17)
		Me.Controls.Add(Me.cmbNhom_chi_tieu)
		Me.Controls.Add(Me.cmbThu_tu_uu_tien)
		Me.Controls.Add(Me.Label16)
		Me.Controls.Add(Me.cmbID_loai_chi_tieu)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.cmbID_tinh_dau_thau)
		Me.Controls.Add(Me.Label14)
		Me.Controls.Add(Me.dtpTu_ngay)
		Me.Controls.Add(Me.Label13)
		Me.Controls.Add(Me.dtpDen_ngay)
		Me.Controls.Add(Me.Label12)
		Me.Controls.Add(Me.labSo_ban_ghi)
		Me.Controls.Add(Me.Label11)
		Me.Controls.Add(Me.grdViewSinhVienHoTroHPDangKy)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.Label15)
		Me.Controls.Add(Me.HeKhoaKhoaLop1)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.cmbTrang_thai)
		Me.Controls.Add(Me.txtMa_ten_sv)
		Me.Controls.Add(Me.chkAll)
		Me.Controls.Add(Me.ToolStrip)
		Me.KeyPreview = True
		Me.Name = "frmDanhSachHoTroHocPhiOnline"
		Me.ToolStrip.ResumeLayout(False)
		Me.ToolStrip.PerformLayout()
		CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		CType(Me.grdViewSinhVienHoTroHPDangKy, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents lblLan_cap As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents C1Report1 As C1.C1Report.C1Report
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMa_ten_sv As System.Windows.Forms.TextBox
    Friend WithEvents cmdDuyet_dang_ky As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HeKhoaKhoaLop1 As UniStudent.HeKhoaKhoaLop
    Friend WithEvents cmdSearchDK As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents txtLy_do As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtmNgay_qd As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtSo_QD As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents grdViewSinhVienHoTroHPDangKy As System.Windows.Forms.DataGridView
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents labSo_ban_ghi As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents dtpDen_ngay As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents dtpTu_ngay As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbTrang_thai As System.Windows.Forms.ComboBox
    Friend WithEvents radKhongDuDK As System.Windows.Forms.RadioButton
    Friend WithEvents radDuDK As System.Windows.Forms.RadioButton
    Friend WithEvents cmdDangKy As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbID_loai_chi_tieu As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbID_tinh_dau_thau As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrintChiTiet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintTongHop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdLich_dang_ky As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbThu_tu_uu_tien As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmdPrintChiTietMau2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintChiTietMau3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintChiTietMau4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdLoaiChiTieuTinh As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdXoaXetDuyet As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbNhom_chi_tieu As System.Windows.Forms.ComboBox
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Khoa_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_loai_chi_tieu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Thu_tu_uu_tien As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_tinh_dau_thau As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_tinh_tt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_dang_ky As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_trang_thai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SoQD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_quyet_dinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hoc_ky As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Noi_dung As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nguoi_duyet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_duyet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmbHienThi As System.Windows.Forms.ComboBox
    Friend WithEvents cmbID_tinh_thuong_tru As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
End Class
