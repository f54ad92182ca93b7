<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChiTieuTuyenSinh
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.GroupThongTin = New System.Windows.Forms.GroupBox()
        Me.txtChi_tieu_tuyen_sinh = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbNam_tuyen_sinh = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmbID_nganh = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbID_he = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.grdChiTieuTuyenSinh = New System.Windows.Forms.DataGridView()
        Me.ID_chi_tieu_tuyen_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID_he = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID_nganh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nam_tuyen_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_he = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_nganh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chi_tieu_tuyen_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupLoc = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbID_he_tim_kiem = New System.Windows.Forms.ComboBox()
        Me.cmbNam_tuyen_sinh_tim_kiem = New System.Windows.Forms.ComboBox()
        Me.cmbID_nganh_tim_kiem = New System.Windows.Forms.ComboBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.GroupThongTin.SuspendLayout()
        CType(Me.grdChiTieuTuyenSinh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupLoc.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdCancel, Me.cmdSave, Me.cmdDelete, Me.cmdExportExcel, Me.cmdClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(1084, 27)
        Me.ToolStrip1.TabIndex = 25
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdAdd
        '
        Me.cmdAdd.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdAdd.Image = My.Resources.Resources.Add
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(67, 24)
        Me.cmdAdd.Text = "Thêm"
        '
        'cmdEdit
        '
        Me.cmdEdit.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdEdit.Image = My.Resources.Resources.Edit
        Me.cmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(57, 24)
        Me.cmdEdit.Text = "Sửa"
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdCancel.Image = My.Resources.Resources.Cancel
        Me.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(55, 24)
        Me.cmdCancel.Text = "Hủy"
        Me.cmdCancel.Visible = False
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(56, 24)
        Me.cmdSave.Text = "Lưu"
        Me.cmdSave.Visible = False
        '
        'cmdDelete
        '
        Me.cmdDelete.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(55, 24)
        Me.cmdDelete.Text = "Xóa"
        '
        'cmdExportExcel
        '
        Me.cmdExportExcel.Image = My.Resources.Resources.excel
        Me.cmdExportExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExportExcel.Name = "cmdExportExcel"
        Me.cmdExportExcel.Size = New System.Drawing.Size(95, 24)
        Me.cmdExportExcel.Text = "Xuất excel"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(68, 24)
        Me.cmdClose.Text = "Thoát"
        '
        'GroupThongTin
        '
        Me.GroupThongTin.Controls.Add(Me.txtChi_tieu_tuyen_sinh)
        Me.GroupThongTin.Controls.Add(Me.Label2)
        Me.GroupThongTin.Controls.Add(Me.cmbNam_tuyen_sinh)
        Me.GroupThongTin.Controls.Add(Me.Label27)
        Me.GroupThongTin.Controls.Add(Me.cmbID_nganh)
        Me.GroupThongTin.Controls.Add(Me.Label1)
        Me.GroupThongTin.Controls.Add(Me.cmbID_he)
        Me.GroupThongTin.Controls.Add(Me.Label15)
        Me.GroupThongTin.Enabled = False
        Me.GroupThongTin.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupThongTin.Location = New System.Drawing.Point(7, 30)
        Me.GroupThongTin.Name = "GroupThongTin"
        Me.GroupThongTin.Size = New System.Drawing.Size(1077, 68)
        Me.GroupThongTin.TabIndex = 26
        Me.GroupThongTin.TabStop = False
        Me.GroupThongTin.Text = "Thông tin chỉ tiêu tuyển sinh"
        '
        'txtChi_tieu_tuyen_sinh
        '
        Me.txtChi_tieu_tuyen_sinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtChi_tieu_tuyen_sinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtChi_tieu_tuyen_sinh.ForeColor = System.Drawing.Color.Navy
        Me.txtChi_tieu_tuyen_sinh.Location = New System.Drawing.Point(989, 30)
        Me.txtChi_tieu_tuyen_sinh.MaxLength = 12
        Me.txtChi_tieu_tuyen_sinh.Name = "txtChi_tieu_tuyen_sinh"
        Me.txtChi_tieu_tuyen_sinh.Size = New System.Drawing.Size(81, 23)
        Me.txtChi_tieu_tuyen_sinh.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(916, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 23)
        Me.Label2.TabIndex = 215
        Me.Label2.Text = "Chỉ tiêu:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbNam_tuyen_sinh
        '
        Me.cmbNam_tuyen_sinh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_tuyen_sinh.DropDownWidth = 160
        Me.cmbNam_tuyen_sinh.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNam_tuyen_sinh.Location = New System.Drawing.Point(119, 29)
        Me.cmbNam_tuyen_sinh.Name = "cmbNam_tuyen_sinh"
        Me.cmbNam_tuyen_sinh.Size = New System.Drawing.Size(76, 24)
        Me.cmbNam_tuyen_sinh.TabIndex = 44
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(4, 29)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(111, 24)
        Me.Label27.TabIndex = 45
        Me.Label27.Text = "Năm tuyển sinh:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_nganh
        '
        Me.cmbID_nganh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_nganh.DropDownWidth = 350
        Me.cmbID_nganh.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbID_nganh.Location = New System.Drawing.Point(556, 29)
        Me.cmbID_nganh.Name = "cmbID_nganh"
        Me.cmbID_nganh.Size = New System.Drawing.Size(320, 24)
        Me.cmbID_nganh.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(494, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 24)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "Ngành:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_he
        '
        Me.cmbID_he.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_he.DropDownWidth = 350
        Me.cmbID_he.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbID_he.Location = New System.Drawing.Point(260, 29)
        Me.cmbID_he.Name = "cmbID_he"
        Me.cmbID_he.Size = New System.Drawing.Size(228, 24)
        Me.cmbID_he.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(197, 29)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(59, 24)
        Me.Label15.TabIndex = 36
        Me.Label15.Text = "Tên hệ:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grdChiTieuTuyenSinh
        '
        Me.grdChiTieuTuyenSinh.AccessibleRole = System.Windows.Forms.AccessibleRole.Equation
        Me.grdChiTieuTuyenSinh.AllowUserToAddRows = False
        Me.grdChiTieuTuyenSinh.AllowUserToDeleteRows = False
        Me.grdChiTieuTuyenSinh.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdChiTieuTuyenSinh.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdChiTieuTuyenSinh.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdChiTieuTuyenSinh.ColumnHeadersHeight = 40
        Me.grdChiTieuTuyenSinh.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_chi_tieu_tuyen_sinh, Me.ID_he, Me.ID_nganh, Me.Nam_tuyen_sinh, Me.Ten_he, Me.Ten_nganh, Me.Chi_tieu_tuyen_sinh})
        Me.grdChiTieuTuyenSinh.Location = New System.Drawing.Point(0, 161)
        Me.grdChiTieuTuyenSinh.Name = "grdChiTieuTuyenSinh"
        Me.grdChiTieuTuyenSinh.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdChiTieuTuyenSinh.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdChiTieuTuyenSinh.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdChiTieuTuyenSinh.Size = New System.Drawing.Size(1084, 448)
        Me.grdChiTieuTuyenSinh.TabIndex = 0
        '
        'ID_chi_tieu_tuyen_sinh
        '
        Me.ID_chi_tieu_tuyen_sinh.DataPropertyName = "ID_chi_tieu_tuyen_sinh"
        Me.ID_chi_tieu_tuyen_sinh.HeaderText = "ID_chi_tieu_tuyen_sinh"
        Me.ID_chi_tieu_tuyen_sinh.Name = "ID_chi_tieu_tuyen_sinh"
        Me.ID_chi_tieu_tuyen_sinh.Visible = False
        '
        'ID_he
        '
        Me.ID_he.DataPropertyName = "ID_he"
        Me.ID_he.HeaderText = "ID_he"
        Me.ID_he.Name = "ID_he"
        Me.ID_he.ReadOnly = True
        Me.ID_he.Visible = False
        '
        'ID_nganh
        '
        Me.ID_nganh.DataPropertyName = "ID_nganh"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ID_nganh.DefaultCellStyle = DataGridViewCellStyle3
        Me.ID_nganh.HeaderText = "ID_chuyen_nganh"
        Me.ID_nganh.MinimumWidth = 40
        Me.ID_nganh.Name = "ID_nganh"
        Me.ID_nganh.ReadOnly = True
        Me.ID_nganh.Visible = False
        '
        'Nam_tuyen_sinh
        '
        Me.Nam_tuyen_sinh.DataPropertyName = "Nam_tuyen_sinh"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Nam_tuyen_sinh.DefaultCellStyle = DataGridViewCellStyle4
        Me.Nam_tuyen_sinh.HeaderText = "Năm"
        Me.Nam_tuyen_sinh.MinimumWidth = 80
        Me.Nam_tuyen_sinh.Name = "Nam_tuyen_sinh"
        Me.Nam_tuyen_sinh.ReadOnly = True
        Me.Nam_tuyen_sinh.Width = 80
        '
        'Ten_he
        '
        Me.Ten_he.DataPropertyName = "Ten_he"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_he.DefaultCellStyle = DataGridViewCellStyle5
        Me.Ten_he.HeaderText = "Tên hệ"
        Me.Ten_he.MinimumWidth = 250
        Me.Ten_he.Name = "Ten_he"
        Me.Ten_he.ReadOnly = True
        Me.Ten_he.Width = 250
        '
        'Ten_nganh
        '
        Me.Ten_nganh.DataPropertyName = "Ten_nganh"
        Me.Ten_nganh.HeaderText = "Ngành"
        Me.Ten_nganh.MinimumWidth = 300
        Me.Ten_nganh.Name = "Ten_nganh"
        Me.Ten_nganh.ReadOnly = True
        Me.Ten_nganh.Width = 300
        '
        'Chi_tieu_tuyen_sinh
        '
        Me.Chi_tieu_tuyen_sinh.DataPropertyName = "Chi_tieu_tuyen_sinh"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Chi_tieu_tuyen_sinh.DefaultCellStyle = DataGridViewCellStyle6
        Me.Chi_tieu_tuyen_sinh.HeaderText = "Chỉ tiêu"
        Me.Chi_tieu_tuyen_sinh.MinimumWidth = 100
        Me.Chi_tieu_tuyen_sinh.Name = "Chi_tieu_tuyen_sinh"
        Me.Chi_tieu_tuyen_sinh.ReadOnly = True
        '
        'GroupLoc
        '
        Me.GroupLoc.Controls.Add(Me.Label4)
        Me.GroupLoc.Controls.Add(Me.Label3)
        Me.GroupLoc.Controls.Add(Me.Label5)
        Me.GroupLoc.Controls.Add(Me.cmbID_he_tim_kiem)
        Me.GroupLoc.Controls.Add(Me.cmbNam_tuyen_sinh_tim_kiem)
        Me.GroupLoc.Controls.Add(Me.cmbID_nganh_tim_kiem)
        Me.GroupLoc.Location = New System.Drawing.Point(7, 104)
        Me.GroupLoc.Name = "GroupLoc"
        Me.GroupLoc.Size = New System.Drawing.Size(1065, 51)
        Me.GroupLoc.TabIndex = 28
        Me.GroupLoc.TabStop = False
        Me.GroupLoc.Text = "Điều kiện lọc "
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(494, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 24)
        Me.Label4.TabIndex = 218
        Me.Label4.Text = "Ngành:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(201, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 24)
        Me.Label3.TabIndex = 217
        Me.Label3.Text = "Tên hệ:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(4, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(111, 24)
        Me.Label5.TabIndex = 216
        Me.Label5.Text = "Năm tuyển sinh:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_he_tim_kiem
        '
        Me.cmbID_he_tim_kiem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_he_tim_kiem.DropDownWidth = 350
        Me.cmbID_he_tim_kiem.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbID_he_tim_kiem.Location = New System.Drawing.Point(260, 17)
        Me.cmbID_he_tim_kiem.Name = "cmbID_he_tim_kiem"
        Me.cmbID_he_tim_kiem.Size = New System.Drawing.Size(228, 24)
        Me.cmbID_he_tim_kiem.TabIndex = 0
        '
        'cmbNam_tuyen_sinh_tim_kiem
        '
        Me.cmbNam_tuyen_sinh_tim_kiem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_tuyen_sinh_tim_kiem.DropDownWidth = 160
        Me.cmbNam_tuyen_sinh_tim_kiem.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNam_tuyen_sinh_tim_kiem.Location = New System.Drawing.Point(119, 18)
        Me.cmbNam_tuyen_sinh_tim_kiem.Name = "cmbNam_tuyen_sinh_tim_kiem"
        Me.cmbNam_tuyen_sinh_tim_kiem.Size = New System.Drawing.Size(76, 24)
        Me.cmbNam_tuyen_sinh_tim_kiem.TabIndex = 44
        '
        'cmbID_nganh_tim_kiem
        '
        Me.cmbID_nganh_tim_kiem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_nganh_tim_kiem.DropDownWidth = 350
        Me.cmbID_nganh_tim_kiem.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbID_nganh_tim_kiem.Location = New System.Drawing.Point(556, 17)
        Me.cmbID_nganh_tim_kiem.Name = "cmbID_nganh_tim_kiem"
        Me.cmbID_nganh_tim_kiem.Size = New System.Drawing.Size(320, 24)
        Me.cmbID_nganh_tim_kiem.TabIndex = 1
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmChiTieuTuyenSinh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 611)
        Me.Controls.Add(Me.GroupLoc)
        Me.Controls.Add(Me.grdChiTieuTuyenSinh)
        Me.Controls.Add(Me.GroupThongTin)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmChiTieuTuyenSinh"
        Me.Text = "Quản lý chỉ tiêu tuyển sinh"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupThongTin.ResumeLayout(False)
        Me.GroupThongTin.PerformLayout()
        CType(Me.grdChiTieuTuyenSinh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupLoc.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupThongTin As System.Windows.Forms.GroupBox
    Friend WithEvents grdChiTieuTuyenSinh As System.Windows.Forms.DataGridView
    Friend WithEvents cmbID_he As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbID_nganh As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupLoc As System.Windows.Forms.GroupBox
    Public WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmbNam_tuyen_sinh As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtChi_tieu_tuyen_sinh As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbID_he_tim_kiem As System.Windows.Forms.ComboBox
    Friend WithEvents cmbID_nganh_tim_kiem As System.Windows.Forms.ComboBox
    Friend WithEvents cmbNam_tuyen_sinh_tim_kiem As System.Windows.Forms.ComboBox
    Friend WithEvents ID_chi_tieu_tuyen_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID_he As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID_nganh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_tuyen_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_he As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_nganh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chi_tieu_tuyen_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
