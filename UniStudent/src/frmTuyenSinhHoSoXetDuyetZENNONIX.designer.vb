<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTuyenSinhHoSoXetDuyetZENNONIX
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.cmdSeach = New System.Windows.Forms.ToolStripButton
        Me.cmdImportHoSo = New System.Windows.Forms.ToolStripButton
        Me.cmdDel = New System.Windows.Forms.ToolStripButton
        Me.cmdPheDuyetHS = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdPheDuyetHSDuDK = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPheDuyetHSKhongDuDK = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPheDuyetHSXinHoiDong = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdChuyenDuLieuTrungTuyen = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdPrint_HSTuyenSinh = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrint_TongHopHoSo = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.cmbDonVi = New System.Windows.Forms.ComboBox
        Me.cmbID_he = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.cmbNam_tuyen_sinh = New System.Windows.Forms.ComboBox
        Me.lblDan_toc = New System.Windows.Forms.Label
        Me.chkCheckAll = New System.Windows.Forms.CheckBox
        Me.lblSo_ho_so = New System.Windows.Forms.Label
        Me.lblTong_so = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cmbTrang_thai_xet = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.grdDanhSachThiSinh = New System.Windows.Forms.DataGridView
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Gioi_tinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Noi_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nam_vao_dang = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Trinh_do_chuyen_mon = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.He_so_luong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Phu_cap_chuc_vu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Chuc_vu_don_vi_cong_tac = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Chuc_danh_quy_hoach = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Dien_uu_tien = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Van_bang_xet_tuyen = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Don_vi = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nguoi_tiep_nhan = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ghi_chu_tuyen_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Dienthoai_canhan = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_trang_thai = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ToolStrip1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdDanhSachThiSinh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSeach, Me.cmdImportHoSo, Me.cmdDel, Me.cmdPheDuyetHS, Me.cmdChuyenDuLieuTrungTuyen, Me.cmdPrint, Me.cmdExportExcel, Me.cmdClose})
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
        Me.cmdSeach.Image = Global.UniStudent.My.Resources.Resources.search_pointer
        Me.cmdSeach.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSeach.Name = "cmdSeach"
        Me.cmdSeach.Size = New System.Drawing.Size(105, 24)
        Me.cmdSeach.Text = "Lọc thí sinh"
        '
        'cmdImportHoSo
        '
        Me.cmdImportHoSo.Image = Global.UniStudent.My.Resources.Resources.Import
        Me.cmdImportHoSo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdImportHoSo.Name = "cmdImportHoSo"
        Me.cmdImportHoSo.Size = New System.Drawing.Size(140, 24)
        Me.cmdImportHoSo.Text = "Nhập khẩu hồ sơ"
        '
        'cmdDel
        '
        Me.cmdDel.Image = Global.UniStudent.My.Resources.Resources.Delete
        Me.cmdDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDel.Name = "cmdDel"
        Me.cmdDel.Size = New System.Drawing.Size(96, 24)
        Me.cmdDel.Text = "Xóa hồ sơ"
        '
        'cmdPheDuyetHS
        '
        Me.cmdPheDuyetHS.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPheDuyetHSDuDK, Me.cmdPheDuyetHSKhongDuDK, Me.cmdPheDuyetHSXinHoiDong})
        Me.cmdPheDuyetHS.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdPheDuyetHS.Image = Global.UniStudent.My.Resources.Resources.Add
        Me.cmdPheDuyetHS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPheDuyetHS.Name = "cmdPheDuyetHS"
        Me.cmdPheDuyetHS.Size = New System.Drawing.Size(127, 24)
        Me.cmdPheDuyetHS.Text = "Phê duyệt HS"
        '
        'cmdPheDuyetHSDuDK
        '
        Me.cmdPheDuyetHSDuDK.Image = Global.UniStudent.My.Resources.Resources.checkmark
        Me.cmdPheDuyetHSDuDK.Name = "cmdPheDuyetHSDuDK"
        Me.cmdPheDuyetHSDuDK.Size = New System.Drawing.Size(198, 22)
        Me.cmdPheDuyetHSDuDK.Text = "Đủ điều kiện"
        '
        'cmdPheDuyetHSKhongDuDK
        '
        Me.cmdPheDuyetHSKhongDuDK.Image = Global.UniStudent.My.Resources.Resources.Delete
        Me.cmdPheDuyetHSKhongDuDK.Name = "cmdPheDuyetHSKhongDuDK"
        Me.cmdPheDuyetHSKhongDuDK.Size = New System.Drawing.Size(198, 22)
        Me.cmdPheDuyetHSKhongDuDK.Text = "Không đủ điều kiện"
        '
        'cmdPheDuyetHSXinHoiDong
        '
        Me.cmdPheDuyetHSXinHoiDong.Image = Global.UniStudent.My.Resources.Resources.Edit
        Me.cmdPheDuyetHSXinHoiDong.Name = "cmdPheDuyetHSXinHoiDong"
        Me.cmdPheDuyetHSXinHoiDong.Size = New System.Drawing.Size(198, 22)
        Me.cmdPheDuyetHSXinHoiDong.Text = "Xin ý kiến hội đồng"
        '
        'cmdChuyenDuLieuTrungTuyen
        '
        Me.cmdChuyenDuLieuTrungTuyen.Image = Global.UniStudent.My.Resources.Resources.ChuyenLop
        Me.cmdChuyenDuLieuTrungTuyen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdChuyenDuLieuTrungTuyen.Name = "cmdChuyenDuLieuTrungTuyen"
        Me.cmdChuyenDuLieuTrungTuyen.Size = New System.Drawing.Size(178, 24)
        Me.cmdChuyenDuLieuTrungTuyen.Text = "Chuyển DL trúng tuyển"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint_HSTuyenSinh, Me.cmdPrint_TongHopHoSo})
        Me.cmdPrint.Image = Global.UniStudent.My.Resources.Resources.Print
        Me.cmdPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(122, 24)
        Me.cmdPrint.Text = "In danh sách"
        '
        'cmdPrint_HSTuyenSinh
        '
        Me.cmdPrint_HSTuyenSinh.Image = Global.UniStudent.My.Resources.Resources.Print
        Me.cmdPrint_HSTuyenSinh.Name = "cmdPrint_HSTuyenSinh"
        Me.cmdPrint_HSTuyenSinh.Size = New System.Drawing.Size(280, 26)
        Me.cmdPrint_HSTuyenSinh.Text = "1. Danh sách hồ sơ trúng tuyển"
        '
        'cmdPrint_TongHopHoSo
        '
        Me.cmdPrint_TongHopHoSo.Image = Global.UniStudent.My.Resources.Resources.Print
        Me.cmdPrint_TongHopHoSo.Name = "cmdPrint_TongHopHoSo"
        Me.cmdPrint_TongHopHoSo.Size = New System.Drawing.Size(280, 26)
        Me.cmdPrint_TongHopHoSo.Text = "2. Tổng hợp hồ sơ trúng tuyển"
        '
        'cmdExportExcel
        '
        Me.cmdExportExcel.Image = Global.UniStudent.My.Resources.Resources.excel
        Me.cmdExportExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExportExcel.Name = "cmdExportExcel"
        Me.cmdExportExcel.Size = New System.Drawing.Size(96, 24)
        Me.cmdExportExcel.Text = "Xuất excel"
        '
        'cmdClose
        '
        Me.cmdClose.Image = Global.UniStudent.My.Resources.Resources.Close
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(69, 24)
        Me.cmdClose.Text = "Thoát"
        '
        'cmbDonVi
        '
        Me.cmbDonVi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDonVi.DropDownWidth = 450
        Me.cmbDonVi.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDonVi.Location = New System.Drawing.Point(560, 30)
        Me.cmbDonVi.Name = "cmbDonVi"
        Me.cmbDonVi.Size = New System.Drawing.Size(188, 24)
        Me.cmbDonVi.TabIndex = 37
        '
        'cmbID_he
        '
        Me.cmbID_he.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_he.DropDownWidth = 400
        Me.cmbID_he.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbID_he.Location = New System.Drawing.Point(245, 30)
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
        Me.Label12.Location = New System.Drawing.Point(499, 30)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(55, 24)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "Đơn vị:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(204, 30)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 24)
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
        Me.cmbNam_tuyen_sinh.Location = New System.Drawing.Point(76, 30)
        Me.cmbNam_tuyen_sinh.MaxDropDownItems = 9
        Me.cmbNam_tuyen_sinh.MaxLength = 30
        Me.cmbNam_tuyen_sinh.Name = "cmbNam_tuyen_sinh"
        Me.cmbNam_tuyen_sinh.Size = New System.Drawing.Size(92, 24)
        Me.cmbNam_tuyen_sinh.TabIndex = 204
        '
        'lblDan_toc
        '
        Me.lblDan_toc.BackColor = System.Drawing.Color.Transparent
        Me.lblDan_toc.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblDan_toc.ForeColor = System.Drawing.Color.Black
        Me.lblDan_toc.Location = New System.Drawing.Point(4, 30)
        Me.lblDan_toc.Name = "lblDan_toc"
        Me.lblDan_toc.Size = New System.Drawing.Size(66, 24)
        Me.lblDan_toc.TabIndex = 205
        Me.lblDan_toc.Text = "Năm TS:"
        Me.lblDan_toc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkCheckAll
        '
        Me.chkCheckAll.AutoSize = True
        Me.chkCheckAll.BackColor = System.Drawing.Color.Transparent
        Me.chkCheckAll.Location = New System.Drawing.Point(35, 63)
        Me.chkCheckAll.Name = "chkCheckAll"
        Me.chkCheckAll.Size = New System.Drawing.Size(100, 20)
        Me.chkCheckAll.TabIndex = 214
        Me.chkCheckAll.Text = "Chọn tất cả"
        Me.chkCheckAll.UseVisualStyleBackColor = False
        '
        'lblSo_ho_so
        '
        Me.lblSo_ho_so.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSo_ho_so.BackColor = System.Drawing.Color.Transparent
        Me.lblSo_ho_so.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblSo_ho_so.ForeColor = System.Drawing.Color.Maroon
        Me.lblSo_ho_so.Location = New System.Drawing.Point(1076, 63)
        Me.lblSo_ho_so.Name = "lblSo_ho_so"
        Me.lblSo_ho_so.Size = New System.Drawing.Size(43, 20)
        Me.lblSo_ho_so.TabIndex = 216
        Me.lblSo_ho_so.Text = "0"
        Me.lblSo_ho_so.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTong_so
        '
        Me.lblTong_so.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTong_so.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblTong_so.Location = New System.Drawing.Point(964, 63)
        Me.lblTong_so.Name = "lblTong_so"
        Me.lblTong_so.Size = New System.Drawing.Size(104, 20)
        Me.lblTong_so.TabIndex = 215
        Me.lblTong_so.Text = "Tổng số HS:"
        Me.lblTong_so.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(174, 30)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(21, 24)
        Me.Label13.TabIndex = 217
        Me.Label13.Text = "(*)"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'cmbTrang_thai_xet
        '
        Me.cmbTrang_thai_xet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTrang_thai_xet.DropDownWidth = 450
        Me.cmbTrang_thai_xet.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTrang_thai_xet.Items.AddRange(New Object() {"Không đủ điều kiện", "Đủ điều kiện", "Xin ý kiến hội đồng"})
        Me.cmbTrang_thai_xet.Location = New System.Drawing.Point(838, 30)
        Me.cmbTrang_thai_xet.Name = "cmbTrang_thai_xet"
        Me.cmbTrang_thai_xet.Size = New System.Drawing.Size(188, 24)
        Me.cmbTrang_thai_xet.TabIndex = 227
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(754, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 24)
        Me.Label3.TabIndex = 226
        Me.Label3.Text = "Trạng thái:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grdDanhSachThiSinh
        '
        Me.grdDanhSachThiSinh.AllowUserToAddRows = False
        Me.grdDanhSachThiSinh.AllowUserToDeleteRows = False
        Me.grdDanhSachThiSinh.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdDanhSachThiSinh.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachThiSinh.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdDanhSachThiSinh.ColumnHeadersHeight = 40
        Me.grdDanhSachThiSinh.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ho_ten, Me.Ngay_sinh, Me.Gioi_tinh, Me.Noi_sinh, Me.Nam_vao_dang, Me.Trinh_do_chuyen_mon, Me.He_so_luong, Me.Phu_cap_chuc_vu, Me.Chuc_vu_don_vi_cong_tac, Me.Chuc_danh_quy_hoach, Me.Dien_uu_tien, Me.Van_bang_xet_tuyen, Me.Don_vi, Me.Nguoi_tiep_nhan, Me.Ghi_chu_tuyen_sinh, Me.Dienthoai_canhan, Me.Ten_trang_thai})
        Me.grdDanhSachThiSinh.Location = New System.Drawing.Point(0, 89)
        Me.grdDanhSachThiSinh.Name = "grdDanhSachThiSinh"
        Me.grdDanhSachThiSinh.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachThiSinh.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.grdDanhSachThiSinh.RowHeadersWidth = 25
        Me.grdDanhSachThiSinh.Size = New System.Drawing.Size(1134, 373)
        Me.grdDanhSachThiSinh.TabIndex = 229
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.HeaderText = "Chọn"
        Me.Chon.MinimumWidth = 45
        Me.Chon.Name = "Chon"
        Me.Chon.Width = 45
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        Me.Ho_ten.HeaderText = "Họ và tên"
        Me.Ho_ten.MinimumWidth = 170
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.ReadOnly = True
        Me.Ho_ten.Width = 170
        '
        'Ngay_sinh
        '
        Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Format = "dd/MM/yyyy"
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle7
        Me.Ngay_sinh.HeaderText = "Ngày sinh"
        Me.Ngay_sinh.MinimumWidth = 60
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        Me.Ngay_sinh.Width = 70
        '
        'Gioi_tinh
        '
        Me.Gioi_tinh.DataPropertyName = "Gioi_tinh"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Gioi_tinh.DefaultCellStyle = DataGridViewCellStyle2
        Me.Gioi_tinh.HeaderText = "Giới tính"
        Me.Gioi_tinh.MinimumWidth = 50
        Me.Gioi_tinh.Name = "Gioi_tinh"
        Me.Gioi_tinh.ReadOnly = True
        Me.Gioi_tinh.Width = 50
        '
        'Noi_sinh
        '
        Me.Noi_sinh.DataPropertyName = "Noi_sinh"
        DataGridViewCellStyle3.Format = "dd/MM/yyyy"
        Me.Noi_sinh.DefaultCellStyle = DataGridViewCellStyle3
        Me.Noi_sinh.HeaderText = "Nơi sinh"
        Me.Noi_sinh.MinimumWidth = 100
        Me.Noi_sinh.Name = "Noi_sinh"
        Me.Noi_sinh.ReadOnly = True
        '
        'Nam_vao_dang
        '
        Me.Nam_vao_dang.DataPropertyName = "Nam_vao_dang"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Nam_vao_dang.DefaultCellStyle = DataGridViewCellStyle4
        Me.Nam_vao_dang.HeaderText = "Năm vào Đảng"
        Me.Nam_vao_dang.MinimumWidth = 50
        Me.Nam_vao_dang.Name = "Nam_vao_dang"
        Me.Nam_vao_dang.ReadOnly = True
        Me.Nam_vao_dang.Width = 70
        '
        'Trinh_do_chuyen_mon
        '
        Me.Trinh_do_chuyen_mon.DataPropertyName = "Trinh_do_chuyen_mon"
        Me.Trinh_do_chuyen_mon.HeaderText = "Trình độ chuyên môn"
        Me.Trinh_do_chuyen_mon.Name = "Trinh_do_chuyen_mon"
        Me.Trinh_do_chuyen_mon.ReadOnly = True
        '
        'He_so_luong
        '
        Me.He_so_luong.DataPropertyName = "He_so_luong"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.He_so_luong.DefaultCellStyle = DataGridViewCellStyle5
        Me.He_so_luong.HeaderText = "Hệ số lương"
        Me.He_so_luong.MinimumWidth = 50
        Me.He_so_luong.Name = "He_so_luong"
        Me.He_so_luong.ReadOnly = True
        Me.He_so_luong.Width = 60
        '
        'Phu_cap_chuc_vu
        '
        Me.Phu_cap_chuc_vu.DataPropertyName = "Phu_cap_chuc_vu"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Phu_cap_chuc_vu.DefaultCellStyle = DataGridViewCellStyle6
        Me.Phu_cap_chuc_vu.HeaderText = "Phụ cấp chức vụ"
        Me.Phu_cap_chuc_vu.MinimumWidth = 50
        Me.Phu_cap_chuc_vu.Name = "Phu_cap_chuc_vu"
        Me.Phu_cap_chuc_vu.ReadOnly = True
        Me.Phu_cap_chuc_vu.Width = 80
        '
        'Chuc_vu_don_vi_cong_tac
        '
        Me.Chuc_vu_don_vi_cong_tac.DataPropertyName = "Chuc_vu_don_vi_cong_tac"
        Me.Chuc_vu_don_vi_cong_tac.HeaderText = "Chức vụ, đơn vị công tác"
        Me.Chuc_vu_don_vi_cong_tac.Name = "Chuc_vu_don_vi_cong_tac"
        Me.Chuc_vu_don_vi_cong_tac.ReadOnly = True
        '
        'Chuc_danh_quy_hoach
        '
        Me.Chuc_danh_quy_hoach.DataPropertyName = "Chuc_danh_quy_hoach"
        Me.Chuc_danh_quy_hoach.HeaderText = "Chức danh quy hoạch"
        Me.Chuc_danh_quy_hoach.Name = "Chuc_danh_quy_hoach"
        Me.Chuc_danh_quy_hoach.ReadOnly = True
        '
        'Dien_uu_tien
        '
        Me.Dien_uu_tien.DataPropertyName = "Dien_uu_tien"
        Me.Dien_uu_tien.HeaderText = "Diện ưu " & Global.Microsoft.VisualBasic.ChrW(10) & "tiên"
        Me.Dien_uu_tien.Name = "Dien_uu_tien"
        Me.Dien_uu_tien.ReadOnly = True
        '
        'Van_bang_xet_tuyen
        '
        Me.Van_bang_xet_tuyen.DataPropertyName = "Van_bang_xet_tuyen"
        Me.Van_bang_xet_tuyen.HeaderText = "Văn bằng xét tuyển học hoàn chỉnh"
        Me.Van_bang_xet_tuyen.Name = "Van_bang_xet_tuyen"
        Me.Van_bang_xet_tuyen.ReadOnly = True
        '
        'Don_vi
        '
        Me.Don_vi.DataPropertyName = "Don_vi"
        Me.Don_vi.HeaderText = "Đơn vị"
        Me.Don_vi.Name = "Don_vi"
        Me.Don_vi.ReadOnly = True
        '
        'Nguoi_tiep_nhan
        '
        Me.Nguoi_tiep_nhan.DataPropertyName = "Nguoi_tiep_nhan"
        Me.Nguoi_tiep_nhan.HeaderText = "Chuyên viên sơ duyệt"
        Me.Nguoi_tiep_nhan.Name = "Nguoi_tiep_nhan"
        Me.Nguoi_tiep_nhan.ReadOnly = True
        '
        'Ghi_chu_tuyen_sinh
        '
        Me.Ghi_chu_tuyen_sinh.DataPropertyName = "Ghi_chu_tuyen_sinh"
        Me.Ghi_chu_tuyen_sinh.HeaderText = "Ghi chú"
        Me.Ghi_chu_tuyen_sinh.Name = "Ghi_chu_tuyen_sinh"
        Me.Ghi_chu_tuyen_sinh.ReadOnly = True
        '
        'Dienthoai_canhan
        '
        Me.Dienthoai_canhan.DataPropertyName = "Dienthoai_canhan"
        Me.Dienthoai_canhan.HeaderText = "Điện thoại cá nhân"
        Me.Dienthoai_canhan.MinimumWidth = 100
        Me.Dienthoai_canhan.Name = "Dienthoai_canhan"
        Me.Dienthoai_canhan.ReadOnly = True
        '
        'Ten_trang_thai
        '
        Me.Ten_trang_thai.DataPropertyName = "Ten_trang_thai"
        Me.Ten_trang_thai.HeaderText = "Trạng thái xét tuyển"
        Me.Ten_trang_thai.Name = "Ten_trang_thai"
        Me.Ten_trang_thai.ReadOnly = True
        '
        'frmTuyenSinhHoSoXetDuyetZENNONIX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1134, 462)
        Me.Controls.Add(Me.grdDanhSachThiSinh)
        Me.Controls.Add(Me.cmbTrang_thai_xet)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.lblSo_ho_so)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.cmbID_he)
        Me.Controls.Add(Me.chkCheckAll)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.cmbDonVi)
        Me.Controls.Add(Me.lblDan_toc)
        Me.Controls.Add(Me.cmbNam_tuyen_sinh)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.KeyPreview = True
        Me.Name = "frmTuyenSinhHoSoXetDuyetZENNONIX"
        Me.Text = "Xét duyệt hồ sơ tuyển sinh"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdDanhSachThiSinh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrint_HSTuyenSinh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_TongHopHoSo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdSeach As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbDonVi As System.Windows.Forms.ComboBox
    Friend WithEvents cmbID_he As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_tuyen_sinh As System.Windows.Forms.ComboBox
    Friend WithEvents lblDan_toc As System.Windows.Forms.Label
    Friend WithEvents chkCheckAll As System.Windows.Forms.CheckBox
    Friend WithEvents lblSo_ho_so As System.Windows.Forms.Label
    Friend WithEvents lblTong_so As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmdChuyenDuLieuTrungTuyen As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbTrang_thai_xet As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grdDanhSachThiSinh As System.Windows.Forms.DataGridView
    Friend WithEvents cmdImportHoSo As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdPheDuyetHS As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPheDuyetHSDuDK As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPheDuyetHSKhongDuDK As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPheDuyetHSXinHoiDong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gioi_tinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Noi_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_vao_dang As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Trinh_do_chuyen_mon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents He_so_luong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Phu_cap_chuc_vu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuc_vu_don_vi_cong_tac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuc_danh_quy_hoach As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dien_uu_tien As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Van_bang_xet_tuyen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Don_vi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nguoi_tiep_nhan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_tuyen_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dienthoai_canhan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_trang_thai As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
