<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGiayToNhanTongHop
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdLietKeDanhSach = New System.Windows.Forms.ToolStripButton
        Me.cmdThemGiayTo = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdPrintDanhSachGiayToNopMau1 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintDanhSachGiayToNopMau2 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintDanhSachGiayToNopMau3 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdT = New System.Windows.Forms.ToolStripButton
        Me.grdDanhSachSinhVien = New System.Windows.Forms.DataGridView
        Me.cmbNam_tuyen_sinh = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbID_he_tuyen_sinh = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.cmbID_nganh_tuyen_sinh = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtHo_ten = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblSoSV = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop
        Me.SBD = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma_ho_so = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma_dinh_danh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Gioi_tinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Canh_bao_xet_tuyen = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Dienthoai_canhan = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Email = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.He_nhap_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nganh_tuyen_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_nhom_dt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Khu_vuc_tuyen_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CMND = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_tinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_huyen = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_xa_phuong_tt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Dia_chi_tt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.THPT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Tong_diem = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Khoi_thi = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ghi_chu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_nhap_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UserName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nguoi_thu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_tien = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdDanhSachSinhVien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdLietKeDanhSach, Me.cmdThemGiayTo, Me.cmdPrint, Me.cmdExcel, Me.cmdT})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(1511, 25)
        Me.ToolStrip.TabIndex = 27
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdLietKeDanhSach
        '
        Me.cmdLietKeDanhSach.Image = Global.UniStudent.My.Resources.Resources.search_pointer
        Me.cmdLietKeDanhSach.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdLietKeDanhSach.Name = "cmdLietKeDanhSach"
        Me.cmdLietKeDanhSach.Size = New System.Drawing.Size(139, 22)
        Me.cmdLietKeDanhSach.Text = "Liệt kê danh sách"
        '
        'cmdThemGiayTo
        '
        Me.cmdThemGiayTo.Image = Global.UniStudent.My.Resources.Resources.Add
        Me.cmdThemGiayTo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdThemGiayTo.Name = "cmdThemGiayTo"
        Me.cmdThemGiayTo.Size = New System.Drawing.Size(110, 22)
        Me.cmdThemGiayTo.Text = "Thêm giấy tờ"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrintDanhSachGiayToNopMau1, Me.cmdPrintDanhSachGiayToNopMau2, Me.cmdPrintDanhSachGiayToNopMau3})
        Me.cmdPrint.Image = Global.UniStudent.My.Resources.Resources.Print
        Me.cmdPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(102, 22)
        Me.cmdPrint.Text = "In báo cáo"
        '
        'cmdPrintDanhSachGiayToNopMau1
        '
        Me.cmdPrintDanhSachGiayToNopMau1.Image = Global.UniStudent.My.Resources.Resources.Print
        Me.cmdPrintDanhSachGiayToNopMau1.Name = "cmdPrintDanhSachGiayToNopMau1"
        Me.cmdPrintDanhSachGiayToNopMau1.Size = New System.Drawing.Size(272, 22)
        Me.cmdPrintDanhSachGiayToNopMau1.Text = "Danh sách hồ sơ giấy tờ mẫu 1"
        '
        'cmdPrintDanhSachGiayToNopMau2
        '
        Me.cmdPrintDanhSachGiayToNopMau2.Image = Global.UniStudent.My.Resources.Resources.Print
        Me.cmdPrintDanhSachGiayToNopMau2.Name = "cmdPrintDanhSachGiayToNopMau2"
        Me.cmdPrintDanhSachGiayToNopMau2.Size = New System.Drawing.Size(272, 22)
        Me.cmdPrintDanhSachGiayToNopMau2.Text = "Danh sách hồ sơ giấy tờ mẫu 2"
        '
        'cmdPrintDanhSachGiayToNopMau3
        '
        Me.cmdPrintDanhSachGiayToNopMau3.Image = Global.UniStudent.My.Resources.Resources.Print
        Me.cmdPrintDanhSachGiayToNopMau3.Name = "cmdPrintDanhSachGiayToNopMau3"
        Me.cmdPrintDanhSachGiayToNopMau3.Size = New System.Drawing.Size(272, 22)
        Me.cmdPrintDanhSachGiayToNopMau3.Text = "Danh sách hồ sơ giấy tờ mẫu 3"
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = Global.UniStudent.My.Resources.Resources.excel
        Me.cmdExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(91, 22)
        Me.cmdExcel.Text = "Xuất excel"
        '
        'cmdT
        '
        Me.cmdT.Image = Global.UniStudent.My.Resources.Resources.Close
        Me.cmdT.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdT.Name = "cmdT"
        Me.cmdT.Size = New System.Drawing.Size(64, 22)
        Me.cmdT.Text = "Thoát"
        Me.cmdT.ToolTipText = "Xoá nộp hồ sơ"
        '
        'grdDanhSachSinhVien
        '
        Me.grdDanhSachSinhVien.AllowUserToAddRows = False
        Me.grdDanhSachSinhVien.AllowUserToDeleteRows = False
        Me.grdDanhSachSinhVien.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdDanhSachSinhVien.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdDanhSachSinhVien.ColumnHeadersHeight = 80
        Me.grdDanhSachSinhVien.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SBD, Me.Ma_ho_so, Me.Ma_dinh_danh, Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Gioi_tinh, Me.Canh_bao_xet_tuyen, Me.Dienthoai_canhan, Me.Email, Me.He_nhap_hoc, Me.Nganh_tuyen_sinh, Me.Ten_nhom_dt, Me.Khu_vuc_tuyen_sinh, Me.CMND, Me.Ten_tinh, Me.Ten_huyen, Me.Ten_xa_phuong_tt, Me.Dia_chi_tt, Me.THPT, Me.Tong_diem, Me.Khoi_thi, Me.Ghi_chu, Me.Ngay_nhap_hoc, Me.UserName, Me.Nguoi_thu, Me.So_tien})
        Me.grdDanhSachSinhVien.Location = New System.Drawing.Point(0, 87)
        Me.grdDanhSachSinhVien.Name = "grdDanhSachSinhVien"
        Me.grdDanhSachSinhVien.RowHeadersWidth = 25
        Me.grdDanhSachSinhVien.Size = New System.Drawing.Size(1511, 573)
        Me.grdDanhSachSinhVien.TabIndex = 48
        '
        'cmbNam_tuyen_sinh
        '
        Me.cmbNam_tuyen_sinh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_tuyen_sinh.Location = New System.Drawing.Point(80, 56)
        Me.cmbNam_tuyen_sinh.Name = "cmbNam_tuyen_sinh"
        Me.cmbNam_tuyen_sinh.Size = New System.Drawing.Size(104, 24)
        Me.cmbNam_tuyen_sinh.TabIndex = 218
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(10, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 24)
        Me.Label9.TabIndex = 217
        Me.Label9.Text = "Năm TS:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_he_tuyen_sinh
        '
        Me.cmbID_he_tuyen_sinh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_he_tuyen_sinh.FormattingEnabled = True
        Me.cmbID_he_tuyen_sinh.Location = New System.Drawing.Point(257, 56)
        Me.cmbID_he_tuyen_sinh.Name = "cmbID_he_tuyen_sinh"
        Me.cmbID_he_tuyen_sinh.Size = New System.Drawing.Size(184, 24)
        Me.cmbID_he_tuyen_sinh.TabIndex = 216
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(190, 56)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(61, 24)
        Me.Label11.TabIndex = 215
        Me.Label11.Text = "Hệ TS:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_nganh_tuyen_sinh
        '
        Me.cmbID_nganh_tuyen_sinh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_nganh_tuyen_sinh.FormattingEnabled = True
        Me.cmbID_nganh_tuyen_sinh.Location = New System.Drawing.Point(527, 56)
        Me.cmbID_nganh_tuyen_sinh.Name = "cmbID_nganh_tuyen_sinh"
        Me.cmbID_nganh_tuyen_sinh.Size = New System.Drawing.Size(184, 24)
        Me.cmbID_nganh_tuyen_sinh.TabIndex = 221
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(443, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 24)
        Me.Label1.TabIndex = 220
        Me.Label1.Text = "Ngành TS:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHo_ten
        '
        Me.txtHo_ten.Location = New System.Drawing.Point(807, 57)
        Me.txtHo_ten.MaxLength = 100
        Me.txtHo_ten.Name = "txtHo_ten"
        Me.txtHo_ten.Size = New System.Drawing.Size(156, 23)
        Me.txtHo_ten.TabIndex = 223
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(717, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 24)
        Me.Label6.TabIndex = 222
        Me.Label6.Text = "Mã, họ tên :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSoSV
        '
        Me.lblSoSV.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSoSV.BackColor = System.Drawing.Color.Transparent
        Me.lblSoSV.ForeColor = System.Drawing.Color.Red
        Me.lblSoSV.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSoSV.Location = New System.Drawing.Point(1443, 58)
        Me.lblSoSV.Name = "lblSoSV"
        Me.lblSoSV.Size = New System.Drawing.Size(56, 23)
        Me.lblSoSV.TabIndex = 225
        Me.lblSoSV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(1385, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 23)
        Me.Label3.TabIndex = 224
        Me.Label3.Text = "Số SV:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'HeKhoaKhoaLop1
        '
        Me.HeKhoaKhoaLop1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeKhoaKhoaLop1.AutoSize = True
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.HeKhoaKhoaLop1.Location = New System.Drawing.Point(9, 25)
        Me.HeKhoaKhoaLop1.Margin = New System.Windows.Forms.Padding(0)
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        Me.HeKhoaKhoaLop1.Size = New System.Drawing.Size(1502, 28)
        Me.HeKhoaKhoaLop1.TabIndex = 219
        '
        'SBD
        '
        Me.SBD.DataPropertyName = "SBD"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.SBD.DefaultCellStyle = DataGridViewCellStyle13
        Me.SBD.Frozen = True
        Me.SBD.HeaderText = "Số BD"
        Me.SBD.MinimumWidth = 80
        Me.SBD.Name = "SBD"
        Me.SBD.ReadOnly = True
        Me.SBD.Width = 80
        '
        'Ma_ho_so
        '
        Me.Ma_ho_so.DataPropertyName = "Ma_ho_so"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_ho_so.DefaultCellStyle = DataGridViewCellStyle14
        Me.Ma_ho_so.Frozen = True
        Me.Ma_ho_so.HeaderText = "Mã HS"
        Me.Ma_ho_so.MinimumWidth = 80
        Me.Ma_ho_so.Name = "Ma_ho_so"
        Me.Ma_ho_so.ReadOnly = True
        Me.Ma_ho_so.Visible = False
        Me.Ma_ho_so.Width = 80
        '
        'Ma_dinh_danh
        '
        Me.Ma_dinh_danh.DataPropertyName = "Ma_dinh_danh"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_dinh_danh.DefaultCellStyle = DataGridViewCellStyle15
        Me.Ma_dinh_danh.Frozen = True
        Me.Ma_dinh_danh.HeaderText = "Mã vạch"
        Me.Ma_dinh_danh.MinimumWidth = 80
        Me.Ma_dinh_danh.Name = "Ma_dinh_danh"
        Me.Ma_dinh_danh.ReadOnly = True
        Me.Ma_dinh_danh.Visible = False
        Me.Ma_dinh_danh.Width = 80
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        Me.Ma_sv.Frozen = True
        Me.Ma_sv.HeaderText = "Mã sinh viên"
        Me.Ma_sv.MinimumWidth = 50
        Me.Ma_sv.Name = "Ma_sv"
        Me.Ma_sv.ReadOnly = True
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        Me.Ho_ten.FillWeight = 151.5609!
        Me.Ho_ten.Frozen = True
        Me.Ho_ten.HeaderText = "Họ tên"
        Me.Ho_ten.MinimumWidth = 150
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.ReadOnly = True
        Me.Ho_ten.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Ho_ten.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ho_ten.Width = 150
        '
        'Ngay_sinh
        '
        Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.Format = "dd/MM/yyyy"
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle16
        Me.Ngay_sinh.FillWeight = 78.22997!
        Me.Ngay_sinh.Frozen = True
        Me.Ngay_sinh.HeaderText = "Ngày sinh"
        Me.Ngay_sinh.MinimumWidth = 80
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        Me.Ngay_sinh.Width = 80
        '
        'Gioi_tinh
        '
        Me.Gioi_tinh.DataPropertyName = "Gioi_tinh"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Gioi_tinh.DefaultCellStyle = DataGridViewCellStyle17
        Me.Gioi_tinh.Frozen = True
        Me.Gioi_tinh.HeaderText = "Giới tính"
        Me.Gioi_tinh.MinimumWidth = 50
        Me.Gioi_tinh.Name = "Gioi_tinh"
        Me.Gioi_tinh.ReadOnly = True
        Me.Gioi_tinh.Width = 50
        '
        'Canh_bao_xet_tuyen
        '
        Me.Canh_bao_xet_tuyen.DataPropertyName = "Canh_bao_xet_tuyen"
        Me.Canh_bao_xet_tuyen.HeaderText = "Cảnh báo xét tuyển"
        Me.Canh_bao_xet_tuyen.MinimumWidth = 50
        Me.Canh_bao_xet_tuyen.Name = "Canh_bao_xet_tuyen"
        Me.Canh_bao_xet_tuyen.ReadOnly = True
        Me.Canh_bao_xet_tuyen.Visible = False
        '
        'Dienthoai_canhan
        '
        Me.Dienthoai_canhan.DataPropertyName = "Dienthoai_canhan"
        Me.Dienthoai_canhan.HeaderText = "Số ĐT cá nhân"
        Me.Dienthoai_canhan.Name = "Dienthoai_canhan"
        '
        'Email
        '
        Me.Email.DataPropertyName = "Email"
        Me.Email.HeaderText = "Email"
        Me.Email.Name = "Email"
        '
        'He_nhap_hoc
        '
        Me.He_nhap_hoc.DataPropertyName = "He_nhap_hoc"
        Me.He_nhap_hoc.HeaderText = "Hệ tuyển sinh"
        Me.He_nhap_hoc.Name = "He_nhap_hoc"
        '
        'Nganh_tuyen_sinh
        '
        Me.Nganh_tuyen_sinh.DataPropertyName = "Nganh_tuyen_sinh"
        Me.Nganh_tuyen_sinh.HeaderText = "Ngành tuyển sinh"
        Me.Nganh_tuyen_sinh.MinimumWidth = 100
        Me.Nganh_tuyen_sinh.Name = "Nganh_tuyen_sinh"
        Me.Nganh_tuyen_sinh.ReadOnly = True
        '
        'Ten_nhom_dt
        '
        Me.Ten_nhom_dt.DataPropertyName = "Ten_nhom_dt"
        Me.Ten_nhom_dt.HeaderText = "Đối tượng ưu tiên"
        Me.Ten_nhom_dt.Name = "Ten_nhom_dt"
        Me.Ten_nhom_dt.ReadOnly = True
        '
        'Khu_vuc_tuyen_sinh
        '
        Me.Khu_vuc_tuyen_sinh.DataPropertyName = "Khu_vuc_tuyen_sinh"
        Me.Khu_vuc_tuyen_sinh.HeaderText = "Khu vực ưu tiên"
        Me.Khu_vuc_tuyen_sinh.Name = "Khu_vuc_tuyen_sinh"
        Me.Khu_vuc_tuyen_sinh.ReadOnly = True
        '
        'CMND
        '
        Me.CMND.DataPropertyName = "CMND"
        Me.CMND.HeaderText = "Số CCCD"
        Me.CMND.Name = "CMND"
        Me.CMND.ReadOnly = True
        '
        'Ten_tinh
        '
        Me.Ten_tinh.DataPropertyName = "Ten_tinh"
        Me.Ten_tinh.HeaderText = "Tên tỉnh"
        Me.Ten_tinh.Name = "Ten_tinh"
        Me.Ten_tinh.ReadOnly = True
        '
        'Ten_huyen
        '
        Me.Ten_huyen.DataPropertyName = "Ten_huyen"
        Me.Ten_huyen.HeaderText = "Tên huyện"
        Me.Ten_huyen.Name = "Ten_huyen"
        Me.Ten_huyen.ReadOnly = True
        '
        'Ten_xa_phuong_tt
        '
        Me.Ten_xa_phuong_tt.DataPropertyName = "Ten_xa_phuong_tt"
        Me.Ten_xa_phuong_tt.HeaderText = "Tên xã"
        Me.Ten_xa_phuong_tt.Name = "Ten_xa_phuong_tt"
        Me.Ten_xa_phuong_tt.ReadOnly = True
        '
        'Dia_chi_tt
        '
        Me.Dia_chi_tt.DataPropertyName = "Dia_chi_tt"
        Me.Dia_chi_tt.HeaderText = "Địa chỉ thường trú"
        Me.Dia_chi_tt.Name = "Dia_chi_tt"
        Me.Dia_chi_tt.ReadOnly = True
        '
        'THPT
        '
        Me.THPT.DataPropertyName = "THPT"
        Me.THPT.HeaderText = "Nơi tốt nghiệp"
        Me.THPT.Name = "THPT"
        Me.THPT.ReadOnly = True
        '
        'Tong_diem
        '
        Me.Tong_diem.DataPropertyName = "Tong_diem"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tong_diem.DefaultCellStyle = DataGridViewCellStyle18
        Me.Tong_diem.HeaderText = "Điểm xét tuyển "
        Me.Tong_diem.Name = "Tong_diem"
        Me.Tong_diem.ReadOnly = True
        Me.Tong_diem.Width = 50
        '
        'Khoi_thi
        '
        Me.Khoi_thi.DataPropertyName = "Khoi_thi"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Khoi_thi.DefaultCellStyle = DataGridViewCellStyle19
        Me.Khoi_thi.HeaderText = "Tổ hợp xét tuyển (Khối thi)"
        Me.Khoi_thi.Name = "Khoi_thi"
        Me.Khoi_thi.ReadOnly = True
        Me.Khoi_thi.Width = 60
        '
        'Ghi_chu
        '
        Me.Ghi_chu.DataPropertyName = "Ghi_chu"
        Me.Ghi_chu.HeaderText = "Ghi chú điểm"
        Me.Ghi_chu.Name = "Ghi_chu"
        '
        'Ngay_nhap_hoc
        '
        Me.Ngay_nhap_hoc.DataPropertyName = "Ngay_nhap_hoc"
        DataGridViewCellStyle20.Format = "G"
        DataGridViewCellStyle20.NullValue = Nothing
        Me.Ngay_nhap_hoc.DefaultCellStyle = DataGridViewCellStyle20
        Me.Ngay_nhap_hoc.FillWeight = 103.7931!
        Me.Ngay_nhap_hoc.HeaderText = "Ngày nhập học"
        Me.Ngay_nhap_hoc.MinimumWidth = 80
        Me.Ngay_nhap_hoc.Name = "Ngay_nhap_hoc"
        Me.Ngay_nhap_hoc.ReadOnly = True
        Me.Ngay_nhap_hoc.Width = 120
        '
        'UserName
        '
        Me.UserName.DataPropertyName = "UserName_tiep_nhan"
        Me.UserName.FillWeight = 108.4006!
        Me.UserName.HeaderText = "Người tiếp nhận"
        Me.UserName.MinimumWidth = 100
        Me.UserName.Name = "UserName"
        Me.UserName.ReadOnly = True
        '
        'Nguoi_thu
        '
        Me.Nguoi_thu.DataPropertyName = "Nguoi_thu"
        Me.Nguoi_thu.HeaderText = "Người thu tiền"
        Me.Nguoi_thu.MinimumWidth = 100
        Me.Nguoi_thu.Name = "Nguoi_thu"
        Me.Nguoi_thu.ReadOnly = True
        '
        'So_tien
        '
        Me.So_tien.DataPropertyName = "So_tien"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "N0"
        DataGridViewCellStyle22.NullValue = Nothing
        Me.So_tien.DefaultCellStyle = DataGridViewCellStyle22
        Me.So_tien.HeaderText = "Số tiền nộp"
        Me.So_tien.MinimumWidth = 100
        Me.So_tien.Name = "So_tien"
        Me.So_tien.ReadOnly = True
        '
        'frmGiayToNhanTongHop
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1511, 662)
        Me.Controls.Add(Me.lblSoSV)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtHo_ten)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbID_nganh_tuyen_sinh)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.cmbNam_tuyen_sinh)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmbID_he_tuyen_sinh)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.grdDanhSachSinhVien)
        Me.Controls.Add(Me.ToolStrip)
        Me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "frmGiayToNhanTongHop"
        Me.Text = "Tổng hợp giấy tờ nhận"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdDanhSachSinhVien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdLietKeDanhSach As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdThemGiayTo As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrintDanhSachGiayToNopMau1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintDanhSachGiayToNopMau2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintDanhSachGiayToNopMau3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdT As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdDanhSachSinhVien As System.Windows.Forms.DataGridView
    Friend WithEvents cmbNam_tuyen_sinh As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbID_he_tuyen_sinh As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents HeKhoaKhoaLop1 As UniStudent.HeKhoaKhoaLop
    Friend WithEvents cmbID_nganh_tuyen_sinh As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblSoSV As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents SBD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_ho_so As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_dinh_danh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gioi_tinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Canh_bao_xet_tuyen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dienthoai_canhan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Email As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents He_nhap_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nganh_tuyen_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_nhom_dt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Khu_vuc_tuyen_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CMND As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_tinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_huyen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_xa_phuong_tt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dia_chi_tt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents THPT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_diem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Khoi_thi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_nhap_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nguoi_thu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tien As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
