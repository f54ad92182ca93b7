<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDanhSachLop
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDanhSachLop))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdDanhSachSinhVien = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gioi_tinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Noi_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dan_toc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Email = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dienthoai_canhan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dien_thoai_NR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tu_van_tuyen_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop_cu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_to = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ghi_chu_hoso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtNu = New System.Windows.Forms.Label()
        Me.txtNam = New System.Windows.Forms.Label()
        Me.txtSo_sv = New System.Windows.Forms.Label()
        Me.lblNu = New System.Windows.Forms.Label()
        Me.lblNam = New System.Windows.Forms.Label()
        Me.lblTong_so = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdDel = New System.Windows.Forms.ToolStripButton()
        Me.cmdRemove = New System.Windows.Forms.ToolStripButton()
        Me.cmdUpdateToThucHanh = New System.Windows.Forms.ToolStripButton()
        Me.cmdView = New System.Windows.Forms.ToolStripButton()
        Me.cmdSMS = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrintThe = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdPrint_DSSV = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_DSNoiSinh = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_DSSoBD = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_DSTongDiem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_DSHoSoTotNghiep = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_InTheSV_Mattruoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_InTheSV_MatSau = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_GiayChungNhanSinhVien = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_GiayXacNhanVayVon = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_ve_xe = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_DSNhanHoSo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_DSSo_dang_ba = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdImportExcel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdExcel_ds = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdLam_the = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDuyet_tuyen = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gioi_tinh1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dan_toc1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Quoc_tich1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CMND = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Noi_cap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nganh_tuyen_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_tinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ma_tinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_huyen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ma_huyen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Doi_tuong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Khu_vuc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Khoi_thi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem_UT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tong_diem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nam_tot_nghiep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FolderBrowser = New System.Windows.Forms.FolderBrowserDialog()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.txtHo_ten = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbOrder = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkPrint = New System.Windows.Forms.CheckBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Noi_tru = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngoai_tru = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Khoa_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nganh_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_the_thu_vien = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmbHien_thi = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.trvLop = New Global.UniStudent.TreeViewLop()
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanelTruongHienThi = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel1Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.TruongHienThi = New Global.UniStudent.TruongHienThi()
        CType(Me.grdDanhSachSinhVien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanelTruongHienThi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelTruongHienThi.SuspendLayout()
        Me.uiPanel1Container.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdDanhSachSinhVien
        '
        Me.grdDanhSachSinhVien.AllowUserToAddRows = False
        Me.grdDanhSachSinhVien.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdDanhSachSinhVien, "grdDanhSachSinhVien")
        Me.grdDanhSachSinhVien.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachSinhVien.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.grdDanhSachSinhVien.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Gioi_tinh, Me.Noi_sinh, Me.Dan_toc, Me.Email, Me.Dienthoai_canhan, Me.Dien_thoai_NR, Me.Tu_van_tuyen_sinh, Me.Ten_lop_cu, Me.Ten_lop, Me.Ten_to, Me.Ghi_chu_hoso})
        Me.grdDanhSachSinhVien.Name = "grdDanhSachSinhVien"
        Me.grdDanhSachSinhVien.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachSinhVien.RowHeadersDefaultCellStyle = DataGridViewCellStyle17
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.FalseValue = "False"
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        Me.Chon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Chon.TrueValue = "True"
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.Ma_sv, "Ma_sv")
        Me.Ma_sv.Name = "Ma_sv"
        Me.Ma_sv.ReadOnly = True
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.Ho_ten, "Ho_ten")
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.ReadOnly = True
        '
        'Ngay_sinh
        '
        Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.Format = "dd/MM/yyyy"
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        '
        'Gioi_tinh
        '
        Me.Gioi_tinh.DataPropertyName = "Gioi_tinh"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Gioi_tinh.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.Gioi_tinh, "Gioi_tinh")
        Me.Gioi_tinh.Name = "Gioi_tinh"
        Me.Gioi_tinh.ReadOnly = True
        '
        'Noi_sinh
        '
        Me.Noi_sinh.DataPropertyName = "Noi_sinh"
        DataGridViewCellStyle12.Format = "dd/MM/yyyy"
        Me.Noi_sinh.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.Noi_sinh, "Noi_sinh")
        Me.Noi_sinh.Name = "Noi_sinh"
        Me.Noi_sinh.ReadOnly = True
        '
        'Dan_toc
        '
        Me.Dan_toc.DataPropertyName = "Dan_toc"
        resources.ApplyResources(Me.Dan_toc, "Dan_toc")
        Me.Dan_toc.Name = "Dan_toc"
        Me.Dan_toc.ReadOnly = True
        '
        'Email
        '
        Me.Email.DataPropertyName = "Email"
        resources.ApplyResources(Me.Email, "Email")
        Me.Email.Name = "Email"
        Me.Email.ReadOnly = True
        '
        'Dienthoai_canhan
        '
        Me.Dienthoai_canhan.DataPropertyName = "Dienthoai_canhan"
        resources.ApplyResources(Me.Dienthoai_canhan, "Dienthoai_canhan")
        Me.Dienthoai_canhan.Name = "Dienthoai_canhan"
        Me.Dienthoai_canhan.ReadOnly = True
        '
        'Dien_thoai_NR
        '
        Me.Dien_thoai_NR.DataPropertyName = "Dien_thoai_NR"
        resources.ApplyResources(Me.Dien_thoai_NR, "Dien_thoai_NR")
        Me.Dien_thoai_NR.Name = "Dien_thoai_NR"
        Me.Dien_thoai_NR.ReadOnly = True
        '
        'Tu_van_tuyen_sinh
        '
        Me.Tu_van_tuyen_sinh.DataPropertyName = "Tu_van_tuyen_sinh"
        resources.ApplyResources(Me.Tu_van_tuyen_sinh, "Tu_van_tuyen_sinh")
        Me.Tu_van_tuyen_sinh.Name = "Tu_van_tuyen_sinh"
        Me.Tu_van_tuyen_sinh.ReadOnly = True
        '
        'Ten_lop_cu
        '
        Me.Ten_lop_cu.DataPropertyName = "Ten_lop_cu"
        resources.ApplyResources(Me.Ten_lop_cu, "Ten_lop_cu")
        Me.Ten_lop_cu.Name = "Ten_lop_cu"
        '
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        resources.ApplyResources(Me.Ten_lop, "Ten_lop")
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        '
        'Ten_to
        '
        Me.Ten_to.DataPropertyName = "Ten_to"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_to.DefaultCellStyle = DataGridViewCellStyle29
        resources.ApplyResources(Me.Ten_to, "Ten_to")
        Me.Ten_to.Name = "Ten_to"
        '
        'Ghi_chu_hoso
        '
        Me.Ghi_chu_hoso.DataPropertyName = "Ghi_chu_hoso"
        resources.ApplyResources(Me.Ghi_chu_hoso, "Ghi_chu_hoso")
        Me.Ghi_chu_hoso.Name = "Ghi_chu_hoso"
        '
        'txtNu
        '
        resources.ApplyResources(Me.txtNu, "txtNu")
        Me.txtNu.BackColor = System.Drawing.Color.Transparent
        Me.txtNu.ForeColor = System.Drawing.Color.Maroon
        Me.txtNu.Name = "txtNu"
        '
        'txtNam
        '
        resources.ApplyResources(Me.txtNam, "txtNam")
        Me.txtNam.BackColor = System.Drawing.Color.Transparent
        Me.txtNam.ForeColor = System.Drawing.Color.Maroon
        Me.txtNam.Name = "txtNam"
        '
        'txtSo_sv
        '
        resources.ApplyResources(Me.txtSo_sv, "txtSo_sv")
        Me.txtSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.txtSo_sv.ForeColor = System.Drawing.Color.Maroon
        Me.txtSo_sv.Name = "txtSo_sv"
        '
        'lblNu
        '
        resources.ApplyResources(Me.lblNu, "lblNu")
        Me.lblNu.BackColor = System.Drawing.Color.Transparent
        Me.lblNu.Name = "lblNu"
        '
        'lblNam
        '
        resources.ApplyResources(Me.lblNam, "lblNam")
        Me.lblNam.BackColor = System.Drawing.Color.Transparent
        Me.lblNam.Name = "lblNam"
        '
        'lblTong_so
        '
        resources.ApplyResources(Me.lblTong_so, "lblTong_so")
        Me.lblTong_so.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so.Name = "lblTong_so"
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdDel, Me.cmdRemove, Me.cmdUpdateToThucHanh, Me.cmdView, Me.cmdSMS, Me.cmdPrintThe, Me.cmdPrint, Me.cmdImportExcel, Me.ToolStripDropDownButton1, Me.cmdClose})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdAdd
        '
        resources.ApplyResources(Me.cmdAdd, "cmdAdd")
        Me.cmdAdd.Image = My.Resources.Resources.Add
        Me.cmdAdd.Name = "cmdAdd"
        '
        'cmdDel
        '
        Me.cmdDel.Image = My.Resources.Resources.Delete
        resources.ApplyResources(Me.cmdDel, "cmdDel")
        Me.cmdDel.Name = "cmdDel"
        '
        'cmdRemove
        '
        Me.cmdRemove.Image = My.Resources.Resources.ChuyenLop
        resources.ApplyResources(Me.cmdRemove, "cmdRemove")
        Me.cmdRemove.Name = "cmdRemove"
        '
        'cmdUpdateToThucHanh
        '
        Me.cmdUpdateToThucHanh.Image = My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdUpdateToThucHanh, "cmdUpdateToThucHanh")
        Me.cmdUpdateToThucHanh.Name = "cmdUpdateToThucHanh"
        '
        'cmdView
        '
        Me.cmdView.Image = My.Resources.Resources.search_pointer
        resources.ApplyResources(Me.cmdView, "cmdView")
        Me.cmdView.Name = "cmdView"
        '
        'cmdSMS
        '
        Me.cmdSMS.Image = My.Resources.Resources.sms
        resources.ApplyResources(Me.cmdSMS, "cmdSMS")
        Me.cmdSMS.Name = "cmdSMS"
        '
        'cmdPrintThe
        '
        Me.cmdPrintThe.Image = My.Resources.Resources.HosoSV
        resources.ApplyResources(Me.cmdPrintThe, "cmdPrintThe")
        Me.cmdPrintThe.Name = "cmdPrintThe"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint_DSSV, Me.cmdPrint_DSNoiSinh, Me.cmdPrint_DSSoBD, Me.cmdPrint_DSTongDiem, Me.cmdPrint_DSHoSoTotNghiep, Me.cmdPrint_InTheSV_Mattruoc, Me.cmdPrint_InTheSV_MatSau, Me.cmdPrint_GiayChungNhanSinhVien, Me.cmdPrint_GiayXacNhanVayVon, Me.cmdPrint_ve_xe, Me.cmdPrint_DSNhanHoSo, Me.cmdPrint_DSSo_dang_ba})
        Me.cmdPrint.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdPrint_DSSV
        '
        Me.cmdPrint_DSSV.Image = My.Resources.Resources.Print
        Me.cmdPrint_DSSV.Name = "cmdPrint_DSSV"
        resources.ApplyResources(Me.cmdPrint_DSSV, "cmdPrint_DSSV")
        '
        'cmdPrint_DSNoiSinh
        '
        Me.cmdPrint_DSNoiSinh.Image = My.Resources.Resources.Print
        Me.cmdPrint_DSNoiSinh.Name = "cmdPrint_DSNoiSinh"
        resources.ApplyResources(Me.cmdPrint_DSNoiSinh, "cmdPrint_DSNoiSinh")
        '
        'cmdPrint_DSSoBD
        '
        Me.cmdPrint_DSSoBD.Image = My.Resources.Resources.Print
        Me.cmdPrint_DSSoBD.Name = "cmdPrint_DSSoBD"
        resources.ApplyResources(Me.cmdPrint_DSSoBD, "cmdPrint_DSSoBD")
        '
        'cmdPrint_DSTongDiem
        '
        Me.cmdPrint_DSTongDiem.Image = My.Resources.Resources.Print
        Me.cmdPrint_DSTongDiem.Name = "cmdPrint_DSTongDiem"
        resources.ApplyResources(Me.cmdPrint_DSTongDiem, "cmdPrint_DSTongDiem")
        '
        'cmdPrint_DSHoSoTotNghiep
        '
        Me.cmdPrint_DSHoSoTotNghiep.Image = My.Resources.Resources.Print
        Me.cmdPrint_DSHoSoTotNghiep.Name = "cmdPrint_DSHoSoTotNghiep"
        resources.ApplyResources(Me.cmdPrint_DSHoSoTotNghiep, "cmdPrint_DSHoSoTotNghiep")
        '
        'cmdPrint_InTheSV_Mattruoc
        '
        Me.cmdPrint_InTheSV_Mattruoc.Image = My.Resources.Resources.Print
        Me.cmdPrint_InTheSV_Mattruoc.Name = "cmdPrint_InTheSV_Mattruoc"
        resources.ApplyResources(Me.cmdPrint_InTheSV_Mattruoc, "cmdPrint_InTheSV_Mattruoc")
        '
        'cmdPrint_InTheSV_MatSau
        '
        Me.cmdPrint_InTheSV_MatSau.Image = My.Resources.Resources.Print
        Me.cmdPrint_InTheSV_MatSau.Name = "cmdPrint_InTheSV_MatSau"
        resources.ApplyResources(Me.cmdPrint_InTheSV_MatSau, "cmdPrint_InTheSV_MatSau")
        '
        'cmdPrint_GiayChungNhanSinhVien
        '
        Me.cmdPrint_GiayChungNhanSinhVien.Image = My.Resources.Resources.Print
        Me.cmdPrint_GiayChungNhanSinhVien.Name = "cmdPrint_GiayChungNhanSinhVien"
        resources.ApplyResources(Me.cmdPrint_GiayChungNhanSinhVien, "cmdPrint_GiayChungNhanSinhVien")
        '
        'cmdPrint_GiayXacNhanVayVon
        '
        Me.cmdPrint_GiayXacNhanVayVon.Image = My.Resources.Resources.Print
        Me.cmdPrint_GiayXacNhanVayVon.Name = "cmdPrint_GiayXacNhanVayVon"
        resources.ApplyResources(Me.cmdPrint_GiayXacNhanVayVon, "cmdPrint_GiayXacNhanVayVon")
        '
        'cmdPrint_ve_xe
        '
        Me.cmdPrint_ve_xe.Image = My.Resources.Resources.Print
        Me.cmdPrint_ve_xe.Name = "cmdPrint_ve_xe"
        resources.ApplyResources(Me.cmdPrint_ve_xe, "cmdPrint_ve_xe")
        '
        'cmdPrint_DSNhanHoSo
        '
        Me.cmdPrint_DSNhanHoSo.Image = My.Resources.Resources.Print
        Me.cmdPrint_DSNhanHoSo.Name = "cmdPrint_DSNhanHoSo"
        resources.ApplyResources(Me.cmdPrint_DSNhanHoSo, "cmdPrint_DSNhanHoSo")
        '
        'cmdPrint_DSSo_dang_ba
        '
        Me.cmdPrint_DSSo_dang_ba.Image = My.Resources.Resources.Print
        Me.cmdPrint_DSSo_dang_ba.Name = "cmdPrint_DSSo_dang_ba"
        resources.ApplyResources(Me.cmdPrint_DSSo_dang_ba, "cmdPrint_DSSo_dang_ba")
        '
        'cmdImportExcel
        '
        Me.cmdImportExcel.Image = My.Resources.Resources.Import
        resources.ApplyResources(Me.cmdImportExcel, "cmdImportExcel")
        Me.cmdImportExcel.Name = "cmdImportExcel"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdExcel_ds, Me.cmdLam_the, Me.cmdDuyet_tuyen})
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources.excel
        resources.ApplyResources(Me.ToolStripDropDownButton1, "ToolStripDropDownButton1")
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        '
        'cmdExcel_ds
        '
        Me.cmdExcel_ds.Image = My.Resources.Resources.excel
        Me.cmdExcel_ds.Name = "cmdExcel_ds"
        resources.ApplyResources(Me.cmdExcel_ds, "cmdExcel_ds")
        '
        'cmdLam_the
        '
        Me.cmdLam_the.Image = My.Resources.Resources.excel
        Me.cmdLam_the.Name = "cmdLam_the"
        resources.ApplyResources(Me.cmdLam_the, "cmdLam_the")
        '
        'cmdDuyet_tuyen
        '
        Me.cmdDuyet_tuyen.Image = My.Resources.Resources.excel
        Me.cmdDuyet_tuyen.Name = "cmdDuyet_tuyen"
        resources.ApplyResources(Me.cmdDuyet_tuyen, "cmdDuyet_tuyen")
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.DataGridView2, "DataGridView2")
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.Gioi_tinh1, Me.Ten_lop1, Me.Dan_toc1, Me.Quoc_tich1, Me.CMND, Me.Noi_cap, Me.Nganh_tuyen_sinh, Me.Ten_tinh, Me.Ma_tinh, Me.Ten_huyen, Me.Ma_huyen, Me.Doi_tuong, Me.Khu_vuc, Me.Khoi_thi, Me.Diem1, Me.Diem2, Me.Diem3, Me.Diem_UT, Me.Tong_diem, Me.Nam_tot_nghiep})
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "SBD"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle30
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "Ho_ten"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle33.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle33
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        '
        'Gioi_tinh1
        '
        Me.Gioi_tinh1.DataPropertyName = "Gioi_tinh"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.NullValue = """"""
        Me.Gioi_tinh1.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.Gioi_tinh1, "Gioi_tinh1")
        Me.Gioi_tinh1.Name = "Gioi_tinh1"
        Me.Gioi_tinh1.ReadOnly = True
        '
        'Ten_lop1
        '
        Me.Ten_lop1.DataPropertyName = "Ten_lop"
        resources.ApplyResources(Me.Ten_lop1, "Ten_lop1")
        Me.Ten_lop1.Name = "Ten_lop1"
        '
        'Dan_toc1
        '
        Me.Dan_toc1.DataPropertyName = "Dan_toc"
        resources.ApplyResources(Me.Dan_toc1, "Dan_toc1")
        Me.Dan_toc1.Name = "Dan_toc1"
        '
        'Quoc_tich1
        '
        Me.Quoc_tich1.DataPropertyName = "Quoc_tich"
        resources.ApplyResources(Me.Quoc_tich1, "Quoc_tich1")
        Me.Quoc_tich1.Name = "Quoc_tich1"
        '
        'CMND
        '
        Me.CMND.DataPropertyName = "CMND"
        resources.ApplyResources(Me.CMND, "CMND")
        Me.CMND.Name = "CMND"
        '
        'Noi_cap
        '
        Me.Noi_cap.DataPropertyName = "Noi_cap"
        resources.ApplyResources(Me.Noi_cap, "Noi_cap")
        Me.Noi_cap.Name = "Noi_cap"
        '
        'Nganh_tuyen_sinh
        '
        Me.Nganh_tuyen_sinh.DataPropertyName = "Nganh_tuyen_sinh"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.NullValue = """"""
        Me.Nganh_tuyen_sinh.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Nganh_tuyen_sinh, "Nganh_tuyen_sinh")
        Me.Nganh_tuyen_sinh.Name = "Nganh_tuyen_sinh"
        Me.Nganh_tuyen_sinh.ReadOnly = True
        '
        'Ten_tinh
        '
        Me.Ten_tinh.DataPropertyName = "Ten_tinh"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ten_tinh.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Ten_tinh, "Ten_tinh")
        Me.Ten_tinh.Name = "Ten_tinh"
        Me.Ten_tinh.ReadOnly = True
        '
        'Ma_tinh
        '
        Me.Ma_tinh.DataPropertyName = "Ma_tinh"
        resources.ApplyResources(Me.Ma_tinh, "Ma_tinh")
        Me.Ma_tinh.Name = "Ma_tinh"
        '
        'Ten_huyen
        '
        Me.Ten_huyen.DataPropertyName = "Ten_huyen"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ten_huyen.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Ten_huyen, "Ten_huyen")
        Me.Ten_huyen.Name = "Ten_huyen"
        Me.Ten_huyen.ReadOnly = True
        '
        'Ma_huyen
        '
        Me.Ma_huyen.DataPropertyName = "Ma_huyen"
        resources.ApplyResources(Me.Ma_huyen, "Ma_huyen")
        Me.Ma_huyen.Name = "Ma_huyen"
        '
        'Doi_tuong
        '
        Me.Doi_tuong.DataPropertyName = "Ten_dt"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Doi_tuong.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.Doi_tuong, "Doi_tuong")
        Me.Doi_tuong.Name = "Doi_tuong"
        Me.Doi_tuong.ReadOnly = True
        '
        'Khu_vuc
        '
        Me.Khu_vuc.DataPropertyName = "Ten_kv"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Khu_vuc.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.Khu_vuc, "Khu_vuc")
        Me.Khu_vuc.Name = "Khu_vuc"
        Me.Khu_vuc.ReadOnly = True
        '
        'Khoi_thi
        '
        Me.Khoi_thi.DataPropertyName = "Khoi_thi"
        resources.ApplyResources(Me.Khoi_thi, "Khoi_thi")
        Me.Khoi_thi.Name = "Khoi_thi"
        '
        'Diem1
        '
        Me.Diem1.DataPropertyName = "Diem1"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Diem1.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Diem1, "Diem1")
        Me.Diem1.Name = "Diem1"
        Me.Diem1.ReadOnly = True
        '
        'Diem2
        '
        Me.Diem2.DataPropertyName = "Diem2"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Diem2.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Diem2, "Diem2")
        Me.Diem2.Name = "Diem2"
        Me.Diem2.ReadOnly = True
        '
        'Diem3
        '
        Me.Diem3.DataPropertyName = "Diem3"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Diem3.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Diem3, "Diem3")
        Me.Diem3.Name = "Diem3"
        Me.Diem3.ReadOnly = True
        '
        'Diem_UT
        '
        Me.Diem_UT.DataPropertyName = "Diem_thuong"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Diem_UT.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.Diem_UT, "Diem_UT")
        Me.Diem_UT.Name = "Diem_UT"
        Me.Diem_UT.ReadOnly = True
        '
        'Tong_diem
        '
        Me.Tong_diem.DataPropertyName = "Tong_diem"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Tong_diem.DefaultCellStyle = DataGridViewCellStyle32
        resources.ApplyResources(Me.Tong_diem, "Tong_diem")
        Me.Tong_diem.Name = "Tong_diem"
        Me.Tong_diem.ReadOnly = True
        '
        'Nam_tot_nghiep
        '
        Me.Nam_tot_nghiep.DataPropertyName = "Nam_tot_nghiep"
        resources.ApplyResources(Me.Nam_tot_nghiep, "Nam_tot_nghiep")
        Me.Nam_tot_nghiep.Name = "Nam_tot_nghiep"
        '
        'chkAll
        '
        Me.chkAll.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkAll, "chkAll")
        Me.chkAll.Name = "chkAll"
        Me.chkAll.UseVisualStyleBackColor = False
        '
        'txtHo_ten
        '
        resources.ApplyResources(Me.txtHo_ten, "txtHo_ten")
        Me.txtHo_ten.Name = "txtHo_ten"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'cmbOrder
        '
        Me.cmbOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOrder.Items.AddRange(New Object() {resources.GetString("cmbOrder.Items"), resources.GetString("cmbOrder.Items1"), resources.GetString("cmbOrder.Items2")})
        resources.ApplyResources(Me.cmbOrder, "cmbOrder")
        Me.cmbOrder.Name = "cmbOrder"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'chkPrint
        '
        resources.ApplyResources(Me.chkPrint, "chkPrint")
        Me.chkPrint.BackColor = System.Drawing.Color.Transparent
        Me.chkPrint.Name = "chkPrint"
        Me.chkPrint.UseVisualStyleBackColor = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn1, Me.Noi_tru, Me.Ngoai_tru, Me.Khoa_hoc, Me.DataGridViewTextBoxColumn5, Me.nganh_hoc, Me.So_the_thu_vien})
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Truong"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle31
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle22
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Dia_chi_tt"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle24
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'Noi_tru
        '
        Me.Noi_tru.DataPropertyName = "Noi_tru"
        resources.ApplyResources(Me.Noi_tru, "Noi_tru")
        Me.Noi_tru.Name = "Noi_tru"
        '
        'Ngoai_tru
        '
        Me.Ngoai_tru.DataPropertyName = "Ngoai_tru"
        resources.ApplyResources(Me.Ngoai_tru, "Ngoai_tru")
        Me.Ngoai_tru.Name = "Ngoai_tru"
        '
        'Khoa_hoc
        '
        Me.Khoa_hoc.DataPropertyName = "Khoa_hoc"
        resources.ApplyResources(Me.Khoa_hoc, "Khoa_hoc")
        Me.Khoa_hoc.Name = "Khoa_hoc"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Ten_lop"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'nganh_hoc
        '
        Me.nganh_hoc.DataPropertyName = "Nganh_hoc"
        resources.ApplyResources(Me.nganh_hoc, "nganh_hoc")
        Me.nganh_hoc.Name = "nganh_hoc"
        '
        'So_the_thu_vien
        '
        Me.So_the_thu_vien.DataPropertyName = "So_the_thu_vien"
        resources.ApplyResources(Me.So_the_thu_vien, "So_the_thu_vien")
        Me.So_the_thu_vien.Name = "So_the_thu_vien"
        '
        'cmbHien_thi
        '
        Me.cmbHien_thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHien_thi.Items.AddRange(New Object() {resources.GetString("cmbHien_thi.Items"), resources.GetString("cmbHien_thi.Items1"), resources.GetString("cmbHien_thi.Items2"), resources.GetString("cmbHien_thi.Items3")})
        resources.ApplyResources(Me.cmbHien_thi, "cmbHien_thi")
        Me.cmbHien_thi.Name = "cmbHien_thi"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'trvLop
        '
        resources.ApplyResources(Me.trvLop, "trvLop")
        Me.trvLop.BackColor = System.Drawing.Color.Transparent
        Me.trvLop.dtLop = Nothing
        Me.trvLop.Name = "trvLop"
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.PanelPadding.Bottom = CType(resources.GetObject("UiPanelManager1.PanelPadding.Bottom"), Integer)
        Me.UiPanelManager1.PanelPadding.Left = CType(resources.GetObject("UiPanelManager1.PanelPadding.Left"), Integer)
        Me.UiPanelManager1.PanelPadding.Right = CType(resources.GetObject("UiPanelManager1.PanelPadding.Right"), Integer)
        Me.UiPanelManager1.PanelPadding.Top = CType(resources.GetObject("UiPanelManager1.PanelPadding.Top"), Integer)
        resources.ApplyResources(Me.UiPanelManager1, "UiPanelManager1")
        Me.UiPanelManager1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        Me.uiPanelTruongHienThi.Id = New System.Guid("41e53eca-fcf6-45ff-b9ae-dfe02605ccce")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelTruongHienThi)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("41e53eca-fcf6-45ff-b9ae-dfe02605ccce"), Janus.Windows.UI.Dock.PanelDockStyle.Right, New System.Drawing.Size(250, 541), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("41e53eca-fcf6-45ff-b9ae-dfe02605ccce"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanelTruongHienThi
        '
        resources.ApplyResources(Me.uiPanelTruongHienThi, "uiPanelTruongHienThi")
        Me.uiPanelTruongHienThi.InnerContainer = Me.uiPanel1Container
        Me.uiPanelTruongHienThi.Name = "uiPanelTruongHienThi"
        '
        'uiPanel1Container
        '
        Me.uiPanel1Container.Controls.Add(Me.TruongHienThi)
        resources.ApplyResources(Me.uiPanel1Container, "uiPanel1Container")
        Me.uiPanel1Container.Name = "uiPanel1Container"
        '
        'TruongHienThi
        '
        resources.ApplyResources(Me.TruongHienThi, "TruongHienThi")
        Me.TruongHienThi.Name = "TruongHienThi"
        '
        'frmDanhSachLop
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.trvLop)
        Me.Controls.Add(Me.grdDanhSachSinhVien)
        Me.Controls.Add(Me.cmbHien_thi)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbOrder)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtHo_ten)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.txtNu)
        Me.Controls.Add(Me.txtNam)
        Me.Controls.Add(Me.txtSo_sv)
        Me.Controls.Add(Me.lblNu)
        Me.Controls.Add(Me.lblNam)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.chkPrint)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmDanhSachLop"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdDanhSachSinhVien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanelTruongHienThi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelTruongHienThi.ResumeLayout(False)
        Me.uiPanel1Container.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents trvLop As Global.UniStudent.TreeViewLop
    Friend WithEvents grdDanhSachSinhVien As System.Windows.Forms.DataGridView
    Friend WithEvents txtNu As System.Windows.Forms.Label
    Friend WithEvents txtNam As System.Windows.Forms.Label
    Friend WithEvents txtSo_sv As System.Windows.Forms.Label
    Friend WithEvents lblNu As System.Windows.Forms.Label
    Friend WithEvents lblNam As System.Windows.Forms.Label
    Friend WithEvents lblTong_so As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Public WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdView As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdRemove As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrint_DSNoiSinh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_DSSV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdExcel_ds As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdLam_the As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdDuyet_tuyen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents FolderBrowser As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbOrder As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdPrint_DSSoBD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_DSTongDiem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_DSHoSoTotNghiep As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkPrint As System.Windows.Forms.CheckBox
    Friend WithEvents cmdPrint_InTheSV_Mattruoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_InTheSV_MatSau As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Noi_tru As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngoai_tru As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Khoa_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nganh_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_the_thu_vien As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint_GiayChungNhanSinhVien As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_GiayXacNhanVayVon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_ve_xe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintThe As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint_DSNhanHoSo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_DSSo_dang_ba As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gioi_tinh1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dan_toc1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Quoc_tich1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CMND As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Noi_cap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nganh_tuyen_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_tinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_tinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_huyen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_huyen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Doi_tuong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Khu_vuc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Khoi_thi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_UT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_diem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_tot_nghiep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdUpdateToThucHanh As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbHien_thi As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanelTruongHienThi As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel1Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents TruongHienThi As Global.UniStudent.TruongHienThi
    Friend WithEvents cmdSMS As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdImportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gioi_tinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Noi_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dan_toc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Email As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dienthoai_canhan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dien_thoai_NR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tu_van_tuyen_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop_cu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_to As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_hoso As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
