<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTruongTHPT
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.GroupThongTin = New System.Windows.Forms.GroupBox
        Me.chkTruong_DTNT = New System.Windows.Forms.CheckBox
        Me.txtDia_chi_truong_THPT = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTen_truong_THPT = New System.Windows.Forms.TextBox
        Me.lblHo_ten = New System.Windows.Forms.Label
        Me.txtMa_truong_THPT = New System.Windows.Forms.TextBox
        Me.lblMa_sv = New System.Windows.Forms.Label
        Me.cmbKhu_vuc = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbHuyen = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbTinh = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.grdDanhSachTruongTHPT = New System.Windows.Forms.DataGridView
        Me.ID_kv_THPT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ID_truong_THPT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma_tinh_THPT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_tinh_THPT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma_huyen_THPT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_huyen_THPT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma_truong_THPT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_truong_THPT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Dia_chi_truong_THPT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Khu_vuc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Truong_DTNT = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.GroupLoc = New System.Windows.Forms.GroupBox
        Me.txtTen_truong_tim_kiem = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbHuyen_timkiem = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbTinh_timkiem = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.GroupThongTin.SuspendLayout()
        CType(Me.grdDanhSachTruongTHPT, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.cmdAdd.Size = New System.Drawing.Size(68, 24)
        Me.cmdAdd.Text = "Thêm"
        '
        'cmdEdit
        '
        Me.cmdEdit.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdEdit.Image = My.Resources.Resources.Edit
        Me.cmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(58, 24)
        Me.cmdEdit.Text = "Sửa"
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdCancel.Image = My.Resources.Resources.Cancel
        Me.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(56, 24)
        Me.cmdCancel.Text = "Hủy"
        Me.cmdCancel.Visible = False
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(57, 24)
        Me.cmdSave.Text = "Lưu"
        Me.cmdSave.Visible = False
        '
        'cmdDelete
        '
        Me.cmdDelete.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(56, 24)
        Me.cmdDelete.Text = "Xóa"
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
        'GroupThongTin
        '
        Me.GroupThongTin.Controls.Add(Me.chkTruong_DTNT)
        Me.GroupThongTin.Controls.Add(Me.txtDia_chi_truong_THPT)
        Me.GroupThongTin.Controls.Add(Me.Label2)
        Me.GroupThongTin.Controls.Add(Me.txtTen_truong_THPT)
        Me.GroupThongTin.Controls.Add(Me.lblHo_ten)
        Me.GroupThongTin.Controls.Add(Me.txtMa_truong_THPT)
        Me.GroupThongTin.Controls.Add(Me.lblMa_sv)
        Me.GroupThongTin.Controls.Add(Me.cmbKhu_vuc)
        Me.GroupThongTin.Controls.Add(Me.Label3)
        Me.GroupThongTin.Controls.Add(Me.cmbHuyen)
        Me.GroupThongTin.Controls.Add(Me.Label1)
        Me.GroupThongTin.Controls.Add(Me.cmbTinh)
        Me.GroupThongTin.Controls.Add(Me.Label15)
        Me.GroupThongTin.Enabled = False
        Me.GroupThongTin.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupThongTin.Location = New System.Drawing.Point(0, 30)
        Me.GroupThongTin.Name = "GroupThongTin"
        Me.GroupThongTin.Size = New System.Drawing.Size(1084, 97)
        Me.GroupThongTin.TabIndex = 26
        Me.GroupThongTin.TabStop = False
        Me.GroupThongTin.Text = "Thông tin trường THPT"
        '
        'chkTruong_DTNT
        '
        Me.chkTruong_DTNT.AutoSize = True
        Me.chkTruong_DTNT.Location = New System.Drawing.Point(895, 28)
        Me.chkTruong_DTNT.Name = "chkTruong_DTNT"
        Me.chkTruong_DTNT.Size = New System.Drawing.Size(169, 20)
        Me.chkTruong_DTNT.TabIndex = 3
        Me.chkTruong_DTNT.Text = "Trường dân tộc nội trú"
        Me.chkTruong_DTNT.UseVisualStyleBackColor = True
        '
        'txtDia_chi_truong_THPT
        '
        Me.txtDia_chi_truong_THPT.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDia_chi_truong_THPT.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDia_chi_truong_THPT.ForeColor = System.Drawing.Color.Navy
        Me.txtDia_chi_truong_THPT.Location = New System.Drawing.Point(681, 56)
        Me.txtDia_chi_truong_THPT.MaxLength = 200
        Me.txtDia_chi_truong_THPT.Name = "txtDia_chi_truong_THPT"
        Me.txtDia_chi_truong_THPT.Size = New System.Drawing.Size(391, 23)
        Me.txtDia_chi_truong_THPT.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(603, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 23)
        Me.Label2.TabIndex = 213
        Me.Label2.Text = "Địa chỉ:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTen_truong_THPT
        '
        Me.txtTen_truong_THPT.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTen_truong_THPT.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtTen_truong_THPT.ForeColor = System.Drawing.Color.Navy
        Me.txtTen_truong_THPT.Location = New System.Drawing.Point(396, 56)
        Me.txtTen_truong_THPT.MaxLength = 100
        Me.txtTen_truong_THPT.Name = "txtTen_truong_THPT"
        Me.txtTen_truong_THPT.Size = New System.Drawing.Size(196, 23)
        Me.txtTen_truong_THPT.TabIndex = 5
        '
        'lblHo_ten
        '
        Me.lblHo_ten.BackColor = System.Drawing.Color.Transparent
        Me.lblHo_ten.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblHo_ten.ForeColor = System.Drawing.Color.Black
        Me.lblHo_ten.Location = New System.Drawing.Point(283, 56)
        Me.lblHo_ten.Name = "lblHo_ten"
        Me.lblHo_ten.Size = New System.Drawing.Size(107, 23)
        Me.lblHo_ten.TabIndex = 213
        Me.lblHo_ten.Text = "Tên trường:"
        Me.lblHo_ten.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMa_truong_THPT
        '
        Me.txtMa_truong_THPT.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtMa_truong_THPT.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtMa_truong_THPT.ForeColor = System.Drawing.Color.Navy
        Me.txtMa_truong_THPT.Location = New System.Drawing.Point(131, 56)
        Me.txtMa_truong_THPT.MaxLength = 10
        Me.txtMa_truong_THPT.Name = "txtMa_truong_THPT"
        Me.txtMa_truong_THPT.Size = New System.Drawing.Size(147, 23)
        Me.txtMa_truong_THPT.TabIndex = 4
        '
        'lblMa_sv
        '
        Me.lblMa_sv.BackColor = System.Drawing.Color.Transparent
        Me.lblMa_sv.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblMa_sv.ForeColor = System.Drawing.Color.Black
        Me.lblMa_sv.Location = New System.Drawing.Point(32, 56)
        Me.lblMa_sv.Name = "lblMa_sv"
        Me.lblMa_sv.Size = New System.Drawing.Size(93, 23)
        Me.lblMa_sv.TabIndex = 211
        Me.lblMa_sv.Text = "Mã trường:"
        Me.lblMa_sv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbKhu_vuc
        '
        Me.cmbKhu_vuc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKhu_vuc.DropDownWidth = 350
        Me.cmbKhu_vuc.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbKhu_vuc.Location = New System.Drawing.Point(681, 25)
        Me.cmbKhu_vuc.Name = "cmbKhu_vuc"
        Me.cmbKhu_vuc.Size = New System.Drawing.Size(196, 24)
        Me.cmbKhu_vuc.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(595, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 24)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "Khu vực:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbHuyen
        '
        Me.cmbHuyen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHuyen.DropDownWidth = 350
        Me.cmbHuyen.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbHuyen.Location = New System.Drawing.Point(396, 25)
        Me.cmbHuyen.Name = "cmbHuyen"
        Me.cmbHuyen.Size = New System.Drawing.Size(196, 24)
        Me.cmbHuyen.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(310, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 24)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "Tên huyện:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTinh
        '
        Me.cmbTinh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTinh.DropDownWidth = 350
        Me.cmbTinh.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTinh.Location = New System.Drawing.Point(131, 25)
        Me.cmbTinh.Name = "cmbTinh"
        Me.cmbTinh.Size = New System.Drawing.Size(147, 24)
        Me.cmbTinh.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(45, 25)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 24)
        Me.Label15.TabIndex = 36
        Me.Label15.Text = "Tên tỉnh:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grdDanhSachTruongTHPT
        '
        Me.grdDanhSachTruongTHPT.AllowUserToAddRows = False
        Me.grdDanhSachTruongTHPT.AllowUserToDeleteRows = False
        Me.grdDanhSachTruongTHPT.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdDanhSachTruongTHPT.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachTruongTHPT.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.grdDanhSachTruongTHPT.ColumnHeadersHeight = 40
        Me.grdDanhSachTruongTHPT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_kv_THPT, Me.ID_truong_THPT, Me.Ma_tinh_THPT, Me.Ten_tinh_THPT, Me.Ma_huyen_THPT, Me.Ten_huyen_THPT, Me.Ma_truong_THPT, Me.Ten_truong_THPT, Me.Dia_chi_truong_THPT, Me.Khu_vuc, Me.Truong_DTNT})
        Me.grdDanhSachTruongTHPT.Location = New System.Drawing.Point(0, 190)
        Me.grdDanhSachTruongTHPT.Name = "grdDanhSachTruongTHPT"
        Me.grdDanhSachTruongTHPT.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachTruongTHPT.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.grdDanhSachTruongTHPT.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdDanhSachTruongTHPT.Size = New System.Drawing.Size(1084, 419)
        Me.grdDanhSachTruongTHPT.TabIndex = 0
        '
        'ID_kv_THPT
        '
        Me.ID_kv_THPT.DataPropertyName = "ID_kv_THPT"
        Me.ID_kv_THPT.HeaderText = "ID_kv_THPT"
        Me.ID_kv_THPT.Name = "ID_kv_THPT"
        Me.ID_kv_THPT.Visible = False
        '
        'ID_truong_THPT
        '
        Me.ID_truong_THPT.DataPropertyName = "ID_truong_THPT"
        Me.ID_truong_THPT.HeaderText = "ID_truong_THPT"
        Me.ID_truong_THPT.Name = "ID_truong_THPT"
        Me.ID_truong_THPT.ReadOnly = True
        Me.ID_truong_THPT.Visible = False
        '
        'Ma_tinh_THPT
        '
        Me.Ma_tinh_THPT.DataPropertyName = "Ma_tinh_THPT"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_tinh_THPT.DefaultCellStyle = DataGridViewCellStyle8
        Me.Ma_tinh_THPT.HeaderText = "Mã tỉnh"
        Me.Ma_tinh_THPT.MinimumWidth = 40
        Me.Ma_tinh_THPT.Name = "Ma_tinh_THPT"
        Me.Ma_tinh_THPT.ReadOnly = True
        '
        'Ten_tinh_THPT
        '
        Me.Ten_tinh_THPT.DataPropertyName = "Ten_tinh_THPT"
        Me.Ten_tinh_THPT.HeaderText = "Tên tỉnh"
        Me.Ten_tinh_THPT.MinimumWidth = 120
        Me.Ten_tinh_THPT.Name = "Ten_tinh_THPT"
        Me.Ten_tinh_THPT.ReadOnly = True
        Me.Ten_tinh_THPT.Width = 120
        '
        'Ma_huyen_THPT
        '
        Me.Ma_huyen_THPT.DataPropertyName = "Ma_huyen_THPT"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_huyen_THPT.DefaultCellStyle = DataGridViewCellStyle9
        Me.Ma_huyen_THPT.HeaderText = "Mã quận/huyện"
        Me.Ma_huyen_THPT.MinimumWidth = 40
        Me.Ma_huyen_THPT.Name = "Ma_huyen_THPT"
        Me.Ma_huyen_THPT.ReadOnly = True
        '
        'Ten_huyen_THPT
        '
        Me.Ten_huyen_THPT.DataPropertyName = "Ten_huyen_THPT"
        Me.Ten_huyen_THPT.HeaderText = "Tên quận/huyện"
        Me.Ten_huyen_THPT.MinimumWidth = 120
        Me.Ten_huyen_THPT.Name = "Ten_huyen_THPT"
        Me.Ten_huyen_THPT.ReadOnly = True
        Me.Ten_huyen_THPT.Width = 120
        '
        'Ma_truong_THPT
        '
        Me.Ma_truong_THPT.DataPropertyName = "Ma_truong_THPT"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_truong_THPT.DefaultCellStyle = DataGridViewCellStyle10
        Me.Ma_truong_THPT.HeaderText = "Mã trường"
        Me.Ma_truong_THPT.MinimumWidth = 40
        Me.Ma_truong_THPT.Name = "Ma_truong_THPT"
        Me.Ma_truong_THPT.ReadOnly = True
        '
        'Ten_truong_THPT
        '
        Me.Ten_truong_THPT.DataPropertyName = "Ten_truong_THPT"
        Me.Ten_truong_THPT.HeaderText = "Tên trường"
        Me.Ten_truong_THPT.MinimumWidth = 200
        Me.Ten_truong_THPT.Name = "Ten_truong_THPT"
        Me.Ten_truong_THPT.ReadOnly = True
        Me.Ten_truong_THPT.Width = 200
        '
        'Dia_chi_truong_THPT
        '
        Me.Dia_chi_truong_THPT.DataPropertyName = "Dia_chi_truong_THPT"
        Me.Dia_chi_truong_THPT.HeaderText = "Địa chỉ"
        Me.Dia_chi_truong_THPT.MinimumWidth = 250
        Me.Dia_chi_truong_THPT.Name = "Dia_chi_truong_THPT"
        Me.Dia_chi_truong_THPT.ReadOnly = True
        Me.Dia_chi_truong_THPT.Width = 250
        '
        'Khu_vuc
        '
        Me.Khu_vuc.DataPropertyName = "Khu_vuc"
        Me.Khu_vuc.HeaderText = "Khu vực"
        Me.Khu_vuc.MinimumWidth = 80
        Me.Khu_vuc.Name = "Khu_vuc"
        Me.Khu_vuc.ReadOnly = True
        Me.Khu_vuc.Width = 80
        '
        'Truong_DTNT
        '
        Me.Truong_DTNT.DataPropertyName = "Truong_DTNT"
        Me.Truong_DTNT.FalseValue = "0"
        Me.Truong_DTNT.HeaderText = "DTNT"
        Me.Truong_DTNT.Name = "Truong_DTNT"
        Me.Truong_DTNT.ReadOnly = True
        Me.Truong_DTNT.TrueValue = "1"
        '
        'GroupLoc
        '
        Me.GroupLoc.Controls.Add(Me.txtTen_truong_tim_kiem)
        Me.GroupLoc.Controls.Add(Me.Label6)
        Me.GroupLoc.Controls.Add(Me.cmbHuyen_timkiem)
        Me.GroupLoc.Controls.Add(Me.Label4)
        Me.GroupLoc.Controls.Add(Me.cmbTinh_timkiem)
        Me.GroupLoc.Controls.Add(Me.Label5)
        Me.GroupLoc.Location = New System.Drawing.Point(0, 133)
        Me.GroupLoc.Name = "GroupLoc"
        Me.GroupLoc.Size = New System.Drawing.Size(1084, 51)
        Me.GroupLoc.TabIndex = 28
        Me.GroupLoc.TabStop = False
        Me.GroupLoc.Text = "Điều kiện lọc "
        '
        'txtTen_truong_tim_kiem
        '
        Me.txtTen_truong_tim_kiem.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTen_truong_tim_kiem.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtTen_truong_tim_kiem.ForeColor = System.Drawing.Color.Navy
        Me.txtTen_truong_tim_kiem.Location = New System.Drawing.Point(789, 17)
        Me.txtTen_truong_tim_kiem.MaxLength = 200
        Me.txtTen_truong_tim_kiem.Name = "txtTen_truong_tim_kiem"
        Me.txtTen_truong_tim_kiem.Size = New System.Drawing.Size(283, 23)
        Me.txtTen_truong_tim_kiem.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(603, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(180, 23)
        Me.Label6.TabIndex = 215
        Me.Label6.Text = "Mã trường, tên trường:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbHuyen_timkiem
        '
        Me.cmbHuyen_timkiem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHuyen_timkiem.DropDownWidth = 350
        Me.cmbHuyen_timkiem.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbHuyen_timkiem.Location = New System.Drawing.Point(396, 17)
        Me.cmbHuyen_timkiem.Name = "cmbHuyen_timkiem"
        Me.cmbHuyen_timkiem.Size = New System.Drawing.Size(196, 24)
        Me.cmbHuyen_timkiem.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(310, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 24)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "Tên huyện:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTinh_timkiem
        '
        Me.cmbTinh_timkiem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTinh_timkiem.DropDownWidth = 350
        Me.cmbTinh_timkiem.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTinh_timkiem.Location = New System.Drawing.Point(131, 17)
        Me.cmbTinh_timkiem.Name = "cmbTinh_timkiem"
        Me.cmbTinh_timkiem.Size = New System.Drawing.Size(147, 24)
        Me.cmbTinh_timkiem.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(45, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 24)
        Me.Label5.TabIndex = 39
        Me.Label5.Text = "Tên tỉnh:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmTruongTHPT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 611)
        Me.Controls.Add(Me.GroupLoc)
        Me.Controls.Add(Me.grdDanhSachTruongTHPT)
        Me.Controls.Add(Me.GroupThongTin)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmTruongTHPT"
        Me.Text = "Danh sách trường THPT"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupThongTin.ResumeLayout(False)
        Me.GroupThongTin.PerformLayout()
        CType(Me.grdDanhSachTruongTHPT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupLoc.ResumeLayout(False)
        Me.GroupLoc.PerformLayout()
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
    Friend WithEvents grdDanhSachTruongTHPT As System.Windows.Forms.DataGridView
    Friend WithEvents cmbTinh As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbHuyen As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDia_chi_truong_THPT As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTen_truong_THPT As System.Windows.Forms.TextBox
    Friend WithEvents lblHo_ten As System.Windows.Forms.Label
    Friend WithEvents txtMa_truong_THPT As System.Windows.Forms.TextBox
    Friend WithEvents lblMa_sv As System.Windows.Forms.Label
    Friend WithEvents cmbKhu_vuc As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupLoc As System.Windows.Forms.GroupBox
    Friend WithEvents txtTen_truong_tim_kiem As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbHuyen_timkiem As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbTinh_timkiem As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkTruong_DTNT As System.Windows.Forms.CheckBox
    Friend WithEvents ID_kv_THPT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID_truong_THPT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_tinh_THPT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_tinh_THPT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_huyen_THPT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_huyen_THPT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_truong_THPT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_truong_THPT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dia_chi_truong_THPT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Khu_vuc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Truong_DTNT As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
