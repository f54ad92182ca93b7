<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQuanlyDichvuSinhVien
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
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdLocDichVu = New System.Windows.Forms.ToolStripButton
        Me.cmdXuLyDichVu = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint_ = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdPrint_giay_xn_sv = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrint_sv_hoc_phi = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrint_don_ht_hp = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdXN_hoctap_ren_luyen = New System.Windows.Forms.ToolStripMenuItem
        Me.CmdPrint_VayVon = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrint_ve_xe = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop
        Me.grdViewDanhSachDichVu = New System.Windows.Forms.DataGridView
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Gioi_tinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_loai_dich_vu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_dang_ky = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Thoi_han_xu_ly = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Muc_phi_dich_vu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Trang_thai_xu_ly = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.Nguoi_xu_ly = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_xu_ly = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nhan_ket_qua = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ghi_chu_dich_vu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmbID_loai_dich_vu = New System.Windows.Forms.ComboBox
        Me.lblNhom_hien_thi = New System.Windows.Forms.Label
        Me.cmbTrang_thai_xu_ly = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtNguoi_xu_ly = New System.Windows.Forms.TextBox
        Me.txtMa_sinh_vien = New System.Windows.Forms.TextBox
        Me.lblHo_ten = New System.Windows.Forms.Label
        Me.lblMa_sv = New System.Windows.Forms.Label
        Me.dtmNgay_QD = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSo_sv = New System.Windows.Forms.Label
        Me.lblTong_so = New System.Windows.Forms.Label
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewDanhSachDichVu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdLocDichVu, Me.cmdXuLyDichVu, Me.cmdPrint_, Me.cmdExcel, Me.cmdClose})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(1549, 25)
        Me.ToolStrip.TabIndex = 50
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdLocDichVu
        '
        Me.cmdLocDichVu.Image = My.Resources.Resources.search_pointer
        Me.cmdLocDichVu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdLocDichVu.Name = "cmdLocDichVu"
        Me.cmdLocDichVu.Size = New System.Drawing.Size(100, 22)
        Me.cmdLocDichVu.Text = "Lọc dịch vụ"
        '
        'cmdXuLyDichVu
        '
        Me.cmdXuLyDichVu.Image = My.Resources.Resources.Save
        Me.cmdXuLyDichVu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdXuLyDichVu.Name = "cmdXuLyDichVu"
        Me.cmdXuLyDichVu.Size = New System.Drawing.Size(135, 22)
        Me.cmdXuLyDichVu.Text = "Lưu xử lý dịch vụ"
        '
        'cmdPrint_
        '
        Me.cmdPrint_.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint_giay_xn_sv, Me.cmdPrint_sv_hoc_phi, Me.cmdPrint_don_ht_hp, Me.cmdXN_hoctap_ren_luyen, Me.CmdPrint_VayVon, Me.cmdPrint_ve_xe})
        Me.cmdPrint_.Image = My.Resources.Resources.Print
        Me.cmdPrint_.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrint_.Name = "cmdPrint_"
        Me.cmdPrint_.Size = New System.Drawing.Size(139, 22)
        Me.cmdPrint_.Text = "In giấy xác nhận"
        '
        'cmdPrint_giay_xn_sv
        '
        Me.cmdPrint_giay_xn_sv.Image = My.Resources.Resources.Print
        Me.cmdPrint_giay_xn_sv.Name = "cmdPrint_giay_xn_sv"
        Me.cmdPrint_giay_xn_sv.Size = New System.Drawing.Size(385, 22)
        Me.cmdPrint_giay_xn_sv.Text = "1.Giấy xác nhân sinh viên"
        '
        'cmdPrint_sv_hoc_phi
        '
        Me.cmdPrint_sv_hoc_phi.Image = My.Resources.Resources.Print
        Me.cmdPrint_sv_hoc_phi.Name = "cmdPrint_sv_hoc_phi"
        Me.cmdPrint_sv_hoc_phi.Size = New System.Drawing.Size(385, 22)
        Me.cmdPrint_sv_hoc_phi.Text = "2.Giấy xác nhận sinh viên và mức học phí"
        '
        'cmdPrint_don_ht_hp
        '
        Me.cmdPrint_don_ht_hp.Image = My.Resources.Resources.Print
        Me.cmdPrint_don_ht_hp.Name = "cmdPrint_don_ht_hp"
        Me.cmdPrint_don_ht_hp.Size = New System.Drawing.Size(385, 22)
        Me.cmdPrint_don_ht_hp.Text = "3.Đơn đề nghị cấp tiền hỗ trợ miễn, giảm học phí"
        '
        'cmdXN_hoctap_ren_luyen
        '
        Me.cmdXN_hoctap_ren_luyen.Image = My.Resources.Resources.Print
        Me.cmdXN_hoctap_ren_luyen.Name = "cmdXN_hoctap_ren_luyen"
        Me.cmdXN_hoctap_ren_luyen.Size = New System.Drawing.Size(385, 22)
        Me.cmdXN_hoctap_ren_luyen.Text = "4.Giấy xác nhận học tập và rèn luyện"
        '
        'CmdPrint_VayVon
        '
        Me.CmdPrint_VayVon.Image = My.Resources.Resources.Print
        Me.CmdPrint_VayVon.Name = "CmdPrint_VayVon"
        Me.CmdPrint_VayVon.Size = New System.Drawing.Size(385, 22)
        Me.CmdPrint_VayVon.Text = "5.GIấy xác nhận sinh viên vay vốn"
        '
        'cmdPrint_ve_xe
        '
        Me.cmdPrint_ve_xe.Image = My.Resources.Resources.Print
        Me.cmdPrint_ve_xe.Name = "cmdPrint_ve_xe"
        Me.cmdPrint_ve_xe.Size = New System.Drawing.Size(385, 22)
        Me.cmdPrint_ve_xe.Text = "6.Giấy xác nhận sinh viên làm vé xe"
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = My.Resources.Resources.excel
        Me.cmdExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(93, 22)
        Me.cmdExcel.Text = "Xuất Excel"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(65, 22)
        Me.cmdClose.Text = "Thoát"
        '
        'HeKhoaKhoaLop1
        '
        Me.HeKhoaKhoaLop1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.HeKhoaKhoaLop1.Location = New System.Drawing.Point(0, 25)
        Me.HeKhoaKhoaLop1.Margin = New System.Windows.Forms.Padding(0)
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        Me.HeKhoaKhoaLop1.Size = New System.Drawing.Size(1549, 28)
        Me.HeKhoaKhoaLop1.TabIndex = 407
        '
        'grdViewDanhSachDichVu
        '
        Me.grdViewDanhSachDichVu.AllowUserToAddRows = False
        Me.grdViewDanhSachDichVu.AllowUserToDeleteRows = False
        Me.grdViewDanhSachDichVu.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewDanhSachDichVu.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSachDichVu.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.grdViewDanhSachDichVu.ColumnHeadersHeight = 40
        Me.grdViewDanhSachDichVu.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Gioi_tinh, Me.Ten_lop, Me.Ten_loai_dich_vu, Me.Ngay_dang_ky, Me.Thoi_han_xu_ly, Me.Muc_phi_dich_vu, Me.Trang_thai_xu_ly, Me.Nguoi_xu_ly, Me.Ngay_xu_ly, Me.Nhan_ket_qua, Me.Ghi_chu_dich_vu})
        Me.grdViewDanhSachDichVu.Location = New System.Drawing.Point(0, 114)
        Me.grdViewDanhSachDichVu.Name = "grdViewDanhSachDichVu"
        Me.grdViewDanhSachDichVu.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSachDichVu.RowHeadersDefaultCellStyle = DataGridViewCellStyle23
        Me.grdViewDanhSachDichVu.RowHeadersWidth = 25
        Me.grdViewDanhSachDichVu.Size = New System.Drawing.Size(1549, 444)
        Me.grdViewDanhSachDichVu.TabIndex = 408
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle18
        Me.Ma_sv.HeaderText = "Mã sv"
        Me.Ma_sv.MinimumWidth = 100
        Me.Ma_sv.Name = "Ma_sv"
        Me.Ma_sv.ReadOnly = True
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        Me.Ho_ten.HeaderText = "Họ và tên"
        Me.Ho_ten.MinimumWidth = 150
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.ReadOnly = True
        Me.Ho_ten.Width = 170
        '
        'Ngay_sinh
        '
        Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.Format = "dd/MM/yyyy"
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle19
        Me.Ngay_sinh.HeaderText = "Ngày sinh"
        Me.Ngay_sinh.MinimumWidth = 80
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        Me.Ngay_sinh.Width = 80
        '
        'Gioi_tinh
        '
        Me.Gioi_tinh.DataPropertyName = "Gioi_tinh"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Gioi_tinh.DefaultCellStyle = DataGridViewCellStyle20
        Me.Gioi_tinh.HeaderText = "Giới tính"
        Me.Gioi_tinh.MinimumWidth = 50
        Me.Gioi_tinh.Name = "Gioi_tinh"
        Me.Gioi_tinh.ReadOnly = True
        Me.Gioi_tinh.Width = 60
        '
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        Me.Ten_lop.HeaderText = "Tên lớp"
        Me.Ten_lop.MinimumWidth = 100
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        Me.Ten_lop.Width = 120
        '
        'Ten_loai_dich_vu
        '
        Me.Ten_loai_dich_vu.DataPropertyName = "Ten_loai_dich_vu"
        Me.Ten_loai_dich_vu.HeaderText = "Loại dịch vụ"
        Me.Ten_loai_dich_vu.MinimumWidth = 250
        Me.Ten_loai_dich_vu.Name = "Ten_loai_dich_vu"
        Me.Ten_loai_dich_vu.ReadOnly = True
        Me.Ten_loai_dich_vu.Width = 250
        '
        'Ngay_dang_ky
        '
        Me.Ngay_dang_ky.DataPropertyName = "Ngay_dang_ky"
        DataGridViewCellStyle21.Format = "dd/MM/yyyy"
        Me.Ngay_dang_ky.DefaultCellStyle = DataGridViewCellStyle21
        Me.Ngay_dang_ky.HeaderText = "Ngày đăng ký"
        Me.Ngay_dang_ky.MinimumWidth = 80
        Me.Ngay_dang_ky.Name = "Ngay_dang_ky"
        Me.Ngay_dang_ky.ReadOnly = True
        Me.Ngay_dang_ky.Width = 80
        '
        'Thoi_han_xu_ly
        '
        Me.Thoi_han_xu_ly.DataPropertyName = "Thoi_han_xu_ly"
        Me.Thoi_han_xu_ly.HeaderText = "Hạn xử lý (ngày)"
        Me.Thoi_han_xu_ly.MinimumWidth = 100
        Me.Thoi_han_xu_ly.Name = "Thoi_han_xu_ly"
        Me.Thoi_han_xu_ly.ReadOnly = True
        '
        'Muc_phi_dich_vu
        '
        Me.Muc_phi_dich_vu.DataPropertyName = "Muc_phi_dich_vu"
        Me.Muc_phi_dich_vu.HeaderText = "Mức phí"
        Me.Muc_phi_dich_vu.Name = "Muc_phi_dich_vu"
        Me.Muc_phi_dich_vu.ReadOnly = True
        '
        'Trang_thai_xu_ly
        '
        Me.Trang_thai_xu_ly.DataPropertyName = "Trang_thai_xu_ly"
        Me.Trang_thai_xu_ly.HeaderText = "Trạng thái xử lý"
        Me.Trang_thai_xu_ly.Items.AddRange(New Object() {"Đăng ký mới", "Đang xử lý", "Đã xử lý xong", "Từ chối xử lý"})
        Me.Trang_thai_xu_ly.Name = "Trang_thai_xu_ly"
        Me.Trang_thai_xu_ly.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Trang_thai_xu_ly.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Nguoi_xu_ly
        '
        Me.Nguoi_xu_ly.DataPropertyName = "Nguoi_xu_ly"
        Me.Nguoi_xu_ly.HeaderText = "Người xử lý"
        Me.Nguoi_xu_ly.Name = "Nguoi_xu_ly"
        Me.Nguoi_xu_ly.ReadOnly = True
        '
        'Ngay_xu_ly
        '
        Me.Ngay_xu_ly.DataPropertyName = "Ngay_xu_ly"
        Me.Ngay_xu_ly.HeaderText = "Ngày xử lý"
        Me.Ngay_xu_ly.MinimumWidth = 80
        Me.Ngay_xu_ly.Name = "Ngay_xu_ly"
        Me.Ngay_xu_ly.ReadOnly = True
        Me.Ngay_xu_ly.Visible = False
        Me.Ngay_xu_ly.Width = 80
        '
        'Nhan_ket_qua
        '
        Me.Nhan_ket_qua.DataPropertyName = "Nhan_ket_qua"
        Me.Nhan_ket_qua.HeaderText = "Đã nhận KQ"
        Me.Nhan_ket_qua.MinimumWidth = 50
        Me.Nhan_ket_qua.Name = "Nhan_ket_qua"
        Me.Nhan_ket_qua.Width = 60
        '
        'Ghi_chu_dich_vu
        '
        Me.Ghi_chu_dich_vu.DataPropertyName = "Ghi_chu_dich_vu"
        Me.Ghi_chu_dich_vu.HeaderText = "Ghi chú"
        Me.Ghi_chu_dich_vu.Name = "Ghi_chu_dich_vu"
        '
        'cmbID_loai_dich_vu
        '
        Me.cmbID_loai_dich_vu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_loai_dich_vu.DropDownWidth = 250
        Me.cmbID_loai_dich_vu.Location = New System.Drawing.Point(596, 55)
        Me.cmbID_loai_dich_vu.Name = "cmbID_loai_dich_vu"
        Me.cmbID_loai_dich_vu.Size = New System.Drawing.Size(177, 24)
        Me.cmbID_loai_dich_vu.TabIndex = 410
        '
        'lblNhom_hien_thi
        '
        Me.lblNhom_hien_thi.BackColor = System.Drawing.Color.Transparent
        Me.lblNhom_hien_thi.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblNhom_hien_thi.Location = New System.Drawing.Point(493, 56)
        Me.lblNhom_hien_thi.Name = "lblNhom_hien_thi"
        Me.lblNhom_hien_thi.Size = New System.Drawing.Size(97, 23)
        Me.lblNhom_hien_thi.TabIndex = 409
        Me.lblNhom_hien_thi.Text = "Loại dịch vụ:"
        Me.lblNhom_hien_thi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTrang_thai_xu_ly
        '
        Me.cmbTrang_thai_xu_ly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTrang_thai_xu_ly.DropDownWidth = 250
        Me.cmbTrang_thai_xu_ly.Location = New System.Drawing.Point(867, 55)
        Me.cmbTrang_thai_xu_ly.Name = "cmbTrang_thai_xu_ly"
        Me.cmbTrang_thai_xu_ly.Size = New System.Drawing.Size(128, 24)
        Me.cmbTrang_thai_xu_ly.TabIndex = 412
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(779, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 23)
        Me.Label1.TabIndex = 411
        Me.Label1.Text = "Trạng thái:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNguoi_xu_ly
        '
        Me.txtNguoi_xu_ly.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtNguoi_xu_ly.Location = New System.Drawing.Point(365, 85)
        Me.txtNguoi_xu_ly.Name = "txtNguoi_xu_ly"
        Me.txtNguoi_xu_ly.Size = New System.Drawing.Size(180, 23)
        Me.txtNguoi_xu_ly.TabIndex = 414
        '
        'txtMa_sinh_vien
        '
        Me.txtMa_sinh_vien.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtMa_sinh_vien.Location = New System.Drawing.Point(118, 85)
        Me.txtMa_sinh_vien.Name = "txtMa_sinh_vien"
        Me.txtMa_sinh_vien.Size = New System.Drawing.Size(150, 23)
        Me.txtMa_sinh_vien.TabIndex = 413
        '
        'lblHo_ten
        '
        Me.lblHo_ten.BackColor = System.Drawing.Color.Transparent
        Me.lblHo_ten.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblHo_ten.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblHo_ten.Location = New System.Drawing.Point(254, 85)
        Me.lblHo_ten.Name = "lblHo_ten"
        Me.lblHo_ten.Size = New System.Drawing.Size(106, 23)
        Me.lblHo_ten.TabIndex = 416
        Me.lblHo_ten.Text = "Người xử lý:"
        Me.lblHo_ten.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMa_sv
        '
        Me.lblMa_sv.BackColor = System.Drawing.Color.Transparent
        Me.lblMa_sv.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblMa_sv.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblMa_sv.Location = New System.Drawing.Point(0, 85)
        Me.lblMa_sv.Name = "lblMa_sv"
        Me.lblMa_sv.Size = New System.Drawing.Size(113, 23)
        Me.lblMa_sv.TabIndex = 415
        Me.lblMa_sv.Text = "Mã, họ tên SV:"
        Me.lblMa_sv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtmNgay_QD
        '
        Me.dtmNgay_QD.Checked = False
        Me.dtmNgay_QD.CustomFormat = "dd/MM/yyyy"
        Me.dtmNgay_QD.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtmNgay_QD.Location = New System.Drawing.Point(156, 56)
        Me.dtmNgay_QD.Name = "dtmNgay_QD"
        Me.dtmNgay_QD.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.dtmNgay_QD.ShowCheckBox = True
        Me.dtmNgay_QD.Size = New System.Drawing.Size(112, 23)
        Me.dtmNgay_QD.TabIndex = 417
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(0, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 23)
        Me.Label4.TabIndex = 418
        Me.Label4.Text = "Đăng ký DV từ ngày:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Checked = False
        Me.DateTimePicker1.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(365, 56)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.DateTimePicker1.ShowCheckBox = True
        Me.DateTimePicker1.Size = New System.Drawing.Size(112, 23)
        Me.DateTimePicker1.TabIndex = 419
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(281, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 23)
        Me.Label2.TabIndex = 420
        Me.Label2.Text = "đến ngày:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSo_sv
        '
        Me.txtSo_sv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.txtSo_sv.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.txtSo_sv.ForeColor = System.Drawing.Color.Maroon
        Me.txtSo_sv.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtSo_sv.Location = New System.Drawing.Point(1501, 85)
        Me.txtSo_sv.Name = "txtSo_sv"
        Me.txtSo_sv.Size = New System.Drawing.Size(48, 23)
        Me.txtSo_sv.TabIndex = 422
        Me.txtSo_sv.Text = "0"
        Me.txtSo_sv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTong_so
        '
        Me.lblTong_so.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTong_so.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblTong_so.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTong_so.Location = New System.Drawing.Point(1411, 85)
        Me.lblTong_so.Name = "lblTong_so"
        Me.lblTong_so.Size = New System.Drawing.Size(90, 23)
        Me.lblTong_so.TabIndex = 421
        Me.lblTong_so.Text = "Tổng số:"
        Me.lblTong_so.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmQuanlyDichvuSinhVien
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1549, 561)
        Me.Controls.Add(Me.txtSo_sv)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtmNgay_QD)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtNguoi_xu_ly)
        Me.Controls.Add(Me.txtMa_sinh_vien)
        Me.Controls.Add(Me.lblHo_ten)
        Me.Controls.Add(Me.lblMa_sv)
        Me.Controls.Add(Me.cmbTrang_thai_xu_ly)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbID_loai_dich_vu)
        Me.Controls.Add(Me.lblNhom_hien_thi)
        Me.Controls.Add(Me.grdViewDanhSachDichVu)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Name = "frmQuanlyDichvuSinhVien"
        Me.Text = "Quản lý dịch vụ sinh viên"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewDanhSachDichVu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdLocDichVu As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdXuLyDichVu As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeKhoaKhoaLop1 As UniStudent.HeKhoaKhoaLop
    Friend WithEvents grdViewDanhSachDichVu As System.Windows.Forms.DataGridView
    Friend WithEvents cmbID_loai_dich_vu As System.Windows.Forms.ComboBox
    Friend WithEvents lblNhom_hien_thi As System.Windows.Forms.Label
    Friend WithEvents cmbTrang_thai_xu_ly As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNguoi_xu_ly As System.Windows.Forms.TextBox
    Friend WithEvents txtMa_sinh_vien As System.Windows.Forms.TextBox
    Friend WithEvents lblHo_ten As System.Windows.Forms.Label
    Friend WithEvents lblMa_sv As System.Windows.Forms.Label
    Friend WithEvents dtmNgay_QD As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSo_sv As System.Windows.Forms.Label
    Friend WithEvents lblTong_so As System.Windows.Forms.Label
    Friend WithEvents cmdPrint_ As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrint_giay_xn_sv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_sv_hoc_phi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_don_ht_hp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdXN_hoctap_ren_luyen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmdPrint_VayVon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_ve_xe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gioi_tinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_loai_dich_vu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_dang_ky As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Thoi_han_xu_ly As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Muc_phi_dich_vu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Trang_thai_xu_ly As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Nguoi_xu_ly As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_xu_ly As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nhan_ket_qua As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_dich_vu As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
