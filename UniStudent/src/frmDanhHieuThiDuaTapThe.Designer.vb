<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
  Partial Class frmDanhHieuThiDuaTapThe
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
    Dim dataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
    Dim dataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
    Dim dataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
    Dim dataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
    Dim dataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
    Dim dataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
    Dim dataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDanhHieuThiDuaTapThe))
    Dim dataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
    Dim dataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
    Dim dataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
    Dim dataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
    Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
    Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
    Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
    Me.ToolStrip = New System.Windows.Forms.ToolStrip
    Me.cmdSeach = New System.Windows.Forms.ToolStripButton
    Me.cmdSave = New System.Windows.Forms.ToolStripButton
    Me.cmdPrint = New System.Windows.Forms.ToolStripButton
    Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton
    Me.cmdClose = New System.Windows.Forms.ToolStripButton
    Me.grdDanhSachLop = New System.Windows.Forms.DataGridView
    Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn
    Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Khoa_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Ten_he = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Ten_khoa = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Chuyen_nganh = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Danh_hieu = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Label6 = New System.Windows.Forms.Label
    Me.Label5 = New System.Windows.Forms.Label
    Me.cmbNam_hoc = New System.Windows.Forms.ComboBox
    Me.Label2 = New System.Windows.Forms.Label
    Me.cmbHoc_ky = New System.Windows.Forms.ComboBox
    Me.Label1 = New System.Windows.Forms.Label
    Me.optAll1 = New System.Windows.Forms.CheckBox
    Me.txtSoLop1 = New System.Windows.Forms.Label
    Me.Label4 = New System.Windows.Forms.Label
    Me.cmbID_danh_hieu = New System.Windows.Forms.ComboBox
    Me.lblID_danh_hieu = New System.Windows.Forms.Label
    Me.txtLy_do = New System.Windows.Forms.TextBox
    Me.lblLy_do = New System.Windows.Forms.Label
    Me.Label8 = New System.Windows.Forms.Label
    Me.grdViewDSDanhHieu = New System.Windows.Forms.DataGridView
    Me.DataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
    Me.Ten_lop1 = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Khoa_hoc1 = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Ten_he1 = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Khoa = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Chuyen_nganh1 = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.optAll = New System.Windows.Forms.CheckBox
    Me.txtSoLop = New System.Windows.Forms.Label
    Me.Label9 = New System.Windows.Forms.Label
    Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
    Me.Label3 = New System.Windows.Forms.Label
    Me.cmbID_cap = New System.Windows.Forms.ComboBox
    Me.Label10 = New System.Windows.Forms.Label
    Me.btnReMove1 = New System.Windows.Forms.Button
    Me.btnAdd1 = New System.Windows.Forms.Button
    Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
    Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop
    Me.chkTinh_ca_diem_hoc_lai = New System.Windows.Forms.CheckBox
    Me.ToolStrip.SuspendLayout()
    CType(Me.grdDanhSachLop, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.grdViewDSDanhHieu, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'ToolStrip
    '
    resources.ApplyResources(Me.ToolStrip, "ToolStrip")
    Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSeach, Me.cmdSave, Me.cmdPrint, Me.cmdExportExcel, Me.cmdClose})
    Me.ToolStrip.Name = "ToolStrip"
    Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
    '
    'cmdSeach
    '
    Me.cmdSeach.Image = My.Resources.Resources.Search
    resources.ApplyResources(Me.cmdSeach, "cmdSeach")
    Me.cmdSeach.Name = "cmdSeach"
    '
    'cmdSave
    '
    Me.cmdSave.Image = My.Resources.Resources.Save
    resources.ApplyResources(Me.cmdSave, "cmdSave")
    Me.cmdSave.Name = "cmdSave"
    '
    'cmdPrint
    '
    Me.cmdPrint.Image = My.Resources.Resources.Print
    resources.ApplyResources(Me.cmdPrint, "cmdPrint")
    Me.cmdPrint.Name = "cmdPrint"
    '
    'cmdExportExcel
    '
    Me.cmdExportExcel.Image = My.Resources.Resources.excel
    resources.ApplyResources(Me.cmdExportExcel, "cmdExportExcel")
    Me.cmdExportExcel.Name = "cmdExportExcel"
    '
    'cmdClose
    '
    Me.cmdClose.Image = My.Resources.Resources.Close
    resources.ApplyResources(Me.cmdClose, "cmdClose")
    Me.cmdClose.Name = "cmdClose"
    '
    'grdDanhSachLop
    '
    Me.grdDanhSachLop.AllowUserToAddRows = False
    Me.grdDanhSachLop.AllowUserToDeleteRows = False
    resources.ApplyResources(Me.grdDanhSachLop, "grdDanhSachLop")
    Me.grdDanhSachLop.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.grdDanhSachLop.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
    dataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    dataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.AppWorkspace
    dataGridViewCellStyle8.Font = New System.Drawing.Font("Arial", 10.0!)
    dataGridViewCellStyle8.ForeColor = System.Drawing.Color.CadetBlue
    dataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
    dataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    dataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.grdDanhSachLop.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle8
    Me.grdDanhSachLop.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ten_lop, Me.Khoa_hoc, Me.Ten_he, Me.Ten_khoa, Me.Chuyen_nganh, Me.Danh_hieu})
    Me.grdDanhSachLop.Name = "grdDanhSachLop"
    dataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    dataGridViewCellStyle9.BackColor = System.Drawing.Color.Red
    dataGridViewCellStyle9.Font = New System.Drawing.Font("Arial", 10.0!)
    dataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
    dataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
    dataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    dataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.grdDanhSachLop.RowHeadersDefaultCellStyle = dataGridViewCellStyle9
    '
    'Chon
    '
    Me.Chon.DataPropertyName = "Chon"
    Me.Chon.FalseValue = "False"
    Me.Chon.Frozen = True
    resources.ApplyResources(Me.Chon, "Chon")
    Me.Chon.Name = "Chon"
    Me.Chon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
    Me.Chon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
    Me.Chon.TrueValue = "True"
    '
    'Ten_lop
    '
    Me.Ten_lop.DataPropertyName = "Ten_lop"
    dataGridViewCellStyle1.NullValue = """"""
    Me.Ten_lop.DefaultCellStyle = dataGridViewCellStyle1
    Me.Ten_lop.Frozen = True
    resources.ApplyResources(Me.Ten_lop, "Ten_lop")
    Me.Ten_lop.Name = "Ten_lop"
    Me.Ten_lop.ReadOnly = True
    '
    'Khoa_hoc
    '
    Me.Khoa_hoc.DataPropertyName = "Khoa_hoc"
    dataGridViewCellStyle2.NullValue = """"""
    Me.Khoa_hoc.DefaultCellStyle = dataGridViewCellStyle2
    Me.Khoa_hoc.Frozen = True
    resources.ApplyResources(Me.Khoa_hoc, "Khoa_hoc")
    Me.Khoa_hoc.Name = "Khoa_hoc"
    Me.Khoa_hoc.ReadOnly = True
    '
    'Ten_he
    '
    Me.Ten_he.DataPropertyName = "Ten_he"
    dataGridViewCellStyle3.NullValue = """"""
    Me.Ten_he.DefaultCellStyle = dataGridViewCellStyle3
    Me.Ten_he.Frozen = True
    resources.ApplyResources(Me.Ten_he, "Ten_he")
    Me.Ten_he.Name = "Ten_he"
    Me.Ten_he.ReadOnly = True
    '
    'Ten_khoa
    '
    Me.Ten_khoa.DataPropertyName = "Ten_Khoa"
    dataGridViewCellStyle4.NullValue = """"""
    Me.Ten_khoa.DefaultCellStyle = dataGridViewCellStyle4
    resources.ApplyResources(Me.Ten_khoa, "Ten_khoa")
    Me.Ten_khoa.Name = "Ten_khoa"
    Me.Ten_khoa.ReadOnly = True
    '
    'Chuyen_nganh
    '
    Me.Chuyen_nganh.DataPropertyName = "Chuyen_nganh"
    dataGridViewCellStyle5.NullValue = """"""
    Me.Chuyen_nganh.DefaultCellStyle = dataGridViewCellStyle5
    resources.ApplyResources(Me.Chuyen_nganh, "Chuyen_nganh")
    Me.Chuyen_nganh.Name = "Chuyen_nganh"
    Me.Chuyen_nganh.ReadOnly = True
    '
    'Danh_hieu
    '
    Me.Danh_hieu.DataPropertyName = "Danh_hieu"
    resources.ApplyResources(Me.Danh_hieu, "Danh_hieu")
    Me.Danh_hieu.Name = "Danh_hieu"
    Me.Danh_hieu.ReadOnly = True
    '
    'Label6
    '
    Me.Label6.BackColor = System.Drawing.Color.Transparent
    Me.Label6.ForeColor = System.Drawing.Color.Red
    resources.ApplyResources(Me.Label6, "Label6")
    Me.Label6.Name = "Label6"
    '
    'Label5
    '
    Me.Label5.BackColor = System.Drawing.Color.Transparent
    Me.Label5.ForeColor = System.Drawing.Color.Red
    resources.ApplyResources(Me.Label5, "Label5")
    Me.Label5.Name = "Label5"
    '
    'cmbNam_hoc
    '
    resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
    Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbNam_hoc.Name = "cmbNam_hoc"
    '
    'Label2
    '
    Me.Label2.BackColor = System.Drawing.Color.Transparent
    resources.ApplyResources(Me.Label2, "Label2")
    Me.Label2.Name = "Label2"
    '
    'cmbHoc_ky
    '
    Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    resources.ApplyResources(Me.cmbHoc_ky, "cmbHoc_ky")
    Me.cmbHoc_ky.Name = "cmbHoc_ky"
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.Color.Transparent
    resources.ApplyResources(Me.Label1, "Label1")
    Me.Label1.Name = "Label1"
    '
    'optAll1
    '
    Me.optAll1.BackColor = System.Drawing.Color.Transparent
    resources.ApplyResources(Me.optAll1, "optAll1")
    Me.optAll1.Name = "optAll1"
    Me.optAll1.UseVisualStyleBackColor = False
    '
    'txtSoLop1
    '
    resources.ApplyResources(Me.txtSoLop1, "txtSoLop1")
    Me.txtSoLop1.BackColor = System.Drawing.Color.Transparent
    Me.txtSoLop1.ForeColor = System.Drawing.Color.Maroon
    Me.txtSoLop1.Name = "txtSoLop1"
    '
    'Label4
    '
    resources.ApplyResources(Me.Label4, "Label4")
    Me.Label4.BackColor = System.Drawing.Color.Transparent
    Me.Label4.Name = "Label4"
    '
    'cmbID_danh_hieu
    '
    resources.ApplyResources(Me.cmbID_danh_hieu, "cmbID_danh_hieu")
    Me.cmbID_danh_hieu.Items.AddRange(New Object() {resources.GetString("cmbID_danh_hieu.Items"), resources.GetString("cmbID_danh_hieu.Items1")})
    Me.cmbID_danh_hieu.Name = "cmbID_danh_hieu"
    '
    'lblID_danh_hieu
    '
    resources.ApplyResources(Me.lblID_danh_hieu, "lblID_danh_hieu")
    Me.lblID_danh_hieu.BackColor = System.Drawing.Color.Transparent
    Me.lblID_danh_hieu.Name = "lblID_danh_hieu"
    '
    'txtLy_do
    '
    resources.ApplyResources(Me.txtLy_do, "txtLy_do")
    Me.txtLy_do.Name = "txtLy_do"
    '
    'lblLy_do
    '
    Me.lblLy_do.BackColor = System.Drawing.Color.Transparent
    resources.ApplyResources(Me.lblLy_do, "lblLy_do")
    Me.lblLy_do.Name = "lblLy_do"
    '
    'Label8
    '
    resources.ApplyResources(Me.Label8, "Label8")
    Me.Label8.BackColor = System.Drawing.Color.Transparent
    Me.Label8.ForeColor = System.Drawing.Color.Red
    Me.Label8.Name = "Label8"
    '
    'grdViewDSDanhHieu
    '
    Me.grdViewDSDanhHieu.AllowUserToAddRows = False
    Me.grdViewDSDanhHieu.AllowUserToDeleteRows = False
    resources.ApplyResources(Me.grdViewDSDanhHieu, "grdViewDSDanhHieu")
    Me.grdViewDSDanhHieu.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.grdViewDSDanhHieu.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
    DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.AppWorkspace
    DataGridViewCellStyle15.Font = New System.Drawing.Font("Arial", 10.0!)
    DataGridViewCellStyle15.ForeColor = System.Drawing.Color.CadetBlue
    DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.grdViewDSDanhHieu.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
    Me.grdViewDSDanhHieu.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn, Me.Ten_lop1, Me.Khoa_hoc1, Me.Ten_he1, Me.Khoa, Me.Chuyen_nganh1, Me.DataGridViewTextBoxColumn1})
    Me.grdViewDSDanhHieu.Name = "grdViewDSDanhHieu"
    DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle6.BackColor = System.Drawing.Color.Red
    DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 10.0!)
    DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.grdViewDSDanhHieu.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
    '
    'DataGridViewCheckBoxColumn
    '
    Me.DataGridViewCheckBoxColumn.DataPropertyName = "Chon"
    Me.DataGridViewCheckBoxColumn.FalseValue = "False"
    Me.DataGridViewCheckBoxColumn.Frozen = True
    resources.ApplyResources(Me.DataGridViewCheckBoxColumn, "DataGridViewCheckBoxColumn")
    Me.DataGridViewCheckBoxColumn.Name = "DataGridViewCheckBoxColumn"
    Me.DataGridViewCheckBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
    Me.DataGridViewCheckBoxColumn.TrueValue = "True"
    '
    'Ten_lop1
    '
    Me.Ten_lop1.DataPropertyName = "Ten_lop"
    DataGridViewCellStyle16.NullValue = """"""
    Me.Ten_lop1.DefaultCellStyle = DataGridViewCellStyle16
    Me.Ten_lop1.Frozen = True
    resources.ApplyResources(Me.Ten_lop1, "Ten_lop1")
    Me.Ten_lop1.Name = "Ten_lop1"
    Me.Ten_lop1.ReadOnly = True
    '
    'Khoa_hoc1
    '
    Me.Khoa_hoc1.DataPropertyName = "Khoa_hoc"
    dataGridViewCellStyle14.NullValue = """"""
    Me.Khoa_hoc1.DefaultCellStyle = dataGridViewCellStyle14
    Me.Khoa_hoc1.Frozen = True
    resources.ApplyResources(Me.Khoa_hoc1, "Khoa_hoc1")
    Me.Khoa_hoc1.Name = "Khoa_hoc1"
    Me.Khoa_hoc1.ReadOnly = True
    '
    'Ten_he1
    '
    Me.Ten_he1.DataPropertyName = "Ten_he"
    dataGridViewCellStyle10.NullValue = """"""
    Me.Ten_he1.DefaultCellStyle = dataGridViewCellStyle10
    Me.Ten_he1.Frozen = True
    resources.ApplyResources(Me.Ten_he1, "Ten_he1")
    Me.Ten_he1.Name = "Ten_he1"
    Me.Ten_he1.ReadOnly = True
    '
    'Khoa
    '
    Me.Khoa.DataPropertyName = "Ten_Khoa"
    dataGridViewCellStyle11.NullValue = """"""
    Me.Khoa.DefaultCellStyle = dataGridViewCellStyle11
    resources.ApplyResources(Me.Khoa, "Khoa")
    Me.Khoa.Name = "Khoa"
    Me.Khoa.ReadOnly = True
    '
    'Chuyen_nganh1
    '
    Me.Chuyen_nganh1.DataPropertyName = "Chuyen_nganh"
    dataGridViewCellStyle12.NullValue = """"""
    Me.Chuyen_nganh1.DefaultCellStyle = dataGridViewCellStyle12
    resources.ApplyResources(Me.Chuyen_nganh1, "Chuyen_nganh1")
    Me.Chuyen_nganh1.Name = "Chuyen_nganh1"
    Me.Chuyen_nganh1.ReadOnly = True
    '
    'DataGridViewTextBoxColumn1
    '
    Me.DataGridViewTextBoxColumn1.DataPropertyName = "Danh_hieu"
    resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
    Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
    Me.DataGridViewTextBoxColumn1.ReadOnly = True
    '
    'optAll
    '
    Me.optAll.BackColor = System.Drawing.Color.Transparent
    resources.ApplyResources(Me.optAll, "optAll")
    Me.optAll.Name = "optAll"
    Me.optAll.UseVisualStyleBackColor = False
    '
    'txtSoLop
    '
    resources.ApplyResources(Me.txtSoLop, "txtSoLop")
    Me.txtSoLop.BackColor = System.Drawing.Color.Transparent
    Me.txtSoLop.ForeColor = System.Drawing.Color.Maroon
    Me.txtSoLop.Name = "txtSoLop"
    '
    'Label9
    '
    resources.ApplyResources(Me.Label9, "Label9")
    Me.Label9.BackColor = System.Drawing.Color.Transparent
    Me.Label9.Name = "Label9"
    '
    'ErrorProvider1
    '
    Me.ErrorProvider1.ContainerControl = Me
    '
    'Label3
    '
    resources.ApplyResources(Me.Label3, "Label3")
    Me.Label3.BackColor = System.Drawing.Color.Transparent
    Me.Label3.ForeColor = System.Drawing.Color.Red
    Me.Label3.Name = "Label3"
    '
    'cmbID_cap
    '
    resources.ApplyResources(Me.cmbID_cap, "cmbID_cap")
    Me.cmbID_cap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbID_cap.Name = "cmbID_cap"
    '
    'Label10
    '
    resources.ApplyResources(Me.Label10, "Label10")
    Me.Label10.BackColor = System.Drawing.Color.Transparent
    Me.Label10.Name = "Label10"
    '
    'btnReMove1
    '
    resources.ApplyResources(Me.btnReMove1, "btnReMove1")
    Me.btnReMove1.BackColor = System.Drawing.Color.Transparent
    Me.btnReMove1.ForeColor = System.Drawing.Color.Brown
    Me.btnReMove1.Image = My.Resources.Resources.Remove
    Me.btnReMove1.Name = "btnReMove1"
    Me.btnReMove1.UseVisualStyleBackColor = False
    '
    'btnAdd1
    '
    resources.ApplyResources(Me.btnAdd1, "btnAdd1")
    Me.btnAdd1.BackColor = System.Drawing.Color.Transparent
    Me.btnAdd1.ForeColor = System.Drawing.Color.Brown
    Me.btnAdd1.Image = My.Resources.Resources.Add
    Me.btnAdd1.Name = "btnAdd1"
    Me.btnAdd1.UseVisualStyleBackColor = False
    '
    'ProgressBar1
    '
    resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
    Me.ProgressBar1.Name = "ProgressBar1"
    '
    'HeKhoaKhoaLop1
    '
    resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
    Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
    Me.HeKhoaKhoaLop1.dtLop = Nothing
    Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
    '
    'chkTinh_ca_diem_hoc_lai
    '
    Me.chkTinh_ca_diem_hoc_lai.BackColor = System.Drawing.Color.Transparent
    resources.ApplyResources(Me.chkTinh_ca_diem_hoc_lai, "chkTinh_ca_diem_hoc_lai")
    Me.chkTinh_ca_diem_hoc_lai.Name = "chkTinh_ca_diem_hoc_lai"
    Me.chkTinh_ca_diem_hoc_lai.UseVisualStyleBackColor = False
    '
    'frmDanhHieuThiDuaTapThe
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
    resources.ApplyResources(Me, "$this")
    Me.Controls.Add(Me.ProgressBar1)
    Me.Controls.Add(Me.HeKhoaKhoaLop1)
    Me.Controls.Add(Me.btnReMove1)
    Me.Controls.Add(Me.btnAdd1)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.cmbID_cap)
    Me.Controls.Add(Me.Label10)
    Me.Controls.Add(Me.txtSoLop)
    Me.Controls.Add(Me.Label9)
    Me.Controls.Add(Me.grdViewDSDanhHieu)
    Me.Controls.Add(Me.Label8)
    Me.Controls.Add(Me.txtLy_do)
    Me.Controls.Add(Me.lblLy_do)
    Me.Controls.Add(Me.cmbID_danh_hieu)
    Me.Controls.Add(Me.lblID_danh_hieu)
    Me.Controls.Add(Me.txtSoLop1)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.grdDanhSachLop)
    Me.Controls.Add(Me.optAll1)
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.cmbNam_hoc)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.cmbHoc_ky)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.ToolStrip)
    Me.Controls.Add(Me.chkTinh_ca_diem_hoc_lai)
    Me.Controls.Add(Me.optAll)
    Me.KeyPreview = True
    Me.Name = "frmDanhHieuThiDuaTapThe"
    Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
    Me.ToolStrip.ResumeLayout(False)
    Me.ToolStrip.PerformLayout()
    CType(Me.grdDanhSachLop, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.grdViewDSDanhHieu, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
  Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
  Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
  Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
  Friend WithEvents grdDanhSachLop As System.Windows.Forms.DataGridView
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents optAll1 As System.Windows.Forms.CheckBox
  Friend WithEvents txtSoLop1 As System.Windows.Forms.Label
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents cmbID_danh_hieu As System.Windows.Forms.ComboBox
  Friend WithEvents lblID_danh_hieu As System.Windows.Forms.Label
  Friend WithEvents txtLy_do As System.Windows.Forms.TextBox
  Friend WithEvents lblLy_do As System.Windows.Forms.Label
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents grdViewDSDanhHieu As System.Windows.Forms.DataGridView
  Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
  Friend WithEvents optAll As System.Windows.Forms.CheckBox
  Friend WithEvents txtSoLop As System.Windows.Forms.Label
  Friend WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents cmbID_cap As System.Windows.Forms.ComboBox
  Friend WithEvents Label10 As System.Windows.Forms.Label
  Friend WithEvents cmdSeach As System.Windows.Forms.ToolStripButton
  Friend WithEvents btnReMove1 As System.Windows.Forms.Button
  Friend WithEvents btnAdd1 As System.Windows.Forms.Button
  Friend WithEvents HeKhoaKhoaLop1 As UniStudent.HeKhoaKhoaLop
  Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
  Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Khoa_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Ten_he As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Ten_khoa As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Chuyen_nganh As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Danh_hieu As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
  Friend WithEvents Ten_lop1 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Khoa_hoc1 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Ten_he1 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Khoa As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Chuyen_nganh1 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
  Friend WithEvents chkTinh_ca_diem_hoc_lai As System.Windows.Forms.CheckBox
End Class
