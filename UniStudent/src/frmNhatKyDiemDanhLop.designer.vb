Partial Class frmNhatKyDiemDanhLop
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNhatKyDiemDanhLop))
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.grdNhatKyDiemDanhLop = New System.Windows.Forms.DataGridView
        Me.labSo_lop = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtpNgay_diem_danh = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtPhong_hoc = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbCa_hoc = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtSi_so_lop = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtGhi_chu = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.cmdTongHop = New System.Windows.Forms.ToolStripButton
        Me.cmdLuuTheoDanhSach = New System.Windows.Forms.ToolStripButton
        Me.cmdImport_excel = New System.Windows.Forms.ToolStripButton
        Me.cmdSaoChepDiemDanh = New System.Windows.Forms.ToolStripButton
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdPrint_DanhSachHopLop = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdThongKeTyKeDiHocTheoKhoa = New System.Windows.Forms.ToolStripMenuItem
        Me.cmThongKeThatThoatTheoKhoa = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdThongKeTyLeTheoGianVien = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdThongKeGioGiangGiaoVien = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdBaoCaoThatThoatGioTheoLop = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdThongKeDiHocTheoKhoaHoc = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.dtpTu_ngay = New System.Windows.Forms.DateTimePicker
        Me.Label19 = New System.Windows.Forms.Label
        Me.dtpDen_ngay = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtTen_lop_ghep = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.cmbNhom_thu = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtSi_so_di_hoc = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtTong_so_tiet = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtSo_tiet_day = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtSo_phut_that_thoat = New System.Windows.Forms.TextBox
        Me.chkKhong_ghi_hinh = New System.Windows.Forms.CheckBox
        Me.chkKhong_thoat_lop = New System.Windows.Forms.CheckBox
        Me.chkLop_ghep = New System.Windows.Forms.CheckBox
        Me.cmbID_bm = New System.Windows.Forms.ComboBox
        Me.cmbID_cb = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.cmbID_mon = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkChua_nhap_sv = New System.Windows.Forms.CheckBox
        Me.chkGVKhongDiemDanh = New System.Windows.Forms.CheckBox
        Me.chkKhong_ghi_hinh_tim_kiem = New System.Windows.Forms.CheckBox
        Me.chkKhong_thoat_lop_tim_kiem = New System.Windows.Forms.CheckBox
        Me.chkChua_nhap_so_tiet = New System.Windows.Forms.CheckBox
        Me.chkThat_thoat_gio_tim_kiem = New System.Windows.Forms.CheckBox
        Me.chkDi_hoc_tim_kiem = New System.Windows.Forms.CheckBox
        Me.chkNghi_hoc_tim_kiem = New System.Windows.Forms.CheckBox
        Me.txtID_cb = New System.Windows.Forms.TextBox
        Me.chkHocTheoTKB_tim_kiem = New System.Windows.Forms.CheckBox
        Me.chkKhong_bat_cam_tim_kiem = New System.Windows.Forms.CheckBox
        Me.chkHoc_bu_tim_kiem = New System.Windows.Forms.CheckBox
        Me.txtTen_lop = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtCreateUserName = New System.Windows.Forms.TextBox
        Me.txtTen_mon = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.chkAll = New System.Windows.Forms.CheckBox
        Me.chkNghi_hoc = New System.Windows.Forms.CheckBox
        Me.chkHoc_bu = New System.Windows.Forms.CheckBox
        Me.chkKhong_bat_cam = New System.Windows.Forms.CheckBox
        Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop
        Me.txtSi_so_di_hoc_dd = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtSi_so_lop_dd = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Ngay_diem_danh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_lop_tc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_mon = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_khoa = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Khoa_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Hoc_ky = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nam_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma_cb = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Bo_mon = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ky_hieu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nhom_thu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Lop_ghep = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Ten_lop_ghep = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Thu_diem_danh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ca_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Phong_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Si_so_lop_dd = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Si_so_lop = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Si_so_di_hoc_dd = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Si_so_di_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Tong_so_tiet = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_tiet_day = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Tong_so_tiet_da_giang_day = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_phut_that_thoat = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Khong_thoat_lop = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Khong_ghi_hinh = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Nghi_hoc = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Hoc_bu = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Khong_bat_cam = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Ghi_chu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CreateUserName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CreateDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ModifyUserName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ModifyDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.grdNhatKyDiemDanhLop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdNhatKyDiemDanhLop
        '
        Me.grdNhatKyDiemDanhLop.AllowUserToAddRows = False
        Me.grdNhatKyDiemDanhLop.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdNhatKyDiemDanhLop, "grdNhatKyDiemDanhLop")
        Me.grdNhatKyDiemDanhLop.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdNhatKyDiemDanhLop.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ngay_diem_danh, Me.Ten_lop, Me.Ten_lop_tc, Me.Ho_ten, Me.Ten_mon, Me.Ten_khoa, Me.Khoa_hoc, Me.Hoc_ky, Me.Nam_hoc, Me.Ma_cb, Me.Bo_mon, Me.Ky_hieu, Me.Nhom_thu, Me.Lop_ghep, Me.Ten_lop_ghep, Me.Thu_diem_danh, Me.Ca_hoc, Me.Phong_hoc, Me.Si_so_lop_dd, Me.Si_so_lop, Me.Si_so_di_hoc_dd, Me.Si_so_di_hoc, Me.Tong_so_tiet, Me.So_tiet_day, Me.Tong_so_tiet_da_giang_day, Me.So_phut_that_thoat, Me.Khong_thoat_lop, Me.Khong_ghi_hinh, Me.Nghi_hoc, Me.Hoc_bu, Me.Khong_bat_cam, Me.Ghi_chu, Me.CreateUserName, Me.CreateDate, Me.ModifyUserName, Me.ModifyDate})
        Me.grdNhatKyDiemDanhLop.Name = "grdNhatKyDiemDanhLop"
        '
        'labSo_lop
        '
        resources.ApplyResources(Me.labSo_lop, "labSo_lop")
        Me.labSo_lop.BackColor = System.Drawing.Color.Transparent
        Me.labSo_lop.ForeColor = System.Drawing.Color.Brown
        Me.labSo_lop.Name = "labSo_lop"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Name = "Label11"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbHoc_ky, "cmbHoc_ky")
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'dtpNgay_diem_danh
        '
        Me.dtpNgay_diem_danh.Checked = False
        Me.dtpNgay_diem_danh.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpNgay_diem_danh, "dtpNgay_diem_danh")
        Me.dtpNgay_diem_danh.Name = "dtpNgay_diem_danh"
        Me.dtpNgay_diem_danh.ShowCheckBox = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtPhong_hoc
        '
        Me.txtPhong_hoc.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtPhong_hoc, "txtPhong_hoc")
        Me.txtPhong_hoc.Name = "txtPhong_hoc"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'cmbCa_hoc
        '
        Me.cmbCa_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCa_hoc.Items.AddRange(New Object() {resources.GetString("cmbCa_hoc.Items"), resources.GetString("cmbCa_hoc.Items1"), resources.GetString("cmbCa_hoc.Items2")})
        resources.ApplyResources(Me.cmbCa_hoc, "cmbCa_hoc")
        Me.cmbCa_hoc.Name = "cmbCa_hoc"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'txtSi_so_lop
        '
        Me.txtSi_so_lop.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtSi_so_lop, "txtSi_so_lop")
        Me.txtSi_so_lop.Name = "txtSi_so_lop"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'txtGhi_chu
        '
        Me.txtGhi_chu.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtGhi_chu, "txtGhi_chu")
        Me.txtGhi_chu.Name = "txtGhi_chu"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdSave, Me.cmdCancel, Me.cmdDelete, Me.cmdTongHop, Me.cmdLuuTheoDanhSach, Me.cmdImport_excel, Me.cmdSaoChepDiemDanh, Me.cmdExportExcel, Me.cmdPrint, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = Global.UniStudent.My.Resources.Resources.Add
        resources.ApplyResources(Me.cmdAdd, "cmdAdd")
        Me.cmdAdd.Name = "cmdAdd"
        '
        'cmdEdit
        '
        Me.cmdEdit.Image = Global.UniStudent.My.Resources.Resources.Edit
        resources.ApplyResources(Me.cmdEdit, "cmdEdit")
        Me.cmdEdit.Name = "cmdEdit"
        '
        'cmdSave
        '
        Me.cmdSave.Image = Global.UniStudent.My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdCancel
        '
        Me.cmdCancel.Image = Global.UniStudent.My.Resources.Resources.Cancel
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = Global.UniStudent.My.Resources.Resources.Delete
        resources.ApplyResources(Me.cmdDelete, "cmdDelete")
        Me.cmdDelete.Name = "cmdDelete"
        '
        'cmdTongHop
        '
        Me.cmdTongHop.Image = Global.UniStudent.My.Resources.Resources.Import
        resources.ApplyResources(Me.cmdTongHop, "cmdTongHop")
        Me.cmdTongHop.Name = "cmdTongHop"
        '
        'cmdLuuTheoDanhSach
        '
        Me.cmdLuuTheoDanhSach.Image = Global.UniStudent.My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdLuuTheoDanhSach, "cmdLuuTheoDanhSach")
        Me.cmdLuuTheoDanhSach.Name = "cmdLuuTheoDanhSach"
        '
        'cmdImport_excel
        '
        Me.cmdImport_excel.Image = Global.UniStudent.My.Resources.Resources.Import
        resources.ApplyResources(Me.cmdImport_excel, "cmdImport_excel")
        Me.cmdImport_excel.Name = "cmdImport_excel"
        '
        'cmdSaoChepDiemDanh
        '
        Me.cmdSaoChepDiemDanh.Image = Global.UniStudent.My.Resources.Resources.RaTruong
        resources.ApplyResources(Me.cmdSaoChepDiemDanh, "cmdSaoChepDiemDanh")
        Me.cmdSaoChepDiemDanh.Name = "cmdSaoChepDiemDanh"
        '
        'cmdExportExcel
        '
        Me.cmdExportExcel.Image = Global.UniStudent.My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdExportExcel, "cmdExportExcel")
        Me.cmdExportExcel.Name = "cmdExportExcel"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint_DanhSachHopLop, Me.cmdThongKeTyKeDiHocTheoKhoa, Me.cmThongKeThatThoatTheoKhoa, Me.cmdThongKeTyLeTheoGianVien, Me.cmdThongKeGioGiangGiaoVien, Me.cmdBaoCaoThatThoatGioTheoLop, Me.cmdThongKeDiHocTheoKhoaHoc})
        Me.cmdPrint.Image = Global.UniStudent.My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdPrint_DanhSachHopLop
        '
        Me.cmdPrint_DanhSachHopLop.Image = Global.UniStudent.My.Resources.Resources.Print
        Me.cmdPrint_DanhSachHopLop.Name = "cmdPrint_DanhSachHopLop"
        resources.ApplyResources(Me.cmdPrint_DanhSachHopLop, "cmdPrint_DanhSachHopLop")
        '
        'cmdThongKeTyKeDiHocTheoKhoa
        '
        Me.cmdThongKeTyKeDiHocTheoKhoa.Image = Global.UniStudent.My.Resources.Resources.Print
        Me.cmdThongKeTyKeDiHocTheoKhoa.Name = "cmdThongKeTyKeDiHocTheoKhoa"
        resources.ApplyResources(Me.cmdThongKeTyKeDiHocTheoKhoa, "cmdThongKeTyKeDiHocTheoKhoa")
        '
        'cmThongKeThatThoatTheoKhoa
        '
        Me.cmThongKeThatThoatTheoKhoa.Image = Global.UniStudent.My.Resources.Resources.Print
        Me.cmThongKeThatThoatTheoKhoa.Name = "cmThongKeThatThoatTheoKhoa"
        resources.ApplyResources(Me.cmThongKeThatThoatTheoKhoa, "cmThongKeThatThoatTheoKhoa")
        '
        'cmdThongKeTyLeTheoGianVien
        '
        Me.cmdThongKeTyLeTheoGianVien.Image = Global.UniStudent.My.Resources.Resources.Print
        Me.cmdThongKeTyLeTheoGianVien.Name = "cmdThongKeTyLeTheoGianVien"
        resources.ApplyResources(Me.cmdThongKeTyLeTheoGianVien, "cmdThongKeTyLeTheoGianVien")
        '
        'cmdThongKeGioGiangGiaoVien
        '
        Me.cmdThongKeGioGiangGiaoVien.Image = Global.UniStudent.My.Resources.Resources.Print
        Me.cmdThongKeGioGiangGiaoVien.Name = "cmdThongKeGioGiangGiaoVien"
        resources.ApplyResources(Me.cmdThongKeGioGiangGiaoVien, "cmdThongKeGioGiangGiaoVien")
        '
        'cmdBaoCaoThatThoatGioTheoLop
        '
        Me.cmdBaoCaoThatThoatGioTheoLop.Image = Global.UniStudent.My.Resources.Resources.Print
        Me.cmdBaoCaoThatThoatGioTheoLop.Name = "cmdBaoCaoThatThoatGioTheoLop"
        resources.ApplyResources(Me.cmdBaoCaoThatThoatGioTheoLop, "cmdBaoCaoThatThoatGioTheoLop")
        '
        'cmdThongKeDiHocTheoKhoaHoc
        '
        Me.cmdThongKeDiHocTheoKhoaHoc.Image = Global.UniStudent.My.Resources.Resources.Print
        Me.cmdThongKeDiHocTheoKhoaHoc.Name = "cmdThongKeDiHocTheoKhoaHoc"
        resources.ApplyResources(Me.cmdThongKeDiHocTheoKhoaHoc, "cmdThongKeDiHocTheoKhoaHoc")
        '
        'cmdClose
        '
        Me.cmdClose.Image = Global.UniStudent.My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'dtpTu_ngay
        '
        Me.dtpTu_ngay.Checked = False
        Me.dtpTu_ngay.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpTu_ngay, "dtpTu_ngay")
        Me.dtpTu_ngay.Name = "dtpTu_ngay"
        Me.dtpTu_ngay.ShowCheckBox = True
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'dtpDen_ngay
        '
        Me.dtpDen_ngay.Checked = False
        Me.dtpDen_ngay.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDen_ngay, "dtpDen_ngay")
        Me.dtpDen_ngay.Name = "dtpDen_ngay"
        Me.dtpDen_ngay.ShowCheckBox = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtTen_lop_ghep
        '
        Me.txtTen_lop_ghep.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtTen_lop_ghep, "txtTen_lop_ghep")
        Me.txtTen_lop_ghep.Name = "txtTen_lop_ghep"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'cmbNhom_thu
        '
        Me.cmbNhom_thu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNhom_thu.Items.AddRange(New Object() {resources.GetString("cmbNhom_thu.Items"), resources.GetString("cmbNhom_thu.Items1"), resources.GetString("cmbNhom_thu.Items2"), resources.GetString("cmbNhom_thu.Items3"), resources.GetString("cmbNhom_thu.Items4")})
        resources.ApplyResources(Me.cmbNhom_thu, "cmbNhom_thu")
        Me.cmbNhom_thu.Name = "cmbNhom_thu"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'txtSi_so_di_hoc
        '
        Me.txtSi_so_di_hoc.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtSi_so_di_hoc, "txtSi_so_di_hoc")
        Me.txtSi_so_di_hoc.Name = "txtSi_so_di_hoc"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'txtTong_so_tiet
        '
        Me.txtTong_so_tiet.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtTong_so_tiet, "txtTong_so_tiet")
        Me.txtTong_so_tiet.Name = "txtTong_so_tiet"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'txtSo_tiet_day
        '
        Me.txtSo_tiet_day.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtSo_tiet_day, "txtSo_tiet_day")
        Me.txtSo_tiet_day.Name = "txtSo_tiet_day"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'txtSo_phut_that_thoat
        '
        Me.txtSo_phut_that_thoat.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtSo_phut_that_thoat, "txtSo_phut_that_thoat")
        Me.txtSo_phut_that_thoat.Name = "txtSo_phut_that_thoat"
        '
        'chkKhong_ghi_hinh
        '
        resources.ApplyResources(Me.chkKhong_ghi_hinh, "chkKhong_ghi_hinh")
        Me.chkKhong_ghi_hinh.BackColor = System.Drawing.Color.Transparent
        Me.chkKhong_ghi_hinh.Name = "chkKhong_ghi_hinh"
        Me.chkKhong_ghi_hinh.UseVisualStyleBackColor = False
        '
        'chkKhong_thoat_lop
        '
        resources.ApplyResources(Me.chkKhong_thoat_lop, "chkKhong_thoat_lop")
        Me.chkKhong_thoat_lop.BackColor = System.Drawing.Color.Transparent
        Me.chkKhong_thoat_lop.Name = "chkKhong_thoat_lop"
        Me.chkKhong_thoat_lop.UseVisualStyleBackColor = False
        '
        'chkLop_ghep
        '
        resources.ApplyResources(Me.chkLop_ghep, "chkLop_ghep")
        Me.chkLop_ghep.BackColor = System.Drawing.Color.Transparent
        Me.chkLop_ghep.Name = "chkLop_ghep"
        Me.chkLop_ghep.UseVisualStyleBackColor = False
        '
        'cmbID_bm
        '
        Me.cmbID_bm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_bm.DropDownWidth = 300
        resources.ApplyResources(Me.cmbID_bm, "cmbID_bm")
        Me.cmbID_bm.Name = "cmbID_bm"
        '
        'cmbID_cb
        '
        Me.cmbID_cb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_cb.DropDownWidth = 300
        resources.ApplyResources(Me.cmbID_cb, "cmbID_cb")
        Me.cmbID_cb.Name = "cmbID_cb"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Name = "Label25"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Name = "Label28"
        '
        'cmbID_mon
        '
        Me.cmbID_mon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_mon.DropDownWidth = 300
        resources.ApplyResources(Me.cmbID_mon, "cmbID_mon")
        Me.cmbID_mon.Name = "cmbID_mon"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.chkChua_nhap_sv)
        Me.GroupBox1.Controls.Add(Me.chkGVKhongDiemDanh)
        Me.GroupBox1.Controls.Add(Me.chkKhong_ghi_hinh_tim_kiem)
        Me.GroupBox1.Controls.Add(Me.chkKhong_thoat_lop_tim_kiem)
        Me.GroupBox1.Controls.Add(Me.chkChua_nhap_so_tiet)
        Me.GroupBox1.Controls.Add(Me.chkThat_thoat_gio_tim_kiem)
        Me.GroupBox1.Controls.Add(Me.chkDi_hoc_tim_kiem)
        Me.GroupBox1.Controls.Add(Me.chkNghi_hoc_tim_kiem)
        Me.GroupBox1.Controls.Add(Me.txtID_cb)
        Me.GroupBox1.Controls.Add(Me.chkHocTheoTKB_tim_kiem)
        Me.GroupBox1.Controls.Add(Me.chkKhong_bat_cam_tim_kiem)
        Me.GroupBox1.Controls.Add(Me.chkHoc_bu_tim_kiem)
        Me.GroupBox1.Controls.Add(Me.txtTen_lop)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.txtCreateUserName)
        Me.GroupBox1.Controls.Add(Me.txtTen_mon)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.dtpTu_ngay)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.dtpDen_ngay)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'chkChua_nhap_sv
        '
        resources.ApplyResources(Me.chkChua_nhap_sv, "chkChua_nhap_sv")
        Me.chkChua_nhap_sv.BackColor = System.Drawing.Color.Transparent
        Me.chkChua_nhap_sv.Name = "chkChua_nhap_sv"
        Me.chkChua_nhap_sv.UseVisualStyleBackColor = False
        '
        'chkGVKhongDiemDanh
        '
        Me.chkGVKhongDiemDanh.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkGVKhongDiemDanh, "chkGVKhongDiemDanh")
        Me.chkGVKhongDiemDanh.Name = "chkGVKhongDiemDanh"
        Me.chkGVKhongDiemDanh.UseVisualStyleBackColor = False
        '
        'chkKhong_ghi_hinh_tim_kiem
        '
        resources.ApplyResources(Me.chkKhong_ghi_hinh_tim_kiem, "chkKhong_ghi_hinh_tim_kiem")
        Me.chkKhong_ghi_hinh_tim_kiem.BackColor = System.Drawing.Color.Transparent
        Me.chkKhong_ghi_hinh_tim_kiem.Name = "chkKhong_ghi_hinh_tim_kiem"
        Me.chkKhong_ghi_hinh_tim_kiem.UseVisualStyleBackColor = False
        '
        'chkKhong_thoat_lop_tim_kiem
        '
        resources.ApplyResources(Me.chkKhong_thoat_lop_tim_kiem, "chkKhong_thoat_lop_tim_kiem")
        Me.chkKhong_thoat_lop_tim_kiem.BackColor = System.Drawing.Color.Transparent
        Me.chkKhong_thoat_lop_tim_kiem.Name = "chkKhong_thoat_lop_tim_kiem"
        Me.chkKhong_thoat_lop_tim_kiem.UseVisualStyleBackColor = False
        '
        'chkChua_nhap_so_tiet
        '
        resources.ApplyResources(Me.chkChua_nhap_so_tiet, "chkChua_nhap_so_tiet")
        Me.chkChua_nhap_so_tiet.BackColor = System.Drawing.Color.Transparent
        Me.chkChua_nhap_so_tiet.Name = "chkChua_nhap_so_tiet"
        Me.chkChua_nhap_so_tiet.UseVisualStyleBackColor = False
        '
        'chkThat_thoat_gio_tim_kiem
        '
        resources.ApplyResources(Me.chkThat_thoat_gio_tim_kiem, "chkThat_thoat_gio_tim_kiem")
        Me.chkThat_thoat_gio_tim_kiem.BackColor = System.Drawing.Color.Transparent
        Me.chkThat_thoat_gio_tim_kiem.Name = "chkThat_thoat_gio_tim_kiem"
        Me.chkThat_thoat_gio_tim_kiem.UseVisualStyleBackColor = False
        '
        'chkDi_hoc_tim_kiem
        '
        resources.ApplyResources(Me.chkDi_hoc_tim_kiem, "chkDi_hoc_tim_kiem")
        Me.chkDi_hoc_tim_kiem.BackColor = System.Drawing.Color.Transparent
        Me.chkDi_hoc_tim_kiem.Name = "chkDi_hoc_tim_kiem"
        Me.chkDi_hoc_tim_kiem.UseVisualStyleBackColor = False
        '
        'chkNghi_hoc_tim_kiem
        '
        resources.ApplyResources(Me.chkNghi_hoc_tim_kiem, "chkNghi_hoc_tim_kiem")
        Me.chkNghi_hoc_tim_kiem.BackColor = System.Drawing.Color.Transparent
        Me.chkNghi_hoc_tim_kiem.Name = "chkNghi_hoc_tim_kiem"
        Me.chkNghi_hoc_tim_kiem.UseVisualStyleBackColor = False
        '
        'txtID_cb
        '
        Me.txtID_cb.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtID_cb, "txtID_cb")
        Me.txtID_cb.Name = "txtID_cb"
        '
        'chkHocTheoTKB_tim_kiem
        '
        resources.ApplyResources(Me.chkHocTheoTKB_tim_kiem, "chkHocTheoTKB_tim_kiem")
        Me.chkHocTheoTKB_tim_kiem.BackColor = System.Drawing.Color.Transparent
        Me.chkHocTheoTKB_tim_kiem.Name = "chkHocTheoTKB_tim_kiem"
        Me.chkHocTheoTKB_tim_kiem.UseVisualStyleBackColor = False
        '
        'chkKhong_bat_cam_tim_kiem
        '
        resources.ApplyResources(Me.chkKhong_bat_cam_tim_kiem, "chkKhong_bat_cam_tim_kiem")
        Me.chkKhong_bat_cam_tim_kiem.BackColor = System.Drawing.Color.Transparent
        Me.chkKhong_bat_cam_tim_kiem.Name = "chkKhong_bat_cam_tim_kiem"
        Me.chkKhong_bat_cam_tim_kiem.UseVisualStyleBackColor = False
        '
        'chkHoc_bu_tim_kiem
        '
        resources.ApplyResources(Me.chkHoc_bu_tim_kiem, "chkHoc_bu_tim_kiem")
        Me.chkHoc_bu_tim_kiem.BackColor = System.Drawing.Color.Transparent
        Me.chkHoc_bu_tim_kiem.Name = "chkHoc_bu_tim_kiem"
        Me.chkHoc_bu_tim_kiem.UseVisualStyleBackColor = False
        '
        'txtTen_lop
        '
        Me.txtTen_lop.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtTen_lop, "txtTen_lop")
        Me.txtTen_lop.Name = "txtTen_lop"
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'txtCreateUserName
        '
        Me.txtCreateUserName.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtCreateUserName, "txtCreateUserName")
        Me.txtCreateUserName.Name = "txtCreateUserName"
        '
        'txtTen_mon
        '
        Me.txtTen_mon.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtTen_mon, "txtTen_mon")
        Me.txtTen_mon.Name = "txtTen_mon"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Name = "Label31"
        '
        'chkAll
        '
        resources.ApplyResources(Me.chkAll, "chkAll")
        Me.chkAll.BackColor = System.Drawing.Color.Transparent
        Me.chkAll.Name = "chkAll"
        Me.chkAll.UseVisualStyleBackColor = False
        '
        'chkNghi_hoc
        '
        resources.ApplyResources(Me.chkNghi_hoc, "chkNghi_hoc")
        Me.chkNghi_hoc.BackColor = System.Drawing.Color.Transparent
        Me.chkNghi_hoc.Name = "chkNghi_hoc"
        Me.chkNghi_hoc.UseVisualStyleBackColor = False
        '
        'chkHoc_bu
        '
        resources.ApplyResources(Me.chkHoc_bu, "chkHoc_bu")
        Me.chkHoc_bu.BackColor = System.Drawing.Color.Transparent
        Me.chkHoc_bu.Name = "chkHoc_bu"
        Me.chkHoc_bu.UseVisualStyleBackColor = False
        '
        'chkKhong_bat_cam
        '
        resources.ApplyResources(Me.chkKhong_bat_cam, "chkKhong_bat_cam")
        Me.chkKhong_bat_cam.BackColor = System.Drawing.Color.Transparent
        Me.chkKhong_bat_cam.Name = "chkKhong_bat_cam"
        Me.chkKhong_bat_cam.UseVisualStyleBackColor = False
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'txtSi_so_di_hoc_dd
        '
        Me.txtSi_so_di_hoc_dd.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtSi_so_di_hoc_dd, "txtSi_so_di_hoc_dd")
        Me.txtSi_so_di_hoc_dd.Name = "txtSi_so_di_hoc_dd"
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'txtSi_so_lop_dd
        '
        Me.txtSi_so_lop_dd.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtSi_so_lop_dd, "txtSi_so_lop_dd")
        Me.txtSi_so_lop_dd.Name = "txtSi_so_lop_dd"
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.FalseValue = "0"
        Me.Chon.Frozen = True
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        Me.Chon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Chon.TrueValue = "1"
        '
        'Ngay_diem_danh
        '
        Me.Ngay_diem_danh.DataPropertyName = "Ngay_diem_danh"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle23.Format = "dd/MM/yyyy"
        DataGridViewCellStyle23.NullValue = Nothing
        Me.Ngay_diem_danh.DefaultCellStyle = DataGridViewCellStyle23
        Me.Ngay_diem_danh.Frozen = True
        resources.ApplyResources(Me.Ngay_diem_danh, "Ngay_diem_danh")
        Me.Ngay_diem_danh.Name = "Ngay_diem_danh"
        Me.Ngay_diem_danh.ReadOnly = True
        '
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        Me.Ten_lop.Frozen = True
        resources.ApplyResources(Me.Ten_lop, "Ten_lop")
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        '
        'Ten_lop_tc
        '
        Me.Ten_lop_tc.DataPropertyName = "Ten_lop_tc"
        Me.Ten_lop_tc.Frozen = True
        resources.ApplyResources(Me.Ten_lop_tc, "Ten_lop_tc")
        Me.Ten_lop_tc.Name = "Ten_lop_tc"
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        Me.Ho_ten.Frozen = True
        resources.ApplyResources(Me.Ho_ten, "Ho_ten")
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.ReadOnly = True
        '
        'Ten_mon
        '
        Me.Ten_mon.DataPropertyName = "Ten_mon"
        Me.Ten_mon.Frozen = True
        resources.ApplyResources(Me.Ten_mon, "Ten_mon")
        Me.Ten_mon.Name = "Ten_mon"
        Me.Ten_mon.ReadOnly = True
        '
        'Ten_khoa
        '
        Me.Ten_khoa.DataPropertyName = "Ten_khoa"
        resources.ApplyResources(Me.Ten_khoa, "Ten_khoa")
        Me.Ten_khoa.Name = "Ten_khoa"
        Me.Ten_khoa.ReadOnly = True
        '
        'Khoa_hoc
        '
        Me.Khoa_hoc.DataPropertyName = "Khoa_hoc"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Khoa_hoc.DefaultCellStyle = DataGridViewCellStyle24
        resources.ApplyResources(Me.Khoa_hoc, "Khoa_hoc")
        Me.Khoa_hoc.Name = "Khoa_hoc"
        Me.Khoa_hoc.ReadOnly = True
        '
        'Hoc_ky
        '
        Me.Hoc_ky.DataPropertyName = "Hoc_ky"
        resources.ApplyResources(Me.Hoc_ky, "Hoc_ky")
        Me.Hoc_ky.Name = "Hoc_ky"
        '
        'Nam_hoc
        '
        Me.Nam_hoc.DataPropertyName = "Nam_hoc"
        resources.ApplyResources(Me.Nam_hoc, "Nam_hoc")
        Me.Nam_hoc.Name = "Nam_hoc"
        '
        'Ma_cb
        '
        Me.Ma_cb.DataPropertyName = "Ma_cb"
        resources.ApplyResources(Me.Ma_cb, "Ma_cb")
        Me.Ma_cb.Name = "Ma_cb"
        Me.Ma_cb.ReadOnly = True
        '
        'Bo_mon
        '
        Me.Bo_mon.DataPropertyName = "Bo_mon"
        resources.ApplyResources(Me.Bo_mon, "Bo_mon")
        Me.Bo_mon.Name = "Bo_mon"
        Me.Bo_mon.ReadOnly = True
        '
        'Ky_hieu
        '
        Me.Ky_hieu.DataPropertyName = "Ky_hieu"
        resources.ApplyResources(Me.Ky_hieu, "Ky_hieu")
        Me.Ky_hieu.Name = "Ky_hieu"
        Me.Ky_hieu.ReadOnly = True
        '
        'Nhom_thu
        '
        Me.Nhom_thu.DataPropertyName = "Nhom_thu"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Nhom_thu.DefaultCellStyle = DataGridViewCellStyle25
        resources.ApplyResources(Me.Nhom_thu, "Nhom_thu")
        Me.Nhom_thu.Name = "Nhom_thu"
        Me.Nhom_thu.ReadOnly = True
        '
        'Lop_ghep
        '
        Me.Lop_ghep.DataPropertyName = "Lop_ghep"
        Me.Lop_ghep.FalseValue = "False"
        resources.ApplyResources(Me.Lop_ghep, "Lop_ghep")
        Me.Lop_ghep.Name = "Lop_ghep"
        Me.Lop_ghep.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Lop_ghep.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Lop_ghep.TrueValue = "True"
        '
        'Ten_lop_ghep
        '
        Me.Ten_lop_ghep.DataPropertyName = "Ten_lop_ghep"
        resources.ApplyResources(Me.Ten_lop_ghep, "Ten_lop_ghep")
        Me.Ten_lop_ghep.Name = "Ten_lop_ghep"
        Me.Ten_lop_ghep.ReadOnly = True
        '
        'Thu_diem_danh
        '
        Me.Thu_diem_danh.DataPropertyName = "Thu_diem_danh"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Thu_diem_danh.DefaultCellStyle = DataGridViewCellStyle26
        resources.ApplyResources(Me.Thu_diem_danh, "Thu_diem_danh")
        Me.Thu_diem_danh.Name = "Thu_diem_danh"
        Me.Thu_diem_danh.ReadOnly = True
        '
        'Ca_hoc
        '
        Me.Ca_hoc.DataPropertyName = "Ca_hoc"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ca_hoc.DefaultCellStyle = DataGridViewCellStyle27
        resources.ApplyResources(Me.Ca_hoc, "Ca_hoc")
        Me.Ca_hoc.Name = "Ca_hoc"
        Me.Ca_hoc.ReadOnly = True
        '
        'Phong_hoc
        '
        Me.Phong_hoc.DataPropertyName = "Phong_hoc"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Phong_hoc.DefaultCellStyle = DataGridViewCellStyle28
        resources.ApplyResources(Me.Phong_hoc, "Phong_hoc")
        Me.Phong_hoc.Name = "Phong_hoc"
        '
        'Si_so_lop_dd
        '
        Me.Si_so_lop_dd.DataPropertyName = "Si_so_lop_dd"
        resources.ApplyResources(Me.Si_so_lop_dd, "Si_so_lop_dd")
        Me.Si_so_lop_dd.Name = "Si_so_lop_dd"
        Me.Si_so_lop_dd.ReadOnly = True
        '
        'Si_so_lop
        '
        Me.Si_so_lop.DataPropertyName = "Si_so_lop"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Si_so_lop.DefaultCellStyle = DataGridViewCellStyle29
        resources.ApplyResources(Me.Si_so_lop, "Si_so_lop")
        Me.Si_so_lop.Name = "Si_so_lop"
        '
        'Si_so_di_hoc_dd
        '
        Me.Si_so_di_hoc_dd.DataPropertyName = "Si_so_di_hoc_dd"
        resources.ApplyResources(Me.Si_so_di_hoc_dd, "Si_so_di_hoc_dd")
        Me.Si_so_di_hoc_dd.Name = "Si_so_di_hoc_dd"
        Me.Si_so_di_hoc_dd.ReadOnly = True
        '
        'Si_so_di_hoc
        '
        Me.Si_so_di_hoc.DataPropertyName = "Si_so_di_hoc"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Si_so_di_hoc.DefaultCellStyle = DataGridViewCellStyle30
        resources.ApplyResources(Me.Si_so_di_hoc, "Si_so_di_hoc")
        Me.Si_so_di_hoc.Name = "Si_so_di_hoc"
        '
        'Tong_so_tiet
        '
        Me.Tong_so_tiet.DataPropertyName = "Tong_so_tiet"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tong_so_tiet.DefaultCellStyle = DataGridViewCellStyle31
        resources.ApplyResources(Me.Tong_so_tiet, "Tong_so_tiet")
        Me.Tong_so_tiet.Name = "Tong_so_tiet"
        '
        'So_tiet_day
        '
        Me.So_tiet_day.DataPropertyName = "So_tiet_day"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_tiet_day.DefaultCellStyle = DataGridViewCellStyle32
        resources.ApplyResources(Me.So_tiet_day, "So_tiet_day")
        Me.So_tiet_day.Name = "So_tiet_day"
        '
        'Tong_so_tiet_da_giang_day
        '
        Me.Tong_so_tiet_da_giang_day.DataPropertyName = "Tong_so_tiet_da_giang_day"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tong_so_tiet_da_giang_day.DefaultCellStyle = DataGridViewCellStyle33
        resources.ApplyResources(Me.Tong_so_tiet_da_giang_day, "Tong_so_tiet_da_giang_day")
        Me.Tong_so_tiet_da_giang_day.Name = "Tong_so_tiet_da_giang_day"
        Me.Tong_so_tiet_da_giang_day.ReadOnly = True
        '
        'So_phut_that_thoat
        '
        Me.So_phut_that_thoat.DataPropertyName = "So_phut_that_thoat"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_phut_that_thoat.DefaultCellStyle = DataGridViewCellStyle34
        resources.ApplyResources(Me.So_phut_that_thoat, "So_phut_that_thoat")
        Me.So_phut_that_thoat.Name = "So_phut_that_thoat"
        '
        'Khong_thoat_lop
        '
        Me.Khong_thoat_lop.DataPropertyName = "Khong_thoat_lop"
        Me.Khong_thoat_lop.FalseValue = "False"
        resources.ApplyResources(Me.Khong_thoat_lop, "Khong_thoat_lop")
        Me.Khong_thoat_lop.Name = "Khong_thoat_lop"
        Me.Khong_thoat_lop.TrueValue = "True"
        '
        'Khong_ghi_hinh
        '
        Me.Khong_ghi_hinh.DataPropertyName = "Khong_ghi_hinh"
        Me.Khong_ghi_hinh.FalseValue = "False"
        resources.ApplyResources(Me.Khong_ghi_hinh, "Khong_ghi_hinh")
        Me.Khong_ghi_hinh.Name = "Khong_ghi_hinh"
        Me.Khong_ghi_hinh.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Khong_ghi_hinh.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Khong_ghi_hinh.TrueValue = "True"
        '
        'Nghi_hoc
        '
        Me.Nghi_hoc.DataPropertyName = "Nghi_hoc"
        Me.Nghi_hoc.FalseValue = "False"
        resources.ApplyResources(Me.Nghi_hoc, "Nghi_hoc")
        Me.Nghi_hoc.Name = "Nghi_hoc"
        Me.Nghi_hoc.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Nghi_hoc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Nghi_hoc.TrueValue = "True"
        '
        'Hoc_bu
        '
        Me.Hoc_bu.DataPropertyName = "Hoc_bu"
        Me.Hoc_bu.FalseValue = "False"
        resources.ApplyResources(Me.Hoc_bu, "Hoc_bu")
        Me.Hoc_bu.Name = "Hoc_bu"
        Me.Hoc_bu.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Hoc_bu.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Hoc_bu.TrueValue = "True"
        '
        'Khong_bat_cam
        '
        Me.Khong_bat_cam.DataPropertyName = "Khong_bat_cam"
        Me.Khong_bat_cam.FalseValue = "False"
        resources.ApplyResources(Me.Khong_bat_cam, "Khong_bat_cam")
        Me.Khong_bat_cam.Name = "Khong_bat_cam"
        Me.Khong_bat_cam.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Khong_bat_cam.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Khong_bat_cam.TrueValue = "True"
        '
        'Ghi_chu
        '
        Me.Ghi_chu.DataPropertyName = "Ghi_chu"
        resources.ApplyResources(Me.Ghi_chu, "Ghi_chu")
        Me.Ghi_chu.Name = "Ghi_chu"
        '
        'CreateUserName
        '
        Me.CreateUserName.DataPropertyName = "CreateUserName"
        resources.ApplyResources(Me.CreateUserName, "CreateUserName")
        Me.CreateUserName.Name = "CreateUserName"
        Me.CreateUserName.ReadOnly = True
        '
        'CreateDate
        '
        Me.CreateDate.DataPropertyName = "CreateDate"
        resources.ApplyResources(Me.CreateDate, "CreateDate")
        Me.CreateDate.Name = "CreateDate"
        Me.CreateDate.ReadOnly = True
        '
        'ModifyUserName
        '
        Me.ModifyUserName.DataPropertyName = "ModifyUserName"
        resources.ApplyResources(Me.ModifyUserName, "ModifyUserName")
        Me.ModifyUserName.Name = "ModifyUserName"
        Me.ModifyUserName.ReadOnly = True
        '
        'ModifyDate
        '
        Me.ModifyDate.DataPropertyName = "ModifyDate"
        resources.ApplyResources(Me.ModifyDate, "ModifyDate")
        Me.ModifyDate.Name = "ModifyDate"
        Me.ModifyDate.ReadOnly = True
        '
        'frmNhatKyDiemDanhLop
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.txtPhong_hoc)
        Me.Controls.Add(Me.txtSi_so_di_hoc_dd)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.txtSi_so_lop_dd)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.cmbID_mon)
        Me.Controls.Add(Me.cmbID_bm)
        Me.Controls.Add(Me.cmbID_cb)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.chkHoc_bu)
        Me.Controls.Add(Me.chkKhong_bat_cam)
        Me.Controls.Add(Me.chkNghi_hoc)
        Me.Controls.Add(Me.chkKhong_thoat_lop)
        Me.Controls.Add(Me.chkLop_ghep)
        Me.Controls.Add(Me.chkKhong_ghi_hinh)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.txtTen_lop_ghep)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtSi_so_di_hoc)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.txtSo_phut_that_thoat)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.txtSo_tiet_day)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.txtTong_so_tiet)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtSi_so_lop)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtGhi_chu)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.dtpNgay_diem_danh)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbNhom_thu)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.cmbCa_hoc)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.labSo_lop)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.grdNhatKyDiemDanhLop)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.KeyPreview = True
        Me.Name = "frmNhatKyDiemDanhLop"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdNhatKyDiemDanhLop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
