<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTuyenSinhHoSoList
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
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.cmdSeach = New System.Windows.Forms.ToolStripButton
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton
        Me.cmdView = New System.Windows.Forms.ToolStripButton
        Me.cmdDel = New System.Windows.Forms.ToolStripButton
        Me.cmdImportExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdPrint_HSTuyenSinh = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrint_TongHopHoSo = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdTongHopGiayTo = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.grdDanhSachThiSinh = New System.Windows.Forms.DataGridView
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Ma_ho_so = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Gioi_tinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Noi_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Dia_chi_tt1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_xa_tt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_huyen_tt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_tinh_tt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nop_le_phi = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Que_quan = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Dienthoai_canhan = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Email = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Dia_chi_tt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Dan_toc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten_cha = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_dien_thoai_bo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten_me = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_dien_thoai_me = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_he = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_nganh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_nganh_NV2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Tong_diem = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Diem1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Diem2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Diem3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Diem4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Diem_UT_KV = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Diem_UT_DT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DiemTBHK = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nam_tot_nghiep = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma_kv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Doi_tuong_uu_tien = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nguon_tuyen_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Tu_van_tuyen_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ghi_chu_tuyen_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmbID_chuyen_nganh1 = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.cmbID_khoa = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.cmbID_chuyen_nganh = New System.Windows.Forms.ComboBox
        Me.cmbID_he = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.cmbNam_tuyen_sinh = New System.Windows.Forms.ComboBox
        Me.lblDan_toc = New System.Windows.Forms.Label
        Me.txtMa_ho_so = New System.Windows.Forms.TextBox
        Me.lblMa_sv = New System.Windows.Forms.Label
        Me.txtHo_ten = New System.Windows.Forms.TextBox
        Me.lblHo_ten = New System.Windows.Forms.Label
        Me.cmbNguon_tuyen_sinh = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtNguoi_tiep_nhan = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.optCheckAll = New System.Windows.Forms.CheckBox
        Me.lblSo_ho_so = New System.Windows.Forms.Label
        Me.lblTong_so = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtTu_van_tuyen_sinh = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtGhi_chu_tuyen_sinh = New System.Windows.Forms.TextBox
        Me.chkHienThiGhiChu = New System.Windows.Forms.CheckBox
        Me.chkRut_ho_so = New System.Windows.Forms.CheckBox
        Me.cmdDanhMaHS = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdDanhSachThiSinh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSeach, Me.cmdAdd, Me.cmdView, Me.cmdDel, Me.cmdDanhMaHS, Me.cmdImportExcel, Me.cmdPrint, Me.cmdExportExcel, Me.cmdClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(1165, 27)
        Me.ToolStrip1.TabIndex = 24
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdSeach
        '
        Me.cmdSeach.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdSeach.Image = My.Resources.Resources.search_pointer
        Me.cmdSeach.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSeach.Name = "cmdSeach"
        Me.cmdSeach.Size = New System.Drawing.Size(111, 24)
        Me.cmdSeach.Text = "Tìm kiếm HS"
        '
        'cmdAdd
        '
        Me.cmdAdd.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdAdd.Image = My.Resources.Resources.Add
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(117, 24)
        Me.cmdAdd.Text = "Thêm HS mới"
        '
        'cmdView
        '
        Me.cmdView.Image = My.Resources.Resources.HosoSV
        Me.cmdView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdView.Name = "cmdView"
        Me.cmdView.Size = New System.Drawing.Size(131, 24)
        Me.cmdView.Text = "Xem HS thí sinh"
        '
        'cmdDel
        '
        Me.cmdDel.Image = My.Resources.Resources.Delete
        Me.cmdDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDel.Name = "cmdDel"
        Me.cmdDel.Size = New System.Drawing.Size(128, 24)
        Me.cmdDel.Text = "Xóa HS thí sinh"
        '
        'cmdImportExcel
        '
        Me.cmdImportExcel.Image = My.Resources.Resources.Import
        Me.cmdImportExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdImportExcel.Name = "cmdImportExcel"
        Me.cmdImportExcel.Size = New System.Drawing.Size(119, 24)
        Me.cmdImportExcel.Text = "Nhập từ Excel"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint_HSTuyenSinh, Me.cmdPrint_TongHopHoSo, Me.cmdTongHopGiayTo})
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
        Me.cmdPrint_HSTuyenSinh.Size = New System.Drawing.Size(341, 26)
        Me.cmdPrint_HSTuyenSinh.Text = "1. Danh sách hồ sơ tuyển sinh"
        '
        'cmdPrint_TongHopHoSo
        '
        Me.cmdPrint_TongHopHoSo.Image = My.Resources.Resources.Print
        Me.cmdPrint_TongHopHoSo.Name = "cmdPrint_TongHopHoSo"
        Me.cmdPrint_TongHopHoSo.Size = New System.Drawing.Size(341, 26)
        Me.cmdPrint_TongHopHoSo.Text = "2. Tổng hợp hồ sơ tuyển sinh"
        '
        'cmdTongHopGiayTo
        '
        Me.cmdTongHopGiayTo.Image = My.Resources.Resources.Print
        Me.cmdTongHopGiayTo.Name = "cmdTongHopGiayTo"
        Me.cmdTongHopGiayTo.Size = New System.Drawing.Size(341, 26)
        Me.cmdTongHopGiayTo.Text = "3. Danh sách tổng hợp giấy tờ tuyển sinh"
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
        Me.grdDanhSachThiSinh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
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
        Me.grdDanhSachThiSinh.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ma_ho_so, Me.Ho_ten, Me.Gioi_tinh, Me.Ngay_sinh, Me.Noi_sinh, Me.Dia_chi_tt1, Me.Ten_xa_tt, Me.Ten_huyen_tt, Me.Ten_tinh_tt, Me.Nop_le_phi, Me.Que_quan, Me.Dienthoai_canhan, Me.Email, Me.Dia_chi_tt, Me.Dan_toc, Me.Ho_ten_cha, Me.So_dien_thoai_bo, Me.Ho_ten_me, Me.So_dien_thoai_me, Me.Ten_he, Me.Ten_nganh, Me.Ten_nganh_NV2, Me.Tong_diem, Me.Diem1, Me.Diem2, Me.Diem3, Me.Diem4, Me.Diem_UT_KV, Me.Diem_UT_DT, Me.DiemTBHK, Me.Nam_tot_nghiep, Me.Ma_kv, Me.Doi_tuong_uu_tien, Me.Nguon_tuyen_sinh, Me.Tu_van_tuyen_sinh, Me.Ghi_chu_tuyen_sinh})
        Me.grdDanhSachThiSinh.Location = New System.Drawing.Point(0, 148)
        Me.grdDanhSachThiSinh.Name = "grdDanhSachThiSinh"
        Me.grdDanhSachThiSinh.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachThiSinh.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.grdDanhSachThiSinh.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdDanhSachThiSinh.Size = New System.Drawing.Size(1165, 373)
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
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_ho_so.DefaultCellStyle = DataGridViewCellStyle2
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
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Gioi_tinh.DefaultCellStyle = DataGridViewCellStyle3
        Me.Gioi_tinh.HeaderText = "Giới tính"
        Me.Gioi_tinh.MinimumWidth = 50
        Me.Gioi_tinh.Name = "Gioi_tinh"
        Me.Gioi_tinh.ReadOnly = True
        Me.Gioi_tinh.Width = 50
        '
        'Ngay_sinh
        '
        Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "dd/MM/yyyy"
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle4
        Me.Ngay_sinh.HeaderText = "Ngày sinh"
        Me.Ngay_sinh.MinimumWidth = 60
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        Me.Ngay_sinh.Width = 80
        '
        'Noi_sinh
        '
        Me.Noi_sinh.DataPropertyName = "Noi_sinh"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Noi_sinh.DefaultCellStyle = DataGridViewCellStyle5
        Me.Noi_sinh.HeaderText = "Nơi sinh"
        Me.Noi_sinh.MinimumWidth = 100
        Me.Noi_sinh.Name = "Noi_sinh"
        Me.Noi_sinh.ReadOnly = True
        '
        'Dia_chi_tt1
        '
        Me.Dia_chi_tt1.DataPropertyName = "Dia_chi_tt"
        Me.Dia_chi_tt1.HeaderText = "Địa chỉ thường trú"
        Me.Dia_chi_tt1.Name = "Dia_chi_tt1"
        Me.Dia_chi_tt1.Visible = False
        '
        'Ten_xa_tt
        '
        Me.Ten_xa_tt.DataPropertyName = "Ten_xa_tt"
        Me.Ten_xa_tt.HeaderText = "Xã/phường thường trú"
        Me.Ten_xa_tt.Name = "Ten_xa_tt"
        Me.Ten_xa_tt.Visible = False
        '
        'Ten_huyen_tt
        '
        Me.Ten_huyen_tt.DataPropertyName = "Ten_huyen_tt"
        Me.Ten_huyen_tt.HeaderText = "Quận/huyện thường trú"
        Me.Ten_huyen_tt.Name = "Ten_huyen_tt"
        Me.Ten_huyen_tt.Visible = False
        '
        'Ten_tinh_tt
        '
        Me.Ten_tinh_tt.DataPropertyName = "Ten_tinh_tt"
        Me.Ten_tinh_tt.HeaderText = "Tỉnh/thành phố thường trú"
        Me.Ten_tinh_tt.Name = "Ten_tinh_tt"
        Me.Ten_tinh_tt.Visible = False
        '
        'Nop_le_phi
        '
        Me.Nop_le_phi.DataPropertyName = "Nop_le_phi"
        Me.Nop_le_phi.HeaderText = "Đã nộp lệ phí"
        Me.Nop_le_phi.MinimumWidth = 50
        Me.Nop_le_phi.Name = "Nop_le_phi"
        Me.Nop_le_phi.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Nop_le_phi.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Nop_le_phi.Visible = False
        Me.Nop_le_phi.Width = 60
        '
        'Que_quan
        '
        Me.Que_quan.DataPropertyName = "Que_quan"
        Me.Que_quan.HeaderText = "Quê quán"
        Me.Que_quan.Name = "Que_quan"
        Me.Que_quan.ReadOnly = True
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
        Me.Email.Width = 60
        '
        'Dia_chi_tt
        '
        Me.Dia_chi_tt.DataPropertyName = "Dia_chi_tt"
        Me.Dia_chi_tt.HeaderText = "Địa chỉ TT"
        Me.Dia_chi_tt.Name = "Dia_chi_tt"
        Me.Dia_chi_tt.ReadOnly = True
        Me.Dia_chi_tt.Visible = False
        Me.Dia_chi_tt.Width = 150
        '
        'Dan_toc
        '
        Me.Dan_toc.DataPropertyName = "Dan_toc"
        Me.Dan_toc.HeaderText = "Dân tộc"
        Me.Dan_toc.Name = "Dan_toc"
        Me.Dan_toc.ReadOnly = True
        Me.Dan_toc.Visible = False
        Me.Dan_toc.Width = 60
        '
        'Ho_ten_cha
        '
        Me.Ho_ten_cha.DataPropertyName = "Ho_ten_cha"
        Me.Ho_ten_cha.HeaderText = "Họ tên bố"
        Me.Ho_ten_cha.Name = "Ho_ten_cha"
        Me.Ho_ten_cha.ReadOnly = True
        Me.Ho_ten_cha.Visible = False
        Me.Ho_ten_cha.Width = 120
        '
        'So_dien_thoai_bo
        '
        Me.So_dien_thoai_bo.DataPropertyName = "So_dien_thoai_bo"
        Me.So_dien_thoai_bo.HeaderText = "Số ĐT bố"
        Me.So_dien_thoai_bo.Name = "So_dien_thoai_bo"
        Me.So_dien_thoai_bo.ReadOnly = True
        Me.So_dien_thoai_bo.Visible = False
        Me.So_dien_thoai_bo.Width = 80
        '
        'Ho_ten_me
        '
        Me.Ho_ten_me.DataPropertyName = "Ho_ten_me"
        Me.Ho_ten_me.HeaderText = "Họ tên mẹ"
        Me.Ho_ten_me.Name = "Ho_ten_me"
        Me.Ho_ten_me.ReadOnly = True
        Me.Ho_ten_me.Visible = False
        Me.Ho_ten_me.Width = 120
        '
        'So_dien_thoai_me
        '
        Me.So_dien_thoai_me.DataPropertyName = "So_dien_thoai_me"
        Me.So_dien_thoai_me.HeaderText = "Số ĐT mẹ"
        Me.So_dien_thoai_me.Name = "So_dien_thoai_me"
        Me.So_dien_thoai_me.ReadOnly = True
        Me.So_dien_thoai_me.Visible = False
        Me.So_dien_thoai_me.Width = 80
        '
        'Ten_he
        '
        Me.Ten_he.DataPropertyName = "Ten_he"
        Me.Ten_he.HeaderText = "Hệ"
        Me.Ten_he.Name = "Ten_he"
        '
        'Ten_nganh
        '
        Me.Ten_nganh.DataPropertyName = "Ten_nganh"
        Me.Ten_nganh.HeaderText = "Ngành NV1"
        Me.Ten_nganh.MinimumWidth = 100
        Me.Ten_nganh.Name = "Ten_nganh"
        '
        'Ten_nganh_NV2
        '
        Me.Ten_nganh_NV2.DataPropertyName = "Ten_nganh_NV2"
        Me.Ten_nganh_NV2.HeaderText = "Ngành NV2"
        Me.Ten_nganh_NV2.MinimumWidth = 100
        Me.Ten_nganh_NV2.Name = "Ten_nganh_NV2"
        '
        'Tong_diem
        '
        Me.Tong_diem.DataPropertyName = "Tong_diem"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Format = "N1"
        Me.Tong_diem.DefaultCellStyle = DataGridViewCellStyle6
        Me.Tong_diem.HeaderText = "Tổng điểm"
        Me.Tong_diem.MinimumWidth = 50
        Me.Tong_diem.Name = "Tong_diem"
        Me.Tong_diem.Width = 50
        '
        'Diem1
        '
        Me.Diem1.DataPropertyName = "Diem1"
        Me.Diem1.HeaderText = "Điểm M1"
        Me.Diem1.MinimumWidth = 50
        Me.Diem1.Name = "Diem1"
        Me.Diem1.Width = 50
        '
        'Diem2
        '
        Me.Diem2.DataPropertyName = "Diem2"
        Me.Diem2.HeaderText = "Điểm M2"
        Me.Diem2.MinimumWidth = 50
        Me.Diem2.Name = "Diem2"
        Me.Diem2.Width = 50
        '
        'Diem3
        '
        Me.Diem3.DataPropertyName = "Diem3"
        Me.Diem3.HeaderText = "Điểm M3"
        Me.Diem3.MinimumWidth = 50
        Me.Diem3.Name = "Diem3"
        Me.Diem3.Width = 50
        '
        'Diem4
        '
        Me.Diem4.DataPropertyName = "Diem4"
        Me.Diem4.HeaderText = "Điểm M4"
        Me.Diem4.MinimumWidth = 50
        Me.Diem4.Name = "Diem4"
        Me.Diem4.Width = 50
        '
        'Diem_UT_KV
        '
        Me.Diem_UT_KV.DataPropertyName = "Diem_UT_KV"
        Me.Diem_UT_KV.HeaderText = "Điểm ƯT_KV"
        Me.Diem_UT_KV.MinimumWidth = 50
        Me.Diem_UT_KV.Name = "Diem_UT_KV"
        Me.Diem_UT_KV.ReadOnly = True
        Me.Diem_UT_KV.Width = 50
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
        'DiemTBHK
        '
        Me.DiemTBHK.DataPropertyName = "DiemTBHK"
        Me.DiemTBHK.HeaderText = "Điểm TBHK"
        Me.DiemTBHK.MinimumWidth = 50
        Me.DiemTBHK.Name = "DiemTBHK"
        Me.DiemTBHK.ReadOnly = True
        Me.DiemTBHK.Width = 50
        '
        'Nam_tot_nghiep
        '
        Me.Nam_tot_nghiep.DataPropertyName = "Nam_tot_nghiep"
        Me.Nam_tot_nghiep.HeaderText = "Năm tốt nghiệp"
        Me.Nam_tot_nghiep.Name = "Nam_tot_nghiep"
        Me.Nam_tot_nghiep.ReadOnly = True
        '
        'Ma_kv
        '
        Me.Ma_kv.DataPropertyName = "Ma_kv"
        Me.Ma_kv.HeaderText = "Khu vực"
        Me.Ma_kv.Name = "Ma_kv"
        Me.Ma_kv.ReadOnly = True
        '
        'Doi_tuong_uu_tien
        '
        Me.Doi_tuong_uu_tien.DataPropertyName = "Doi_tuong_uu_tien"
        Me.Doi_tuong_uu_tien.HeaderText = "Đối tượng ưu tiên"
        Me.Doi_tuong_uu_tien.MinimumWidth = 50
        Me.Doi_tuong_uu_tien.Name = "Doi_tuong_uu_tien"
        '
        'Nguon_tuyen_sinh
        '
        Me.Nguon_tuyen_sinh.DataPropertyName = "Nguon_tuyen_sinh"
        Me.Nguon_tuyen_sinh.HeaderText = "Nguồn tuyển sinh"
        Me.Nguon_tuyen_sinh.MinimumWidth = 50
        Me.Nguon_tuyen_sinh.Name = "Nguon_tuyen_sinh"
        '
        'Tu_van_tuyen_sinh
        '
        Me.Tu_van_tuyen_sinh.DataPropertyName = "Tu_van_tuyen_sinh"
        Me.Tu_van_tuyen_sinh.HeaderText = "Tư vấn tuyển sinh"
        Me.Tu_van_tuyen_sinh.MinimumWidth = 50
        Me.Tu_van_tuyen_sinh.Name = "Tu_van_tuyen_sinh"
        '
        'Ghi_chu_tuyen_sinh
        '
        Me.Ghi_chu_tuyen_sinh.DataPropertyName = "Ghi_chu_tuyen_sinh"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Format = "dd/MM/yyyy"
        Me.Ghi_chu_tuyen_sinh.DefaultCellStyle = DataGridViewCellStyle7
        Me.Ghi_chu_tuyen_sinh.HeaderText = "Ghi chú tuyển sinh"
        Me.Ghi_chu_tuyen_sinh.MinimumWidth = 50
        Me.Ghi_chu_tuyen_sinh.Name = "Ghi_chu_tuyen_sinh"
        Me.Ghi_chu_tuyen_sinh.Width = 80
        '
        'cmbID_chuyen_nganh1
        '
        Me.cmbID_chuyen_nganh1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_chuyen_nganh1.DropDownWidth = 450
        Me.cmbID_chuyen_nganh1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbID_chuyen_nganh1.Location = New System.Drawing.Point(972, 28)
        Me.cmbID_chuyen_nganh1.Name = "cmbID_chuyen_nganh1"
        Me.cmbID_chuyen_nganh1.Size = New System.Drawing.Size(180, 24)
        Me.cmbID_chuyen_nganh1.TabIndex = 41
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(880, 28)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(86, 24)
        Me.Label16.TabIndex = 40
        Me.Label16.Text = "Ngành NV2:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_khoa
        '
        Me.cmbID_khoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_khoa.DropDownWidth = 450
        Me.cmbID_khoa.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbID_khoa.Location = New System.Drawing.Point(433, 28)
        Me.cmbID_khoa.Name = "cmbID_khoa"
        Me.cmbID_khoa.Size = New System.Drawing.Size(151, 24)
        Me.cmbID_khoa.TabIndex = 39
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(374, 28)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 24)
        Me.Label11.TabIndex = 38
        Me.Label11.Text = "Khoa:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_chuyen_nganh
        '
        Me.cmbID_chuyen_nganh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_chuyen_nganh.DropDownWidth = 450
        Me.cmbID_chuyen_nganh.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbID_chuyen_nganh.Location = New System.Drawing.Point(686, 28)
        Me.cmbID_chuyen_nganh.Name = "cmbID_chuyen_nganh"
        Me.cmbID_chuyen_nganh.Size = New System.Drawing.Size(188, 24)
        Me.cmbID_chuyen_nganh.TabIndex = 37
        '
        'cmbID_he
        '
        Me.cmbID_he.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_he.DropDownWidth = 450
        Me.cmbID_he.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbID_he.Location = New System.Drawing.Point(221, 28)
        Me.cmbID_he.Name = "cmbID_he"
        Me.cmbID_he.Size = New System.Drawing.Size(147, 24)
        Me.cmbID_he.TabIndex = 35
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(597, 28)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(83, 24)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "Ngành NV1:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(174, 28)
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
        Me.cmbNam_tuyen_sinh.Location = New System.Drawing.Point(78, 28)
        Me.cmbNam_tuyen_sinh.MaxDropDownItems = 9
        Me.cmbNam_tuyen_sinh.MaxLength = 30
        Me.cmbNam_tuyen_sinh.Name = "cmbNam_tuyen_sinh"
        Me.cmbNam_tuyen_sinh.Size = New System.Drawing.Size(82, 24)
        Me.cmbNam_tuyen_sinh.TabIndex = 204
        '
        'lblDan_toc
        '
        Me.lblDan_toc.BackColor = System.Drawing.Color.Transparent
        Me.lblDan_toc.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblDan_toc.ForeColor = System.Drawing.Color.Black
        Me.lblDan_toc.Location = New System.Drawing.Point(6, 28)
        Me.lblDan_toc.Name = "lblDan_toc"
        Me.lblDan_toc.Size = New System.Drawing.Size(66, 24)
        Me.lblDan_toc.TabIndex = 205
        Me.lblDan_toc.Text = "Năm TS:"
        Me.lblDan_toc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMa_ho_so
        '
        Me.txtMa_ho_so.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtMa_ho_so.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtMa_ho_so.ForeColor = System.Drawing.Color.Navy
        Me.txtMa_ho_so.Location = New System.Drawing.Point(78, 58)
        Me.txtMa_ho_so.MaxLength = 20
        Me.txtMa_ho_so.Name = "txtMa_ho_so"
        Me.txtMa_ho_so.Size = New System.Drawing.Size(107, 23)
        Me.txtMa_ho_so.TabIndex = 206
        '
        'lblMa_sv
        '
        Me.lblMa_sv.BackColor = System.Drawing.Color.Transparent
        Me.lblMa_sv.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblMa_sv.ForeColor = System.Drawing.Color.Black
        Me.lblMa_sv.Location = New System.Drawing.Point(8, 58)
        Me.lblMa_sv.Name = "lblMa_sv"
        Me.lblMa_sv.Size = New System.Drawing.Size(64, 23)
        Me.lblMa_sv.TabIndex = 207
        Me.lblMa_sv.Text = "Mã HS:"
        Me.lblMa_sv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHo_ten
        '
        Me.txtHo_ten.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtHo_ten.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtHo_ten.ForeColor = System.Drawing.Color.Navy
        Me.txtHo_ten.Location = New System.Drawing.Point(268, 58)
        Me.txtHo_ten.MaxLength = 30
        Me.txtHo_ten.Name = "txtHo_ten"
        Me.txtHo_ten.Size = New System.Drawing.Size(196, 23)
        Me.txtHo_ten.TabIndex = 208
        '
        'lblHo_ten
        '
        Me.lblHo_ten.BackColor = System.Drawing.Color.Transparent
        Me.lblHo_ten.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblHo_ten.ForeColor = System.Drawing.Color.Black
        Me.lblHo_ten.Location = New System.Drawing.Point(190, 59)
        Me.lblHo_ten.Name = "lblHo_ten"
        Me.lblHo_ten.Size = New System.Drawing.Size(72, 23)
        Me.lblHo_ten.TabIndex = 209
        Me.lblHo_ten.Text = "Họ và tên:"
        Me.lblHo_ten.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbNguon_tuyen_sinh
        '
        Me.cmbNguon_tuyen_sinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbNguon_tuyen_sinh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNguon_tuyen_sinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbNguon_tuyen_sinh.ForeColor = System.Drawing.Color.Navy
        Me.cmbNguon_tuyen_sinh.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbNguon_tuyen_sinh.Location = New System.Drawing.Point(579, 57)
        Me.cmbNguon_tuyen_sinh.MaxDropDownItems = 9
        Me.cmbNguon_tuyen_sinh.MaxLength = 30
        Me.cmbNguon_tuyen_sinh.Name = "cmbNguon_tuyen_sinh"
        Me.cmbNguon_tuyen_sinh.Size = New System.Drawing.Size(162, 24)
        Me.cmbNguon_tuyen_sinh.TabIndex = 210
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(469, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 23)
        Me.Label1.TabIndex = 211
        Me.Label1.Text = "Nguồn dữ liệu:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNguoi_tiep_nhan
        '
        Me.txtNguoi_tiep_nhan.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNguoi_tiep_nhan.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtNguoi_tiep_nhan.ForeColor = System.Drawing.Color.Navy
        Me.txtNguoi_tiep_nhan.Location = New System.Drawing.Point(883, 57)
        Me.txtNguoi_tiep_nhan.MaxLength = 20
        Me.txtNguoi_tiep_nhan.Name = "txtNguoi_tiep_nhan"
        Me.txtNguoi_tiep_nhan.Size = New System.Drawing.Size(269, 23)
        Me.txtNguoi_tiep_nhan.TabIndex = 212
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(753, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 23)
        Me.Label2.TabIndex = 213
        Me.Label2.Text = "Người tiếp nhận:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'optCheckAll
        '
        Me.optCheckAll.AutoSize = True
        Me.optCheckAll.BackColor = System.Drawing.Color.Transparent
        Me.optCheckAll.Location = New System.Drawing.Point(41, 122)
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
        Me.lblSo_ho_so.Location = New System.Drawing.Point(1106, 122)
        Me.lblSo_ho_so.Name = "lblSo_ho_so"
        Me.lblSo_ho_so.Size = New System.Drawing.Size(47, 18)
        Me.lblSo_ho_so.TabIndex = 216
        Me.lblSo_ho_so.Text = "0"
        Me.lblSo_ho_so.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTong_so
        '
        Me.lblTong_so.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTong_so.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblTong_so.Location = New System.Drawing.Point(979, 122)
        Me.lblTong_so.Name = "lblTong_so"
        Me.lblTong_so.Size = New System.Drawing.Size(122, 18)
        Me.lblTong_so.TabIndex = 215
        Me.lblTong_so.Text = "Tổng số hồ sơ:"
        Me.lblTong_so.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(163, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(22, 24)
        Me.Label13.TabIndex = 217
        Me.Label13.Text = "(*)"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(128, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(134, 23)
        Me.Label3.TabIndex = 209
        Me.Label3.Text = "Tư vấn tuyển sinh:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTu_van_tuyen_sinh
        '
        Me.txtTu_van_tuyen_sinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTu_van_tuyen_sinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtTu_van_tuyen_sinh.ForeColor = System.Drawing.Color.Navy
        Me.txtTu_van_tuyen_sinh.Location = New System.Drawing.Point(268, 87)
        Me.txtTu_van_tuyen_sinh.MaxLength = 30
        Me.txtTu_van_tuyen_sinh.Name = "txtTu_van_tuyen_sinh"
        Me.txtTu_van_tuyen_sinh.Size = New System.Drawing.Size(196, 23)
        Me.txtTu_van_tuyen_sinh.TabIndex = 208
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(501, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 23)
        Me.Label4.TabIndex = 209
        Me.Label4.Text = "Ghi chú:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtGhi_chu_tuyen_sinh
        '
        Me.txtGhi_chu_tuyen_sinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtGhi_chu_tuyen_sinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtGhi_chu_tuyen_sinh.ForeColor = System.Drawing.Color.Navy
        Me.txtGhi_chu_tuyen_sinh.Location = New System.Drawing.Point(579, 88)
        Me.txtGhi_chu_tuyen_sinh.MaxLength = 30
        Me.txtGhi_chu_tuyen_sinh.Name = "txtGhi_chu_tuyen_sinh"
        Me.txtGhi_chu_tuyen_sinh.Size = New System.Drawing.Size(372, 23)
        Me.txtGhi_chu_tuyen_sinh.TabIndex = 208
        '
        'chkHienThiGhiChu
        '
        Me.chkHienThiGhiChu.AutoSize = True
        Me.chkHienThiGhiChu.BackColor = System.Drawing.Color.Transparent
        Me.chkHienThiGhiChu.ForeColor = System.Drawing.Color.Black
        Me.chkHienThiGhiChu.Location = New System.Drawing.Point(958, 90)
        Me.chkHienThiGhiChu.Name = "chkHienThiGhiChu"
        Me.chkHienThiGhiChu.Size = New System.Drawing.Size(143, 20)
        Me.chkHienThiGhiChu.TabIndex = 218
        Me.chkHienThiGhiChu.Text = "Hiển thi có ghi chú"
        Me.chkHienThiGhiChu.UseVisualStyleBackColor = False
        '
        'chkRut_ho_so
        '
        Me.chkRut_ho_so.AutoSize = True
        Me.chkRut_ho_so.BackColor = System.Drawing.Color.Transparent
        Me.chkRut_ho_so.ForeColor = System.Drawing.Color.Black
        Me.chkRut_ho_so.Location = New System.Drawing.Point(268, 116)
        Me.chkRut_ho_so.Name = "chkRut_ho_so"
        Me.chkRut_ho_so.Size = New System.Drawing.Size(158, 20)
        Me.chkRut_ho_so.TabIndex = 218
        Me.chkRut_ho_so.Text = "Rút hồ sơ tuyển sinh"
        Me.chkRut_ho_so.UseVisualStyleBackColor = False
        '
        'cmdDanhMaHS
        '
        Me.cmdDanhMaHS.Image = My.Resources.Resources.setting
        Me.cmdDanhMaHS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDanhMaHS.Name = "cmdDanhMaHS"
        Me.cmdDanhMaHS.Size = New System.Drawing.Size(111, 24)
        Me.cmdDanhMaHS.Text = "Đánh mã HS"
        Me.cmdDanhMaHS.Visible = False
        '
        'frmTuyenSinhHoSoList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1165, 523)
        Me.Controls.Add(Me.chkRut_ho_so)
        Me.Controls.Add(Me.chkHienThiGhiChu)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.lblSo_ho_so)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.optCheckAll)
        Me.Controls.Add(Me.txtNguoi_tiep_nhan)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbNguon_tuyen_sinh)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtGhi_chu_tuyen_sinh)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtTu_van_tuyen_sinh)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtHo_ten)
        Me.Controls.Add(Me.lblHo_ten)
        Me.Controls.Add(Me.txtMa_ho_so)
        Me.Controls.Add(Me.lblMa_sv)
        Me.Controls.Add(Me.cmbNam_tuyen_sinh)
        Me.Controls.Add(Me.lblDan_toc)
        Me.Controls.Add(Me.cmbID_chuyen_nganh1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.cmbID_khoa)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cmbID_chuyen_nganh)
        Me.Controls.Add(Me.cmbID_he)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.grdDanhSachThiSinh)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.KeyPreview = True
        Me.Name = "frmTuyenSinhHoSoList"
        Me.Text = "Danh sách hồ sơ đăng ký tuyến sinh"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdDanhSachThiSinh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Public WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdView As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrint_HSTuyenSinh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_TongHopHoSo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdSeach As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdDanhSachThiSinh As System.Windows.Forms.DataGridView
    Friend WithEvents cmbID_chuyen_nganh1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbID_khoa As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbID_chuyen_nganh As System.Windows.Forms.ComboBox
    Friend WithEvents cmbID_he As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_tuyen_sinh As System.Windows.Forms.ComboBox
    Friend WithEvents lblDan_toc As System.Windows.Forms.Label
    Friend WithEvents txtMa_ho_so As System.Windows.Forms.TextBox
    Friend WithEvents lblMa_sv As System.Windows.Forms.Label
    Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
    Friend WithEvents lblHo_ten As System.Windows.Forms.Label
    Friend WithEvents cmbNguon_tuyen_sinh As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNguoi_tiep_nhan As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents optCheckAll As System.Windows.Forms.CheckBox
    Friend WithEvents lblSo_ho_so As System.Windows.Forms.Label
    Friend WithEvents lblTong_so As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtGhi_chu_tuyen_sinh As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTu_van_tuyen_sinh As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkHienThiGhiChu As System.Windows.Forms.CheckBox
    Friend WithEvents cmdTongHopGiayTo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkRut_ho_so As System.Windows.Forms.CheckBox
    Friend WithEvents cmdImportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ma_ho_so As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gioi_tinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Noi_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dia_chi_tt1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_xa_tt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_huyen_tt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_tinh_tt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nop_le_phi As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Que_quan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dienthoai_canhan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Email As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dia_chi_tt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dan_toc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten_cha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_dien_thoai_bo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten_me As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_dien_thoai_me As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_he As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_nganh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_nganh_NV2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_diem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_UT_KV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_UT_DT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiemTBHK As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_tot_nghiep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_kv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Doi_tuong_uu_tien As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nguon_tuyen_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tu_van_tuyen_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_tuyen_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdDanhMaHS As System.Windows.Forms.ToolStripButton
End Class
