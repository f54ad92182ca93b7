<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPhanLop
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPhanLop))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.btnReMove1 = New System.Windows.Forms.Button
        Me.btnAdd1 = New System.Windows.Forms.Button
        Me.optAll2 = New System.Windows.Forms.CheckBox
        Me.optAll1 = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbID_cn = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbKhoa_hoc = New System.Windows.Forms.ComboBox
        Me.cmbID_khoa = New System.Windows.Forms.ComboBox
        Me.cmbID_he = New System.Windows.Forms.ComboBox
        Me.grdDanh_sach = New System.Windows.Forms.DataGrid
        Me.chkKQ_truoc = New System.Windows.Forms.CheckBox
        Me.LinkLop = New System.Windows.Forms.LinkLabel
        Me.lsvField_HoSo = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnDel_Field1 = New System.Windows.Forms.Button
        Me.btnAdd_Field1 = New System.Windows.Forms.Button
        Me.ListView2 = New System.Windows.Forms.ListView
        Me.Label8 = New System.Windows.Forms.Label
        Me.lsvDS_Lop = New System.Windows.Forms.ListView
        Me.btnDel_Field2 = New System.Windows.Forms.Button
        Me.btnAdd_Field2 = New System.Windows.Forms.Button
        Me.lblNum_sv2 = New System.Windows.Forms.Label
        Me.lblSo_sv2 = New System.Windows.Forms.Label
        Me.grdDanh_sach_Theolop = New System.Windows.Forms.DataGrid
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.lblNum_sv1 = New System.Windows.Forms.Label
        Me.lblSo_sv1 = New System.Windows.Forms.Label
        Me.cmbField1 = New System.Windows.Forms.ComboBox
        Me.cmbValue1 = New System.Windows.Forms.ComboBox
        Me.lblValues1 = New System.Windows.Forms.Label
        Me.lblFields = New System.Windows.Forms.Label
        Me.cmbOperator1 = New System.Windows.Forms.ComboBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.lblOperators = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbCN = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmbKhoaHoc = New System.Windows.Forms.ComboBox
        Me.cmbKhoa = New System.Windows.Forms.ComboBox
        Me.cmbHe = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmbF1 = New System.Windows.Forms.ComboBox
        Me.cmbValue = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.cmbOpera = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.ErrPro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grdDsLopChon = New System.Windows.Forms.DataGridView
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.grdHoSo = New System.Windows.Forms.DataGridView
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.FieldName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.grdViewDanhSachChon = New System.Windows.Forms.DataGridView
        Me.DataGridViewCheckBoxColumn3 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.grdViewDanhSach = New System.Windows.Forms.DataGridView
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblSo_sv = New System.Windows.Forms.Label
        Me.lblSo_sv_chon = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.cmdSearch = New System.Windows.Forms.ToolStripButton
        Me.cmdProcess = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdSeach1 = New System.Windows.Forms.ToolStripButton
        Me.grdHoSoSx = New System.Windows.Forms.DataGridView
        Me.DataGridViewCheckBoxColumn4 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label18 = New System.Windows.Forms.Label
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.chkOld = New System.Windows.Forms.CheckBox
        CType(Me.grdDanh_sach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdDanh_sach_Theolop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdDsLopChon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdHoSo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewDanhSachChon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdHoSoSx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnReMove1
        '
        Me.btnReMove1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnReMove1, "btnReMove1")
        Me.btnReMove1.ForeColor = System.Drawing.Color.Brown
        Me.btnReMove1.Image = My.Resources.Resources.Remove
        Me.btnReMove1.Name = "btnReMove1"
        Me.btnReMove1.UseVisualStyleBackColor = False
        '
        'btnAdd1
        '
        Me.btnAdd1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnAdd1, "btnAdd1")
        Me.btnAdd1.ForeColor = System.Drawing.Color.Brown
        Me.btnAdd1.Image = My.Resources.Resources.Add
        Me.btnAdd1.Name = "btnAdd1"
        Me.btnAdd1.UseVisualStyleBackColor = False
        '
        'optAll2
        '
        Me.optAll2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.optAll2, "optAll2")
        Me.optAll2.Name = "optAll2"
        Me.optAll2.UseVisualStyleBackColor = False
        '
        'optAll1
        '
        Me.optAll1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.optAll1, "optAll1")
        Me.optAll1.Name = "optAll1"
        Me.optAll1.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        '
        'cmbID_cn
        '
        Me.cmbID_cn.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbID_cn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbID_cn, "cmbID_cn")
        Me.cmbID_cn.Name = "cmbID_cn"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Name = "Label5"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'cmbKhoa_hoc
        '
        Me.cmbKhoa_hoc.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbKhoa_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbKhoa_hoc, "cmbKhoa_hoc")
        Me.cmbKhoa_hoc.Name = "cmbKhoa_hoc"
        '
        'cmbID_khoa
        '
        Me.cmbID_khoa.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbID_khoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbID_khoa, "cmbID_khoa")
        Me.cmbID_khoa.Name = "cmbID_khoa"
        '
        'cmbID_he
        '
        Me.cmbID_he.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbID_he.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbID_he, "cmbID_he")
        Me.cmbID_he.Name = "cmbID_he"
        '
        'grdDanh_sach
        '
        resources.ApplyResources(Me.grdDanh_sach, "grdDanh_sach")
        Me.grdDanh_sach.CaptionVisible = False
        Me.grdDanh_sach.DataMember = ""
        Me.grdDanh_sach.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdDanh_sach.Name = "grdDanh_sach"
        '
        'chkKQ_truoc
        '
        resources.ApplyResources(Me.chkKQ_truoc, "chkKQ_truoc")
        Me.chkKQ_truoc.Name = "chkKQ_truoc"
        '
        'LinkLop
        '
        resources.ApplyResources(Me.LinkLop, "LinkLop")
        Me.LinkLop.Name = "LinkLop"
        Me.LinkLop.TabStop = True
        '
        'lsvField_HoSo
        '
        Me.lsvField_HoSo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lsvField_HoSo.CheckBoxes = True
        Me.lsvField_HoSo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lsvField_HoSo.FullRowSelect = True
        Me.lsvField_HoSo.GridLines = True
        Me.lsvField_HoSo.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        resources.ApplyResources(Me.lsvField_HoSo, "lsvField_HoSo")
        Me.lsvField_HoSo.Name = "lsvField_HoSo"
        Me.lsvField_HoSo.UseCompatibleStateImageBehavior = False
        Me.lsvField_HoSo.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        resources.ApplyResources(Me.ColumnHeader1, "ColumnHeader1")
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ListView1.CheckBoxes = True
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        resources.ApplyResources(Me.ListView1, "ListView1")
        Me.ListView1.Name = "ListView1"
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'btnDel_Field1
        '
        resources.ApplyResources(Me.btnDel_Field1, "btnDel_Field1")
        Me.btnDel_Field1.ForeColor = System.Drawing.Color.Brown
        Me.btnDel_Field1.Image = My.Resources.Resources.Remove
        Me.btnDel_Field1.Name = "btnDel_Field1"
        '
        'btnAdd_Field1
        '
        resources.ApplyResources(Me.btnAdd_Field1, "btnAdd_Field1")
        Me.btnAdd_Field1.ForeColor = System.Drawing.Color.Brown
        Me.btnAdd_Field1.Image = My.Resources.Resources.Add
        Me.btnAdd_Field1.Name = "btnAdd_Field1"
        '
        'ListView2
        '
        Me.ListView2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ListView2.CheckBoxes = True
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        resources.ApplyResources(Me.ListView2, "ListView2")
        Me.ListView2.Name = "ListView2"
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'lsvDS_Lop
        '
        Me.lsvDS_Lop.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lsvDS_Lop.CheckBoxes = True
        Me.lsvDS_Lop.FullRowSelect = True
        Me.lsvDS_Lop.GridLines = True
        Me.lsvDS_Lop.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        resources.ApplyResources(Me.lsvDS_Lop, "lsvDS_Lop")
        Me.lsvDS_Lop.Name = "lsvDS_Lop"
        Me.lsvDS_Lop.UseCompatibleStateImageBehavior = False
        Me.lsvDS_Lop.View = System.Windows.Forms.View.Details
        '
        'btnDel_Field2
        '
        resources.ApplyResources(Me.btnDel_Field2, "btnDel_Field2")
        Me.btnDel_Field2.ForeColor = System.Drawing.Color.Brown
        Me.btnDel_Field2.Image = My.Resources.Resources.Remove
        Me.btnDel_Field2.Name = "btnDel_Field2"
        '
        'btnAdd_Field2
        '
        resources.ApplyResources(Me.btnAdd_Field2, "btnAdd_Field2")
        Me.btnAdd_Field2.ForeColor = System.Drawing.Color.Brown
        Me.btnAdd_Field2.Image = My.Resources.Resources.Add
        Me.btnAdd_Field2.Name = "btnAdd_Field2"
        '
        'lblNum_sv2
        '
        resources.ApplyResources(Me.lblNum_sv2, "lblNum_sv2")
        Me.lblNum_sv2.Name = "lblNum_sv2"
        '
        'lblSo_sv2
        '
        resources.ApplyResources(Me.lblSo_sv2, "lblSo_sv2")
        Me.lblSo_sv2.Name = "lblSo_sv2"
        '
        'grdDanh_sach_Theolop
        '
        resources.ApplyResources(Me.grdDanh_sach_Theolop, "grdDanh_sach_Theolop")
        Me.grdDanh_sach_Theolop.CaptionVisible = False
        Me.grdDanh_sach_Theolop.DataMember = ""
        Me.grdDanh_sach_Theolop.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdDanh_sach_Theolop.Name = "grdDanh_sach_Theolop"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.ForeColor = System.Drawing.Color.Brown
        Me.Button1.Image = My.Resources.Resources.Remove
        Me.Button1.Name = "Button1"
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.ForeColor = System.Drawing.Color.Brown
        Me.Button2.Image = My.Resources.Resources.Add
        Me.Button2.Name = "Button2"
        '
        'lblNum_sv1
        '
        resources.ApplyResources(Me.lblNum_sv1, "lblNum_sv1")
        Me.lblNum_sv1.Name = "lblNum_sv1"
        '
        'lblSo_sv1
        '
        resources.ApplyResources(Me.lblSo_sv1, "lblSo_sv1")
        Me.lblSo_sv1.Name = "lblSo_sv1"
        '
        'cmbField1
        '
        Me.cmbField1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbField1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbField1, "cmbField1")
        Me.cmbField1.Name = "cmbField1"
        '
        'cmbValue1
        '
        Me.cmbValue1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbValue1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        resources.ApplyResources(Me.cmbValue1, "cmbValue1")
        Me.cmbValue1.Name = "cmbValue1"
        '
        'lblValues1
        '
        resources.ApplyResources(Me.lblValues1, "lblValues1")
        Me.lblValues1.BackColor = System.Drawing.Color.Transparent
        Me.lblValues1.Name = "lblValues1"
        '
        'lblFields
        '
        resources.ApplyResources(Me.lblFields, "lblFields")
        Me.lblFields.BackColor = System.Drawing.Color.Transparent
        Me.lblFields.Name = "lblFields"
        '
        'cmbOperator1
        '
        Me.cmbOperator1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbOperator1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbOperator1, "cmbOperator1")
        Me.cmbOperator1.Name = "cmbOperator1"
        '
        'CheckBox1
        '
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.Name = "CheckBox1"
        '
        'CheckBox2
        '
        resources.ApplyResources(Me.CheckBox2, "CheckBox2")
        Me.CheckBox2.Name = "CheckBox2"
        '
        'lblOperators
        '
        resources.ApplyResources(Me.lblOperators, "lblOperators")
        Me.lblOperators.BackColor = System.Drawing.Color.Transparent
        Me.lblOperators.Name = "lblOperators"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Name = "Label9"
        '
        'cmbCN
        '
        resources.ApplyResources(Me.cmbCN, "cmbCN")
        Me.cmbCN.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbCN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCN.Name = "cmbCN"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Name = "Label10"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Name = "Label11"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Name = "Label12"
        '
        'cmbKhoaHoc
        '
        Me.cmbKhoaHoc.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbKhoaHoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbKhoaHoc, "cmbKhoaHoc")
        Me.cmbKhoaHoc.Name = "cmbKhoaHoc"
        '
        'cmbKhoa
        '
        resources.ApplyResources(Me.cmbKhoa, "cmbKhoa")
        Me.cmbKhoa.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbKhoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKhoa.Name = "cmbKhoa"
        '
        'cmbHe
        '
        Me.cmbHe.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbHe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbHe, "cmbHe")
        Me.cmbHe.Name = "cmbHe"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Name = "Label13"
        '
        'cmbF1
        '
        Me.cmbF1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbF1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbF1, "cmbF1")
        Me.cmbF1.Name = "cmbF1"
        '
        'cmbValue
        '
        Me.cmbValue.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbValue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        resources.ApplyResources(Me.cmbValue, "cmbValue")
        Me.cmbValue.Name = "cmbValue"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Name = "Label14"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Name = "Label15"
        '
        'cmbOpera
        '
        Me.cmbOpera.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbOpera.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbOpera, "cmbOpera")
        Me.cmbOpera.Name = "cmbOpera"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Name = "Label16"
        '
        'ErrPro
        '
        Me.ErrPro.ContainerControl = Me
        Me.ErrPro.DataMember = ""
        '
        'grdDsLopChon
        '
        Me.grdDsLopChon.AllowUserToAddRows = False
        Me.grdDsLopChon.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdDsLopChon, "grdDsLopChon")
        Me.grdDsLopChon.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdDsLopChon.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDsLopChon.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdDsLopChon.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDsLopChon.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ten_lop})
        Me.grdDsLopChon.Name = "grdDsLopChon"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDsLopChon.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdDsLopChon.RowHeadersVisible = False
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.FalseValue = "False"
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        Me.Chon.TrueValue = "True"
        '
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        resources.ApplyResources(Me.Ten_lop, "Ten_lop")
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        '
        'grdHoSo
        '
        Me.grdHoSo.AllowUserToAddRows = False
        Me.grdHoSo.AllowUserToDeleteRows = False
        Me.grdHoSo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdHoSo.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdHoSo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdHoSo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdHoSo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.FieldName})
        resources.ApplyResources(Me.grdHoSo, "grdHoSo")
        Me.grdHoSo.Name = "grdHoSo"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdHoSo.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdHoSo.RowHeadersVisible = False
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn1.FalseValue = "0"
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn1, "DataGridViewCheckBoxColumn1")
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.TrueValue = "1"
        '
        'FieldName
        '
        Me.FieldName.DataPropertyName = "FieldName"
        resources.ApplyResources(Me.FieldName, "FieldName")
        Me.FieldName.Name = "FieldName"
        Me.FieldName.ReadOnly = True
        Me.FieldName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'grdViewDanhSachChon
        '
        Me.grdViewDanhSachChon.AllowUserToAddRows = False
        Me.grdViewDanhSachChon.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDanhSachChon, "grdViewDanhSachChon")
        Me.grdViewDanhSachChon.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDanhSachChon.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSachChon.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.grdViewDanhSachChon.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewDanhSachChon.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn3, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        Me.grdViewDanhSachChon.Name = "grdViewDanhSachChon"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSachChon.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.grdViewDanhSachChon.RowHeadersVisible = False
        '
        'DataGridViewCheckBoxColumn3
        '
        Me.DataGridViewCheckBoxColumn3.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn3.FalseValue = "0"
        Me.DataGridViewCheckBoxColumn3.Frozen = True
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn3, "DataGridViewCheckBoxColumn3")
        Me.DataGridViewCheckBoxColumn3.Name = "DataGridViewCheckBoxColumn3"
        Me.DataGridViewCheckBoxColumn3.TrueValue = "1"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Ngay_sinh"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "SBD"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'grdViewDanhSach
        '
        Me.grdViewDanhSach.AllowUserToAddRows = False
        Me.grdViewDanhSach.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDanhSach, "grdViewDanhSach")
        Me.grdViewDanhSach.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDanhSach.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSach.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.grdViewDanhSach.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewDanhSach.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn2, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        Me.grdViewDanhSach.Name = "grdViewDanhSach"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhSach.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.grdViewDanhSach.RowHeadersVisible = False
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn2.FalseValue = "0"
        Me.DataGridViewCheckBoxColumn2.Frozen = True
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn2, "DataGridViewCheckBoxColumn2")
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.TrueValue = "1"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Ho_ten"
        Me.DataGridViewTextBoxColumn4.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Ngay_sinh"
        Me.DataGridViewTextBoxColumn5.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "SBD"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'lblSo_sv
        '
        Me.lblSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.lblSo_sv.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.lblSo_sv, "lblSo_sv")
        Me.lblSo_sv.Name = "lblSo_sv"
        '
        'lblSo_sv_chon
        '
        resources.ApplyResources(Me.lblSo_sv_chon, "lblSo_sv_chon")
        Me.lblSo_sv_chon.BackColor = System.Drawing.Color.Transparent
        Me.lblSo_sv_chon.ForeColor = System.Drawing.Color.Red
        Me.lblSo_sv_chon.Name = "lblSo_sv_chon"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Name = "Label19"
        '
        'cmdSearch
        '
        Me.cmdSearch.Image = My.Resources.Resources.search_pointer
        resources.ApplyResources(Me.cmdSearch, "cmdSearch")
        Me.cmdSearch.Name = "cmdSearch"
        '
        'cmdProcess
        '
        resources.ApplyResources(Me.cmdProcess, "cmdProcess")
        Me.cmdProcess.Image = My.Resources.Resources.Save
        Me.cmdProcess.Name = "cmdProcess"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        resources.ApplyResources(Me.cmdDelete, "cmdDelete")
        Me.cmdDelete.Name = "cmdDelete"
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = My.Resources.Resources.Add
        resources.ApplyResources(Me.cmdAdd, "cmdAdd")
        Me.cmdAdd.Name = "cmdAdd"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSearch, Me.cmdSeach1, Me.cmdProcess, Me.cmdDelete, Me.cmdAdd, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSeach1
        '
        Me.cmdSeach1.Image = My.Resources.Resources.Search
        resources.ApplyResources(Me.cmdSeach1, "cmdSeach1")
        Me.cmdSeach1.Name = "cmdSeach1"
        '
        'grdHoSoSx
        '
        Me.grdHoSoSx.AllowUserToAddRows = False
        Me.grdHoSoSx.AllowUserToDeleteRows = False
        Me.grdHoSoSx.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdHoSoSx.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdHoSoSx.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.grdHoSoSx.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdHoSoSx.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn4, Me.DataGridViewTextBoxColumn7})
        resources.ApplyResources(Me.grdHoSoSx, "grdHoSoSx")
        Me.grdHoSoSx.Name = "grdHoSoSx"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdHoSoSx.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.grdHoSoSx.RowHeadersVisible = False
        '
        'DataGridViewCheckBoxColumn4
        '
        Me.DataGridViewCheckBoxColumn4.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn4.FalseValue = "0"
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn4, "DataGridViewCheckBoxColumn4")
        Me.DataGridViewCheckBoxColumn4.Name = "DataGridViewCheckBoxColumn4"
        Me.DataGridViewCheckBoxColumn4.TrueValue = "1"
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "FieldName"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Name = "Label18"
        '
        'btnRemove
        '
        Me.btnRemove.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnRemove, "btnRemove")
        Me.btnRemove.ForeColor = System.Drawing.Color.Brown
        Me.btnRemove.Image = My.Resources.Resources.Remove
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.UseVisualStyleBackColor = False
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.ForeColor = System.Drawing.Color.Brown
        Me.btnAdd.Image = My.Resources.Resources.Add
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'chkOld
        '
        Me.chkOld.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkOld, "chkOld")
        Me.chkOld.Name = "chkOld"
        Me.chkOld.UseVisualStyleBackColor = False
        '
        'frmPhanLop
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.chkOld)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.grdHoSoSx)
        Me.Controls.Add(Me.lblSo_sv_chon)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.lblSo_sv)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.grdViewDanhSach)
        Me.Controls.Add(Me.grdViewDanhSachChon)
        Me.Controls.Add(Me.grdHoSo)
        Me.Controls.Add(Me.grdDsLopChon)
        Me.Controls.Add(Me.cmbF1)
        Me.Controls.Add(Me.cmbValue)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.cmbOpera)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmbCN)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cmbKhoaHoc)
        Me.Controls.Add(Me.cmbKhoa)
        Me.Controls.Add(Me.cmbHe)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.optAll2)
        Me.Controls.Add(Me.optAll1)
        Me.Controls.Add(Me.btnReMove1)
        Me.Controls.Add(Me.btnAdd1)
        Me.Controls.Add(Me.ToolStrip)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.Name = "frmPhanLop"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdDanh_sach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdDanh_sach_Theolop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdDsLopChon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdHoSo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewDanhSachChon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdHoSoSx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnReMove1 As System.Windows.Forms.Button
    Friend WithEvents btnAdd1 As System.Windows.Forms.Button
    Friend WithEvents optAll2 As System.Windows.Forms.CheckBox
    Friend WithEvents optAll1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbID_cn As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbKhoa_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents cmbID_khoa As System.Windows.Forms.ComboBox
    Friend WithEvents cmbID_he As System.Windows.Forms.ComboBox
    Friend WithEvents grdDanh_sach As System.Windows.Forms.DataGrid
    Friend WithEvents chkKQ_truoc As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLop As System.Windows.Forms.LinkLabel
    Friend WithEvents lsvField_HoSo As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnDel_Field1 As System.Windows.Forms.Button
    Friend WithEvents btnAdd_Field1 As System.Windows.Forms.Button
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lsvDS_Lop As System.Windows.Forms.ListView
    Friend WithEvents btnDel_Field2 As System.Windows.Forms.Button
    Friend WithEvents btnAdd_Field2 As System.Windows.Forms.Button
    Friend WithEvents lblNum_sv2 As System.Windows.Forms.Label
    Friend WithEvents lblSo_sv2 As System.Windows.Forms.Label
    Friend WithEvents grdDanh_sach_Theolop As System.Windows.Forms.DataGrid
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lblNum_sv1 As System.Windows.Forms.Label
    Friend WithEvents lblSo_sv1 As System.Windows.Forms.Label
    Friend WithEvents cmbField1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbValue1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblValues1 As System.Windows.Forms.Label
    Friend WithEvents lblFields As System.Windows.Forms.Label
    Friend WithEvents cmbOperator1 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblOperators As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbCN As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbKhoaHoc As System.Windows.Forms.ComboBox
    Friend WithEvents cmbKhoa As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHe As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbF1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbValue As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbOpera As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ErrPro As System.Windows.Forms.ErrorProvider
    Friend WithEvents grdDsLopChon As System.Windows.Forms.DataGridView
    Friend WithEvents grdHoSo As System.Windows.Forms.DataGridView
    Friend WithEvents grdViewDanhSachChon As System.Windows.Forms.DataGridView
    Friend WithEvents grdViewDanhSach As System.Windows.Forms.DataGridView
    Friend WithEvents lblSo_sv As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblSo_sv_chon As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdSearch As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdProcess As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdHoSoSx As System.Windows.Forms.DataGridView
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents DataGridViewCheckBoxColumn3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn4 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents FieldName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkOld As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSeach1 As System.Windows.Forms.ToolStripButton
End Class
