Partial Class frmTuyenSinhHoSoAdd
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolBarlHoSo = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdExit = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtTon_giao = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmbID_gioi_tinh = New System.Windows.Forms.ComboBox()
        Me.cmbID_dan_toc = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label170 = New System.Windows.Forms.Label()
        Me.txtTrinh_do_van_hoa = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtId_Noi_Cap_Cmnd = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label165 = New System.Windows.Forms.Label()
        Me.txtDienThoaiCaNhan = New System.Windows.Forms.TextBox()
        Me.Label164 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.lblDia_chi = New System.Windows.Forms.Label()
        Me.txtQue_quan = New System.Windows.Forms.TextBox()
        Me.txtDia_chi_tt = New System.Windows.Forms.TextBox()
        Me.lblTinh = New System.Windows.Forms.Label()
        Me.cmbID_tinh_tt = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.lblHuyen = New System.Windows.Forms.Label()
        Me.cmbID_Noi_sinh = New System.Windows.Forms.ComboBox()
        Me.cmbXa_phuong_tt = New System.Windows.Forms.ComboBox()
        Me.cmbID_huyen_tt = New System.Windows.Forms.ComboBox()
        Me.lblNoi_sinh = New System.Windows.Forms.Label()
        Me.dtmNgay_cap = New System.Windows.Forms.DateTimePicker()
        Me.txtCMND = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label171 = New System.Windows.Forms.Label()
        Me.dtmNgay_sinh = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtHo_ten = New System.Windows.Forms.TextBox()
        Me.lblHo_ten = New System.Windows.Forms.Label()
        Me.cmbID_nhom_dt = New System.Windows.Forms.ComboBox()
        Me.lblDoi_tuong = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lblDien_thoai_NR = New System.Windows.Forms.Label()
        Me.txtSo_dien_thoai_me = New System.Windows.Forms.TextBox()
        Me.txtSo_dien_thoai_bo = New System.Windows.Forms.TextBox()
        Me.txtDien_thoai_NR = New System.Windows.Forms.TextBox()
        Me.txtDien_thoai_CQ = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNghe_nghiep_me = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtHo_ten_me = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtHo_ten_cha = New System.Windows.Forms.TextBox()
        Me.txtNghe_nghiep_cha = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtDia_chi_Bao_tin = New System.Windows.Forms.TextBox()
        Me.lblDia_chi_bao_tin = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtDia_chi_truong_PTTH = New System.Windows.Forms.TextBox()
        Me.cmbID_khu_vuc_tuyen_sinh = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtNam_tot_nghiep = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtDiem_TBHK = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtTong_diem = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtDiem_UT_DT = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDiem_UT_KV = New System.Windows.Forms.TextBox()
        Me.txtmon_1 = New System.Windows.Forms.TextBox()
        Me.cmbID_hanh_kiem_lop12 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtmon_4 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtmon_2 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtmon_3 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cmbID_doi_tuong_tuyen_sinh = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtMa_truongTHPT = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtTen_truongTHPT = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkRut_ho_so = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmbID_chuyen_nganh1 = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmbID_chuyen_nganh = New System.Windows.Forms.ComboBox()
        Me.cmbID_he = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtMa_ho_so = New System.Windows.Forms.TextBox()
        Me.lblMa_sv = New System.Windows.Forms.Label()
        Me.cmbNam_tuyen_sinh = New System.Windows.Forms.ComboBox()
        Me.lblDan_toc = New System.Windows.Forms.Label()
        Me.cmbNguon_tuyen_sinh = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtmNgay_tiep_nhan = New System.Windows.Forms.DateTimePicker()
        Me.lblNgay_sinh = New System.Windows.Forms.Label()
        Me.txtNguoi_tiep_nhan = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbDot_thi_tuyen_sinh = New System.Windows.Forms.ComboBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupTuVanTuyenSinh = New System.Windows.Forms.GroupBox()
        Me.chkNop_le_phi = New System.Windows.Forms.CheckBox()
        Me.lblNguoi_tu_van = New System.Windows.Forms.Label()
        Me.cmbID_giao_vien_tu_van = New System.Windows.Forms.ComboBox()
        Me.lblGiao_vien_tu_van = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtGhi_chu_tuyen_sinh = New System.Windows.Forms.TextBox()
        Me.lblBo_mon = New System.Windows.Forms.Label()
        Me.txtTu_van_tuyen_sinh = New System.Windows.Forms.TextBox()
        Me.cmbID_bo_mon_tu_van = New System.Windows.Forms.ComboBox()
        Me.GroupCTBP = New System.Windows.Forms.GroupBox()
        Me.chkDa_co_bang_so_cap = New System.Windows.Forms.CheckBox()
        Me.chkCo_quan_cu_di_hoc = New System.Windows.Forms.CheckBox()
        Me.GroupCDNVNSGP = New System.Windows.Forms.GroupBox()
        Me.lblNoi_dang_ky_bao_hiem = New System.Windows.Forms.Label()
        Me.txtNoi_dang_ky_bao_hiem = New System.Windows.Forms.TextBox()
        Me.txtSize_quan = New System.Windows.Forms.TextBox()
        Me.txtSize_ao = New System.Windows.Forms.TextBox()
        Me.lblSizeao = New System.Windows.Forms.Label()
        Me.chkHoc_van_hoa_THPT = New System.Windows.Forms.CheckBox()
        Me.lblSizequan = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.grdViewGiayTo = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ten_Giay_to = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ghi_chu_nop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblTo_hop_xet_tuyen = New System.Windows.Forms.Label()
        Me.txtTo_hop_xet_tuyen = New System.Windows.Forms.TextBox()
        CType(Me.ToolBarlHoSo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolBarlHoSo.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupTuVanTuyenSinh.SuspendLayout()
        Me.GroupCTBP.SuspendLayout()
        Me.GroupCDNVNSGP.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.grdViewGiayTo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolBarlHoSo
        '
        Me.ToolBarlHoSo.AddNewItem = Nothing
        Me.ToolBarlHoSo.CountItem = Nothing
        Me.ToolBarlHoSo.DeleteItem = Nothing
        Me.ToolBarlHoSo.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolBarlHoSo.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolBarlHoSo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdExit})
        Me.ToolBarlHoSo.Location = New System.Drawing.Point(0, 0)
        Me.ToolBarlHoSo.MoveFirstItem = Nothing
        Me.ToolBarlHoSo.MoveLastItem = Nothing
        Me.ToolBarlHoSo.MoveNextItem = Nothing
        Me.ToolBarlHoSo.MovePreviousItem = Nothing
        Me.ToolBarlHoSo.Name = "ToolBarlHoSo"
        Me.ToolBarlHoSo.PositionItem = Nothing
        Me.ToolBarlHoSo.Size = New System.Drawing.Size(1314, 27)
        Me.ToolBarlHoSo.TabIndex = 1
        Me.ToolBarlHoSo.Text = "BindingNavigator1"
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(79, 24)
        Me.cmdSave.Text = "Lưu HS"
        '
        'cmdExit
        '
        Me.cmdExit.Image = My.Resources.Resources.Close
        Me.cmdExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(69, 24)
        Me.cmdExit.Text = "Thoát"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.txtTon_giao)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.cmbID_gioi_tinh)
        Me.GroupBox3.Controls.Add(Me.cmbID_dan_toc)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.Label33)
        Me.GroupBox3.Controls.Add(Me.Label170)
        Me.GroupBox3.Controls.Add(Me.txtTrinh_do_van_hoa)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.txtId_Noi_Cap_Cmnd)
        Me.GroupBox3.Controls.Add(Me.txtEmail)
        Me.GroupBox3.Controls.Add(Me.Label165)
        Me.GroupBox3.Controls.Add(Me.txtDienThoaiCaNhan)
        Me.GroupBox3.Controls.Add(Me.Label164)
        Me.GroupBox3.Controls.Add(Me.Label40)
        Me.GroupBox3.Controls.Add(Me.lblDia_chi)
        Me.GroupBox3.Controls.Add(Me.txtQue_quan)
        Me.GroupBox3.Controls.Add(Me.txtDia_chi_tt)
        Me.GroupBox3.Controls.Add(Me.lblTinh)
        Me.GroupBox3.Controls.Add(Me.cmbID_tinh_tt)
        Me.GroupBox3.Controls.Add(Me.Label39)
        Me.GroupBox3.Controls.Add(Me.lblHuyen)
        Me.GroupBox3.Controls.Add(Me.cmbID_Noi_sinh)
        Me.GroupBox3.Controls.Add(Me.cmbXa_phuong_tt)
        Me.GroupBox3.Controls.Add(Me.cmbID_huyen_tt)
        Me.GroupBox3.Controls.Add(Me.lblNoi_sinh)
        Me.GroupBox3.Controls.Add(Me.dtmNgay_cap)
        Me.GroupBox3.Controls.Add(Me.txtCMND)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label171)
        Me.GroupBox3.Controls.Add(Me.dtmNgay_sinh)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.txtHo_ten)
        Me.GroupBox3.Controls.Add(Me.lblHo_ten)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.GroupBox3.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupBox3.Location = New System.Drawing.Point(4, 9)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1290, 169)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Thông tin thí sinh"
        '
        'txtTon_giao
        '
        Me.txtTon_giao.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTon_giao.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtTon_giao.ForeColor = System.Drawing.Color.Navy
        Me.txtTon_giao.Location = New System.Drawing.Point(96, 107)
        Me.txtTon_giao.MaxLength = 15
        Me.txtTon_giao.Name = "txtTon_giao"
        Me.txtTon_giao.Size = New System.Drawing.Size(196, 23)
        Me.txtTon_giao.TabIndex = 9
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(6, 107)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(84, 23)
        Me.Label27.TabIndex = 264
        Me.Label27.Text = "Tôn giáo:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_gioi_tinh
        '
        Me.cmbID_gioi_tinh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_gioi_tinh.Location = New System.Drawing.Point(1071, 19)
        Me.cmbID_gioi_tinh.Name = "cmbID_gioi_tinh"
        Me.cmbID_gioi_tinh.Size = New System.Drawing.Size(96, 24)
        Me.cmbID_gioi_tinh.TabIndex = 3
        '
        'cmbID_dan_toc
        '
        Me.cmbID_dan_toc.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbID_dan_toc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_dan_toc.DropDownWidth = 200
        Me.cmbID_dan_toc.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbID_dan_toc.ForeColor = System.Drawing.Color.Navy
        Me.cmbID_dan_toc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbID_dan_toc.Location = New System.Drawing.Point(1071, 135)
        Me.cmbID_dan_toc.MaxDropDownItems = 9
        Me.cmbID_dan_toc.MaxLength = 30
        Me.cmbID_dan_toc.Name = "cmbID_dan_toc"
        Me.cmbID_dan_toc.Size = New System.Drawing.Size(213, 24)
        Me.cmbID_dan_toc.TabIndex = 16
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(945, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(122, 23)
        Me.Label26.TabIndex = 262
        Me.Label26.Text = "Giới tính:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(551, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(28, 23)
        Me.Label17.TabIndex = 259
        Me.Label17.Text = "(*)"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(945, 136)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(122, 23)
        Me.Label33.TabIndex = 202
        Me.Label33.Text = "Dân tộc:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label170
        '
        Me.Label170.BackColor = System.Drawing.Color.Transparent
        Me.Label170.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label170.ForeColor = System.Drawing.Color.Black
        Me.Label170.Location = New System.Drawing.Point(568, 136)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(103, 23)
        Me.Label170.TabIndex = 240
        Me.Label170.Text = "Nơi cấp:"
        Me.Label170.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTrinh_do_van_hoa
        '
        Me.txtTrinh_do_van_hoa.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTrinh_do_van_hoa.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtTrinh_do_van_hoa.ForeColor = System.Drawing.Color.Navy
        Me.txtTrinh_do_van_hoa.Location = New System.Drawing.Point(1071, 107)
        Me.txtTrinh_do_van_hoa.MaxLength = 100
        Me.txtTrinh_do_van_hoa.Name = "txtTrinh_do_van_hoa"
        Me.txtTrinh_do_van_hoa.Size = New System.Drawing.Size(213, 23)
        Me.txtTrinh_do_van_hoa.TabIndex = 12
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(945, 107)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(122, 23)
        Me.Label23.TabIndex = 258
        Me.Label23.Text = "Trình độ văn hóa:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtId_Noi_Cap_Cmnd
        '
        Me.txtId_Noi_Cap_Cmnd.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtId_Noi_Cap_Cmnd.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtId_Noi_Cap_Cmnd.ForeColor = System.Drawing.Color.Navy
        Me.txtId_Noi_Cap_Cmnd.Location = New System.Drawing.Point(675, 136)
        Me.txtId_Noi_Cap_Cmnd.MaxLength = 100
        Me.txtId_Noi_Cap_Cmnd.Name = "txtId_Noi_Cap_Cmnd"
        Me.txtId_Noi_Cap_Cmnd.Size = New System.Drawing.Size(226, 23)
        Me.txtId_Noi_Cap_Cmnd.TabIndex = 15
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtEmail.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtEmail.ForeColor = System.Drawing.Color.Navy
        Me.txtEmail.Location = New System.Drawing.Point(675, 107)
        Me.txtEmail.MaxLength = 100
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(226, 23)
        Me.txtEmail.TabIndex = 11
        '
        'Label165
        '
        Me.Label165.BackColor = System.Drawing.Color.Transparent
        Me.Label165.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label165.ForeColor = System.Drawing.Color.Black
        Me.Label165.Location = New System.Drawing.Point(568, 107)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(103, 23)
        Me.Label165.TabIndex = 258
        Me.Label165.Text = "Email:"
        Me.Label165.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDienThoaiCaNhan
        '
        Me.txtDienThoaiCaNhan.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDienThoaiCaNhan.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDienThoaiCaNhan.ForeColor = System.Drawing.Color.Navy
        Me.txtDienThoaiCaNhan.Location = New System.Drawing.Point(406, 107)
        Me.txtDienThoaiCaNhan.MaxLength = 15
        Me.txtDienThoaiCaNhan.Name = "txtDienThoaiCaNhan"
        Me.txtDienThoaiCaNhan.Size = New System.Drawing.Size(159, 23)
        Me.txtDienThoaiCaNhan.TabIndex = 10
        '
        'Label164
        '
        Me.Label164.BackColor = System.Drawing.Color.Transparent
        Me.Label164.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label164.ForeColor = System.Drawing.Color.Black
        Me.Label164.Location = New System.Drawing.Point(313, 107)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(87, 23)
        Me.Label164.TabIndex = 257
        Me.Label164.Text = "Điện thoại:"
        Me.Label164.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(6, 78)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(84, 23)
        Me.Label40.TabIndex = 252
        Me.Label40.Text = "Quê quán:"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDia_chi
        '
        Me.lblDia_chi.BackColor = System.Drawing.Color.Transparent
        Me.lblDia_chi.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblDia_chi.ForeColor = System.Drawing.Color.Black
        Me.lblDia_chi.Location = New System.Drawing.Point(6, 49)
        Me.lblDia_chi.Name = "lblDia_chi"
        Me.lblDia_chi.Size = New System.Drawing.Size(84, 23)
        Me.lblDia_chi.TabIndex = 252
        Me.lblDia_chi.Text = "Địa chỉ TT:"
        Me.lblDia_chi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQue_quan
        '
        Me.txtQue_quan.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtQue_quan.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtQue_quan.ForeColor = System.Drawing.Color.Navy
        Me.txtQue_quan.Location = New System.Drawing.Point(96, 78)
        Me.txtQue_quan.MaxLength = 200
        Me.txtQue_quan.Name = "txtQue_quan"
        Me.txtQue_quan.Size = New System.Drawing.Size(805, 23)
        Me.txtQue_quan.TabIndex = 8
        '
        'txtDia_chi_tt
        '
        Me.txtDia_chi_tt.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDia_chi_tt.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDia_chi_tt.ForeColor = System.Drawing.Color.Navy
        Me.txtDia_chi_tt.Location = New System.Drawing.Point(96, 49)
        Me.txtDia_chi_tt.MaxLength = 100
        Me.txtDia_chi_tt.Name = "txtDia_chi_tt"
        Me.txtDia_chi_tt.Size = New System.Drawing.Size(196, 23)
        Me.txtDia_chi_tt.TabIndex = 4
        '
        'lblTinh
        '
        Me.lblTinh.BackColor = System.Drawing.Color.Transparent
        Me.lblTinh.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTinh.ForeColor = System.Drawing.Color.Black
        Me.lblTinh.Location = New System.Drawing.Point(313, 49)
        Me.lblTinh.Name = "lblTinh"
        Me.lblTinh.Size = New System.Drawing.Size(87, 23)
        Me.lblTinh.TabIndex = 249
        Me.lblTinh.Text = "Tỉnh/T.Phố:"
        Me.lblTinh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_tinh_tt
        '
        Me.cmbID_tinh_tt.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbID_tinh_tt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_tinh_tt.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbID_tinh_tt.ForeColor = System.Drawing.Color.Navy
        Me.cmbID_tinh_tt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbID_tinh_tt.Location = New System.Drawing.Point(406, 48)
        Me.cmbID_tinh_tt.MaxDropDownItems = 9
        Me.cmbID_tinh_tt.MaxLength = 30
        Me.cmbID_tinh_tt.Name = "cmbID_tinh_tt"
        Me.cmbID_tinh_tt.Size = New System.Drawing.Size(159, 24)
        Me.cmbID_tinh_tt.TabIndex = 5
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(945, 49)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(122, 23)
        Me.Label39.TabIndex = 250
        Me.Label39.Text = "Xã phường:"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHuyen
        '
        Me.lblHuyen.BackColor = System.Drawing.Color.Transparent
        Me.lblHuyen.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblHuyen.ForeColor = System.Drawing.Color.Black
        Me.lblHuyen.Location = New System.Drawing.Point(568, 49)
        Me.lblHuyen.Name = "lblHuyen"
        Me.lblHuyen.Size = New System.Drawing.Size(103, 23)
        Me.lblHuyen.TabIndex = 250
        Me.lblHuyen.Text = "Huyện/Quận:"
        Me.lblHuyen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_Noi_sinh
        '
        Me.cmbID_Noi_sinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbID_Noi_sinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbID_Noi_sinh.ForeColor = System.Drawing.Color.Navy
        Me.cmbID_Noi_sinh.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbID_Noi_sinh.Location = New System.Drawing.Point(675, 19)
        Me.cmbID_Noi_sinh.MaxDropDownItems = 9
        Me.cmbID_Noi_sinh.Name = "cmbID_Noi_sinh"
        Me.cmbID_Noi_sinh.Size = New System.Drawing.Size(226, 24)
        Me.cmbID_Noi_sinh.TabIndex = 2
        '
        'cmbXa_phuong_tt
        '
        Me.cmbXa_phuong_tt.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbXa_phuong_tt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbXa_phuong_tt.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbXa_phuong_tt.ForeColor = System.Drawing.Color.Navy
        Me.cmbXa_phuong_tt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbXa_phuong_tt.Location = New System.Drawing.Point(1071, 48)
        Me.cmbXa_phuong_tt.MaxDropDownItems = 5
        Me.cmbXa_phuong_tt.MaxLength = 30
        Me.cmbXa_phuong_tt.Name = "cmbXa_phuong_tt"
        Me.cmbXa_phuong_tt.Size = New System.Drawing.Size(213, 24)
        Me.cmbXa_phuong_tt.TabIndex = 7
        '
        'cmbID_huyen_tt
        '
        Me.cmbID_huyen_tt.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbID_huyen_tt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_huyen_tt.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbID_huyen_tt.ForeColor = System.Drawing.Color.Navy
        Me.cmbID_huyen_tt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbID_huyen_tt.Location = New System.Drawing.Point(675, 48)
        Me.cmbID_huyen_tt.MaxDropDownItems = 5
        Me.cmbID_huyen_tt.MaxLength = 30
        Me.cmbID_huyen_tt.Name = "cmbID_huyen_tt"
        Me.cmbID_huyen_tt.Size = New System.Drawing.Size(226, 24)
        Me.cmbID_huyen_tt.TabIndex = 6
        '
        'lblNoi_sinh
        '
        Me.lblNoi_sinh.BackColor = System.Drawing.Color.Transparent
        Me.lblNoi_sinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblNoi_sinh.ForeColor = System.Drawing.Color.Black
        Me.lblNoi_sinh.Location = New System.Drawing.Point(568, 20)
        Me.lblNoi_sinh.Name = "lblNoi_sinh"
        Me.lblNoi_sinh.Size = New System.Drawing.Size(103, 23)
        Me.lblNoi_sinh.TabIndex = 244
        Me.lblNoi_sinh.Text = "Nơi sinh:"
        Me.lblNoi_sinh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtmNgay_cap
        '
        Me.dtmNgay_cap.CalendarMonthBackground = System.Drawing.SystemColors.HighlightText
        Me.dtmNgay_cap.CalendarTrailingForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.dtmNgay_cap.CustomFormat = "dd/MM/yyyy"
        Me.dtmNgay_cap.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.dtmNgay_cap.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtmNgay_cap.Location = New System.Drawing.Point(406, 136)
        Me.dtmNgay_cap.Name = "dtmNgay_cap"
        Me.dtmNgay_cap.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.dtmNgay_cap.ShowCheckBox = True
        Me.dtmNgay_cap.Size = New System.Drawing.Size(159, 23)
        Me.dtmNgay_cap.TabIndex = 14
        Me.dtmNgay_cap.Value = New Date(2019, 5, 29, 0, 0, 0, 0)
        '
        'txtCMND
        '
        Me.txtCMND.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCMND.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtCMND.ForeColor = System.Drawing.Color.Navy
        Me.txtCMND.Location = New System.Drawing.Point(96, 136)
        Me.txtCMND.MaxLength = 30
        Me.txtCMND.Name = "txtCMND"
        Me.txtCMND.Size = New System.Drawing.Size(196, 23)
        Me.txtCMND.TabIndex = 13
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(6, 136)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(84, 23)
        Me.Label14.TabIndex = 242
        Me.Label14.Text = "CMND:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label171
        '
        Me.Label171.BackColor = System.Drawing.Color.Transparent
        Me.Label171.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label171.ForeColor = System.Drawing.Color.Black
        Me.Label171.Location = New System.Drawing.Point(313, 136)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(87, 23)
        Me.Label171.TabIndex = 241
        Me.Label171.Text = "Ngày cấp:"
        Me.Label171.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtmNgay_sinh
        '
        Me.dtmNgay_sinh.CalendarMonthBackground = System.Drawing.SystemColors.HighlightText
        Me.dtmNgay_sinh.CalendarTrailingForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.dtmNgay_sinh.CustomFormat = "dd/MM/yyyy"
        Me.dtmNgay_sinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.dtmNgay_sinh.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtmNgay_sinh.Location = New System.Drawing.Point(406, 20)
        Me.dtmNgay_sinh.Name = "dtmNgay_sinh"
        Me.dtmNgay_sinh.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.dtmNgay_sinh.ShowCheckBox = True
        Me.dtmNgay_sinh.Size = New System.Drawing.Size(138, 23)
        Me.dtmNgay_sinh.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(313, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 23)
        Me.Label3.TabIndex = 205
        Me.Label3.Text = "Ngày sinh:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(294, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(25, 23)
        Me.Label13.TabIndex = 203
        Me.Label13.Text = "(*)"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHo_ten
        '
        Me.txtHo_ten.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtHo_ten.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtHo_ten.ForeColor = System.Drawing.Color.Navy
        Me.txtHo_ten.Location = New System.Drawing.Point(96, 20)
        Me.txtHo_ten.MaxLength = 30
        Me.txtHo_ten.Name = "txtHo_ten"
        Me.txtHo_ten.Size = New System.Drawing.Size(196, 23)
        Me.txtHo_ten.TabIndex = 0
        '
        'lblHo_ten
        '
        Me.lblHo_ten.BackColor = System.Drawing.Color.Transparent
        Me.lblHo_ten.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblHo_ten.ForeColor = System.Drawing.Color.Black
        Me.lblHo_ten.Location = New System.Drawing.Point(6, 20)
        Me.lblHo_ten.Name = "lblHo_ten"
        Me.lblHo_ten.Size = New System.Drawing.Size(84, 23)
        Me.lblHo_ten.TabIndex = 202
        Me.lblHo_ten.Text = "Họ và tên:"
        Me.lblHo_ten.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_nhom_dt
        '
        Me.cmbID_nhom_dt.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbID_nhom_dt.DropDownWidth = 240
        Me.cmbID_nhom_dt.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbID_nhom_dt.ForeColor = System.Drawing.Color.Navy
        Me.cmbID_nhom_dt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbID_nhom_dt.Location = New System.Drawing.Point(120, 47)
        Me.cmbID_nhom_dt.MaxDropDownItems = 5
        Me.cmbID_nhom_dt.MaxLength = 50
        Me.cmbID_nhom_dt.Name = "cmbID_nhom_dt"
        Me.cmbID_nhom_dt.Size = New System.Drawing.Size(226, 24)
        Me.cmbID_nhom_dt.TabIndex = 4
        '
        'lblDoi_tuong
        '
        Me.lblDoi_tuong.BackColor = System.Drawing.Color.Transparent
        Me.lblDoi_tuong.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblDoi_tuong.ForeColor = System.Drawing.Color.Black
        Me.lblDoi_tuong.Location = New System.Drawing.Point(0, 47)
        Me.lblDoi_tuong.Name = "lblDoi_tuong"
        Me.lblDoi_tuong.Size = New System.Drawing.Size(117, 24)
        Me.lblDoi_tuong.TabIndex = 254
        Me.lblDoi_tuong.Text = "Nhóm ĐT Ư.tiên:"
        Me.lblDoi_tuong.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.lblDien_thoai_NR)
        Me.GroupBox1.Controls.Add(Me.txtSo_dien_thoai_me)
        Me.GroupBox1.Controls.Add(Me.txtSo_dien_thoai_bo)
        Me.GroupBox1.Controls.Add(Me.txtDien_thoai_NR)
        Me.GroupBox1.Controls.Add(Me.txtDien_thoai_CQ)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtNghe_nghiep_me)
        Me.GroupBox1.Controls.Add(Me.Label41)
        Me.GroupBox1.Controls.Add(Me.txtHo_ten_me)
        Me.GroupBox1.Controls.Add(Me.Label42)
        Me.GroupBox1.Controls.Add(Me.txtHo_ten_cha)
        Me.GroupBox1.Controls.Add(Me.txtNghe_nghiep_cha)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Controls.Add(Me.Label44)
        Me.GroupBox1.Controls.Add(Me.txtDia_chi_Bao_tin)
        Me.GroupBox1.Controls.Add(Me.lblDia_chi_bao_tin)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.GroupBox1.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupBox1.Location = New System.Drawing.Point(4, 188)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1289, 111)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Thông tin báo tin"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label18.ForeColor = System.Drawing.Color.Red
        Me.Label18.Location = New System.Drawing.Point(630, 18)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(20, 23)
        Me.Label18.TabIndex = 210
        Me.Label18.Text = "(*)"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(332, 76)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(130, 23)
        Me.Label37.TabIndex = 241
        Me.Label37.Text = "Số điện thoại:"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(332, 47)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(130, 23)
        Me.Label36.TabIndex = 241
        Me.Label36.Text = "Số điện thoại:"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDien_thoai_NR
        '
        Me.lblDien_thoai_NR.BackColor = System.Drawing.Color.Transparent
        Me.lblDien_thoai_NR.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblDien_thoai_NR.ForeColor = System.Drawing.Color.Black
        Me.lblDien_thoai_NR.Location = New System.Drawing.Point(639, 18)
        Me.lblDien_thoai_NR.Name = "lblDien_thoai_NR"
        Me.lblDien_thoai_NR.Size = New System.Drawing.Size(115, 23)
        Me.lblDien_thoai_NR.TabIndex = 241
        Me.lblDien_thoai_NR.Text = "Điện thoại NR:"
        Me.lblDien_thoai_NR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSo_dien_thoai_me
        '
        Me.txtSo_dien_thoai_me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_dien_thoai_me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtSo_dien_thoai_me.ForeColor = System.Drawing.Color.Navy
        Me.txtSo_dien_thoai_me.Location = New System.Drawing.Point(468, 76)
        Me.txtSo_dien_thoai_me.MaxLength = 15
        Me.txtSo_dien_thoai_me.Name = "txtSo_dien_thoai_me"
        Me.txtSo_dien_thoai_me.Size = New System.Drawing.Size(157, 23)
        Me.txtSo_dien_thoai_me.TabIndex = 7
        '
        'txtSo_dien_thoai_bo
        '
        Me.txtSo_dien_thoai_bo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_dien_thoai_bo.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtSo_dien_thoai_bo.ForeColor = System.Drawing.Color.Navy
        Me.txtSo_dien_thoai_bo.Location = New System.Drawing.Point(468, 47)
        Me.txtSo_dien_thoai_bo.MaxLength = 15
        Me.txtSo_dien_thoai_bo.Name = "txtSo_dien_thoai_bo"
        Me.txtSo_dien_thoai_bo.Size = New System.Drawing.Size(157, 23)
        Me.txtSo_dien_thoai_bo.TabIndex = 4
        '
        'txtDien_thoai_NR
        '
        Me.txtDien_thoai_NR.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDien_thoai_NR.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDien_thoai_NR.ForeColor = System.Drawing.Color.Navy
        Me.txtDien_thoai_NR.Location = New System.Drawing.Point(760, 18)
        Me.txtDien_thoai_NR.MaxLength = 15
        Me.txtDien_thoai_NR.Name = "txtDien_thoai_NR"
        Me.txtDien_thoai_NR.Size = New System.Drawing.Size(192, 23)
        Me.txtDien_thoai_NR.TabIndex = 1
        '
        'txtDien_thoai_CQ
        '
        Me.txtDien_thoai_CQ.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDien_thoai_CQ.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDien_thoai_CQ.ForeColor = System.Drawing.Color.Navy
        Me.txtDien_thoai_CQ.Location = New System.Drawing.Point(1088, 18)
        Me.txtDien_thoai_CQ.MaxLength = 15
        Me.txtDien_thoai_CQ.Name = "txtDien_thoai_CQ"
        Me.txtDien_thoai_CQ.Size = New System.Drawing.Size(192, 23)
        Me.txtDien_thoai_CQ.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(966, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(119, 23)
        Me.Label4.TabIndex = 242
        Me.Label4.Text = "Điện thoại CQ:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNghe_nghiep_me
        '
        Me.txtNghe_nghiep_me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNghe_nghiep_me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtNghe_nghiep_me.ForeColor = System.Drawing.Color.Navy
        Me.txtNghe_nghiep_me.Location = New System.Drawing.Point(760, 76)
        Me.txtNghe_nghiep_me.MaxLength = 500
        Me.txtNghe_nghiep_me.Multiline = True
        Me.txtNghe_nghiep_me.Name = "txtNghe_nghiep_me"
        Me.txtNghe_nghiep_me.Size = New System.Drawing.Size(520, 23)
        Me.txtNghe_nghiep_me.TabIndex = 8
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(650, 76)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(104, 23)
        Me.Label41.TabIndex = 222
        Me.Label41.Text = "Nghề nghiệp:"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHo_ten_me
        '
        Me.txtHo_ten_me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtHo_ten_me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtHo_ten_me.ForeColor = System.Drawing.Color.Navy
        Me.txtHo_ten_me.Location = New System.Drawing.Point(121, 76)
        Me.txtHo_ten_me.MaxLength = 20
        Me.txtHo_ten_me.Name = "txtHo_ten_me"
        Me.txtHo_ten_me.Size = New System.Drawing.Size(206, 23)
        Me.txtHo_ten_me.TabIndex = 6
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(18, 76)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(99, 23)
        Me.Label42.TabIndex = 220
        Me.Label42.Text = "Họ tên mẹ:"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHo_ten_cha
        '
        Me.txtHo_ten_cha.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtHo_ten_cha.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtHo_ten_cha.ForeColor = System.Drawing.Color.Navy
        Me.txtHo_ten_cha.Location = New System.Drawing.Point(121, 47)
        Me.txtHo_ten_cha.MaxLength = 20
        Me.txtHo_ten_cha.Name = "txtHo_ten_cha"
        Me.txtHo_ten_cha.Size = New System.Drawing.Size(206, 23)
        Me.txtHo_ten_cha.TabIndex = 3
        '
        'txtNghe_nghiep_cha
        '
        Me.txtNghe_nghiep_cha.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNghe_nghiep_cha.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtNghe_nghiep_cha.ForeColor = System.Drawing.Color.Navy
        Me.txtNghe_nghiep_cha.Location = New System.Drawing.Point(760, 47)
        Me.txtNghe_nghiep_cha.MaxLength = 1000
        Me.txtNghe_nghiep_cha.Multiline = True
        Me.txtNghe_nghiep_cha.Name = "txtNghe_nghiep_cha"
        Me.txtNghe_nghiep_cha.Size = New System.Drawing.Size(520, 23)
        Me.txtNghe_nghiep_cha.TabIndex = 5
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(653, 47)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(101, 23)
        Me.Label35.TabIndex = 198
        Me.Label35.Text = "Nghề nghiệp:"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(20, 47)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(97, 23)
        Me.Label44.TabIndex = 197
        Me.Label44.Text = "Họ tên cha:"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDia_chi_Bao_tin
        '
        Me.txtDia_chi_Bao_tin.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDia_chi_Bao_tin.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDia_chi_Bao_tin.ForeColor = System.Drawing.Color.Navy
        Me.txtDia_chi_Bao_tin.Location = New System.Drawing.Point(121, 18)
        Me.txtDia_chi_Bao_tin.MaxLength = 200
        Me.txtDia_chi_Bao_tin.Name = "txtDia_chi_Bao_tin"
        Me.txtDia_chi_Bao_tin.Size = New System.Drawing.Size(504, 23)
        Me.txtDia_chi_Bao_tin.TabIndex = 0
        '
        'lblDia_chi_bao_tin
        '
        Me.lblDia_chi_bao_tin.BackColor = System.Drawing.Color.Transparent
        Me.lblDia_chi_bao_tin.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDia_chi_bao_tin.ForeColor = System.Drawing.Color.Black
        Me.lblDia_chi_bao_tin.Location = New System.Drawing.Point(9, 18)
        Me.lblDia_chi_bao_tin.Name = "lblDia_chi_bao_tin"
        Me.lblDia_chi_bao_tin.Size = New System.Drawing.Size(108, 23)
        Me.lblDia_chi_bao_tin.TabIndex = 194
        Me.lblDia_chi_bao_tin.Text = "Địa chỉ báo tin:"
        Me.lblDia_chi_bao_tin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.txtDia_chi_truong_PTTH)
        Me.GroupBox2.Controls.Add(Me.cmbID_khu_vuc_tuyen_sinh)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.txtNam_tot_nghiep)
        Me.GroupBox2.Controls.Add(Me.Label31)
        Me.GroupBox2.Controls.Add(Me.txtDiem_TBHK)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Controls.Add(Me.txtTong_diem)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.txtDiem_UT_DT)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtDiem_UT_KV)
        Me.GroupBox2.Controls.Add(Me.txtmon_1)
        Me.GroupBox2.Controls.Add(Me.cmbID_nhom_dt)
        Me.GroupBox2.Controls.Add(Me.lblDoi_tuong)
        Me.GroupBox2.Controls.Add(Me.cmbID_hanh_kiem_lop12)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtmon_4)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.txtmon_2)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.txtmon_3)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.cmbID_doi_tuong_tuyen_sinh)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtMa_truongTHPT)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.txtTen_truongTHPT)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.GroupBox2.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupBox2.Location = New System.Drawing.Point(4, 305)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1289, 114)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Thông tin học bạ"
        '
        'txtDia_chi_truong_PTTH
        '
        Me.txtDia_chi_truong_PTTH.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDia_chi_truong_PTTH.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDia_chi_truong_PTTH.ForeColor = System.Drawing.Color.Navy
        Me.txtDia_chi_truong_PTTH.Location = New System.Drawing.Point(656, 18)
        Me.txtDia_chi_truong_PTTH.MaxLength = 200
        Me.txtDia_chi_truong_PTTH.Name = "txtDia_chi_truong_PTTH"
        Me.txtDia_chi_truong_PTTH.Size = New System.Drawing.Size(320, 23)
        Me.txtDia_chi_truong_PTTH.TabIndex = 2
        '
        'cmbID_khu_vuc_tuyen_sinh
        '
        Me.cmbID_khu_vuc_tuyen_sinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbID_khu_vuc_tuyen_sinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbID_khu_vuc_tuyen_sinh.ForeColor = System.Drawing.Color.Navy
        Me.cmbID_khu_vuc_tuyen_sinh.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbID_khu_vuc_tuyen_sinh.Location = New System.Drawing.Point(493, 47)
        Me.cmbID_khu_vuc_tuyen_sinh.MaxDropDownItems = 5
        Me.cmbID_khu_vuc_tuyen_sinh.MaxLength = 30
        Me.cmbID_khu_vuc_tuyen_sinh.Name = "cmbID_khu_vuc_tuyen_sinh"
        Me.cmbID_khu_vuc_tuyen_sinh.Size = New System.Drawing.Size(255, 24)
        Me.cmbID_khu_vuc_tuyen_sinh.TabIndex = 6
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(352, 47)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(135, 24)
        Me.Label28.TabIndex = 263
        Me.Label28.Text = "Khu vực tuyển sinh:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNam_tot_nghiep
        '
        Me.txtNam_tot_nghiep.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNam_tot_nghiep.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtNam_tot_nghiep.ForeColor = System.Drawing.Color.Navy
        Me.txtNam_tot_nghiep.Location = New System.Drawing.Point(893, 48)
        Me.txtNam_tot_nghiep.MaxLength = 4
        Me.txtNam_tot_nghiep.Name = "txtNam_tot_nghiep"
        Me.txtNam_tot_nghiep.Size = New System.Drawing.Size(83, 23)
        Me.txtNam_tot_nghiep.TabIndex = 14
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(822, 47)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(67, 24)
        Me.Label31.TabIndex = 261
        Me.Label31.Text = "Năm TN:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDiem_TBHK
        '
        Me.txtDiem_TBHK.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDiem_TBHK.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDiem_TBHK.ForeColor = System.Drawing.Color.Navy
        Me.txtDiem_TBHK.Location = New System.Drawing.Point(1066, 77)
        Me.txtDiem_TBHK.MaxLength = 4
        Me.txtDiem_TBHK.Name = "txtDiem_TBHK"
        Me.txtDiem_TBHK.Size = New System.Drawing.Size(53, 23)
        Me.txtDiem_TBHK.TabIndex = 13
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(975, 77)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(88, 23)
        Me.Label38.TabIndex = 261
        Me.Label38.Text = "Điểm TBHK:"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTong_diem
        '
        Me.txtTong_diem.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTong_diem.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtTong_diem.ForeColor = System.Drawing.Color.Navy
        Me.txtTong_diem.Location = New System.Drawing.Point(1225, 77)
        Me.txtTong_diem.MaxLength = 4
        Me.txtTong_diem.Name = "txtTong_diem"
        Me.txtTong_diem.Size = New System.Drawing.Size(53, 23)
        Me.txtTong_diem.TabIndex = 12
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(1134, 77)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(88, 23)
        Me.Label25.TabIndex = 261
        Me.Label25.Text = "Tổng điểm:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(13, 77)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 23)
        Me.Label9.TabIndex = 259
        Me.Label9.Text = "Điểm các môn:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(597, 77)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(92, 23)
        Me.Label30.TabIndex = 258
        Me.Label30.Text = "Điểm ƯT ĐT:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(796, 77)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(93, 23)
        Me.Label29.TabIndex = 258
        Me.Label29.Text = "Điểm ƯT KV:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDiem_UT_DT
        '
        Me.txtDiem_UT_DT.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDiem_UT_DT.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDiem_UT_DT.ForeColor = System.Drawing.Color.Navy
        Me.txtDiem_UT_DT.Location = New System.Drawing.Point(695, 77)
        Me.txtDiem_UT_DT.MaxLength = 4
        Me.txtDiem_UT_DT.Name = "txtDiem_UT_DT"
        Me.txtDiem_UT_DT.Size = New System.Drawing.Size(53, 23)
        Me.txtDiem_UT_DT.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(109, 77)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 23)
        Me.Label8.TabIndex = 258
        Me.Label8.Text = "Môn 1:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDiem_UT_KV
        '
        Me.txtDiem_UT_KV.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDiem_UT_KV.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDiem_UT_KV.ForeColor = System.Drawing.Color.Navy
        Me.txtDiem_UT_KV.Location = New System.Drawing.Point(893, 77)
        Me.txtDiem_UT_KV.MaxLength = 4
        Me.txtDiem_UT_KV.Name = "txtDiem_UT_KV"
        Me.txtDiem_UT_KV.Size = New System.Drawing.Size(53, 23)
        Me.txtDiem_UT_KV.TabIndex = 7
        '
        'txtmon_1
        '
        Me.txtmon_1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtmon_1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtmon_1.ForeColor = System.Drawing.Color.Navy
        Me.txtmon_1.Location = New System.Drawing.Point(176, 77)
        Me.txtmon_1.MaxLength = 4
        Me.txtmon_1.Name = "txtmon_1"
        Me.txtmon_1.Size = New System.Drawing.Size(53, 23)
        Me.txtmon_1.TabIndex = 8
        '
        'cmbID_hanh_kiem_lop12
        '
        Me.cmbID_hanh_kiem_lop12.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbID_hanh_kiem_lop12.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbID_hanh_kiem_lop12.ForeColor = System.Drawing.Color.Navy
        Me.cmbID_hanh_kiem_lop12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbID_hanh_kiem_lop12.Location = New System.Drawing.Point(1149, 47)
        Me.cmbID_hanh_kiem_lop12.MaxDropDownItems = 9
        Me.cmbID_hanh_kiem_lop12.MaxLength = 30
        Me.cmbID_hanh_kiem_lop12.Name = "cmbID_hanh_kiem_lop12"
        Me.cmbID_hanh_kiem_lop12.Size = New System.Drawing.Size(129, 24)
        Me.cmbID_hanh_kiem_lop12.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(1060, 47)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 24)
        Me.Label7.TabIndex = 255
        Me.Label7.Text = "Hạnh kiểm:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtmon_4
        '
        Me.txtmon_4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtmon_4.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtmon_4.ForeColor = System.Drawing.Color.Navy
        Me.txtmon_4.Location = New System.Drawing.Point(533, 77)
        Me.txtmon_4.MaxLength = 4
        Me.txtmon_4.Name = "txtmon_4"
        Me.txtmon_4.Size = New System.Drawing.Size(53, 23)
        Me.txtmon_4.TabIndex = 11
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(233, 77)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(59, 23)
        Me.Label19.TabIndex = 253
        Me.Label19.Text = "Môn 2:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtmon_2
        '
        Me.txtmon_2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtmon_2.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtmon_2.ForeColor = System.Drawing.Color.Navy
        Me.txtmon_2.Location = New System.Drawing.Point(293, 77)
        Me.txtmon_2.MaxLength = 4
        Me.txtmon_2.Name = "txtmon_2"
        Me.txtmon_2.Size = New System.Drawing.Size(53, 23)
        Me.txtmon_2.TabIndex = 9
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(353, 77)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(57, 23)
        Me.Label20.TabIndex = 254
        Me.Label20.Text = "Môn 3:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtmon_3
        '
        Me.txtmon_3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtmon_3.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtmon_3.ForeColor = System.Drawing.Color.Navy
        Me.txtmon_3.Location = New System.Drawing.Point(412, 77)
        Me.txtmon_3.MaxLength = 4
        Me.txtmon_3.Name = "txtmon_3"
        Me.txtmon_3.Size = New System.Drawing.Size(53, 23)
        Me.txtmon_3.TabIndex = 10
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(470, 77)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(61, 23)
        Me.Label21.TabIndex = 252
        Me.Label21.Text = "Môn 4:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_doi_tuong_tuyen_sinh
        '
        Me.cmbID_doi_tuong_tuyen_sinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbID_doi_tuong_tuyen_sinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbID_doi_tuong_tuyen_sinh.ForeColor = System.Drawing.Color.Navy
        Me.cmbID_doi_tuong_tuyen_sinh.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbID_doi_tuong_tuyen_sinh.Items.AddRange(New Object() {"Tốt nghiệp PTTH", "Chưa tốt nghiệp PTTH", "Tốt nghiệp THCS"})
        Me.cmbID_doi_tuong_tuyen_sinh.Location = New System.Drawing.Point(1150, 17)
        Me.cmbID_doi_tuong_tuyen_sinh.MaxDropDownItems = 9
        Me.cmbID_doi_tuong_tuyen_sinh.MaxLength = 30
        Me.cmbID_doi_tuong_tuyen_sinh.Name = "cmbID_doi_tuong_tuyen_sinh"
        Me.cmbID_doi_tuong_tuyen_sinh.Size = New System.Drawing.Size(129, 24)
        Me.cmbID_doi_tuong_tuyen_sinh.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(993, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(153, 23)
        Me.Label6.TabIndex = 242
        Me.Label6.Text = "Đối tượng tuyển sinh:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(547, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 23)
        Me.Label5.TabIndex = 222
        Me.Label5.Text = "Địa chỉ trường:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMa_truongTHPT
        '
        Me.txtMa_truongTHPT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMa_truongTHPT.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtMa_truongTHPT.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtMa_truongTHPT.ForeColor = System.Drawing.Color.Navy
        Me.txtMa_truongTHPT.Location = New System.Drawing.Point(120, 18)
        Me.txtMa_truongTHPT.MaxLength = 500
        Me.txtMa_truongTHPT.Name = "txtMa_truongTHPT"
        Me.txtMa_truongTHPT.Size = New System.Drawing.Size(93, 23)
        Me.txtMa_truongTHPT.TabIndex = 0
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(25, 18)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(92, 23)
        Me.Label32.TabIndex = 220
        Me.Label32.Text = "Mã trường:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTen_truongTHPT
        '
        Me.txtTen_truongTHPT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTen_truongTHPT.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTen_truongTHPT.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtTen_truongTHPT.ForeColor = System.Drawing.Color.Navy
        Me.txtTen_truongTHPT.Location = New System.Drawing.Point(315, 18)
        Me.txtTen_truongTHPT.MaxLength = 500
        Me.txtTen_truongTHPT.Name = "txtTen_truongTHPT"
        Me.txtTen_truongTHPT.Size = New System.Drawing.Size(226, 23)
        Me.txtTen_truongTHPT.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(217, 18)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(92, 23)
        Me.Label10.TabIndex = 220
        Me.Label10.Text = "Tên trường:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.lblTo_hop_xet_tuyen)
        Me.GroupBox4.Controls.Add(Me.txtTo_hop_xet_tuyen)
        Me.GroupBox4.Controls.Add(Me.chkRut_ho_so)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.cmbID_chuyen_nganh1)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.cmbID_chuyen_nganh)
        Me.GroupBox4.Controls.Add(Me.cmbID_he)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.GroupBox4.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupBox4.Location = New System.Drawing.Point(4, 425)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1289, 60)
        Me.GroupBox4.TabIndex = 9
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Thông tin xét tuyển"
        '
        'chkRut_ho_so
        '
        Me.chkRut_ho_so.AutoSize = True
        Me.chkRut_ho_so.ForeColor = System.Drawing.Color.Black
        Me.chkRut_ho_so.Location = New System.Drawing.Point(1140, 24)
        Me.chkRut_ho_so.Name = "chkRut_ho_so"
        Me.chkRut_ho_so.Size = New System.Drawing.Size(140, 20)
        Me.chkRut_ho_so.TabIndex = 5
        Me.chkRut_ho_so.Text = "Rút HS tuyển sinh"
        Me.chkRut_ho_so.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label24.ForeColor = System.Drawing.Color.Red
        Me.Label24.Location = New System.Drawing.Point(641, 22)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(24, 24)
        Me.Label24.TabIndex = 212
        Me.Label24.Text = "(*)"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label22.ForeColor = System.Drawing.Color.Red
        Me.Label22.Location = New System.Drawing.Point(274, 24)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(23, 24)
        Me.Label22.TabIndex = 210
        Me.Label22.Text = "(*)"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbID_chuyen_nganh1
        '
        Me.cmbID_chuyen_nganh1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_chuyen_nganh1.DropDownWidth = 450
        Me.cmbID_chuyen_nganh1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbID_chuyen_nganh1.Location = New System.Drawing.Point(749, 22)
        Me.cmbID_chuyen_nganh1.Name = "cmbID_chuyen_nganh1"
        Me.cmbID_chuyen_nganh1.Size = New System.Drawing.Size(198, 24)
        Me.cmbID_chuyen_nganh1.TabIndex = 2
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(663, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(84, 24)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "Ngành NV2:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_chuyen_nganh
        '
        Me.cmbID_chuyen_nganh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_chuyen_nganh.DropDownWidth = 450
        Me.cmbID_chuyen_nganh.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbID_chuyen_nganh.Location = New System.Drawing.Point(383, 22)
        Me.cmbID_chuyen_nganh.Name = "cmbID_chuyen_nganh"
        Me.cmbID_chuyen_nganh.Size = New System.Drawing.Size(253, 24)
        Me.cmbID_chuyen_nganh.TabIndex = 1
        '
        'cmbID_he
        '
        Me.cmbID_he.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_he.DropDownWidth = 450
        Me.cmbID_he.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbID_he.Location = New System.Drawing.Point(42, 22)
        Me.cmbID_he.Name = "cmbID_he"
        Me.cmbID_he.Size = New System.Drawing.Size(226, 24)
        Me.cmbID_he.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(291, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(86, 24)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "Ngành NV1:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(7, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(33, 24)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "Hệ:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMa_ho_so
        '
        Me.txtMa_ho_so.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtMa_ho_so.Enabled = False
        Me.txtMa_ho_so.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtMa_ho_so.ForeColor = System.Drawing.Color.Navy
        Me.txtMa_ho_so.Location = New System.Drawing.Point(74, 32)
        Me.txtMa_ho_so.MaxLength = 20
        Me.txtMa_ho_so.Name = "txtMa_ho_so"
        Me.txtMa_ho_so.Size = New System.Drawing.Size(114, 23)
        Me.txtMa_ho_so.TabIndex = 0
        '
        'lblMa_sv
        '
        Me.lblMa_sv.BackColor = System.Drawing.Color.Transparent
        Me.lblMa_sv.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblMa_sv.ForeColor = System.Drawing.Color.Black
        Me.lblMa_sv.Location = New System.Drawing.Point(4, 32)
        Me.lblMa_sv.Name = "lblMa_sv"
        Me.lblMa_sv.Size = New System.Drawing.Size(64, 23)
        Me.lblMa_sv.TabIndex = 201
        Me.lblMa_sv.Text = "Mã HS:"
        Me.lblMa_sv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbNam_tuyen_sinh
        '
        Me.cmbNam_tuyen_sinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbNam_tuyen_sinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbNam_tuyen_sinh.ForeColor = System.Drawing.Color.Navy
        Me.cmbNam_tuyen_sinh.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbNam_tuyen_sinh.Location = New System.Drawing.Point(263, 31)
        Me.cmbNam_tuyen_sinh.MaxDropDownItems = 9
        Me.cmbNam_tuyen_sinh.MaxLength = 30
        Me.cmbNam_tuyen_sinh.Name = "cmbNam_tuyen_sinh"
        Me.cmbNam_tuyen_sinh.Size = New System.Drawing.Size(95, 24)
        Me.cmbNam_tuyen_sinh.TabIndex = 1
        '
        'lblDan_toc
        '
        Me.lblDan_toc.BackColor = System.Drawing.Color.Transparent
        Me.lblDan_toc.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblDan_toc.ForeColor = System.Drawing.Color.Black
        Me.lblDan_toc.Location = New System.Drawing.Point(188, 32)
        Me.lblDan_toc.Name = "lblDan_toc"
        Me.lblDan_toc.Size = New System.Drawing.Size(69, 23)
        Me.lblDan_toc.TabIndex = 203
        Me.lblDan_toc.Text = "Năm TS:"
        Me.lblDan_toc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbNguon_tuyen_sinh
        '
        Me.cmbNguon_tuyen_sinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbNguon_tuyen_sinh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNguon_tuyen_sinh.DropDownWidth = 200
        Me.cmbNguon_tuyen_sinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbNguon_tuyen_sinh.ForeColor = System.Drawing.Color.Navy
        Me.cmbNguon_tuyen_sinh.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbNguon_tuyen_sinh.Location = New System.Drawing.Point(610, 30)
        Me.cmbNguon_tuyen_sinh.MaxDropDownItems = 9
        Me.cmbNguon_tuyen_sinh.MaxLength = 30
        Me.cmbNguon_tuyen_sinh.Name = "cmbNguon_tuyen_sinh"
        Me.cmbNguon_tuyen_sinh.Size = New System.Drawing.Size(152, 24)
        Me.cmbNguon_tuyen_sinh.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(506, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 24)
        Me.Label1.TabIndex = 205
        Me.Label1.Text = "Nguồn dữ liệu:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtmNgay_tiep_nhan
        '
        Me.dtmNgay_tiep_nhan.CalendarMonthBackground = System.Drawing.SystemColors.HighlightText
        Me.dtmNgay_tiep_nhan.CalendarTrailingForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.dtmNgay_tiep_nhan.CustomFormat = "dd/MM/yyyy"
        Me.dtmNgay_tiep_nhan.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.dtmNgay_tiep_nhan.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtmNgay_tiep_nhan.Location = New System.Drawing.Point(881, 31)
        Me.dtmNgay_tiep_nhan.Name = "dtmNgay_tiep_nhan"
        Me.dtmNgay_tiep_nhan.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.dtmNgay_tiep_nhan.ShowCheckBox = True
        Me.dtmNgay_tiep_nhan.Size = New System.Drawing.Size(121, 23)
        Me.dtmNgay_tiep_nhan.TabIndex = 4
        '
        'lblNgay_sinh
        '
        Me.lblNgay_sinh.BackColor = System.Drawing.Color.Transparent
        Me.lblNgay_sinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblNgay_sinh.ForeColor = System.Drawing.Color.Black
        Me.lblNgay_sinh.Location = New System.Drawing.Point(772, 30)
        Me.lblNgay_sinh.Name = "lblNgay_sinh"
        Me.lblNgay_sinh.Size = New System.Drawing.Size(103, 24)
        Me.lblNgay_sinh.TabIndex = 207
        Me.lblNgay_sinh.Text = "Ngày nhận HS:"
        Me.lblNgay_sinh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNguoi_tiep_nhan
        '
        Me.txtNguoi_tiep_nhan.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNguoi_tiep_nhan.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtNguoi_tiep_nhan.ForeColor = System.Drawing.Color.Navy
        Me.txtNguoi_tiep_nhan.Location = New System.Drawing.Point(1105, 31)
        Me.txtNguoi_tiep_nhan.MaxLength = 20
        Me.txtNguoi_tiep_nhan.Name = "txtNguoi_tiep_nhan"
        Me.txtNguoi_tiep_nhan.Size = New System.Drawing.Size(199, 23)
        Me.txtNguoi_tiep_nhan.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(1010, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 24)
        Me.Label2.TabIndex = 209
        Me.Label2.Text = "Người nhận:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(361, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 23)
        Me.Label11.TabIndex = 205
        Me.Label11.Text = "Đợt TS:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbDot_thi_tuyen_sinh
        '
        Me.cmbDot_thi_tuyen_sinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbDot_thi_tuyen_sinh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDot_thi_tuyen_sinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbDot_thi_tuyen_sinh.ForeColor = System.Drawing.Color.Navy
        Me.cmbDot_thi_tuyen_sinh.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbDot_thi_tuyen_sinh.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.cmbDot_thi_tuyen_sinh.Location = New System.Drawing.Point(437, 30)
        Me.cmbDot_thi_tuyen_sinh.MaxDropDownItems = 9
        Me.cmbDot_thi_tuyen_sinh.MaxLength = 30
        Me.cmbDot_thi_tuyen_sinh.Name = "cmbDot_thi_tuyen_sinh"
        Me.cmbDot_thi_tuyen_sinh.Size = New System.Drawing.Size(61, 24)
        Me.cmbDot_thi_tuyen_sinh.TabIndex = 2
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(6, 62)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1308, 644)
        Me.TabControl1.TabIndex = 210
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupTuVanTuyenSinh)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupCTBP)
        Me.TabPage1.Controls.Add(Me.GroupCDNVNSGP)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1300, 615)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Thông tin tuyển sinh"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupTuVanTuyenSinh
        '
        Me.GroupTuVanTuyenSinh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupTuVanTuyenSinh.BackColor = System.Drawing.Color.Transparent
        Me.GroupTuVanTuyenSinh.Controls.Add(Me.chkNop_le_phi)
        Me.GroupTuVanTuyenSinh.Controls.Add(Me.lblNguoi_tu_van)
        Me.GroupTuVanTuyenSinh.Controls.Add(Me.cmbID_giao_vien_tu_van)
        Me.GroupTuVanTuyenSinh.Controls.Add(Me.lblGiao_vien_tu_van)
        Me.GroupTuVanTuyenSinh.Controls.Add(Me.Label34)
        Me.GroupTuVanTuyenSinh.Controls.Add(Me.txtGhi_chu_tuyen_sinh)
        Me.GroupTuVanTuyenSinh.Controls.Add(Me.lblBo_mon)
        Me.GroupTuVanTuyenSinh.Controls.Add(Me.txtTu_van_tuyen_sinh)
        Me.GroupTuVanTuyenSinh.Controls.Add(Me.cmbID_bo_mon_tu_van)
        Me.GroupTuVanTuyenSinh.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupTuVanTuyenSinh.Location = New System.Drawing.Point(4, 491)
        Me.GroupTuVanTuyenSinh.Name = "GroupTuVanTuyenSinh"
        Me.GroupTuVanTuyenSinh.Size = New System.Drawing.Size(1289, 55)
        Me.GroupTuVanTuyenSinh.TabIndex = 214
        Me.GroupTuVanTuyenSinh.TabStop = False
        Me.GroupTuVanTuyenSinh.Text = "Thông tin tư vấn tuyển sinh"
        '
        'chkNop_le_phi
        '
        Me.chkNop_le_phi.AutoSize = True
        Me.chkNop_le_phi.ForeColor = System.Drawing.Color.Black
        Me.chkNop_le_phi.Location = New System.Drawing.Point(761, 21)
        Me.chkNop_le_phi.Name = "chkNop_le_phi"
        Me.chkNop_le_phi.Size = New System.Drawing.Size(112, 20)
        Me.chkNop_le_phi.TabIndex = 206
        Me.chkNop_le_phi.Text = "Đã nộp lệ phí"
        Me.chkNop_le_phi.UseVisualStyleBackColor = True
        Me.chkNop_le_phi.Visible = False
        '
        'lblNguoi_tu_van
        '
        Me.lblNguoi_tu_van.BackColor = System.Drawing.Color.Transparent
        Me.lblNguoi_tu_van.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblNguoi_tu_van.ForeColor = System.Drawing.Color.Black
        Me.lblNguoi_tu_van.Location = New System.Drawing.Point(-4, 19)
        Me.lblNguoi_tu_van.Name = "lblNguoi_tu_van"
        Me.lblNguoi_tu_van.Size = New System.Drawing.Size(172, 24)
        Me.lblNguoi_tu_van.TabIndex = 202
        Me.lblNguoi_tu_van.Text = "Người tư vấn tuyển sinh:"
        Me.lblNguoi_tu_van.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_giao_vien_tu_van
        '
        Me.cmbID_giao_vien_tu_van.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbID_giao_vien_tu_van.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_giao_vien_tu_van.DropDownWidth = 200
        Me.cmbID_giao_vien_tu_van.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbID_giao_vien_tu_van.ForeColor = System.Drawing.Color.Navy
        Me.cmbID_giao_vien_tu_van.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbID_giao_vien_tu_van.Location = New System.Drawing.Point(531, 18)
        Me.cmbID_giao_vien_tu_van.MaxDropDownItems = 9
        Me.cmbID_giao_vien_tu_van.MaxLength = 30
        Me.cmbID_giao_vien_tu_van.Name = "cmbID_giao_vien_tu_van"
        Me.cmbID_giao_vien_tu_van.Size = New System.Drawing.Size(204, 24)
        Me.cmbID_giao_vien_tu_van.TabIndex = 1
        Me.cmbID_giao_vien_tu_van.Visible = False
        '
        'lblGiao_vien_tu_van
        '
        Me.lblGiao_vien_tu_van.BackColor = System.Drawing.Color.Transparent
        Me.lblGiao_vien_tu_van.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblGiao_vien_tu_van.ForeColor = System.Drawing.Color.Black
        Me.lblGiao_vien_tu_van.Location = New System.Drawing.Point(413, 18)
        Me.lblGiao_vien_tu_van.Name = "lblGiao_vien_tu_van"
        Me.lblGiao_vien_tu_van.Size = New System.Drawing.Size(116, 24)
        Me.lblGiao_vien_tu_van.TabIndex = 205
        Me.lblGiao_vien_tu_van.Text = "Giáo viên tư vấn:"
        Me.lblGiao_vien_tu_van.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblGiao_vien_tu_van.Visible = False
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(906, 18)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(72, 24)
        Me.Label34.TabIndex = 202
        Me.Label34.Text = "Ghi chú:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtGhi_chu_tuyen_sinh
        '
        Me.txtGhi_chu_tuyen_sinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtGhi_chu_tuyen_sinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtGhi_chu_tuyen_sinh.ForeColor = System.Drawing.Color.Navy
        Me.txtGhi_chu_tuyen_sinh.Location = New System.Drawing.Point(979, 18)
        Me.txtGhi_chu_tuyen_sinh.MaxLength = 500
        Me.txtGhi_chu_tuyen_sinh.Name = "txtGhi_chu_tuyen_sinh"
        Me.txtGhi_chu_tuyen_sinh.Size = New System.Drawing.Size(305, 23)
        Me.txtGhi_chu_tuyen_sinh.TabIndex = 2
        '
        'lblBo_mon
        '
        Me.lblBo_mon.BackColor = System.Drawing.Color.Transparent
        Me.lblBo_mon.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblBo_mon.ForeColor = System.Drawing.Color.Black
        Me.lblBo_mon.Location = New System.Drawing.Point(66, 20)
        Me.lblBo_mon.Name = "lblBo_mon"
        Me.lblBo_mon.Size = New System.Drawing.Size(102, 23)
        Me.lblBo_mon.TabIndex = 205
        Me.lblBo_mon.Text = "Khoa, bộ môn:"
        Me.lblBo_mon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBo_mon.Visible = False
        '
        'txtTu_van_tuyen_sinh
        '
        Me.txtTu_van_tuyen_sinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTu_van_tuyen_sinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtTu_van_tuyen_sinh.ForeColor = System.Drawing.Color.Navy
        Me.txtTu_van_tuyen_sinh.Location = New System.Drawing.Point(187, 19)
        Me.txtTu_van_tuyen_sinh.MaxLength = 100
        Me.txtTu_van_tuyen_sinh.Name = "txtTu_van_tuyen_sinh"
        Me.txtTu_van_tuyen_sinh.Size = New System.Drawing.Size(219, 23)
        Me.txtTu_van_tuyen_sinh.TabIndex = 0
        '
        'cmbID_bo_mon_tu_van
        '
        Me.cmbID_bo_mon_tu_van.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbID_bo_mon_tu_van.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_bo_mon_tu_van.DropDownWidth = 200
        Me.cmbID_bo_mon_tu_van.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbID_bo_mon_tu_van.ForeColor = System.Drawing.Color.Navy
        Me.cmbID_bo_mon_tu_van.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbID_bo_mon_tu_van.Location = New System.Drawing.Point(187, 19)
        Me.cmbID_bo_mon_tu_van.MaxDropDownItems = 9
        Me.cmbID_bo_mon_tu_van.MaxLength = 30
        Me.cmbID_bo_mon_tu_van.Name = "cmbID_bo_mon_tu_van"
        Me.cmbID_bo_mon_tu_van.Size = New System.Drawing.Size(219, 24)
        Me.cmbID_bo_mon_tu_van.TabIndex = 0
        Me.cmbID_bo_mon_tu_van.Visible = False
        '
        'GroupCTBP
        '
        Me.GroupCTBP.BackColor = System.Drawing.Color.Transparent
        Me.GroupCTBP.Controls.Add(Me.chkDa_co_bang_so_cap)
        Me.GroupCTBP.Controls.Add(Me.chkCo_quan_cu_di_hoc)
        Me.GroupCTBP.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.GroupCTBP.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupCTBP.Location = New System.Drawing.Point(4, 553)
        Me.GroupCTBP.Name = "GroupCTBP"
        Me.GroupCTBP.Size = New System.Drawing.Size(1289, 55)
        Me.GroupCTBP.TabIndex = 213
        Me.GroupCTBP.TabStop = False
        Me.GroupCTBP.Text = "Thông tin bổ sung"
        Me.GroupCTBP.Visible = False
        '
        'chkDa_co_bang_so_cap
        '
        Me.chkDa_co_bang_so_cap.AutoSize = True
        Me.chkDa_co_bang_so_cap.ForeColor = System.Drawing.Color.Black
        Me.chkDa_co_bang_so_cap.Location = New System.Drawing.Point(524, 22)
        Me.chkDa_co_bang_so_cap.Name = "chkDa_co_bang_so_cap"
        Me.chkDa_co_bang_so_cap.Size = New System.Drawing.Size(247, 20)
        Me.chkDa_co_bang_so_cap.TabIndex = 4
        Me.chkDa_co_bang_so_cap.Text = "Đã có bằng sơ cấp lý luận chính trị"
        Me.chkDa_co_bang_so_cap.UseVisualStyleBackColor = True
        '
        'chkCo_quan_cu_di_hoc
        '
        Me.chkCo_quan_cu_di_hoc.AutoSize = True
        Me.chkCo_quan_cu_di_hoc.ForeColor = System.Drawing.Color.Black
        Me.chkCo_quan_cu_di_hoc.Location = New System.Drawing.Point(61, 24)
        Me.chkCo_quan_cu_di_hoc.Name = "chkCo_quan_cu_di_hoc"
        Me.chkCo_quan_cu_di_hoc.Size = New System.Drawing.Size(180, 20)
        Me.chkCo_quan_cu_di_hoc.TabIndex = 3
        Me.chkCo_quan_cu_di_hoc.Text = "Được cơ quan cử đi học"
        Me.chkCo_quan_cu_di_hoc.UseVisualStyleBackColor = True
        '
        'GroupCDNVNSGP
        '
        Me.GroupCDNVNSGP.BackColor = System.Drawing.Color.Transparent
        Me.GroupCDNVNSGP.Controls.Add(Me.lblNoi_dang_ky_bao_hiem)
        Me.GroupCDNVNSGP.Controls.Add(Me.txtNoi_dang_ky_bao_hiem)
        Me.GroupCDNVNSGP.Controls.Add(Me.txtSize_quan)
        Me.GroupCDNVNSGP.Controls.Add(Me.txtSize_ao)
        Me.GroupCDNVNSGP.Controls.Add(Me.lblSizeao)
        Me.GroupCDNVNSGP.Controls.Add(Me.chkHoc_van_hoa_THPT)
        Me.GroupCDNVNSGP.Controls.Add(Me.lblSizequan)
        Me.GroupCDNVNSGP.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.GroupCDNVNSGP.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupCDNVNSGP.Location = New System.Drawing.Point(4, 553)
        Me.GroupCDNVNSGP.Name = "GroupCDNVNSGP"
        Me.GroupCDNVNSGP.Size = New System.Drawing.Size(1289, 55)
        Me.GroupCDNVNSGP.TabIndex = 211
        Me.GroupCDNVNSGP.TabStop = False
        Me.GroupCDNVNSGP.Text = "Thông tin bổ sung"
        Me.GroupCDNVNSGP.Visible = False
        '
        'lblNoi_dang_ky_bao_hiem
        '
        Me.lblNoi_dang_ky_bao_hiem.BackColor = System.Drawing.Color.Transparent
        Me.lblNoi_dang_ky_bao_hiem.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblNoi_dang_ky_bao_hiem.ForeColor = System.Drawing.Color.Black
        Me.lblNoi_dang_ky_bao_hiem.Location = New System.Drawing.Point(675, 20)
        Me.lblNoi_dang_ky_bao_hiem.Name = "lblNoi_dang_ky_bao_hiem"
        Me.lblNoi_dang_ky_bao_hiem.Size = New System.Drawing.Size(260, 23)
        Me.lblNoi_dang_ky_bao_hiem.TabIndex = 268
        Me.lblNoi_dang_ky_bao_hiem.Text = "Nơi đăng ký khám chữa bệnh ban đầu:"
        Me.lblNoi_dang_ky_bao_hiem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNoi_dang_ky_bao_hiem
        '
        Me.txtNoi_dang_ky_bao_hiem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNoi_dang_ky_bao_hiem.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNoi_dang_ky_bao_hiem.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtNoi_dang_ky_bao_hiem.ForeColor = System.Drawing.Color.Navy
        Me.txtNoi_dang_ky_bao_hiem.Location = New System.Drawing.Point(941, 19)
        Me.txtNoi_dang_ky_bao_hiem.MaxLength = 500
        Me.txtNoi_dang_ky_bao_hiem.Name = "txtNoi_dang_ky_bao_hiem"
        Me.txtNoi_dang_ky_bao_hiem.Size = New System.Drawing.Size(342, 23)
        Me.txtNoi_dang_ky_bao_hiem.TabIndex = 12
        '
        'txtSize_quan
        '
        Me.txtSize_quan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSize_quan.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSize_quan.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtSize_quan.ForeColor = System.Drawing.Color.Navy
        Me.txtSize_quan.Location = New System.Drawing.Point(481, 19)
        Me.txtSize_quan.MaxLength = 500
        Me.txtSize_quan.Name = "txtSize_quan"
        Me.txtSize_quan.Size = New System.Drawing.Size(60, 23)
        Me.txtSize_quan.TabIndex = 10
        '
        'txtSize_ao
        '
        Me.txtSize_ao.AcceptsReturn = True
        Me.txtSize_ao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSize_ao.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSize_ao.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtSize_ao.ForeColor = System.Drawing.Color.Navy
        Me.txtSize_ao.Location = New System.Drawing.Point(614, 19)
        Me.txtSize_ao.MaxLength = 500
        Me.txtSize_ao.Name = "txtSize_ao"
        Me.txtSize_ao.Size = New System.Drawing.Size(60, 23)
        Me.txtSize_ao.TabIndex = 11
        '
        'lblSizeao
        '
        Me.lblSizeao.BackColor = System.Drawing.Color.Transparent
        Me.lblSizeao.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblSizeao.ForeColor = System.Drawing.Color.Black
        Me.lblSizeao.Location = New System.Drawing.Point(540, 19)
        Me.lblSizeao.Name = "lblSizeao"
        Me.lblSizeao.Size = New System.Drawing.Size(72, 23)
        Me.lblSizeao.TabIndex = 267
        Me.lblSizeao.Text = "Size áo:"
        Me.lblSizeao.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkHoc_van_hoa_THPT
        '
        Me.chkHoc_van_hoa_THPT.AutoSize = True
        Me.chkHoc_van_hoa_THPT.ForeColor = System.Drawing.Color.Black
        Me.chkHoc_van_hoa_THPT.Location = New System.Drawing.Point(6, 22)
        Me.chkHoc_van_hoa_THPT.Name = "chkHoc_van_hoa_THPT"
        Me.chkHoc_van_hoa_THPT.Size = New System.Drawing.Size(405, 20)
        Me.chkHoc_van_hoa_THPT.TabIndex = 9
        Me.chkHoc_van_hoa_THPT.Text = "Đăng ký học văn hóa THPT(Toán, Vật lý, Hóc học, Ngữ văn)"
        Me.chkHoc_van_hoa_THPT.UseVisualStyleBackColor = True
        '
        'lblSizequan
        '
        Me.lblSizequan.BackColor = System.Drawing.Color.Transparent
        Me.lblSizequan.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblSizequan.ForeColor = System.Drawing.Color.Black
        Me.lblSizequan.Location = New System.Drawing.Point(404, 19)
        Me.lblSizequan.Name = "lblSizequan"
        Me.lblSizequan.Size = New System.Drawing.Size(71, 23)
        Me.lblSizequan.TabIndex = 268
        Me.lblSizequan.Text = "Size giầy:"
        Me.lblSizequan.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.grdViewGiayTo)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1300, 615)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Giấy tờ nộp"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'grdViewGiayTo
        '
        Me.grdViewGiayTo.AllowUserToAddRows = False
        Me.grdViewGiayTo.AllowUserToDeleteRows = False
        Me.grdViewGiayTo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewGiayTo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewGiayTo.ColumnHeadersHeight = 30
        Me.grdViewGiayTo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ten_Giay_to, Me.Ghi_chu_nop})
        Me.grdViewGiayTo.Location = New System.Drawing.Point(3, 0)
        Me.grdViewGiayTo.Name = "grdViewGiayTo"
        Me.grdViewGiayTo.RowHeadersVisible = False
        Me.grdViewGiayTo.Size = New System.Drawing.Size(1294, 542)
        Me.grdViewGiayTo.TabIndex = 85
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.FalseValue = "False"
        Me.Chon.FillWeight = 31.25!
        Me.Chon.HeaderText = "Chọn"
        Me.Chon.MinimumWidth = 60
        Me.Chon.Name = "Chon"
        Me.Chon.TrueValue = "True"
        Me.Chon.Width = 60
        '
        'Ten_Giay_to
        '
        Me.Ten_Giay_to.DataPropertyName = "Ten_Giay_to"
        Me.Ten_Giay_to.FillWeight = 162.372!
        Me.Ten_Giay_to.HeaderText = "Giấy tờ SV nộp vào trường"
        Me.Ten_Giay_to.MinimumWidth = 500
        Me.Ten_Giay_to.Name = "Ten_Giay_to"
        Me.Ten_Giay_to.ReadOnly = True
        Me.Ten_Giay_to.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Ten_Giay_to.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ten_Giay_to.Width = 500
        '
        'Ghi_chu_nop
        '
        Me.Ghi_chu_nop.DataPropertyName = "Ghi_chu_nop"
        Me.Ghi_chu_nop.FillWeight = 106.378!
        Me.Ghi_chu_nop.HeaderText = "Ghi chú"
        Me.Ghi_chu_nop.MinimumWidth = 140
        Me.Ghi_chu_nop.Name = "Ghi_chu_nop"
        Me.Ghi_chu_nop.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Ghi_chu_nop.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ghi_chu_nop.Width = 140
        '
        'lblTo_hop_xet_tuyen
        '
        Me.lblTo_hop_xet_tuyen.BackColor = System.Drawing.Color.Transparent
        Me.lblTo_hop_xet_tuyen.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo_hop_xet_tuyen.ForeColor = System.Drawing.Color.Black
        Me.lblTo_hop_xet_tuyen.Location = New System.Drawing.Point(953, 21)
        Me.lblTo_hop_xet_tuyen.Name = "lblTo_hop_xet_tuyen"
        Me.lblTo_hop_xet_tuyen.Size = New System.Drawing.Size(124, 23)
        Me.lblTo_hop_xet_tuyen.TabIndex = 260
        Me.lblTo_hop_xet_tuyen.Text = "Tổ hợp xét tuyển:"
        Me.lblTo_hop_xet_tuyen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTo_hop_xet_tuyen
        '
        Me.txtTo_hop_xet_tuyen.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTo_hop_xet_tuyen.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtTo_hop_xet_tuyen.ForeColor = System.Drawing.Color.Navy
        Me.txtTo_hop_xet_tuyen.Location = New System.Drawing.Point(1081, 21)
        Me.txtTo_hop_xet_tuyen.MaxLength = 4
        Me.txtTo_hop_xet_tuyen.Name = "txtTo_hop_xet_tuyen"
        Me.txtTo_hop_xet_tuyen.Size = New System.Drawing.Size(53, 23)
        Me.txtTo_hop_xet_tuyen.TabIndex = 259
        '
        'frmTuyenSinhHoSoAdd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1314, 696)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmbNam_tuyen_sinh)
        Me.Controls.Add(Me.cmbDot_thi_tuyen_sinh)
        Me.Controls.Add(Me.cmbNguon_tuyen_sinh)
        Me.Controls.Add(Me.txtNguoi_tiep_nhan)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtmNgay_tiep_nhan)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblNgay_sinh)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblDan_toc)
        Me.Controls.Add(Me.txtMa_ho_so)
        Me.Controls.Add(Me.lblMa_sv)
        Me.Controls.Add(Me.ToolBarlHoSo)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.KeyPreview = True
        Me.Name = "frmTuyenSinhHoSoAdd"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Đăng ký hồ sơ tuyển sinh"
        CType(Me.ToolBarlHoSo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolBarlHoSo.ResumeLayout(False)
        Me.ToolBarlHoSo.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupTuVanTuyenSinh.ResumeLayout(False)
        Me.GroupTuVanTuyenSinh.PerformLayout()
        Me.GroupCTBP.ResumeLayout(False)
        Me.GroupCTBP.PerformLayout()
        Me.GroupCDNVNSGP.ResumeLayout(False)
        Me.GroupCDNVNSGP.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.grdViewGiayTo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
