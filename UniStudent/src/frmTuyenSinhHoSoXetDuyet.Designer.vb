Partial Class frmTuyenSinhHoSoXetDuyet
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdSeach = New System.Windows.Forms.ToolStripButton()
        Me.cmdViewXetTuyen = New System.Windows.Forms.ToolStripButton()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdDel = New System.Windows.Forms.ToolStripButton()
        Me.cmdChuyenDuLieuTrungTuyen = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdPrint_HSTuyenSinh = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_TongHopHoSo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdInGiayBao = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdInPhongBiThu = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_QS = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_DS1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_DS2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.grdDanhSachThiSinh = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ma_ho_so = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gioi_tinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Noi_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dienthoai_canhan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Email = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_he = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_nganh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_nganh_NV2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tong_diem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem_UT_DT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem_UT_KV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiemTBHK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Doi_tuong_uu_tien = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_KV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nam_tot_nghiep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nguoi_tiep_nhan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_tiep_nhan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nganh_Trung_Tuyen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmbID_chuyen_nganh = New System.Windows.Forms.ComboBox()
        Me.cmbID_he = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbNam_tuyen_sinh = New System.Windows.Forms.ComboBox()
        Me.lblDan_toc = New System.Windows.Forms.Label()
        Me.optCheckAll = New System.Windows.Forms.CheckBox()
        Me.lblSo_ho_so = New System.Windows.Forms.Label()
        Me.lblTong_so = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabXetDuyetHoSo = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblCheckNganh = New System.Windows.Forms.Label()
        Me.lblCheckDiem = New System.Windows.Forms.Label()
        Me.chkNV2 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTong_diem = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmbPhuong_an_xet = New System.Windows.Forms.ComboBox()
        Me.optCheckAll_TrungTuyen = New System.Windows.Forms.CheckBox()
        Me.lblSo_ho_so_trung_tuyen = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grdDanhSachTrungTuyen = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_he1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem_UT_DT1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem_UT_KV1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiemTBHK1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_kv1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nam_tot_nghiep1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.a = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabInGiayBaoNhapHoc = New System.Windows.Forms.TabPage()
        Me.chkInTructiep = New System.Windows.Forms.CheckBox()
        Me.lblSo_ho_so_nhap_hoc = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtThoi_gian = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.optCheckAll_GoiNhapHoc = New System.Windows.Forms.CheckBox()
        Me.txtDia_diem = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.dtmNgay_nhap = New System.Windows.Forms.DateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtKhoa_hoc = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbID_chuyen_nganh1 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbID_he1 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbNam_tuyen_sinh1 = New System.Windows.Forms.ComboBox()
        Me.grdViewGiayBaoNhaohoc = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_he2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdDanhSachThiSinh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabXetDuyetHoSo.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdDanhSachTrungTuyen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabInGiayBaoNhapHoc.SuspendLayout()
        CType(Me.grdViewGiayBaoNhaohoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSeach, Me.cmdViewXetTuyen, Me.cmdAdd, Me.cmdDel, Me.cmdChuyenDuLieuTrungTuyen, Me.cmdPrint, Me.ToolStripDropDownButton1, Me.cmdExportExcel, Me.cmdClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(1134, 27)
        Me.ToolStrip1.TabIndex = 24
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdSeach
        '
        Me.cmdSeach.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdSeach.Image = My.Resources.Resources.search_pointer
        Me.cmdSeach.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSeach.Name = "cmdSeach"
        Me.cmdSeach.Size = New System.Drawing.Size(105, 24)
        Me.cmdSeach.Text = "Lọc thí sinh"
        '
        'cmdViewXetTuyen
        '
        Me.cmdViewXetTuyen.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdViewXetTuyen.Image = My.Resources.Resources.View
        Me.cmdViewXetTuyen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdViewXetTuyen.Name = "cmdViewXetTuyen"
        Me.cmdViewXetTuyen.Size = New System.Drawing.Size(179, 24)
        Me.cmdViewXetTuyen.Text = "Xem thông tin xét tuyển"
        '
        'cmdAdd
        '
        Me.cmdAdd.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdAdd.Image = My.Resources.Resources.Add
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(172, 24)
        Me.cmdAdd.Text = "Phê duyệt trúng tuyển"
        '
        'cmdDel
        '
        Me.cmdDel.Image = My.Resources.Resources.Delete
        Me.cmdDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDel.Name = "cmdDel"
        Me.cmdDel.Size = New System.Drawing.Size(132, 24)
        Me.cmdDel.Text = "Hủy trúng tuyển"
        '
        'cmdChuyenDuLieuTrungTuyen
        '
        Me.cmdChuyenDuLieuTrungTuyen.Image = My.Resources.Resources.ChuyenLop
        Me.cmdChuyenDuLieuTrungTuyen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdChuyenDuLieuTrungTuyen.Name = "cmdChuyenDuLieuTrungTuyen"
        Me.cmdChuyenDuLieuTrungTuyen.Size = New System.Drawing.Size(178, 24)
        Me.cmdChuyenDuLieuTrungTuyen.Text = "Chuyển DL trúng tuyển"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint_HSTuyenSinh, Me.cmdPrint_TongHopHoSo})
        Me.cmdPrint.Image = My.Resources.Resources.Print
        Me.cmdPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(122, 24)
        Me.cmdPrint.Text = "In danh sách"
        '
        'cmdPrint_HSTuyenSinh
        '
        Me.cmdPrint_HSTuyenSinh.Image = My.Resources.Resources.Print
        Me.cmdPrint_HSTuyenSinh.Name = "cmdPrint_HSTuyenSinh"
        Me.cmdPrint_HSTuyenSinh.Size = New System.Drawing.Size(280, 26)
        Me.cmdPrint_HSTuyenSinh.Text = "1. Danh sách hồ sơ trúng tuyển"
        '
        'cmdPrint_TongHopHoSo
        '
        Me.cmdPrint_TongHopHoSo.Image = My.Resources.Resources.Print
        Me.cmdPrint_TongHopHoSo.Name = "cmdPrint_TongHopHoSo"
        Me.cmdPrint_TongHopHoSo.Size = New System.Drawing.Size(280, 26)
        Me.cmdPrint_TongHopHoSo.Text = "2. Tổng hợp hồ sơ trúng tuyển"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdInGiayBao, Me.cmdInPhongBiThu, Me.cmdPrint_QS, Me.cmdPrint_DS1, Me.cmdPrint_DS2})
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources.Print
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(115, 24)
        Me.ToolStripDropDownButton1.Text = "In nhập học"
        '
        'cmdInGiayBao
        '
        Me.cmdInGiayBao.Image = My.Resources.Resources.Print
        Me.cmdInGiayBao.Name = "cmdInGiayBao"
        Me.cmdInGiayBao.Size = New System.Drawing.Size(317, 26)
        Me.cmdInGiayBao.Text = "1. Giấy báo nhập học"
        '
        'cmdInPhongBiThu
        '
        Me.cmdInPhongBiThu.Image = My.Resources.Resources.Print
        Me.cmdInPhongBiThu.Name = "cmdInPhongBiThu"
        Me.cmdInPhongBiThu.Size = New System.Drawing.Size(317, 26)
        Me.cmdInPhongBiThu.Text = "2. In phong bì thư"
        '
        'cmdPrint_QS
        '
        Me.cmdPrint_QS.Image = My.Resources.Resources.Print
        Me.cmdPrint_QS.Name = "cmdPrint_QS"
        Me.cmdPrint_QS.Size = New System.Drawing.Size(317, 26)
        Me.cmdPrint_QS.Text = "3. Giấy báo nhập học quân sự"
        '
        'cmdPrint_DS1
        '
        Me.cmdPrint_DS1.Image = My.Resources.Resources.Print
        Me.cmdPrint_DS1.Name = "cmdPrint_DS1"
        Me.cmdPrint_DS1.Size = New System.Drawing.Size(317, 26)
        Me.cmdPrint_DS1.Text = "4. Giấy báo nhập học dân sự (Mẫu 1)"
        '
        'cmdPrint_DS2
        '
        Me.cmdPrint_DS2.Image = My.Resources.Resources.Print
        Me.cmdPrint_DS2.Name = "cmdPrint_DS2"
        Me.cmdPrint_DS2.Size = New System.Drawing.Size(317, 26)
        Me.cmdPrint_DS2.Text = "5. Giấy báo nhập học dân sự (Mẫu 2)"
        '
        'cmdExportExcel
        '
        Me.cmdExportExcel.Image = My.Resources.Resources.excel
        Me.cmdExportExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExportExcel.Name = "cmdExportExcel"
        Me.cmdExportExcel.Size = New System.Drawing.Size(96, 24)
        Me.cmdExportExcel.Text = "Xuất excel"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(69, 24)
        Me.cmdClose.Text = "Thoát"
        '
        'grdDanhSachThiSinh
        '
        Me.grdDanhSachThiSinh.AllowUserToAddRows = False
        Me.grdDanhSachThiSinh.AllowUserToDeleteRows = False
        Me.grdDanhSachThiSinh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdDanhSachThiSinh.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachThiSinh.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.grdDanhSachThiSinh.ColumnHeadersHeight = 40
        Me.grdDanhSachThiSinh.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ma_ho_so, Me.Ho_ten, Me.Gioi_tinh, Me.Ngay_sinh, Me.Noi_sinh, Me.Dienthoai_canhan, Me.Email, Me.Ten_he, Me.Ten_nganh, Me.Ten_nganh_NV2, Me.Tong_diem, Me.Diem1, Me.Diem2, Me.Diem3, Me.Diem4, Me.Diem_UT_DT, Me.Diem_UT_KV, Me.DiemTBHK, Me.Doi_tuong_uu_tien, Me.Ten_KV, Me.Nam_tot_nghiep, Me.Nguoi_tiep_nhan, Me.Ngay_tiep_nhan, Me.Nganh_Trung_Tuyen})
        Me.grdDanhSachThiSinh.Location = New System.Drawing.Point(0, 130)
        Me.grdDanhSachThiSinh.Name = "grdDanhSachThiSinh"
        Me.grdDanhSachThiSinh.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachThiSinh.RowHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.grdDanhSachThiSinh.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdDanhSachThiSinh.Size = New System.Drawing.Size(1120, 215)
        Me.grdDanhSachThiSinh.TabIndex = 25
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.FalseValue = "False"
        Me.Chon.HeaderText = "Chọn"
        Me.Chon.Name = "Chon"
        Me.Chon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Chon.TrueValue = "True"
        Me.Chon.Width = 45
        '
        'Ma_ho_so
        '
        Me.Ma_ho_so.DataPropertyName = "Ma_ho_so"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_ho_so.DefaultCellStyle = DataGridViewCellStyle23
        Me.Ma_ho_so.HeaderText = "Mã HS"
        Me.Ma_ho_so.MinimumWidth = 80
        Me.Ma_ho_so.Name = "Ma_ho_so"
        Me.Ma_ho_so.ReadOnly = True
        Me.Ma_ho_so.Width = 80
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        Me.Ho_ten.HeaderText = "Họ và tên"
        Me.Ho_ten.MinimumWidth = 150
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.ReadOnly = True
        Me.Ho_ten.Width = 160
        '
        'Gioi_tinh
        '
        Me.Gioi_tinh.DataPropertyName = "Gioi_tinh"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Gioi_tinh.DefaultCellStyle = DataGridViewCellStyle24
        Me.Gioi_tinh.HeaderText = "Giới tính"
        Me.Gioi_tinh.MinimumWidth = 50
        Me.Gioi_tinh.Name = "Gioi_tinh"
        Me.Gioi_tinh.ReadOnly = True
        Me.Gioi_tinh.Width = 60
        '
        'Ngay_sinh
        '
        Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.Format = "dd/MM/yyyy"
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle25
        Me.Ngay_sinh.HeaderText = "Ngày sinh"
        Me.Ngay_sinh.MinimumWidth = 60
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        Me.Ngay_sinh.Width = 80
        '
        'Noi_sinh
        '
        Me.Noi_sinh.DataPropertyName = "Noi_sinh"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Noi_sinh.DefaultCellStyle = DataGridViewCellStyle26
        Me.Noi_sinh.HeaderText = "Nơi sinh"
        Me.Noi_sinh.MinimumWidth = 100
        Me.Noi_sinh.Name = "Noi_sinh"
        Me.Noi_sinh.ReadOnly = True
        '
        'Dienthoai_canhan
        '
        Me.Dienthoai_canhan.DataPropertyName = "Dienthoai_canhan"
        Me.Dienthoai_canhan.HeaderText = "Điện thoại"
        Me.Dienthoai_canhan.MinimumWidth = 50
        Me.Dienthoai_canhan.Name = "Dienthoai_canhan"
        Me.Dienthoai_canhan.ReadOnly = True
        '
        'Email
        '
        Me.Email.DataPropertyName = "Email"
        Me.Email.HeaderText = "Email"
        Me.Email.MinimumWidth = 50
        Me.Email.Name = "Email"
        Me.Email.ReadOnly = True
        Me.Email.Width = 60
        '
        'Ten_he
        '
        Me.Ten_he.DataPropertyName = "Ten_he"
        Me.Ten_he.HeaderText = "Hệ tuyển sinh"
        Me.Ten_he.Name = "Ten_he"
        '
        'Ten_nganh
        '
        Me.Ten_nganh.DataPropertyName = "Ten_nganh"
        Me.Ten_nganh.HeaderText = "Ngành NV1"
        Me.Ten_nganh.MinimumWidth = 100
        Me.Ten_nganh.Name = "Ten_nganh"
        Me.Ten_nganh.ReadOnly = True
        '
        'Ten_nganh_NV2
        '
        Me.Ten_nganh_NV2.DataPropertyName = "Ten_nganh_NV2"
        Me.Ten_nganh_NV2.HeaderText = "Ngành NV2"
        Me.Ten_nganh_NV2.MinimumWidth = 100
        Me.Ten_nganh_NV2.Name = "Ten_nganh_NV2"
        Me.Ten_nganh_NV2.ReadOnly = True
        '
        'Tong_diem
        '
        Me.Tong_diem.DataPropertyName = "Tong_diem"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle27.Format = "N1"
        Me.Tong_diem.DefaultCellStyle = DataGridViewCellStyle27
        Me.Tong_diem.HeaderText = "Tổng điểm"
        Me.Tong_diem.MinimumWidth = 50
        Me.Tong_diem.Name = "Tong_diem"
        Me.Tong_diem.ReadOnly = True
        Me.Tong_diem.Width = 50
        '
        'Diem1
        '
        Me.Diem1.DataPropertyName = "Diem1"
        Me.Diem1.HeaderText = "Điểm M1"
        Me.Diem1.Name = "Diem1"
        Me.Diem1.ReadOnly = True
        Me.Diem1.Width = 50
        '
        'Diem2
        '
        Me.Diem2.DataPropertyName = "Diem2"
        Me.Diem2.HeaderText = "Điểm M2"
        Me.Diem2.Name = "Diem2"
        Me.Diem2.ReadOnly = True
        Me.Diem2.Width = 50
        '
        'Diem3
        '
        Me.Diem3.DataPropertyName = "Diem3"
        Me.Diem3.HeaderText = "Điểm M3"
        Me.Diem3.Name = "Diem3"
        Me.Diem3.ReadOnly = True
        Me.Diem3.Width = 50
        '
        'Diem4
        '
        Me.Diem4.DataPropertyName = "Diem4"
        Me.Diem4.HeaderText = "Điểm M4"
        Me.Diem4.Name = "Diem4"
        Me.Diem4.ReadOnly = True
        Me.Diem4.Width = 50
        '
        'Diem_UT_DT
        '
        Me.Diem_UT_DT.DataPropertyName = "Diem_UT_DT"
        Me.Diem_UT_DT.HeaderText = "Điểm ƯT ĐT"
        Me.Diem_UT_DT.MinimumWidth = 50
        Me.Diem_UT_DT.Name = "Diem_UT_DT"
        Me.Diem_UT_DT.ReadOnly = True
        Me.Diem_UT_DT.Width = 50
        '
        'Diem_UT_KV
        '
        Me.Diem_UT_KV.DataPropertyName = "Diem_UT_KV"
        Me.Diem_UT_KV.HeaderText = "Điểm ƯT KV"
        Me.Diem_UT_KV.MinimumWidth = 50
        Me.Diem_UT_KV.Name = "Diem_UT_KV"
        Me.Diem_UT_KV.ReadOnly = True
        Me.Diem_UT_KV.Width = 50
        '
        'DiemTBHK
        '
        Me.DiemTBHK.DataPropertyName = "DiemTBHK"
        Me.DiemTBHK.HeaderText = "Điểm TBHK"
        Me.DiemTBHK.MinimumWidth = 50
        Me.DiemTBHK.Name = "DiemTBHK"
        Me.DiemTBHK.ReadOnly = True
        Me.DiemTBHK.Width = 50
        '
        'Doi_tuong_uu_tien
        '
        Me.Doi_tuong_uu_tien.DataPropertyName = "Doi_tuong_uu_tien"
        Me.Doi_tuong_uu_tien.HeaderText = "Đối tượng ưu tiên"
        Me.Doi_tuong_uu_tien.Name = "Doi_tuong_uu_tien"
        Me.Doi_tuong_uu_tien.ReadOnly = True
        '
        'Ten_KV
        '
        Me.Ten_KV.DataPropertyName = "Ma_KV"
        Me.Ten_KV.HeaderText = "Khu vực"
        Me.Ten_KV.Name = "Ten_KV"
        Me.Ten_KV.ReadOnly = True
        '
        'Nam_tot_nghiep
        '
        Me.Nam_tot_nghiep.DataPropertyName = "Nam_tot_nghiep"
        Me.Nam_tot_nghiep.HeaderText = "Năm tốt nghiệp"
        Me.Nam_tot_nghiep.Name = "Nam_tot_nghiep"
        Me.Nam_tot_nghiep.ReadOnly = True
        '
        'Nguoi_tiep_nhan
        '
        Me.Nguoi_tiep_nhan.DataPropertyName = "Nguoi_tiep_nhan"
        Me.Nguoi_tiep_nhan.HeaderText = "Người tiếp nhận"
        Me.Nguoi_tiep_nhan.Name = "Nguoi_tiep_nhan"
        Me.Nguoi_tiep_nhan.ReadOnly = True
        Me.Nguoi_tiep_nhan.Width = 80
        '
        'Ngay_tiep_nhan
        '
        Me.Ngay_tiep_nhan.DataPropertyName = "Ngay_tiep_nhan"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle28.Format = "dd/MM/yyyy"
        Me.Ngay_tiep_nhan.DefaultCellStyle = DataGridViewCellStyle28
        Me.Ngay_tiep_nhan.HeaderText = "Ngày tiếp nhận"
        Me.Ngay_tiep_nhan.MinimumWidth = 50
        Me.Ngay_tiep_nhan.Name = "Ngay_tiep_nhan"
        Me.Ngay_tiep_nhan.ReadOnly = True
        Me.Ngay_tiep_nhan.Width = 80
        '
        'Nganh_Trung_Tuyen
        '
        Me.Nganh_Trung_Tuyen.DataPropertyName = "Nganh_Trung_Tuyen"
        Me.Nganh_Trung_Tuyen.HeaderText = "Ngành trúng tuyển"
        Me.Nganh_Trung_Tuyen.Name = "Nganh_Trung_Tuyen"
        '
        'cmbID_chuyen_nganh
        '
        Me.cmbID_chuyen_nganh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_chuyen_nganh.DropDownWidth = 450
        Me.cmbID_chuyen_nganh.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbID_chuyen_nganh.Location = New System.Drawing.Point(650, 22)
        Me.cmbID_chuyen_nganh.Name = "cmbID_chuyen_nganh"
        Me.cmbID_chuyen_nganh.Size = New System.Drawing.Size(188, 24)
        Me.cmbID_chuyen_nganh.TabIndex = 37
        '
        'cmbID_he
        '
        Me.cmbID_he.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_he.DropDownWidth = 400
        Me.cmbID_he.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbID_he.Location = New System.Drawing.Point(297, 22)
        Me.cmbID_he.MaxDropDownItems = 10
        Me.cmbID_he.Name = "cmbID_he"
        Me.cmbID_he.Size = New System.Drawing.Size(225, 24)
        Me.cmbID_he.TabIndex = 35
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(561, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(83, 24)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "Ngành xét:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(250, 21)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(41, 24)
        Me.Label15.TabIndex = 34
        Me.Label15.Text = "Hệ:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbNam_tuyen_sinh
        '
        Me.cmbNam_tuyen_sinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbNam_tuyen_sinh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_tuyen_sinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbNam_tuyen_sinh.ForeColor = System.Drawing.Color.Navy
        Me.cmbNam_tuyen_sinh.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbNam_tuyen_sinh.Location = New System.Drawing.Point(116, 22)
        Me.cmbNam_tuyen_sinh.MaxDropDownItems = 9
        Me.cmbNam_tuyen_sinh.MaxLength = 30
        Me.cmbNam_tuyen_sinh.Name = "cmbNam_tuyen_sinh"
        Me.cmbNam_tuyen_sinh.Size = New System.Drawing.Size(103, 24)
        Me.cmbNam_tuyen_sinh.TabIndex = 204
        '
        'lblDan_toc
        '
        Me.lblDan_toc.BackColor = System.Drawing.Color.Transparent
        Me.lblDan_toc.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblDan_toc.ForeColor = System.Drawing.Color.Black
        Me.lblDan_toc.Location = New System.Drawing.Point(44, 23)
        Me.lblDan_toc.Name = "lblDan_toc"
        Me.lblDan_toc.Size = New System.Drawing.Size(66, 23)
        Me.lblDan_toc.TabIndex = 205
        Me.lblDan_toc.Text = "Năm TS:"
        Me.lblDan_toc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'optCheckAll
        '
        Me.optCheckAll.AutoSize = True
        Me.optCheckAll.BackColor = System.Drawing.Color.Transparent
        Me.optCheckAll.Location = New System.Drawing.Point(13, 107)
        Me.optCheckAll.Name = "optCheckAll"
        Me.optCheckAll.Size = New System.Drawing.Size(100, 20)
        Me.optCheckAll.TabIndex = 214
        Me.optCheckAll.Text = "Chọn tất cả"
        Me.optCheckAll.UseVisualStyleBackColor = False
        '
        'lblSo_ho_so
        '
        Me.lblSo_ho_so.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSo_ho_so.BackColor = System.Drawing.Color.Transparent
        Me.lblSo_ho_so.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblSo_ho_so.ForeColor = System.Drawing.Color.Maroon
        Me.lblSo_ho_so.Location = New System.Drawing.Point(1075, 108)
        Me.lblSo_ho_so.Name = "lblSo_ho_so"
        Me.lblSo_ho_so.Size = New System.Drawing.Size(43, 18)
        Me.lblSo_ho_so.TabIndex = 216
        Me.lblSo_ho_so.Text = "0"
        Me.lblSo_ho_so.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTong_so
        '
        Me.lblTong_so.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTong_so.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblTong_so.Location = New System.Drawing.Point(922, 108)
        Me.lblTong_so.Name = "lblTong_so"
        Me.lblTong_so.Size = New System.Drawing.Size(145, 18)
        Me.lblTong_so.TabIndex = 215
        Me.lblTong_so.Text = "Tổng số HS chưa xét:"
        Me.lblTong_so.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(225, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(34, 23)
        Me.Label13.TabIndex = 217
        Me.Label13.Text = "(*)"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabXetDuyetHoSo)
        Me.TabControl1.Controls.Add(Me.TabInGiayBaoNhapHoc)
        Me.TabControl1.Location = New System.Drawing.Point(0, 30)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1134, 730)
        Me.TabControl1.TabIndex = 218
        '
        'TabXetDuyetHoSo
        '
        Me.TabXetDuyetHoSo.Controls.Add(Me.GroupBox1)
        Me.TabXetDuyetHoSo.Controls.Add(Me.optCheckAll_TrungTuyen)
        Me.TabXetDuyetHoSo.Controls.Add(Me.lblSo_ho_so_trung_tuyen)
        Me.TabXetDuyetHoSo.Controls.Add(Me.Label5)
        Me.TabXetDuyetHoSo.Controls.Add(Me.grdDanhSachTrungTuyen)
        Me.TabXetDuyetHoSo.Controls.Add(Me.grdDanhSachThiSinh)
        Me.TabXetDuyetHoSo.Controls.Add(Me.lblSo_ho_so)
        Me.TabXetDuyetHoSo.Controls.Add(Me.lblTong_so)
        Me.TabXetDuyetHoSo.Controls.Add(Me.optCheckAll)
        Me.TabXetDuyetHoSo.Location = New System.Drawing.Point(4, 25)
        Me.TabXetDuyetHoSo.Name = "TabXetDuyetHoSo"
        Me.TabXetDuyetHoSo.Padding = New System.Windows.Forms.Padding(3)
        Me.TabXetDuyetHoSo.Size = New System.Drawing.Size(1126, 701)
        Me.TabXetDuyetHoSo.TabIndex = 0
        Me.TabXetDuyetHoSo.Text = "Xét duyệt hồ sơ tuyển sinh"
        Me.TabXetDuyetHoSo.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblCheckNganh)
        Me.GroupBox1.Controls.Add(Me.lblCheckDiem)
        Me.GroupBox1.Controls.Add(Me.chkNV2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmbID_chuyen_nganh)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtTong_diem)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.cmbNam_tuyen_sinh)
        Me.GroupBox1.Controls.Add(Me.lblDan_toc)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.cmbPhuong_an_xet)
        Me.GroupBox1.Controls.Add(Me.cmbID_he)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1117, 86)
        Me.GroupBox1.TabIndex = 218
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tiêu chí xét tuyển"
        '
        'lblCheckNganh
        '
        Me.lblCheckNganh.BackColor = System.Drawing.Color.Transparent
        Me.lblCheckNganh.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.lblCheckNganh.ForeColor = System.Drawing.Color.Red
        Me.lblCheckNganh.Location = New System.Drawing.Point(846, 23)
        Me.lblCheckNganh.Name = "lblCheckNganh"
        Me.lblCheckNganh.Size = New System.Drawing.Size(20, 23)
        Me.lblCheckNganh.TabIndex = 220
        Me.lblCheckNganh.Text = "(*)"
        Me.lblCheckNganh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCheckDiem
        '
        Me.lblCheckDiem.BackColor = System.Drawing.Color.Transparent
        Me.lblCheckDiem.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.lblCheckDiem.ForeColor = System.Drawing.Color.Red
        Me.lblCheckDiem.Location = New System.Drawing.Point(711, 54)
        Me.lblCheckDiem.Name = "lblCheckDiem"
        Me.lblCheckDiem.Size = New System.Drawing.Size(22, 23)
        Me.lblCheckDiem.TabIndex = 265
        Me.lblCheckDiem.Text = "(*)"
        Me.lblCheckDiem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkNV2
        '
        Me.chkNV2.AutoSize = True
        Me.chkNV2.Location = New System.Drawing.Point(739, 55)
        Me.chkNV2.Name = "chkNV2"
        Me.chkNV2.Size = New System.Drawing.Size(53, 20)
        Me.chkNV2.TabIndex = 264
        Me.chkNV2.Text = "NV2"
        Me.chkNV2.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(0, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(109, 24)
        Me.Label4.TabIndex = 263
        Me.Label4.Text = "Phương án xét:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(528, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 23)
        Me.Label1.TabIndex = 219
        Me.Label1.Text = "(*)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTong_diem
        '
        Me.txtTong_diem.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTong_diem.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtTong_diem.ForeColor = System.Drawing.Color.Navy
        Me.txtTong_diem.Location = New System.Drawing.Point(650, 54)
        Me.txtTong_diem.MaxLength = 4
        Me.txtTong_diem.Name = "txtTong_diem"
        Me.txtTong_diem.Size = New System.Drawing.Size(55, 23)
        Me.txtTong_diem.TabIndex = 262
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(520, 53)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(124, 24)
        Me.Label25.TabIndex = 263
        Me.Label25.Text = "Điểm xét tuyển>="
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPhuong_an_xet
        '
        Me.cmbPhuong_an_xet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPhuong_an_xet.DropDownWidth = 600
        Me.cmbPhuong_an_xet.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPhuong_an_xet.Items.AddRange(New Object() {" ", "Xét theo tổng điểm", "Xét theo TB học kỳ"})
        Me.cmbPhuong_an_xet.Location = New System.Drawing.Point(115, 53)
        Me.cmbPhuong_an_xet.MaxDropDownItems = 10
        Me.cmbPhuong_an_xet.Name = "cmbPhuong_an_xet"
        Me.cmbPhuong_an_xet.Size = New System.Drawing.Size(284, 24)
        Me.cmbPhuong_an_xet.TabIndex = 35
        '
        'optCheckAll_TrungTuyen
        '
        Me.optCheckAll_TrungTuyen.AutoSize = True
        Me.optCheckAll_TrungTuyen.BackColor = System.Drawing.Color.Transparent
        Me.optCheckAll_TrungTuyen.Location = New System.Drawing.Point(14, 351)
        Me.optCheckAll_TrungTuyen.Name = "optCheckAll_TrungTuyen"
        Me.optCheckAll_TrungTuyen.Size = New System.Drawing.Size(100, 20)
        Me.optCheckAll_TrungTuyen.TabIndex = 225
        Me.optCheckAll_TrungTuyen.Text = "Chọn tất cả"
        Me.optCheckAll_TrungTuyen.UseVisualStyleBackColor = False
        '
        'lblSo_ho_so_trung_tuyen
        '
        Me.lblSo_ho_so_trung_tuyen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSo_ho_so_trung_tuyen.BackColor = System.Drawing.Color.Transparent
        Me.lblSo_ho_so_trung_tuyen.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblSo_ho_so_trung_tuyen.ForeColor = System.Drawing.Color.Maroon
        Me.lblSo_ho_so_trung_tuyen.Location = New System.Drawing.Point(1072, 351)
        Me.lblSo_ho_so_trung_tuyen.Name = "lblSo_ho_so_trung_tuyen"
        Me.lblSo_ho_so_trung_tuyen.Size = New System.Drawing.Size(46, 18)
        Me.lblSo_ho_so_trung_tuyen.TabIndex = 224
        Me.lblSo_ho_so_trung_tuyen.Text = "0"
        Me.lblSo_ho_so_trung_tuyen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label5.Location = New System.Drawing.Point(919, 351)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(148, 18)
        Me.Label5.TabIndex = 223
        Me.Label5.Text = "Tổng số trúng tuyển:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grdDanhSachTrungTuyen
        '
        Me.grdDanhSachTrungTuyen.AllowUserToAddRows = False
        Me.grdDanhSachTrungTuyen.AllowUserToDeleteRows = False
        Me.grdDanhSachTrungTuyen.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdDanhSachTrungTuyen.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachTrungTuyen.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle29
        Me.grdDanhSachTrungTuyen.ColumnHeadersHeight = 40
        Me.grdDanhSachTrungTuyen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.Ten_he1, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.Diem_UT_DT1, Me.Diem_UT_KV1, Me.DiemTBHK1, Me.DataGridViewTextBoxColumn15, Me.Ten_kv1, Me.Nam_tot_nghiep1, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.a})
        Me.grdDanhSachTrungTuyen.Location = New System.Drawing.Point(0, 374)
        Me.grdDanhSachTrungTuyen.Name = "grdDanhSachTrungTuyen"
        Me.grdDanhSachTrungTuyen.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachTrungTuyen.RowHeadersDefaultCellStyle = DataGridViewCellStyle30
        Me.grdDanhSachTrungTuyen.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdDanhSachTrungTuyen.Size = New System.Drawing.Size(1126, 321)
        Me.grdDanhSachTrungTuyen.TabIndex = 220
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn1.FalseValue = "False"
        Me.DataGridViewCheckBoxColumn1.HeaderText = "Chọn"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn1.TrueValue = "True"
        Me.DataGridViewCheckBoxColumn1.Width = 45
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Ma_ho_so"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn1.HeaderText = "Mã HS"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 80
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 80
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Ho_ten"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Họ và tên"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 150
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 160
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Gioi_tinh"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn3.HeaderText = "Giới tính"
        Me.DataGridViewTextBoxColumn3.MinimumWidth = 50
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 60
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn4.HeaderText = "Ngày sinh"
        Me.DataGridViewTextBoxColumn4.MinimumWidth = 60
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 80
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Noi_sinh"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn5.HeaderText = "Nơi sinh"
        Me.DataGridViewTextBoxColumn5.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Dienthoai_canhan"
        Me.DataGridViewTextBoxColumn6.HeaderText = "Điện thoại"
        Me.DataGridViewTextBoxColumn6.MinimumWidth = 50
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "Email"
        Me.DataGridViewTextBoxColumn7.HeaderText = "Email"
        Me.DataGridViewTextBoxColumn7.MinimumWidth = 50
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 60
        '
        'Ten_he1
        '
        Me.Ten_he1.DataPropertyName = "Ten_he"
        Me.Ten_he1.HeaderText = "Hệ tuyển sinh"
        Me.Ten_he1.Name = "Ten_he1"
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "Ten_nganh"
        Me.DataGridViewTextBoxColumn8.HeaderText = "Ngành NV1"
        Me.DataGridViewTextBoxColumn8.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "Ten_nganh_NV2"
        Me.DataGridViewTextBoxColumn9.HeaderText = "Ngành NV2"
        Me.DataGridViewTextBoxColumn9.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "Tong_diem"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Format = "N1"
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn10.HeaderText = "Tổng điểm"
        Me.DataGridViewTextBoxColumn10.MinimumWidth = 50
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 50
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "Diem1"
        Me.DataGridViewTextBoxColumn11.HeaderText = "Điểm M1"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 50
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "Diem2"
        Me.DataGridViewTextBoxColumn12.HeaderText = "Điểm M2"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Width = 50
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "Diem3"
        Me.DataGridViewTextBoxColumn13.HeaderText = "Điểm M3"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Width = 50
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "Diem4"
        Me.DataGridViewTextBoxColumn14.HeaderText = "Điểm M4"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.Width = 50
        '
        'Diem_UT_DT1
        '
        Me.Diem_UT_DT1.DataPropertyName = "Diem_UT_DT"
        Me.Diem_UT_DT1.HeaderText = "Điểm ƯT ĐT"
        Me.Diem_UT_DT1.MinimumWidth = 50
        Me.Diem_UT_DT1.Name = "Diem_UT_DT1"
        Me.Diem_UT_DT1.ReadOnly = True
        Me.Diem_UT_DT1.Width = 50
        '
        'Diem_UT_KV1
        '
        Me.Diem_UT_KV1.DataPropertyName = "Diem_UT_KV"
        Me.Diem_UT_KV1.HeaderText = "Điểm ƯT KV"
        Me.Diem_UT_KV1.MinimumWidth = 50
        Me.Diem_UT_KV1.Name = "Diem_UT_KV1"
        Me.Diem_UT_KV1.ReadOnly = True
        Me.Diem_UT_KV1.Width = 50
        '
        'DiemTBHK1
        '
        Me.DiemTBHK1.DataPropertyName = "DiemTBHK"
        Me.DiemTBHK1.HeaderText = "Điểm TBHK"
        Me.DiemTBHK1.MinimumWidth = 50
        Me.DiemTBHK1.Name = "DiemTBHK1"
        Me.DiemTBHK1.ReadOnly = True
        Me.DiemTBHK1.Width = 50
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "Doi_tuong_uu_tien"
        Me.DataGridViewTextBoxColumn15.HeaderText = "Đối tượng ưu tiên"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        '
        'Ten_kv1
        '
        Me.Ten_kv1.DataPropertyName = "Ma_kv"
        Me.Ten_kv1.HeaderText = "Khu vực"
        Me.Ten_kv1.Name = "Ten_kv1"
        Me.Ten_kv1.ReadOnly = True
        '
        'Nam_tot_nghiep1
        '
        Me.Nam_tot_nghiep1.DataPropertyName = "Nam_tot_nghiep"
        Me.Nam_tot_nghiep1.HeaderText = "Năm tốt nghiệp"
        Me.Nam_tot_nghiep1.Name = "Nam_tot_nghiep1"
        Me.Nam_tot_nghiep1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "Nguoi_tiep_nhan"
        Me.DataGridViewTextBoxColumn16.HeaderText = "Người tiếp nhận"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Width = 80
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "Ngay_tiep_nhan"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn17.HeaderText = "Ngày tiếp nhận"
        Me.DataGridViewTextBoxColumn17.MinimumWidth = 50
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.Width = 80
        '
        'a
        '
        Me.a.DataPropertyName = "Nganh_Trung_Tuyen"
        Me.a.HeaderText = "Ngành trúng tuyển"
        Me.a.Name = "a"
        '
        'TabInGiayBaoNhapHoc
        '
        Me.TabInGiayBaoNhapHoc.Controls.Add(Me.chkInTructiep)
        Me.TabInGiayBaoNhapHoc.Controls.Add(Me.lblSo_ho_so_nhap_hoc)
        Me.TabInGiayBaoNhapHoc.Controls.Add(Me.Label22)
        Me.TabInGiayBaoNhapHoc.Controls.Add(Me.Label20)
        Me.TabInGiayBaoNhapHoc.Controls.Add(Me.Label19)
        Me.TabInGiayBaoNhapHoc.Controls.Add(Me.txtThoi_gian)
        Me.TabInGiayBaoNhapHoc.Controls.Add(Me.Label18)
        Me.TabInGiayBaoNhapHoc.Controls.Add(Me.optCheckAll_GoiNhapHoc)
        Me.TabInGiayBaoNhapHoc.Controls.Add(Me.txtDia_diem)
        Me.TabInGiayBaoNhapHoc.Controls.Add(Me.Label16)
        Me.TabInGiayBaoNhapHoc.Controls.Add(Me.Label14)
        Me.TabInGiayBaoNhapHoc.Controls.Add(Me.Label17)
        Me.TabInGiayBaoNhapHoc.Controls.Add(Me.dtmNgay_nhap)
        Me.TabInGiayBaoNhapHoc.Controls.Add(Me.Label11)
        Me.TabInGiayBaoNhapHoc.Controls.Add(Me.txtKhoa_hoc)
        Me.TabInGiayBaoNhapHoc.Controls.Add(Me.Label10)
        Me.TabInGiayBaoNhapHoc.Controls.Add(Me.Label6)
        Me.TabInGiayBaoNhapHoc.Controls.Add(Me.cmbID_chuyen_nganh1)
        Me.TabInGiayBaoNhapHoc.Controls.Add(Me.Label7)
        Me.TabInGiayBaoNhapHoc.Controls.Add(Me.Label8)
        Me.TabInGiayBaoNhapHoc.Controls.Add(Me.cmbID_he1)
        Me.TabInGiayBaoNhapHoc.Controls.Add(Me.Label9)
        Me.TabInGiayBaoNhapHoc.Controls.Add(Me.cmbNam_tuyen_sinh1)
        Me.TabInGiayBaoNhapHoc.Controls.Add(Me.grdViewGiayBaoNhaohoc)
        Me.TabInGiayBaoNhapHoc.Location = New System.Drawing.Point(4, 25)
        Me.TabInGiayBaoNhapHoc.Name = "TabInGiayBaoNhapHoc"
        Me.TabInGiayBaoNhapHoc.Padding = New System.Windows.Forms.Padding(3)
        Me.TabInGiayBaoNhapHoc.Size = New System.Drawing.Size(1126, 701)
        Me.TabInGiayBaoNhapHoc.TabIndex = 1
        Me.TabInGiayBaoNhapHoc.Text = "In giấy báo nhập học"
        Me.TabInGiayBaoNhapHoc.UseVisualStyleBackColor = True
        '
        'chkInTructiep
        '
        Me.chkInTructiep.AutoSize = True
        Me.chkInTructiep.Location = New System.Drawing.Point(734, 65)
        Me.chkInTructiep.Name = "chkInTructiep"
        Me.chkInTructiep.Size = New System.Drawing.Size(156, 20)
        Me.chkInTructiep.TabIndex = 279
        Me.chkInTructiep.Text = "In trực tiếp ra máy in"
        Me.chkInTructiep.UseVisualStyleBackColor = True
        '
        'lblSo_ho_so_nhap_hoc
        '
        Me.lblSo_ho_so_nhap_hoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSo_ho_so_nhap_hoc.BackColor = System.Drawing.Color.Transparent
        Me.lblSo_ho_so_nhap_hoc.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblSo_ho_so_nhap_hoc.ForeColor = System.Drawing.Color.Maroon
        Me.lblSo_ho_so_nhap_hoc.Location = New System.Drawing.Point(1049, 65)
        Me.lblSo_ho_so_nhap_hoc.Name = "lblSo_ho_so_nhap_hoc"
        Me.lblSo_ho_so_nhap_hoc.Size = New System.Drawing.Size(46, 18)
        Me.lblSo_ho_so_nhap_hoc.TabIndex = 278
        Me.lblSo_ho_so_nhap_hoc.Text = "0"
        Me.lblSo_ho_so_nhap_hoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label22.Location = New System.Drawing.Point(922, 65)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(122, 18)
        Me.Label22.TabIndex = 277
        Me.Label22.Text = "Tổng số hồ sơ:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Location = New System.Drawing.Point(1101, 35)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(23, 23)
        Me.Label20.TabIndex = 276
        Me.Label20.Text = "(*)"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label19.ForeColor = System.Drawing.Color.Red
        Me.Label19.Location = New System.Drawing.Point(627, 37)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(23, 23)
        Me.Label19.TabIndex = 275
        Me.Label19.Text = "(*)"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtThoi_gian
        '
        Me.txtThoi_gian.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtThoi_gian.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtThoi_gian.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtThoi_gian.ForeColor = System.Drawing.Color.Navy
        Me.txtThoi_gian.Location = New System.Drawing.Point(734, 35)
        Me.txtThoi_gian.MaxLength = 50
        Me.txtThoi_gian.Name = "txtThoi_gian"
        Me.txtThoi_gian.Size = New System.Drawing.Size(361, 23)
        Me.txtThoi_gian.TabIndex = 273
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(650, 34)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(78, 24)
        Me.Label18.TabIndex = 274
        Me.Label18.Text = "Thời gian:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'optCheckAll_GoiNhapHoc
        '
        Me.optCheckAll_GoiNhapHoc.AutoSize = True
        Me.optCheckAll_GoiNhapHoc.BackColor = System.Drawing.Color.Transparent
        Me.optCheckAll_GoiNhapHoc.Location = New System.Drawing.Point(45, 65)
        Me.optCheckAll_GoiNhapHoc.Name = "optCheckAll_GoiNhapHoc"
        Me.optCheckAll_GoiNhapHoc.Size = New System.Drawing.Size(100, 20)
        Me.optCheckAll_GoiNhapHoc.TabIndex = 272
        Me.optCheckAll_GoiNhapHoc.Text = "Chọn tất cả"
        Me.optCheckAll_GoiNhapHoc.UseVisualStyleBackColor = False
        '
        'txtDia_diem
        '
        Me.txtDia_diem.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDia_diem.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDia_diem.ForeColor = System.Drawing.Color.Navy
        Me.txtDia_diem.Location = New System.Drawing.Point(92, 36)
        Me.txtDia_diem.MaxLength = 100
        Me.txtDia_diem.Name = "txtDia_diem"
        Me.txtDia_diem.Size = New System.Drawing.Size(529, 23)
        Me.txtDia_diem.TabIndex = 270
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(8, 37)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(78, 24)
        Me.Label16.TabIndex = 271
        Me.Label16.Text = "Địa điểm:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(821, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(23, 23)
        Me.Label14.TabIndex = 269
        Me.Label14.Text = "(*)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(1101, 6)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(23, 23)
        Me.Label17.TabIndex = 268
        Me.Label17.Text = "(*)"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtmNgay_nhap
        '
        Me.dtmNgay_nhap.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtmNgay_nhap.CalendarMonthBackground = System.Drawing.SystemColors.HighlightText
        Me.dtmNgay_nhap.CalendarTrailingForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.dtmNgay_nhap.CustomFormat = "dd/MM/yyyy"
        Me.dtmNgay_nhap.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.dtmNgay_nhap.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtmNgay_nhap.Location = New System.Drawing.Point(972, 6)
        Me.dtmNgay_nhap.Name = "dtmNgay_nhap"
        Me.dtmNgay_nhap.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.dtmNgay_nhap.ShowCheckBox = True
        Me.dtmNgay_nhap.Size = New System.Drawing.Size(123, 23)
        Me.dtmNgay_nhap.TabIndex = 266
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(855, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(111, 23)
        Me.Label11.TabIndex = 267
        Me.Label11.Text = "Ngày nhập học:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtKhoa_hoc
        '
        Me.txtKhoa_hoc.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtKhoa_hoc.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtKhoa_hoc.ForeColor = System.Drawing.Color.Navy
        Me.txtKhoa_hoc.Location = New System.Drawing.Point(734, 7)
        Me.txtKhoa_hoc.MaxLength = 4
        Me.txtKhoa_hoc.Name = "txtKhoa_hoc"
        Me.txtKhoa_hoc.Size = New System.Drawing.Size(81, 23)
        Me.txtKhoa_hoc.TabIndex = 264
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(650, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(78, 24)
        Me.Label10.TabIndex = 265
        Me.Label10.Text = "Khóa học:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(381, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 24)
        Me.Label6.TabIndex = 225
        Me.Label6.Text = "Ngành:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_chuyen_nganh1
        '
        Me.cmbID_chuyen_nganh1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_chuyen_nganh1.DropDownWidth = 450
        Me.cmbID_chuyen_nganh1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbID_chuyen_nganh1.Location = New System.Drawing.Point(460, 6)
        Me.cmbID_chuyen_nganh1.Name = "cmbID_chuyen_nganh1"
        Me.cmbID_chuyen_nganh1.Size = New System.Drawing.Size(161, 24)
        Me.cmbID_chuyen_nganh1.TabIndex = 226
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(164, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(22, 23)
        Me.Label7.TabIndex = 224
        Me.Label7.Text = "(*)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(189, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 24)
        Me.Label8.TabIndex = 220
        Me.Label8.Text = "Hệ:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_he1
        '
        Me.cmbID_he1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_he1.DropDownWidth = 450
        Me.cmbID_he1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbID_he1.Location = New System.Drawing.Point(228, 7)
        Me.cmbID_he1.Name = "cmbID_he1"
        Me.cmbID_he1.Size = New System.Drawing.Size(147, 24)
        Me.cmbID_he1.TabIndex = 221
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(7, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 23)
        Me.Label9.TabIndex = 223
        Me.Label9.Text = "Năm TS:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbNam_tuyen_sinh1
        '
        Me.cmbNam_tuyen_sinh1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbNam_tuyen_sinh1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_tuyen_sinh1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbNam_tuyen_sinh1.ForeColor = System.Drawing.Color.Navy
        Me.cmbNam_tuyen_sinh1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbNam_tuyen_sinh1.Location = New System.Drawing.Point(79, 6)
        Me.cmbNam_tuyen_sinh1.MaxDropDownItems = 9
        Me.cmbNam_tuyen_sinh1.MaxLength = 30
        Me.cmbNam_tuyen_sinh1.Name = "cmbNam_tuyen_sinh1"
        Me.cmbNam_tuyen_sinh1.Size = New System.Drawing.Size(82, 24)
        Me.cmbNam_tuyen_sinh1.TabIndex = 222
        '
        'grdViewGiayBaoNhaohoc
        '
        Me.grdViewGiayBaoNhaohoc.AllowUserToAddRows = False
        Me.grdViewGiayBaoNhaohoc.AllowUserToDeleteRows = False
        Me.grdViewGiayBaoNhaohoc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewGiayBaoNhaohoc.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewGiayBaoNhaohoc.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.grdViewGiayBaoNhaohoc.ColumnHeadersHeight = 40
        Me.grdViewGiayBaoNhaohoc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn2, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn21, Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn24, Me.Ten_he2, Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn26, Me.Column1, Me.DataGridViewTextBoxColumn27, Me.DataGridViewTextBoxColumn28, Me.DataGridViewTextBoxColumn29, Me.DataGridViewTextBoxColumn30, Me.DataGridViewTextBoxColumn31, Me.DataGridViewTextBoxColumn32, Me.DataGridViewTextBoxColumn33, Me.DataGridViewTextBoxColumn34})
        Me.grdViewGiayBaoNhaohoc.Location = New System.Drawing.Point(0, 94)
        Me.grdViewGiayBaoNhaohoc.Name = "grdViewGiayBaoNhaohoc"
        Me.grdViewGiayBaoNhaohoc.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewGiayBaoNhaohoc.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.grdViewGiayBaoNhaohoc.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdViewGiayBaoNhaohoc.Size = New System.Drawing.Size(1120, 601)
        Me.grdViewGiayBaoNhaohoc.TabIndex = 26
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn2.FalseValue = "False"
        Me.DataGridViewCheckBoxColumn2.HeaderText = "Chọn"
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn2.TrueValue = "True"
        Me.DataGridViewCheckBoxColumn2.Width = 45
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "Ma_ho_so"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn18.HeaderText = "Mã HS"
        Me.DataGridViewTextBoxColumn18.MinimumWidth = 80
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.Width = 80
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.DataPropertyName = "Ho_ten"
        Me.DataGridViewTextBoxColumn19.HeaderText = "Họ và tên"
        Me.DataGridViewTextBoxColumn19.MinimumWidth = 150
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.Width = 160
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "Gioi_tinh"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn20.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn20.HeaderText = "Giới tính"
        Me.DataGridViewTextBoxColumn20.MinimumWidth = 50
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.Width = 60
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn21.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn21.HeaderText = "Ngày sinh"
        Me.DataGridViewTextBoxColumn21.MinimumWidth = 60
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        Me.DataGridViewTextBoxColumn21.Width = 80
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.DataPropertyName = "Noi_sinh"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn22.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn22.HeaderText = "Nơi sinh"
        Me.DataGridViewTextBoxColumn22.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.DataPropertyName = "Dienthoai_canhan"
        Me.DataGridViewTextBoxColumn23.HeaderText = "Điện thoại"
        Me.DataGridViewTextBoxColumn23.MinimumWidth = 50
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.DataPropertyName = "Email"
        Me.DataGridViewTextBoxColumn24.HeaderText = "Email"
        Me.DataGridViewTextBoxColumn24.MinimumWidth = 50
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.Width = 60
        '
        'Ten_he2
        '
        Me.Ten_he2.DataPropertyName = "Ten_he"
        Me.Ten_he2.HeaderText = "Hệ tuyển sinh"
        Me.Ten_he2.Name = "Ten_he2"
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.DataPropertyName = "Ten_nganh"
        Me.DataGridViewTextBoxColumn25.HeaderText = "Ngành NV1"
        Me.DataGridViewTextBoxColumn25.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.DataPropertyName = "Ten_nganh_NV2"
        Me.DataGridViewTextBoxColumn26.HeaderText = "Ngành NV2"
        Me.DataGridViewTextBoxColumn26.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "Nganh_Trung_tuyen"
        Me.Column1.HeaderText = "Ngành trúng tuyển"
        Me.Column1.Name = "Column1"
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.DataPropertyName = "Tong_diem"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.Format = "N1"
        Me.DataGridViewTextBoxColumn27.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn27.HeaderText = "Tổng điểm"
        Me.DataGridViewTextBoxColumn27.MinimumWidth = 50
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.Width = 50
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.DataPropertyName = "Diem1"
        Me.DataGridViewTextBoxColumn28.HeaderText = "Điểm M1"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.Width = 50
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.DataPropertyName = "Diem2"
        Me.DataGridViewTextBoxColumn29.HeaderText = "Điểm M2"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.Width = 50
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.DataPropertyName = "Diem3"
        Me.DataGridViewTextBoxColumn30.HeaderText = "Điểm M3"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.Width = 50
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.DataPropertyName = "Diem4"
        Me.DataGridViewTextBoxColumn31.HeaderText = "Điểm M4"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.Width = 50
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.DataPropertyName = "Doi_tuong_uu_tien"
        Me.DataGridViewTextBoxColumn32.HeaderText = "Đối tượng ưu tiên"
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        '
        'DataGridViewTextBoxColumn33
        '
        Me.DataGridViewTextBoxColumn33.DataPropertyName = "Nguoi_tiep_nhan"
        Me.DataGridViewTextBoxColumn33.HeaderText = "Người tiếp nhận"
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        Me.DataGridViewTextBoxColumn33.Width = 80
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.DataPropertyName = "Ngay_tiep_nhan"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn34.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn34.HeaderText = "Ngày tiếp nhận"
        Me.DataGridViewTextBoxColumn34.MinimumWidth = 50
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.Width = 80
        '
        'frmTuyenSinhHoSoXetDuyet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        ' Not scaled by font: Mono measures Arial 10 as 8x17, not 7x16, and the scaled notice row
        ' put the right-anchored "Ngày nhập học:" over the course box of the maximised screen.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1134, 749)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.KeyPreview = True
        Me.Name = "frmTuyenSinhHoSoXetDuyet"
        Me.Text = "Xét duyệt hồ sơ tuyển sinh"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdDanhSachThiSinh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabXetDuyetHoSo.ResumeLayout(False)
        Me.TabXetDuyetHoSo.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.grdDanhSachTrungTuyen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabInGiayBaoNhapHoc.ResumeLayout(False)
        Me.TabInGiayBaoNhapHoc.PerformLayout()
        CType(Me.grdViewGiayBaoNhaohoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
