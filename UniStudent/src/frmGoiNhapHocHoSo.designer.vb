<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGoiNhapHocHoSo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGoiNhapHocHoSo))
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdRefresh = New System.Windows.Forms.ToolStripButton
        Me.cmdThemSinhVien = New System.Windows.Forms.ToolStripButton
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton
        Me.cmdPrintPhieu = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdPrintTongHop = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintDanSachMau1 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintDanSachMau2 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdDel = New System.Windows.Forms.ToolStripButton
        Me.cmdT = New System.Windows.Forms.ToolStripButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkDaPhanLop = New System.Windows.Forms.CheckBox
        Me.dtpNhap_hoc_den_ngay = New System.Windows.Forms.DateTimePicker
        Me.dtpNhap_hoc_tu_ngay = New System.Windows.Forms.DateTimePicker
        Me.cmbNam_nhap_hoc = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtGhi_chu = New System.Windows.Forms.TextBox
        Me.cmbTrinhDo_search = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmbID_he_search = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtNguoi_nhan = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.optCo = New System.Windows.Forms.RadioButton
        Me.optChua = New System.Windows.Forms.RadioButton
        Me.optAll = New System.Windows.Forms.RadioButton
        Me.grdDanhSachSinhVien = New System.Windows.Forms.DataGridView
        Me.txtHo_ten = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblSoSV = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtNganh_thi = New System.Windows.Forms.TextBox
        Me.txtKhoi_thi = New System.Windows.Forms.TextBox
        Me.txtSo_BD = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtCopy = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.chkPhanLop = New System.Windows.Forms.CheckBox
        Me.grdViewGiayTo = New System.Windows.Forms.DataGridView
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Bat_buoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_Giay_to = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ghi_chu_nop = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nhom = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmbID_lop = New System.Windows.Forms.ComboBox
        Me.cmbChuyenNganh = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmbKhoa_hoc = New System.Windows.Forms.ComboBox
        Me.cmbNganh = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.cmbTrinhDo = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmbID_he = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.chkIn_phieu = New System.Windows.Forms.CheckBox
        Me.chkAll1 = New System.Windows.Forms.CheckBox
        Me.txtNguoi_tiep_nhan = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.dtpNgay_nhap_hoc = New System.Windows.Forms.DateTimePicker
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SBD = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma_ho_so = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Gioi_tinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Dienthoai_canhan = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Tong_diem = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.He_nhap_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nganh_tuyen_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Chuyen_nganh_dang_ky = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nop_le_phi = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Xep_loai_tot_nghiep = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_nhap_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UserName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nguoi_thu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_tien = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Da_nop_tien = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Dang_ky_hoc = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Ghi_chu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ToolStrip.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdDanhSachSinhVien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdViewGiayTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdRefresh, Me.cmdThemSinhVien, Me.cmdEdit, Me.cmdPrintPhieu, Me.cmdPrint, Me.cmdExcel, Me.cmdDel, Me.cmdT})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSave
        '
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Image = My.Resources.Resources.search_pointer
        resources.ApplyResources(Me.cmdRefresh, "cmdRefresh")
        Me.cmdRefresh.Name = "cmdRefresh"
        '
        'cmdThemSinhVien
        '
        Me.cmdThemSinhVien.Image = My.Resources.Resources.Add
        resources.ApplyResources(Me.cmdThemSinhVien, "cmdThemSinhVien")
        Me.cmdThemSinhVien.Name = "cmdThemSinhVien"
        '
        'cmdEdit
        '
        Me.cmdEdit.Image = My.Resources.Resources.Edit
        resources.ApplyResources(Me.cmdEdit, "cmdEdit")
        Me.cmdEdit.Name = "cmdEdit"
        '
        'cmdPrintPhieu
        '
        Me.cmdPrintPhieu.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrintPhieu, "cmdPrintPhieu")
        Me.cmdPrintPhieu.Name = "cmdPrintPhieu"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrintTongHop, Me.cmdPrintDanSachMau1, Me.cmdPrintDanSachMau2})
        Me.cmdPrint.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdPrintTongHop
        '
        Me.cmdPrintTongHop.Image = My.Resources.Resources.Print
        Me.cmdPrintTongHop.Name = "cmdPrintTongHop"
        resources.ApplyResources(Me.cmdPrintTongHop, "cmdPrintTongHop")
        '
        'cmdPrintDanSachMau1
        '
        Me.cmdPrintDanSachMau1.Image = My.Resources.Resources.Print
        Me.cmdPrintDanSachMau1.Name = "cmdPrintDanSachMau1"
        resources.ApplyResources(Me.cmdPrintDanSachMau1, "cmdPrintDanSachMau1")
        '
        'cmdPrintDanSachMau2
        '
        Me.cmdPrintDanSachMau2.Image = My.Resources.Resources.Print
        Me.cmdPrintDanSachMau2.Name = "cmdPrintDanSachMau2"
        resources.ApplyResources(Me.cmdPrintDanSachMau2, "cmdPrintDanSachMau2")
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdExcel, "cmdExcel")
        Me.cmdExcel.Name = "cmdExcel"
        '
        'cmdDel
        '
        Me.cmdDel.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdDel, "cmdDel")
        Me.cmdDel.Name = "cmdDel"
        '
        'cmdT
        '
        Me.cmdT.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdT, "cmdT")
        Me.cmdT.Name = "cmdT"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.chkDaPhanLop)
        Me.GroupBox1.Controls.Add(Me.dtpNhap_hoc_den_ngay)
        Me.GroupBox1.Controls.Add(Me.dtpNhap_hoc_tu_ngay)
        Me.GroupBox1.Controls.Add(Me.cmbNam_nhap_hoc)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.txtGhi_chu)
        Me.GroupBox1.Controls.Add(Me.cmbTrinhDo_search)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.cmbID_he_search)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtNguoi_nhan)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.optCo)
        Me.GroupBox1.Controls.Add(Me.optChua)
        Me.GroupBox1.Controls.Add(Me.optAll)
        Me.GroupBox1.Controls.Add(Me.grdDanhSachSinhVien)
        Me.GroupBox1.Controls.Add(Me.txtHo_ten)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.lblSoSV)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtNganh_thi)
        Me.GroupBox1.Controls.Add(Me.txtKhoi_thi)
        Me.GroupBox1.Controls.Add(Me.txtSo_BD)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'chkDaPhanLop
        '
        resources.ApplyResources(Me.chkDaPhanLop, "chkDaPhanLop")
        Me.chkDaPhanLop.Name = "chkDaPhanLop"
        Me.chkDaPhanLop.UseVisualStyleBackColor = True
        '
        'dtpNhap_hoc_den_ngay
        '
        Me.dtpNhap_hoc_den_ngay.Checked = False
        Me.dtpNhap_hoc_den_ngay.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpNhap_hoc_den_ngay, "dtpNhap_hoc_den_ngay")
        Me.dtpNhap_hoc_den_ngay.Name = "dtpNhap_hoc_den_ngay"
        Me.dtpNhap_hoc_den_ngay.ShowCheckBox = True
        '
        'dtpNhap_hoc_tu_ngay
        '
        Me.dtpNhap_hoc_tu_ngay.Checked = False
        Me.dtpNhap_hoc_tu_ngay.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpNhap_hoc_tu_ngay, "dtpNhap_hoc_tu_ngay")
        Me.dtpNhap_hoc_tu_ngay.Name = "dtpNhap_hoc_tu_ngay"
        Me.dtpNhap_hoc_tu_ngay.ShowCheckBox = True
        '
        'cmbNam_nhap_hoc
        '
        Me.cmbNam_nhap_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_nhap_hoc, "cmbNam_nhap_hoc")
        Me.cmbNam_nhap_hoc.Name = "cmbNam_nhap_hoc"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'txtGhi_chu
        '
        resources.ApplyResources(Me.txtGhi_chu, "txtGhi_chu")
        Me.txtGhi_chu.Name = "txtGhi_chu"
        '
        'cmbTrinhDo_search
        '
        Me.cmbTrinhDo_search.FormattingEnabled = True
        Me.cmbTrinhDo_search.Items.AddRange(New Object() {resources.GetString("cmbTrinhDo_search.Items"), resources.GetString("cmbTrinhDo_search.Items1"), resources.GetString("cmbTrinhDo_search.Items2")})
        resources.ApplyResources(Me.cmbTrinhDo_search, "cmbTrinhDo_search")
        Me.cmbTrinhDo_search.Name = "cmbTrinhDo_search"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'cmbID_he_search
        '
        Me.cmbID_he_search.FormattingEnabled = True
        resources.ApplyResources(Me.cmbID_he_search, "cmbID_he_search")
        Me.cmbID_he_search.Name = "cmbID_he_search"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'txtNguoi_nhan
        '
        resources.ApplyResources(Me.txtNguoi_nhan, "txtNguoi_nhan")
        Me.txtNguoi_nhan.Name = "txtNguoi_nhan"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'optCo
        '
        Me.optCo.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.optCo, "optCo")
        Me.optCo.Name = "optCo"
        Me.optCo.UseVisualStyleBackColor = False
        '
        'optChua
        '
        Me.optChua.BackColor = System.Drawing.Color.Transparent
        Me.optChua.Checked = True
        resources.ApplyResources(Me.optChua, "optChua")
        Me.optChua.Name = "optChua"
        Me.optChua.TabStop = True
        Me.optChua.UseVisualStyleBackColor = False
        '
        'optAll
        '
        Me.optAll.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.optAll, "optAll")
        Me.optAll.Name = "optAll"
        Me.optAll.UseVisualStyleBackColor = False
        '
        'grdDanhSachSinhVien
        '
        Me.grdDanhSachSinhVien.AllowUserToAddRows = False
        Me.grdDanhSachSinhVien.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdDanhSachSinhVien, "grdDanhSachSinhVien")
        Me.grdDanhSachSinhVien.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdDanhSachSinhVien.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SBD, Me.Ma_ho_so, Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Gioi_tinh, Me.Dienthoai_canhan, Me.Ten_lop, Me.Tong_diem, Me.He_nhap_hoc, Me.Nganh_tuyen_sinh, Me.Chuyen_nganh_dang_ky, Me.Nop_le_phi, Me.Xep_loai_tot_nghiep, Me.Ngay_nhap_hoc, Me.UserName, Me.Nguoi_thu, Me.So_tien, Me.Da_nop_tien, Me.Dang_ky_hoc, Me.Ghi_chu})
        Me.grdDanhSachSinhVien.Name = "grdDanhSachSinhVien"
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
        'lblSoSV
        '
        resources.ApplyResources(Me.lblSoSV, "lblSoSV")
        Me.lblSoSV.BackColor = System.Drawing.Color.Transparent
        Me.lblSoSV.ForeColor = System.Drawing.Color.Red
        Me.lblSoSV.Name = "lblSoSV"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'txtNganh_thi
        '
        resources.ApplyResources(Me.txtNganh_thi, "txtNganh_thi")
        Me.txtNganh_thi.Name = "txtNganh_thi"
        '
        'txtKhoi_thi
        '
        resources.ApplyResources(Me.txtKhoi_thi, "txtKhoi_thi")
        Me.txtKhoi_thi.Name = "txtKhoi_thi"
        '
        'txtSo_BD
        '
        resources.ApplyResources(Me.txtSo_BD, "txtSo_BD")
        Me.txtSo_BD.Name = "txtSo_BD"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.ComboBox1)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.txtCopy)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.chkPhanLop)
        Me.GroupBox2.Controls.Add(Me.grdViewGiayTo)
        Me.GroupBox2.Controls.Add(Me.cmbID_lop)
        Me.GroupBox2.Controls.Add(Me.cmbChuyenNganh)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.cmbKhoa_hoc)
        Me.GroupBox2.Controls.Add(Me.cmbNganh)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.cmbTrinhDo)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.cmbID_he)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.chkIn_phieu)
        Me.GroupBox2.Controls.Add(Me.chkAll1)
        Me.GroupBox2.Controls.Add(Me.txtNguoi_tiep_nhan)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.dtpNgay_nhap_hoc)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.Name = "ComboBox1"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'txtCopy
        '
        resources.ApplyResources(Me.txtCopy, "txtCopy")
        Me.txtCopy.Name = "txtCopy"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Name = "Label21"
        '
        'chkPhanLop
        '
        Me.chkPhanLop.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkPhanLop, "chkPhanLop")
        Me.chkPhanLop.Name = "chkPhanLop"
        Me.chkPhanLop.UseVisualStyleBackColor = False
        '
        'grdViewGiayTo
        '
        Me.grdViewGiayTo.AllowUserToAddRows = False
        Me.grdViewGiayTo.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewGiayTo, "grdViewGiayTo")
        Me.grdViewGiayTo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewGiayTo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Bat_buoc, Me.Ten_Giay_to, Me.Ghi_chu_nop, Me.Nhom})
        Me.grdViewGiayTo.Name = "grdViewGiayTo"
        Me.grdViewGiayTo.RowHeadersVisible = False
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.FalseValue = "False"
        Me.Chon.FillWeight = 31.25!
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        Me.Chon.TrueValue = "True"
        '
        'Bat_buoc
        '
        Me.Bat_buoc.DataPropertyName = "Bat_buoc"
        resources.ApplyResources(Me.Bat_buoc, "Bat_buoc")
        Me.Bat_buoc.Name = "Bat_buoc"
        Me.Bat_buoc.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Bat_buoc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Ten_Giay_to
        '
        Me.Ten_Giay_to.DataPropertyName = "Ten_Giay_to"
        Me.Ten_Giay_to.FillWeight = 162.372!
        resources.ApplyResources(Me.Ten_Giay_to, "Ten_Giay_to")
        Me.Ten_Giay_to.Name = "Ten_Giay_to"
        Me.Ten_Giay_to.ReadOnly = True
        Me.Ten_Giay_to.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Ten_Giay_to.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Ghi_chu_nop
        '
        Me.Ghi_chu_nop.DataPropertyName = "Ghi_chu_nop"
        Me.Ghi_chu_nop.FillWeight = 106.378!
        resources.ApplyResources(Me.Ghi_chu_nop, "Ghi_chu_nop")
        Me.Ghi_chu_nop.Name = "Ghi_chu_nop"
        Me.Ghi_chu_nop.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Ghi_chu_nop.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Nhom
        '
        Me.Nhom.DataPropertyName = "Nhom"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Nhom.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.Nhom, "Nhom")
        Me.Nhom.Name = "Nhom"
        '
        'cmbID_lop
        '
        Me.cmbID_lop.FormattingEnabled = True
        resources.ApplyResources(Me.cmbID_lop, "cmbID_lop")
        Me.cmbID_lop.Name = "cmbID_lop"
        '
        'cmbChuyenNganh
        '
        Me.cmbChuyenNganh.FormattingEnabled = True
        resources.ApplyResources(Me.cmbChuyenNganh, "cmbChuyenNganh")
        Me.cmbChuyenNganh.Name = "cmbChuyenNganh"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'cmbKhoa_hoc
        '
        Me.cmbKhoa_hoc.FormattingEnabled = True
        resources.ApplyResources(Me.cmbKhoa_hoc, "cmbKhoa_hoc")
        Me.cmbKhoa_hoc.Name = "cmbKhoa_hoc"
        '
        'cmbNganh
        '
        Me.cmbNganh.FormattingEnabled = True
        resources.ApplyResources(Me.cmbNganh, "cmbNganh")
        Me.cmbNganh.Name = "cmbNganh"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'cmbTrinhDo
        '
        Me.cmbTrinhDo.FormattingEnabled = True
        Me.cmbTrinhDo.Items.AddRange(New Object() {resources.GetString("cmbTrinhDo.Items"), resources.GetString("cmbTrinhDo.Items1"), resources.GetString("cmbTrinhDo.Items2")})
        resources.ApplyResources(Me.cmbTrinhDo, "cmbTrinhDo")
        Me.cmbTrinhDo.Name = "cmbTrinhDo"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'cmbID_he
        '
        Me.cmbID_he.FormattingEnabled = True
        resources.ApplyResources(Me.cmbID_he, "cmbID_he")
        Me.cmbID_he.Name = "cmbID_he"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'chkIn_phieu
        '
        Me.chkIn_phieu.BackColor = System.Drawing.Color.Transparent
        Me.chkIn_phieu.Checked = True
        Me.chkIn_phieu.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkIn_phieu, "chkIn_phieu")
        Me.chkIn_phieu.Name = "chkIn_phieu"
        Me.chkIn_phieu.UseVisualStyleBackColor = False
        '
        'chkAll1
        '
        Me.chkAll1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkAll1, "chkAll1")
        Me.chkAll1.Name = "chkAll1"
        Me.chkAll1.UseVisualStyleBackColor = False
        '
        'txtNguoi_tiep_nhan
        '
        resources.ApplyResources(Me.txtNguoi_tiep_nhan, "txtNguoi_tiep_nhan")
        Me.txtNguoi_tiep_nhan.Name = "txtNguoi_tiep_nhan"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'dtpNgay_nhap_hoc
        '
        Me.dtpNgay_nhap_hoc.Checked = False
        resources.ApplyResources(Me.dtpNgay_nhap_hoc, "dtpNgay_nhap_hoc")
        Me.dtpNgay_nhap_hoc.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNgay_nhap_hoc.Name = "dtpNgay_nhap_hoc"
        Me.dtpNgay_nhap_hoc.ShowCheckBox = True
        Me.dtpNgay_nhap_hoc.Value = New Date(2008, 6, 18, 0, 0, 0, 0)
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'SBD
        '
        Me.SBD.DataPropertyName = "SBD"
        Me.SBD.Frozen = True
        resources.ApplyResources(Me.SBD, "SBD")
        Me.SBD.Name = "SBD"
        Me.SBD.ReadOnly = True
        '
        'Ma_ho_so
        '
        Me.Ma_ho_so.DataPropertyName = "Ma_ho_so"
        Me.Ma_ho_so.Frozen = True
        resources.ApplyResources(Me.Ma_ho_so, "Ma_ho_so")
        Me.Ma_ho_so.Name = "Ma_ho_so"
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
        Me.Ho_ten.FillWeight = 151.5609!
        Me.Ho_ten.Frozen = True
        resources.ApplyResources(Me.Ho_ten, "Ho_ten")
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.ReadOnly = True
        Me.Ho_ten.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Ho_ten.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Ngay_sinh
        '
        Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle21.Format = "dd/MM/yyyy"
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle21
        Me.Ngay_sinh.FillWeight = 78.22997!
        Me.Ngay_sinh.Frozen = True
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        '
        'Gioi_tinh
        '
        Me.Gioi_tinh.DataPropertyName = "Gioi_tinh"
        Me.Gioi_tinh.Frozen = True
        resources.ApplyResources(Me.Gioi_tinh, "Gioi_tinh")
        Me.Gioi_tinh.Name = "Gioi_tinh"
        Me.Gioi_tinh.ReadOnly = True
        '
        'Dienthoai_canhan
        '
        Me.Dienthoai_canhan.DataPropertyName = "Dienthoai_canhan"
        Me.Dienthoai_canhan.Frozen = True
        resources.ApplyResources(Me.Dienthoai_canhan, "Dienthoai_canhan")
        Me.Dienthoai_canhan.Name = "Dienthoai_canhan"
        '
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        Me.Ten_lop.Frozen = True
        resources.ApplyResources(Me.Ten_lop, "Ten_lop")
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        '
        'Tong_diem
        '
        Me.Tong_diem.DataPropertyName = "Tong_diem"
        Me.Tong_diem.FillWeight = 101.3948!
        resources.ApplyResources(Me.Tong_diem, "Tong_diem")
        Me.Tong_diem.Name = "Tong_diem"
        Me.Tong_diem.ReadOnly = True
        '
        'He_nhap_hoc
        '
        Me.He_nhap_hoc.DataPropertyName = "He_nhap_hoc"
        resources.ApplyResources(Me.He_nhap_hoc, "He_nhap_hoc")
        Me.He_nhap_hoc.Name = "He_nhap_hoc"
        '
        'Nganh_tuyen_sinh
        '
        Me.Nganh_tuyen_sinh.DataPropertyName = "Nganh_tuyen_sinh"
        resources.ApplyResources(Me.Nganh_tuyen_sinh, "Nganh_tuyen_sinh")
        Me.Nganh_tuyen_sinh.Name = "Nganh_tuyen_sinh"
        Me.Nganh_tuyen_sinh.ReadOnly = True
        '
        'Chuyen_nganh_dang_ky
        '
        Me.Chuyen_nganh_dang_ky.DataPropertyName = "Chuyen_nganh_dang_ky"
        resources.ApplyResources(Me.Chuyen_nganh_dang_ky, "Chuyen_nganh_dang_ky")
        Me.Chuyen_nganh_dang_ky.Name = "Chuyen_nganh_dang_ky"
        '
        'Nop_le_phi
        '
        Me.Nop_le_phi.DataPropertyName = "Nop_le_phi"
        resources.ApplyResources(Me.Nop_le_phi, "Nop_le_phi")
        Me.Nop_le_phi.Name = "Nop_le_phi"
        Me.Nop_le_phi.ReadOnly = True
        '
        'Xep_loai_tot_nghiep
        '
        Me.Xep_loai_tot_nghiep.DataPropertyName = "Xep_loai_tot_nghiep"
        resources.ApplyResources(Me.Xep_loai_tot_nghiep, "Xep_loai_tot_nghiep")
        Me.Xep_loai_tot_nghiep.Name = "Xep_loai_tot_nghiep"
        '
        'Ngay_nhap_hoc
        '
        Me.Ngay_nhap_hoc.DataPropertyName = "Ngay_nhap_hoc"
        DataGridViewCellStyle22.Format = "dd/MM/yyyy"
        Me.Ngay_nhap_hoc.DefaultCellStyle = DataGridViewCellStyle22
        Me.Ngay_nhap_hoc.FillWeight = 103.7931!
        resources.ApplyResources(Me.Ngay_nhap_hoc, "Ngay_nhap_hoc")
        Me.Ngay_nhap_hoc.Name = "Ngay_nhap_hoc"
        Me.Ngay_nhap_hoc.ReadOnly = True
        '
        'UserName
        '
        Me.UserName.DataPropertyName = "UserName_tiep_nhan"
        Me.UserName.FillWeight = 108.4006!
        resources.ApplyResources(Me.UserName, "UserName")
        Me.UserName.Name = "UserName"
        Me.UserName.ReadOnly = True
        '
        'Nguoi_thu
        '
        Me.Nguoi_thu.DataPropertyName = "Nguoi_thu"
        resources.ApplyResources(Me.Nguoi_thu, "Nguoi_thu")
        Me.Nguoi_thu.Name = "Nguoi_thu"
        Me.Nguoi_thu.ReadOnly = True
        '
        'So_tien
        '
        Me.So_tien.DataPropertyName = "So_tien"
        resources.ApplyResources(Me.So_tien, "So_tien")
        Me.So_tien.Name = "So_tien"
        Me.So_tien.ReadOnly = True
        '
        'Da_nop_tien
        '
        Me.Da_nop_tien.DataPropertyName = "Da_nop_tien"
        resources.ApplyResources(Me.Da_nop_tien, "Da_nop_tien")
        Me.Da_nop_tien.Name = "Da_nop_tien"
        Me.Da_nop_tien.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Da_nop_tien.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Dang_ky_hoc
        '
        Me.Dang_ky_hoc.DataPropertyName = "Dang_ky_hoc"
        Me.Dang_ky_hoc.FalseValue = "False"
        Me.Dang_ky_hoc.FillWeight = 77.57497!
        resources.ApplyResources(Me.Dang_ky_hoc, "Dang_ky_hoc")
        Me.Dang_ky_hoc.Name = "Dang_ky_hoc"
        Me.Dang_ky_hoc.ReadOnly = True
        Me.Dang_ky_hoc.TrueValue = "True"
        '
        'Ghi_chu
        '
        Me.Ghi_chu.DataPropertyName = "Ghi_chu"
        resources.ApplyResources(Me.Ghi_chu, "Ghi_chu")
        Me.Ghi_chu.Name = "Ghi_chu"
        '
        'frmGoiNhapHocHoSo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.GroupBox2)
        Me.Name = "frmGoiNhapHocHoSo"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.grdDanhSachSinhVien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.grdViewGiayTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Public WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdT As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNganh_thi As System.Windows.Forms.TextBox
    Friend WithEvents txtKhoi_thi As System.Windows.Forms.TextBox
    Friend WithEvents txtSo_BD As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdPrintPhieu As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNguoi_tiep_nhan As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dtpNgay_nhap_hoc As System.Windows.Forms.DateTimePicker
    Friend WithEvents grdDanhSachSinhVien As System.Windows.Forms.DataGridView
    Friend WithEvents chkAll1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkIn_phieu As System.Windows.Forms.CheckBox
    Friend WithEvents lblSoSV As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents optCo As System.Windows.Forms.RadioButton
    Friend WithEvents optChua As System.Windows.Forms.RadioButton
    Friend WithEvents optAll As System.Windows.Forms.RadioButton
    Friend WithEvents txtNguoi_nhan As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbID_he As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbID_he_search As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTrinhDo_search As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbTrinhDo As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbNganh As System.Windows.Forms.ComboBox
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdThemSinhVien As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewGiayTo As System.Windows.Forms.DataGridView
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtGhi_chu As System.Windows.Forms.TextBox
    Friend WithEvents chkPhanLop As System.Windows.Forms.CheckBox
    Friend WithEvents cmbNam_nhap_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dtpNhap_hoc_den_ngay As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpNhap_hoc_tu_ngay As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbID_lop As System.Windows.Forms.ComboBox
    Friend WithEvents cmbChuyenNganh As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbKhoa_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents txtCopy As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents chkDaPhanLop As System.Windows.Forms.CheckBox
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Bat_buoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_Giay_to As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_nop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nhom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrintTongHop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintDanSachMau1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintDanSachMau2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents SBD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_ho_so As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gioi_tinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dienthoai_canhan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_diem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents He_nhap_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nganh_tuyen_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuyen_nganh_dang_ky As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nop_le_phi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Xep_loai_tot_nghiep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_nhap_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nguoi_thu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tien As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Da_nop_tien As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Dang_ky_hoc As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ghi_chu As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
