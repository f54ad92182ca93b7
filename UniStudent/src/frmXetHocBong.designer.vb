Partial Class frmXetHocBong
    Inherits System.Windows.Forms.Form

    'Required by the Visual Basic Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXetHocBong))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.chkKem = New System.Windows.Forms.CheckBox()
        Me.chkHon = New System.Windows.Forms.CheckBox()
        Me.cmbPhuongan = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPhan_tram_sv = New System.Windows.Forms.TextBox()
        Me.txtSo_xuat_hb = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.lblHoc_ky = New System.Windows.Forms.Label()
        Me.lblNam_hoc = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdSeach = New System.Windows.Forms.ToolStripButton()
        Me.cmdProcess = New System.Windows.Forms.ToolStripButton()
        Me.cmdTongHopDiemKy = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdDanhSachTruocKhiXetCoPhanLoai = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDanhSachTruocKhiXetCoDiemTBCMR = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintDuocCap = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_lop = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDanhSachDuocHocBongXetCoDiemTBCMR = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPhanLoai = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.grdView = New System.Windows.Forms.DataGridView()
        Me.optDa_xet = New System.Windows.Forms.RadioButton()
        Me.optChua_xet = New System.Windows.Forms.RadioButton()
        Me.lblTong_so = New System.Windows.Forms.Label()
        Me.lblNum_sv = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.chkPrint = New System.Windows.Forms.CheckBox()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.txtSo_sv_hb = New System.Windows.Forms.Label()
        Me.txtPT_sv_HB = New System.Windows.Forms.Label()
        Me.lblTong_sv = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSo_tien = New System.Windows.Forms.TextBox()
        Me.txtGhi_chu = New System.Windows.Forms.Label()
        Me.txtSo_tien_da_xet = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkTinh_diem_hoc_lai = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtGioi = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtKha = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtXs = New System.Windows.Forms.TextBox()
        Me.txtSo_tin_chi = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ma_dt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TBCHT10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem_thuong_hoc_bong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Xep_loai_HT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TBCHT4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Xep_loai_HT4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tong_diem_rl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Xep_loai_RL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Xep_loai_HB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_tien = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Xu_ly_ky_luat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_mon_diem_thi_duoi_5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_mon_thi_lai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkKem
        '
        resources.ApplyResources(Me.chkKem, "chkKem")
        Me.chkKem.BackColor = System.Drawing.Color.Transparent
        Me.chkKem.Name = "chkKem"
        Me.chkKem.UseVisualStyleBackColor = False
        '
        'chkHon
        '
        resources.ApplyResources(Me.chkHon, "chkHon")
        Me.chkHon.BackColor = System.Drawing.Color.Transparent
        Me.chkHon.Name = "chkHon"
        Me.chkHon.UseVisualStyleBackColor = False
        '
        'cmbPhuongan
        '
        Me.cmbPhuongan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbPhuongan, "cmbPhuongan")
        Me.cmbPhuongan.Items.AddRange(New Object() {resources.GetString("cmbPhuongan.Items"), resources.GetString("cmbPhuongan.Items1"), resources.GetString("cmbPhuongan.Items2"), resources.GetString("cmbPhuongan.Items3"), resources.GetString("cmbPhuongan.Items4"), resources.GetString("cmbPhuongan.Items5"), resources.GetString("cmbPhuongan.Items6"), resources.GetString("cmbPhuongan.Items7"), resources.GetString("cmbPhuongan.Items8"), resources.GetString("cmbPhuongan.Items9")})
        Me.cmbPhuongan.Name = "cmbPhuongan"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'txtPhan_tram_sv
        '
        resources.ApplyResources(Me.txtPhan_tram_sv, "txtPhan_tram_sv")
        Me.txtPhan_tram_sv.Name = "txtPhan_tram_sv"
        '
        'txtSo_xuat_hb
        '
        resources.ApplyResources(Me.txtSo_xuat_hb, "txtSo_xuat_hb")
        Me.txtSo_xuat_hb.Name = "txtSo_xuat_hb"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Name = "Label5"
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbHoc_ky, "cmbHoc_ky")
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        '
        'lblHoc_ky
        '
        Me.lblHoc_ky.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblHoc_ky, "lblHoc_ky")
        Me.lblHoc_ky.Name = "lblHoc_ky"
        '
        'lblNam_hoc
        '
        Me.lblNam_hoc.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblNam_hoc, "lblNam_hoc")
        Me.lblNam_hoc.Name = "lblNam_hoc"
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSeach, Me.cmdProcess, Me.cmdTongHopDiemKy, Me.cmdPrint, Me.cmdExcel, Me.cmdDelete, Me.cmdClose, Me.ToolStripLabel1, Me.ProgressBar1})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSeach
        '
        resources.ApplyResources(Me.cmdSeach, "cmdSeach")
        Me.cmdSeach.Image = My.Resources.Resources.search_pointer
        Me.cmdSeach.Name = "cmdSeach"
        '
        'cmdProcess
        '
        resources.ApplyResources(Me.cmdProcess, "cmdProcess")
        Me.cmdProcess.Image = My.Resources.Resources.Import
        Me.cmdProcess.Name = "cmdProcess"
        '
        'cmdTongHopDiemKy
        '
        resources.ApplyResources(Me.cmdTongHopDiemKy, "cmdTongHopDiemKy")
        Me.cmdTongHopDiemKy.Image = My.Resources.Resources.Edit
        Me.cmdTongHopDiemKy.Name = "cmdTongHopDiemKy"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdDanhSachTruocKhiXetCoPhanLoai, Me.cmdDanhSachTruocKhiXetCoDiemTBCMR, Me.cmdPrintDuocCap, Me.cmdPrint_lop, Me.cmdDanhSachDuocHocBongXetCoDiemTBCMR, Me.cmdPhanLoai})
        Me.cmdPrint.Image = My.Resources.Resources.Print
        Me.cmdPrint.Name = "cmdPrint"
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        '
        'cmdDanhSachTruocKhiXetCoPhanLoai
        '
        Me.cmdDanhSachTruocKhiXetCoPhanLoai.Image = My.Resources.Resources.Print
        Me.cmdDanhSachTruocKhiXetCoPhanLoai.Name = "cmdDanhSachTruocKhiXetCoPhanLoai"
        resources.ApplyResources(Me.cmdDanhSachTruocKhiXetCoPhanLoai, "cmdDanhSachTruocKhiXetCoPhanLoai")
        '
        'cmdDanhSachTruocKhiXetCoDiemTBCMR
        '
        Me.cmdDanhSachTruocKhiXetCoDiemTBCMR.Image = My.Resources.Resources.Print
        Me.cmdDanhSachTruocKhiXetCoDiemTBCMR.Name = "cmdDanhSachTruocKhiXetCoDiemTBCMR"
        resources.ApplyResources(Me.cmdDanhSachTruocKhiXetCoDiemTBCMR, "cmdDanhSachTruocKhiXetCoDiemTBCMR")
        '
        'cmdPrintDuocCap
        '
        Me.cmdPrintDuocCap.Image = My.Resources.Resources.Print
        Me.cmdPrintDuocCap.Name = "cmdPrintDuocCap"
        resources.ApplyResources(Me.cmdPrintDuocCap, "cmdPrintDuocCap")
        '
        'cmdPrint_lop
        '
        Me.cmdPrint_lop.Image = My.Resources.Resources.Print
        Me.cmdPrint_lop.Name = "cmdPrint_lop"
        resources.ApplyResources(Me.cmdPrint_lop, "cmdPrint_lop")
        '
        'cmdDanhSachDuocHocBongXetCoDiemTBCMR
        '
        Me.cmdDanhSachDuocHocBongXetCoDiemTBCMR.Image = My.Resources.Resources.Print
        Me.cmdDanhSachDuocHocBongXetCoDiemTBCMR.Name = "cmdDanhSachDuocHocBongXetCoDiemTBCMR"
        resources.ApplyResources(Me.cmdDanhSachDuocHocBongXetCoDiemTBCMR, "cmdDanhSachDuocHocBongXetCoDiemTBCMR")
        '
        'cmdPhanLoai
        '
        Me.cmdPhanLoai.Image = My.Resources.Resources.Print
        Me.cmdPhanLoai.Name = "cmdPhanLoai"
        resources.ApplyResources(Me.cmdPhanLoai, "cmdPhanLoai")
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdExcel, "cmdExcel")
        Me.cmdExcel.Name = "cmdExcel"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        resources.ApplyResources(Me.cmdDelete, "cmdDelete")
        Me.cmdDelete.Name = "cmdDelete"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Name = "ProgressBar1"
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        '
        'grdView
        '
        Me.grdView.AllowUserToAddRows = False
        resources.ApplyResources(Me.grdView, "grdView")
        Me.grdView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.grdView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Ten_lop, Me.Ma_dt, Me.TBCHT10, Me.Diem_thuong_hoc_bong, Me.Xep_loai_HT, Me.TBCHT4, Me.Xep_loai_HT4, Me.Tong_diem_rl, Me.Xep_loai_RL, Me.Xep_loai_HB, Me.So_tien, Me.Xu_ly_ky_luat, Me.So_mon_diem_thi_duoi_5, Me.So_mon_thi_lai})
        Me.grdView.Name = "grdView"
        '
        'optDa_xet
        '
        Me.optDa_xet.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.optDa_xet, "optDa_xet")
        Me.optDa_xet.Name = "optDa_xet"
        Me.optDa_xet.UseVisualStyleBackColor = False
        '
        'optChua_xet
        '
        Me.optChua_xet.BackColor = System.Drawing.Color.Transparent
        Me.optChua_xet.Checked = True
        resources.ApplyResources(Me.optChua_xet, "optChua_xet")
        Me.optChua_xet.Name = "optChua_xet"
        Me.optChua_xet.TabStop = True
        Me.optChua_xet.UseVisualStyleBackColor = False
        '
        'lblTong_so
        '
        Me.lblTong_so.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTong_so, "lblTong_so")
        Me.lblTong_so.Name = "lblTong_so"
        '
        'lblNum_sv
        '
        resources.ApplyResources(Me.lblNum_sv, "lblNum_sv")
        Me.lblNum_sv.BackColor = System.Drawing.Color.Transparent
        Me.lblNum_sv.ForeColor = System.Drawing.Color.Red
        Me.lblNum_sv.Name = "lblNum_sv"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'chkPrint
        '
        resources.ApplyResources(Me.chkPrint, "chkPrint")
        Me.chkPrint.BackColor = System.Drawing.Color.Transparent
        Me.chkPrint.Name = "chkPrint"
        Me.chkPrint.UseVisualStyleBackColor = False
        '
        'chkAll
        '
        resources.ApplyResources(Me.chkAll, "chkAll")
        Me.chkAll.BackColor = System.Drawing.Color.Transparent
        Me.chkAll.Name = "chkAll"
        Me.chkAll.UseVisualStyleBackColor = False
        '
        'txtSo_sv_hb
        '
        Me.txtSo_sv_hb.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txtSo_sv_hb, "txtSo_sv_hb")
        Me.txtSo_sv_hb.ForeColor = System.Drawing.Color.Maroon
        Me.txtSo_sv_hb.Name = "txtSo_sv_hb"
        '
        'txtPT_sv_HB
        '
        Me.txtPT_sv_HB.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txtPT_sv_HB, "txtPT_sv_HB")
        Me.txtPT_sv_HB.ForeColor = System.Drawing.Color.Maroon
        Me.txtPT_sv_HB.Name = "txtPT_sv_HB"
        '
        'lblTong_sv
        '
        Me.lblTong_sv.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTong_sv, "lblTong_sv")
        Me.lblTong_sv.ForeColor = System.Drawing.Color.Maroon
        Me.lblTong_sv.Name = "lblTong_sv"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtSo_tien
        '
        resources.ApplyResources(Me.txtSo_tien, "txtSo_tien")
        Me.txtSo_tien.Name = "txtSo_tien"
        '
        'txtGhi_chu
        '
        Me.txtGhi_chu.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txtGhi_chu, "txtGhi_chu")
        Me.txtGhi_chu.Name = "txtGhi_chu"
        '
        'txtSo_tien_da_xet
        '
        Me.txtSo_tien_da_xet.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txtSo_tien_da_xet, "txtSo_tien_da_xet")
        Me.txtSo_tien_da_xet.ForeColor = System.Drawing.Color.Maroon
        Me.txtSo_tien_da_xet.Name = "txtSo_tien_da_xet"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'chkTinh_diem_hoc_lai
        '
        resources.ApplyResources(Me.chkTinh_diem_hoc_lai, "chkTinh_diem_hoc_lai")
        Me.chkTinh_diem_hoc_lai.BackColor = System.Drawing.Color.Transparent
        Me.chkTinh_diem_hoc_lai.Name = "chkTinh_diem_hoc_lai"
        Me.chkTinh_diem_hoc_lai.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Name = "Label2"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'txtGioi
        '
        resources.ApplyResources(Me.txtGioi, "txtGioi")
        Me.txtGioi.Name = "txtGioi"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtKha
        '
        resources.ApplyResources(Me.txtKha, "txtKha")
        Me.txtKha.Name = "txtKha"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtXs
        '
        resources.ApplyResources(Me.txtXs, "txtXs")
        Me.txtXs.Name = "txtXs"
        '
        'txtSo_tin_chi
        '
        resources.ApplyResources(Me.txtSo_tin_chi, "txtSo_tin_chi")
        Me.txtSo_tin_chi.Name = "txtSo_tin_chi"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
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
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        Me.Ma_sv.Frozen = True
        resources.ApplyResources(Me.Ma_sv, "Ma_sv")
        Me.Ma_sv.Name = "Ma_sv"
        Me.Ma_sv.ReadOnly = True
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        Me.Ho_ten.Frozen = True
        resources.ApplyResources(Me.Ho_ten, "Ho_ten")
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.ReadOnly = True
        '
        'Ngay_sinh
        '
        Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.Format = "dd/MM/yyyy"
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle1
        Me.Ngay_sinh.Frozen = True
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        '
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        Me.Ten_lop.Frozen = True
        resources.ApplyResources(Me.Ten_lop, "Ten_lop")
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        '
        'Ma_dt
        '
        Me.Ma_dt.DataPropertyName = "Ma_dt"
        resources.ApplyResources(Me.Ma_dt, "Ma_dt")
        Me.Ma_dt.Name = "Ma_dt"
        Me.Ma_dt.ReadOnly = True
        '
        'TBCHT10
        '
        Me.TBCHT10.DataPropertyName = "TBCHT10"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Format = "###.00"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.TBCHT10.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.TBCHT10, "TBCHT10")
        Me.TBCHT10.Name = "TBCHT10"
        Me.TBCHT10.ReadOnly = True
        '
        'Diem_thuong_hoc_bong
        '
        Me.Diem_thuong_hoc_bong.DataPropertyName = "Diem_thuong_hoc_bong"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "###.0"
        Me.Diem_thuong_hoc_bong.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Diem_thuong_hoc_bong, "Diem_thuong_hoc_bong")
        Me.Diem_thuong_hoc_bong.Name = "Diem_thuong_hoc_bong"
        '
        'Xep_loai_HT
        '
        Me.Xep_loai_HT.DataPropertyName = "Xep_loai10"
        resources.ApplyResources(Me.Xep_loai_HT, "Xep_loai_HT")
        Me.Xep_loai_HT.Name = "Xep_loai_HT"
        Me.Xep_loai_HT.ReadOnly = True
        '
        'TBCHT4
        '
        Me.TBCHT4.DataPropertyName = "TBCHT4"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "###.00"
        Me.TBCHT4.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.TBCHT4, "TBCHT4")
        Me.TBCHT4.Name = "TBCHT4"
        Me.TBCHT4.ReadOnly = True
        '
        'Xep_loai_HT4
        '
        Me.Xep_loai_HT4.DataPropertyName = "Xep_loai4"
        resources.ApplyResources(Me.Xep_loai_HT4, "Xep_loai_HT4")
        Me.Xep_loai_HT4.Name = "Xep_loai_HT4"
        Me.Xep_loai_HT4.ReadOnly = True
        '
        'Tong_diem_rl
        '
        Me.Tong_diem_rl.DataPropertyName = "Tong_diem_rl"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tong_diem_rl.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Tong_diem_rl, "Tong_diem_rl")
        Me.Tong_diem_rl.Name = "Tong_diem_rl"
        Me.Tong_diem_rl.ReadOnly = True
        '
        'Xep_loai_RL
        '
        Me.Xep_loai_RL.DataPropertyName = "Xep_loai_RL"
        resources.ApplyResources(Me.Xep_loai_RL, "Xep_loai_RL")
        Me.Xep_loai_RL.Name = "Xep_loai_RL"
        Me.Xep_loai_RL.ReadOnly = True
        '
        'Xep_loai_HB
        '
        Me.Xep_loai_HB.DataPropertyName = "Xep_loai_HB"
        resources.ApplyResources(Me.Xep_loai_HB, "Xep_loai_HB")
        Me.Xep_loai_HB.Name = "Xep_loai_HB"
        Me.Xep_loai_HB.ReadOnly = True
        '
        'So_tien
        '
        Me.So_tien.DataPropertyName = "HB_HT"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "###,###"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.So_tien.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.So_tien, "So_tien")
        Me.So_tien.Name = "So_tien"
        Me.So_tien.ReadOnly = True
        '
        'Xu_ly_ky_luat
        '
        Me.Xu_ly_ky_luat.DataPropertyName = "Xu_ly_ky_luat"
        resources.ApplyResources(Me.Xu_ly_ky_luat, "Xu_ly_ky_luat")
        Me.Xu_ly_ky_luat.Name = "Xu_ly_ky_luat"
        Me.Xu_ly_ky_luat.ReadOnly = True
        '
        'So_mon_diem_thi_duoi_5
        '
        Me.So_mon_diem_thi_duoi_5.DataPropertyName = "So_mon_diem_thi_duoi_5"
        resources.ApplyResources(Me.So_mon_diem_thi_duoi_5, "So_mon_diem_thi_duoi_5")
        Me.So_mon_diem_thi_duoi_5.Name = "So_mon_diem_thi_duoi_5"
        Me.So_mon_diem_thi_duoi_5.ReadOnly = True
        '
        'So_mon_thi_lai
        '
        Me.So_mon_thi_lai.DataPropertyName = "So_mon_thi_lai"
        resources.ApplyResources(Me.So_mon_thi_lai, "So_mon_thi_lai")
        Me.So_mon_thi_lai.Name = "So_mon_thi_lai"
        Me.So_mon_thi_lai.ReadOnly = True
        '
        'frmXetHocBong
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.grdView)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtGioi)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtSo_tin_chi)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtKha)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtXs)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtSo_tien_da_xet)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtGhi_chu)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtSo_tien)
        Me.Controls.Add(Me.lblTong_sv)
        Me.Controls.Add(Me.txtPT_sv_HB)
        Me.Controls.Add(Me.txtSo_sv_hb)
        Me.Controls.Add(Me.chkKem)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.cmbPhuongan)
        Me.Controls.Add(Me.chkTinh_diem_hoc_lai)
        Me.Controls.Add(Me.chkHon)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.chkPrint)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.lblNum_sv)
        Me.Controls.Add(Me.optDa_xet)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.optChua_xet)
        Me.Controls.Add(Me.txtPhan_tram_sv)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.txtSo_xuat_hb)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblNam_hoc)
        Me.Controls.Add(Me.lblHoc_ky)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.KeyPreview = True
        Me.Name = "frmXetHocBong"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
