<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChiTieuTuyenSinhEVRIMEX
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.grdChiTieuTuyenSinh = New System.Windows.Forms.DataGridView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbID_he_tim_kiem = New System.Windows.Forms.ComboBox()
        Me.cmbNam_tuyen_sinh_tim_kiem = New System.Windows.Forms.ComboBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grdViewTohopxet = New System.Windows.Forms.DataGridView()
        Me.Ma_to_hop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_to_hop_xet_tuyen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem_chenh_to_hop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ma_nganh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_nganh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chi_tieu_tuyen_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chi_tieu_tuyen_sinh1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem_san_xet_tuyen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_thi_sinh_da_trung_tuyen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Phan_tram_trung_tuyen1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_thi_sinh_da_trung_tuyen1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdChiTieuTuyenSinh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewTohopxet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdExportExcel, Me.cmdClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(1348, 27)
        Me.ToolStrip1.TabIndex = 25
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(57, 24)
        Me.cmdSave.Text = "Lưu"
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
        'grdChiTieuTuyenSinh
        '
        Me.grdChiTieuTuyenSinh.AccessibleRole = System.Windows.Forms.AccessibleRole.Equation
        Me.grdChiTieuTuyenSinh.AllowUserToAddRows = False
        Me.grdChiTieuTuyenSinh.AllowUserToDeleteRows = False
        Me.grdChiTieuTuyenSinh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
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
        Me.grdChiTieuTuyenSinh.ColumnHeadersHeight = 60
        Me.grdChiTieuTuyenSinh.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ma_nganh, Me.Ten_nganh, Me.Chi_tieu_tuyen_sinh, Me.Chi_tieu_tuyen_sinh1, Me.Diem_san_xet_tuyen, Me.So_thi_sinh_da_trung_tuyen, Me.Phan_tram_trung_tuyen1, Me.So_thi_sinh_da_trung_tuyen1})
        Me.grdChiTieuTuyenSinh.Location = New System.Drawing.Point(0, 60)
        Me.grdChiTieuTuyenSinh.Name = "grdChiTieuTuyenSinh"
        Me.grdChiTieuTuyenSinh.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdChiTieuTuyenSinh.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.grdChiTieuTuyenSinh.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdChiTieuTuyenSinh.Size = New System.Drawing.Size(1348, 304)
        Me.grdChiTieuTuyenSinh.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(205, 30)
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
        Me.Label5.Location = New System.Drawing.Point(9, 30)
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
        Me.cmbID_he_tim_kiem.Location = New System.Drawing.Point(264, 30)
        Me.cmbID_he_tim_kiem.Name = "cmbID_he_tim_kiem"
        Me.cmbID_he_tim_kiem.Size = New System.Drawing.Size(228, 24)
        Me.cmbID_he_tim_kiem.TabIndex = 0
        '
        'cmbNam_tuyen_sinh_tim_kiem
        '
        Me.cmbNam_tuyen_sinh_tim_kiem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_tuyen_sinh_tim_kiem.DropDownWidth = 160
        Me.cmbNam_tuyen_sinh_tim_kiem.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNam_tuyen_sinh_tim_kiem.Location = New System.Drawing.Point(124, 30)
        Me.cmbNam_tuyen_sinh_tim_kiem.Name = "cmbNam_tuyen_sinh_tim_kiem"
        Me.cmbNam_tuyen_sinh_tim_kiem.Size = New System.Drawing.Size(76, 24)
        Me.cmbNam_tuyen_sinh_tim_kiem.TabIndex = 44
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'grdViewTohopxet
        '
        Me.grdViewTohopxet.AccessibleRole = System.Windows.Forms.AccessibleRole.Equation
        Me.grdViewTohopxet.AllowUserToAddRows = False
        Me.grdViewTohopxet.AllowUserToDeleteRows = False
        Me.grdViewTohopxet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewTohopxet.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewTohopxet.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdViewTohopxet.ColumnHeadersHeight = 30
        Me.grdViewTohopxet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ma_to_hop, Me.Ten_to_hop_xet_tuyen, Me.Diem_chenh_to_hop})
        Me.grdViewTohopxet.Location = New System.Drawing.Point(0, 370)
        Me.grdViewTohopxet.Name = "grdViewTohopxet"
        Me.grdViewTohopxet.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewTohopxet.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdViewTohopxet.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdViewTohopxet.Size = New System.Drawing.Size(1348, 239)
        Me.grdViewTohopxet.TabIndex = 218
        '
        'Ma_to_hop
        '
        Me.Ma_to_hop.DataPropertyName = "Ma_to_hop"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_to_hop.DefaultCellStyle = DataGridViewCellStyle4
        Me.Ma_to_hop.HeaderText = "Mã tổ hợp"
        Me.Ma_to_hop.MinimumWidth = 100
        Me.Ma_to_hop.Name = "Ma_to_hop"
        Me.Ma_to_hop.ReadOnly = True
        Me.Ma_to_hop.Width = 200
        '
        'Ten_to_hop_xet_tuyen
        '
        Me.Ten_to_hop_xet_tuyen.DataPropertyName = "Ten_to_hop_xet_tuyen"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ten_to_hop_xet_tuyen.DefaultCellStyle = DataGridViewCellStyle5
        Me.Ten_to_hop_xet_tuyen.HeaderText = "Tên tổ hợp"
        Me.Ten_to_hop_xet_tuyen.MinimumWidth = 500
        Me.Ten_to_hop_xet_tuyen.Name = "Ten_to_hop_xet_tuyen"
        Me.Ten_to_hop_xet_tuyen.ReadOnly = True
        Me.Ten_to_hop_xet_tuyen.Width = 500
        '
        'Diem_chenh_to_hop
        '
        Me.Diem_chenh_to_hop.DataPropertyName = "Diem_chenh_to_hop"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Format = "N1"
        Me.Diem_chenh_to_hop.DefaultCellStyle = DataGridViewCellStyle6
        Me.Diem_chenh_to_hop.HeaderText = "Điểm chênh tổ hợp"
        Me.Diem_chenh_to_hop.MinimumWidth = 100
        Me.Diem_chenh_to_hop.Name = "Diem_chenh_to_hop"
        Me.Diem_chenh_to_hop.Width = 180
        '
        'Ma_nganh
        '
        Me.Ma_nganh.DataPropertyName = "Ma_nganh"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_nganh.DefaultCellStyle = DataGridViewCellStyle7
        Me.Ma_nganh.HeaderText = "Mã ngành"
        Me.Ma_nganh.Name = "Ma_nganh"
        Me.Ma_nganh.ReadOnly = True
        '
        'Ten_nganh
        '
        Me.Ten_nganh.DataPropertyName = "Ten_nganh"
        Me.Ten_nganh.HeaderText = "Tên ngành"
        Me.Ten_nganh.MinimumWidth = 300
        Me.Ten_nganh.Name = "Ten_nganh"
        Me.Ten_nganh.ReadOnly = True
        Me.Ten_nganh.Width = 300
        '
        'Chi_tieu_tuyen_sinh
        '
        Me.Chi_tieu_tuyen_sinh.DataPropertyName = "Chi_tieu_tuyen_sinh"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N0"
        Me.Chi_tieu_tuyen_sinh.DefaultCellStyle = DataGridViewCellStyle8
        Me.Chi_tieu_tuyen_sinh.HeaderText = "Chỉ tiêu phương thức 1"
        Me.Chi_tieu_tuyen_sinh.MinimumWidth = 100
        Me.Chi_tieu_tuyen_sinh.Name = "Chi_tieu_tuyen_sinh"
        '
        'Chi_tieu_tuyen_sinh1
        '
        Me.Chi_tieu_tuyen_sinh1.DataPropertyName = "Chi_tieu_tuyen_sinh1"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N0"
        Me.Chi_tieu_tuyen_sinh1.DefaultCellStyle = DataGridViewCellStyle9
        Me.Chi_tieu_tuyen_sinh1.HeaderText = "Chỉ tiêu phương thức 2"
        Me.Chi_tieu_tuyen_sinh1.MinimumWidth = 100
        Me.Chi_tieu_tuyen_sinh1.Name = "Chi_tieu_tuyen_sinh1"
        '
        'Diem_san_xet_tuyen
        '
        Me.Diem_san_xet_tuyen.DataPropertyName = "Diem_san_xet_tuyen"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        Me.Diem_san_xet_tuyen.DefaultCellStyle = DataGridViewCellStyle10
        Me.Diem_san_xet_tuyen.HeaderText = "Điểm trúng tuyển"
        Me.Diem_san_xet_tuyen.Name = "Diem_san_xet_tuyen"
        Me.Diem_san_xet_tuyen.Width = 80
        '
        'So_thi_sinh_da_trung_tuyen
        '
        Me.So_thi_sinh_da_trung_tuyen.DataPropertyName = "So_thi_sinh_da_trung_tuyen"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N0"
        Me.So_thi_sinh_da_trung_tuyen.DefaultCellStyle = DataGridViewCellStyle12
        Me.So_thi_sinh_da_trung_tuyen.HeaderText = "Số thí sinh đã xét trúng tuyển phương thức 1"
        Me.So_thi_sinh_da_trung_tuyen.MinimumWidth = 100
        Me.So_thi_sinh_da_trung_tuyen.Name = "So_thi_sinh_da_trung_tuyen"
        Me.So_thi_sinh_da_trung_tuyen.ReadOnly = True
        Me.So_thi_sinh_da_trung_tuyen.Width = 120
        '
        'Phan_tram_trung_tuyen1
        '
        Me.Phan_tram_trung_tuyen1.DataPropertyName = "Phan_tram_trung_tuyen1"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Phan_tram_trung_tuyen1.DefaultCellStyle = DataGridViewCellStyle13
        Me.Phan_tram_trung_tuyen1.HeaderText = "% thí sinh trúng tuyển phương thức 1"
        Me.Phan_tram_trung_tuyen1.Name = "Phan_tram_trung_tuyen1"
        '
        'So_thi_sinh_da_trung_tuyen1
        '
        Me.So_thi_sinh_da_trung_tuyen1.DataPropertyName = "So_thi_sinh_da_trung_tuyen1"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.Format = "N0"
        Me.So_thi_sinh_da_trung_tuyen1.DefaultCellStyle = DataGridViewCellStyle14
        Me.So_thi_sinh_da_trung_tuyen1.HeaderText = "Số thí sinh đã xét trúng tuyển  phương thức 2"
        Me.So_thi_sinh_da_trung_tuyen1.MinimumWidth = 100
        Me.So_thi_sinh_da_trung_tuyen1.Name = "So_thi_sinh_da_trung_tuyen1"
        Me.So_thi_sinh_da_trung_tuyen1.ReadOnly = True
        Me.So_thi_sinh_da_trung_tuyen1.Width = 120
        '
        'frmChiTieuTuyenSinhEVRIMEX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1348, 611)
        Me.Controls.Add(Me.grdViewTohopxet)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.grdChiTieuTuyenSinh)
        Me.Controls.Add(Me.cmbID_he_tim_kiem)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.cmbNam_tuyen_sinh_tim_kiem)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmChiTieuTuyenSinhEVRIMEX"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Quản lý chỉ tiêu tuyển sinh"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdChiTieuTuyenSinh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewTohopxet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdChiTieuTuyenSinh As System.Windows.Forms.DataGridView
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmbID_he_tim_kiem As System.Windows.Forms.ComboBox
    Friend WithEvents cmbNam_tuyen_sinh_tim_kiem As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents grdViewTohopxet As System.Windows.Forms.DataGridView
    Friend WithEvents Ma_to_hop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_to_hop_xet_tuyen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_chenh_to_hop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_nganh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_nganh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chi_tieu_tuyen_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chi_tieu_tuyen_sinh1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_san_xet_tuyen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_thi_sinh_da_trung_tuyen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Phan_tram_trung_tuyen1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_thi_sinh_da_trung_tuyen1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
