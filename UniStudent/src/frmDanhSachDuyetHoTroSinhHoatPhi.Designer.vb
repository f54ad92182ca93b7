<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDanhSachDuyetHoTroSinhHoatPhi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDanhSachDuyetHoTroSinhHoatPhi))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdList = New System.Windows.Forms.ToolStripButton()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdRemove = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdBaoCaoTongHopTheoLop = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdBaoCaoChiTietSinhVien = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdBaoCaoChiTietSinhVienMau2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.chkAllHP = New System.Windows.Forms.CheckBox()
        Me.cmbTu_thang = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkAllSV = New System.Windows.Forms.CheckBox()
        Me.grdViewDanhSachHoTroSHP = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Que_quan1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_loai_chi_tieu1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_tinh_dau_thau = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_tin_chi_dk1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Thang1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Thang2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Thang3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Thang4 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Thang5 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Thang6 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Thang7 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Thang8 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Thang9 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Thang10 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Thang11 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Thang12 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.txtSo_sv = New System.Windows.Forms.Label()
        Me.lblTong_so = New System.Windows.Forms.Label()
        Me.txtSo_sv_dt_hp = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtHo_ten = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.lblLan_cap = New System.Windows.Forms.Label()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.grdViewDanhSachDangKyChiTieu = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_tin_chi_dk = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop()
        Me.cmbDen_thang = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.C1Report1 = New C1.C1Report.C1Report()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdViewDanhSachHoTroSHP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewDanhSachDangKyChiTieu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdList, Me.cmdAdd, Me.cmdRemove, Me.cmdPrint, Me.cmdExcel, Me.cmdClose})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdList
        '
        Me.cmdList.Image = My.Resources.Resources.search_pointer
        resources.ApplyResources(Me.cmdList, "cmdList")
        Me.cmdList.Name = "cmdList"
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = My.Resources.Resources.Add
        resources.ApplyResources(Me.cmdAdd, "cmdAdd")
        Me.cmdAdd.Name = "cmdAdd"
        '
        'cmdRemove
        '
        Me.cmdRemove.Image = My.Resources.Resources.Delete
        resources.ApplyResources(Me.cmdRemove, "cmdRemove")
        Me.cmdRemove.Name = "cmdRemove"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdBaoCaoTongHopTheoLop, Me.cmdBaoCaoChiTietSinhVien, Me.cmdBaoCaoChiTietSinhVienMau2})
        Me.cmdPrint.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdBaoCaoTongHopTheoLop
        '
        Me.cmdBaoCaoTongHopTheoLop.Image = My.Resources.Resources.Print
        Me.cmdBaoCaoTongHopTheoLop.Name = "cmdBaoCaoTongHopTheoLop"
        resources.ApplyResources(Me.cmdBaoCaoTongHopTheoLop, "cmdBaoCaoTongHopTheoLop")
        '
        'cmdBaoCaoChiTietSinhVien
        '
        Me.cmdBaoCaoChiTietSinhVien.Image = My.Resources.Resources.Print
        Me.cmdBaoCaoChiTietSinhVien.Name = "cmdBaoCaoChiTietSinhVien"
        resources.ApplyResources(Me.cmdBaoCaoChiTietSinhVien, "cmdBaoCaoChiTietSinhVien")
        '
        'cmdBaoCaoChiTietSinhVienMau2
        '
        Me.cmdBaoCaoChiTietSinhVienMau2.Image = My.Resources.Resources.Print
        Me.cmdBaoCaoChiTietSinhVienMau2.Name = "cmdBaoCaoChiTietSinhVienMau2"
        resources.ApplyResources(Me.cmdBaoCaoChiTietSinhVienMau2, "cmdBaoCaoChiTietSinhVienMau2")
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdExcel, "cmdExcel")
        Me.cmdExcel.Name = "cmdExcel"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'chkAllHP
        '
        Me.chkAllHP.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkAllHP, "chkAllHP")
        Me.chkAllHP.Name = "chkAllHP"
        Me.chkAllHP.UseVisualStyleBackColor = False
        '
        'cmbTu_thang
        '
        Me.cmbTu_thang.DropDownHeight = 400
        Me.cmbTu_thang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbTu_thang, "cmbTu_thang")
        Me.cmbTu_thang.Name = "cmbTu_thang"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'chkAllSV
        '
        Me.chkAllSV.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkAllSV, "chkAllSV")
        Me.chkAllSV.Name = "chkAllSV"
        Me.chkAllSV.UseVisualStyleBackColor = False
        '
        'grdViewDanhSachHoTroSHP
        '
        Me.grdViewDanhSachHoTroSHP.AllowUserToAddRows = False
        Me.grdViewDanhSachHoTroSHP.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDanhSachHoTroSHP, "grdViewDanhSachHoTroSHP")
        Me.grdViewDanhSachHoTroSHP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDanhSachHoTroSHP.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSachHoTroSHP.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdViewDanhSachHoTroSHP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.Que_quan1, Me.DataGridViewTextBoxColumn5, Me.Ten_loai_chi_tieu1, Me.Ten_tinh_dau_thau, Me.So_tin_chi_dk1, Me.Thang1, Me.Thang2, Me.Thang3, Me.Thang4, Me.Thang5, Me.Thang6, Me.Thang7, Me.Thang8, Me.Thang9, Me.Thang10, Me.Thang11, Me.Thang12})
        Me.grdViewDanhSachHoTroSHP.Name = "grdViewDanhSachHoTroSHP"
        Me.grdViewDanhSachHoTroSHP.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSachHoTroSHP.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn1.FalseValue = "False"
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn1, "DataGridViewCheckBoxColumn1")
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn1.TrueValue = "True"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Gioi_tinh"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'Que_quan1
        '
        Me.Que_quan1.DataPropertyName = "Que_quan"
        resources.ApplyResources(Me.Que_quan1, "Que_quan1")
        Me.Que_quan1.Name = "Que_quan1"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Ten_lop"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'Ten_loai_chi_tieu1
        '
        Me.Ten_loai_chi_tieu1.DataPropertyName = "Ten_loai_chi_tieu"
        resources.ApplyResources(Me.Ten_loai_chi_tieu1, "Ten_loai_chi_tieu1")
        Me.Ten_loai_chi_tieu1.Name = "Ten_loai_chi_tieu1"
        Me.Ten_loai_chi_tieu1.ReadOnly = True
        '
        'Ten_tinh_dau_thau
        '
        Me.Ten_tinh_dau_thau.DataPropertyName = "Ten_tinh_dau_thau"
        resources.ApplyResources(Me.Ten_tinh_dau_thau, "Ten_tinh_dau_thau")
        Me.Ten_tinh_dau_thau.Name = "Ten_tinh_dau_thau"
        Me.Ten_tinh_dau_thau.ReadOnly = True
        '
        'So_tin_chi_dk1
        '
        Me.So_tin_chi_dk1.DataPropertyName = "So_tin_chi_dk"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_tin_chi_dk1.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.So_tin_chi_dk1, "So_tin_chi_dk1")
        Me.So_tin_chi_dk1.Name = "So_tin_chi_dk1"
        Me.So_tin_chi_dk1.ReadOnly = True
        '
        'Thang1
        '
        Me.Thang1.DataPropertyName = "Thang1"
        resources.ApplyResources(Me.Thang1, "Thang1")
        Me.Thang1.Name = "Thang1"
        Me.Thang1.ReadOnly = True
        '
        'Thang2
        '
        Me.Thang2.DataPropertyName = "Thang2"
        resources.ApplyResources(Me.Thang2, "Thang2")
        Me.Thang2.Name = "Thang2"
        Me.Thang2.ReadOnly = True
        '
        'Thang3
        '
        Me.Thang3.DataPropertyName = "Thang3"
        resources.ApplyResources(Me.Thang3, "Thang3")
        Me.Thang3.Name = "Thang3"
        Me.Thang3.ReadOnly = True
        '
        'Thang4
        '
        Me.Thang4.DataPropertyName = "Thang4"
        resources.ApplyResources(Me.Thang4, "Thang4")
        Me.Thang4.Name = "Thang4"
        Me.Thang4.ReadOnly = True
        Me.Thang4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Thang4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Thang5
        '
        Me.Thang5.DataPropertyName = "Thang5"
        resources.ApplyResources(Me.Thang5, "Thang5")
        Me.Thang5.Name = "Thang5"
        Me.Thang5.ReadOnly = True
        '
        'Thang6
        '
        Me.Thang6.DataPropertyName = "Thang6"
        resources.ApplyResources(Me.Thang6, "Thang6")
        Me.Thang6.Name = "Thang6"
        Me.Thang6.ReadOnly = True
        Me.Thang6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Thang6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Thang7
        '
        Me.Thang7.DataPropertyName = "Thang7"
        resources.ApplyResources(Me.Thang7, "Thang7")
        Me.Thang7.Name = "Thang7"
        Me.Thang7.ReadOnly = True
        Me.Thang7.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Thang7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Thang8
        '
        Me.Thang8.DataPropertyName = "Thang8"
        resources.ApplyResources(Me.Thang8, "Thang8")
        Me.Thang8.Name = "Thang8"
        Me.Thang8.ReadOnly = True
        Me.Thang8.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Thang8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Thang9
        '
        Me.Thang9.DataPropertyName = "Thang9"
        resources.ApplyResources(Me.Thang9, "Thang9")
        Me.Thang9.Name = "Thang9"
        Me.Thang9.ReadOnly = True
        Me.Thang9.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Thang9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Thang10
        '
        Me.Thang10.DataPropertyName = "Thang10"
        resources.ApplyResources(Me.Thang10, "Thang10")
        Me.Thang10.Name = "Thang10"
        Me.Thang10.ReadOnly = True
        '
        'Thang11
        '
        Me.Thang11.DataPropertyName = "Thang11"
        resources.ApplyResources(Me.Thang11, "Thang11")
        Me.Thang11.Name = "Thang11"
        Me.Thang11.ReadOnly = True
        '
        'Thang12
        '
        Me.Thang12.DataPropertyName = "Thang12"
        resources.ApplyResources(Me.Thang12, "Thang12")
        Me.Thang12.Name = "Thang12"
        Me.Thang12.ReadOnly = True
        '
        'txtSo_sv
        '
        resources.ApplyResources(Me.txtSo_sv, "txtSo_sv")
        Me.txtSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.txtSo_sv.ForeColor = System.Drawing.Color.Maroon
        Me.txtSo_sv.Name = "txtSo_sv"
        '
        'lblTong_so
        '
        resources.ApplyResources(Me.lblTong_so, "lblTong_so")
        Me.lblTong_so.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so.Name = "lblTong_so"
        '
        'txtSo_sv_dt_hp
        '
        resources.ApplyResources(Me.txtSo_sv_dt_hp, "txtSo_sv_dt_hp")
        Me.txtSo_sv_dt_hp.BackColor = System.Drawing.Color.Transparent
        Me.txtSo_sv_dt_hp.ForeColor = System.Drawing.Color.Maroon
        Me.txtSo_sv_dt_hp.Name = "txtSo_sv_dt_hp"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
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
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Name = "Label8"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'lblLan_cap
        '
        Me.lblLan_cap.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblLan_cap, "lblLan_cap")
        Me.lblLan_cap.Name = "lblLan_cap"
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbHoc_ky, "cmbHoc_ky")
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        '
        'grdViewDanhSachDangKyChiTieu
        '
        Me.grdViewDanhSachDangKyChiTieu.AllowUserToAddRows = False
        Me.grdViewDanhSachDangKyChiTieu.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDanhSachDangKyChiTieu, "grdViewDanhSachDangKyChiTieu")
        Me.grdViewDanhSachDangKyChiTieu.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDanhSachDangKyChiTieu.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSachDangKyChiTieu.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.grdViewDanhSachDangKyChiTieu.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn2, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.So_tin_chi_dk})
        Me.grdViewDanhSachDangKyChiTieu.Name = "grdViewDanhSachDangKyChiTieu"
        Me.grdViewDanhSachDangKyChiTieu.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSachDangKyChiTieu.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn2.FalseValue = "False"
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn2, "DataGridViewCheckBoxColumn2")
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn2.TrueValue = "True"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "Gioi_tinh"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "Que_quan"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "Ten_lop"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "Ten_loai_chi_tieu"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn12, "DataGridViewTextBoxColumn12")
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "Ten_tinh_dau_thau"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn13, "DataGridViewTextBoxColumn13")
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        '
        'So_tin_chi_dk
        '
        Me.So_tin_chi_dk.DataPropertyName = "So_tin_chi_dk"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_tin_chi_dk.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.So_tin_chi_dk, "So_tin_chi_dk")
        Me.So_tin_chi_dk.Name = "So_tin_chi_dk"
        Me.So_tin_chi_dk.ReadOnly = True
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'cmbDen_thang
        '
        Me.cmbDen_thang.DropDownHeight = 400
        Me.cmbDen_thang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbDen_thang, "cmbDen_thang")
        Me.cmbDen_thang.Name = "cmbDen_thang"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'C1Report1
        '
        Me.C1Report1.ReportDefinition = resources.GetString("C1Report1.ReportDefinition")
        Me.C1Report1.ReportName = "C1Report1"
        '
        'frmDanhSachDuyetHoTroSinhHoatPhi
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmbDen_thang)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.grdViewDanhSachDangKyChiTieu)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.lblLan_cap)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.txtHo_ten)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtSo_sv_dt_hp)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtSo_sv)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.grdViewDanhSachHoTroSHP)
        Me.Controls.Add(Me.chkAllHP)
        Me.Controls.Add(Me.cmbTu_thang)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.chkAllSV)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.Name = "frmDanhSachDuyetHoTroSinhHoatPhi"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdViewDanhSachHoTroSHP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewDanhSachDangKyChiTieu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdRemove As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeKhoaKhoaLop1 As UniStudent.HeKhoaKhoaLop
    Friend WithEvents chkAllHP As System.Windows.Forms.CheckBox
    Friend WithEvents cmbTu_thang As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkAllSV As System.Windows.Forms.CheckBox
    Friend WithEvents grdViewDanhSachHoTroSHP As System.Windows.Forms.DataGridView
    Friend WithEvents txtSo_sv As System.Windows.Forms.Label
    Friend WithEvents lblTong_so As System.Windows.Forms.Label
    Friend WithEvents txtSo_sv_dt_hp As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdList As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents lblLan_cap As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents grdViewDanhSachDangKyChiTieu As System.Windows.Forms.DataGridView
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdBaoCaoTongHopTheoLop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdBaoCaoChiTietSinhVien As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tin_chi_dk As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdBaoCaoChiTietSinhVienMau2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbDen_thang As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Que_quan1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_loai_chi_tieu1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_tinh_dau_thau As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tin_chi_dk1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Thang1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Thang2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Thang3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Thang4 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Thang5 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Thang6 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Thang7 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Thang8 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Thang9 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Thang10 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Thang11 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Thang12 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents C1Report1 As C1.C1Report.C1Report
End Class
