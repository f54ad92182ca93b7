<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiaDiemNhapHoc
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.grdDanhSachTruongTHPT = New System.Windows.Forms.DataGridView()
        Me.ID_dia_diem_nhap_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Thoi_gian_nhap_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dia_diem_nhap_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dia_chi_nhap_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupThongTin = New System.Windows.Forms.GroupBox()
        Me.txtDia_chi_nhap_hoc = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtDia_diem_nhap_hoc = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtThoi_gian_nhap_hoc = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdDanhSachTruongTHPT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupThongTin.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdCancel, Me.cmdSave, Me.cmdExportExcel, Me.cmdClose})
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
        'grdDanhSachTruongTHPT
        '
        Me.grdDanhSachTruongTHPT.AllowUserToAddRows = False
        Me.grdDanhSachTruongTHPT.AllowUserToDeleteRows = False
        Me.grdDanhSachTruongTHPT.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdDanhSachTruongTHPT.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachTruongTHPT.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdDanhSachTruongTHPT.ColumnHeadersHeight = 40
        Me.grdDanhSachTruongTHPT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_dia_diem_nhap_hoc, Me.Thoi_gian_nhap_hoc, Me.Dia_diem_nhap_hoc, Me.Dia_chi_nhap_hoc})
        Me.grdDanhSachTruongTHPT.Location = New System.Drawing.Point(0, 141)
        Me.grdDanhSachTruongTHPT.Name = "grdDanhSachTruongTHPT"
        Me.grdDanhSachTruongTHPT.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachTruongTHPT.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.grdDanhSachTruongTHPT.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdDanhSachTruongTHPT.Size = New System.Drawing.Size(1084, 468)
        Me.grdDanhSachTruongTHPT.TabIndex = 0
        '
        'ID_dia_diem_nhap_hoc
        '
        Me.ID_dia_diem_nhap_hoc.DataPropertyName = "ID_dia_diem_nhap_hoc"
        Me.ID_dia_diem_nhap_hoc.HeaderText = "ID_kv_THPT"
        Me.ID_dia_diem_nhap_hoc.Name = "ID_dia_diem_nhap_hoc"
        Me.ID_dia_diem_nhap_hoc.Visible = False
        '
        'Thoi_gian_nhap_hoc
        '
        Me.Thoi_gian_nhap_hoc.DataPropertyName = "Thoi_gian_nhap_hoc"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Thoi_gian_nhap_hoc.DefaultCellStyle = DataGridViewCellStyle6
        Me.Thoi_gian_nhap_hoc.HeaderText = "Thời gian nhập học"
        Me.Thoi_gian_nhap_hoc.MinimumWidth = 250
        Me.Thoi_gian_nhap_hoc.Name = "Thoi_gian_nhap_hoc"
        Me.Thoi_gian_nhap_hoc.ReadOnly = True
        Me.Thoi_gian_nhap_hoc.Width = 250
        '
        'Dia_diem_nhap_hoc
        '
        Me.Dia_diem_nhap_hoc.DataPropertyName = "Dia_diem_nhap_hoc"
        Me.Dia_diem_nhap_hoc.HeaderText = "Địa điểm nhập học"
        Me.Dia_diem_nhap_hoc.MinimumWidth = 250
        Me.Dia_diem_nhap_hoc.Name = "Dia_diem_nhap_hoc"
        Me.Dia_diem_nhap_hoc.ReadOnly = True
        Me.Dia_diem_nhap_hoc.Width = 250
        '
        'Dia_chi_nhap_hoc
        '
        Me.Dia_chi_nhap_hoc.DataPropertyName = "Dia_chi_nhap_hoc"
        Me.Dia_chi_nhap_hoc.HeaderText = "Địa chỉ nhập học"
        Me.Dia_chi_nhap_hoc.MinimumWidth = 250
        Me.Dia_chi_nhap_hoc.Name = "Dia_chi_nhap_hoc"
        Me.Dia_chi_nhap_hoc.ReadOnly = True
        Me.Dia_chi_nhap_hoc.Width = 250
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'GroupThongTin
        '
        Me.GroupThongTin.Controls.Add(Me.txtDia_chi_nhap_hoc)
        Me.GroupThongTin.Controls.Add(Me.Label31)
        Me.GroupThongTin.Controls.Add(Me.txtDia_diem_nhap_hoc)
        Me.GroupThongTin.Controls.Add(Me.Label30)
        Me.GroupThongTin.Controls.Add(Me.txtThoi_gian_nhap_hoc)
        Me.GroupThongTin.Controls.Add(Me.Label29)
        Me.GroupThongTin.Location = New System.Drawing.Point(12, 30)
        Me.GroupThongTin.Name = "GroupThongTin"
        Me.GroupThongTin.Size = New System.Drawing.Size(1051, 105)
        Me.GroupThongTin.TabIndex = 26
        Me.GroupThongTin.TabStop = False
        Me.GroupThongTin.Text = "THÔNG TIN NHẬP HỌC"
        '
        'txtDia_chi_nhap_hoc
        '
        Me.txtDia_chi_nhap_hoc.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDia_chi_nhap_hoc.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDia_chi_nhap_hoc.ForeColor = System.Drawing.Color.Navy
        Me.txtDia_chi_nhap_hoc.Location = New System.Drawing.Point(160, 76)
        Me.txtDia_chi_nhap_hoc.MaxLength = 200
        Me.txtDia_chi_nhap_hoc.Name = "txtDia_chi_nhap_hoc"
        Me.txtDia_chi_nhap_hoc.Size = New System.Drawing.Size(885, 23)
        Me.txtDia_chi_nhap_hoc.TabIndex = 2
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(15, 77)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(140, 22)
        Me.Label31.TabIndex = 213
        Me.Label31.Text = "Địa chỉ nhập học:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDia_diem_nhap_hoc
        '
        Me.txtDia_diem_nhap_hoc.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDia_diem_nhap_hoc.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDia_diem_nhap_hoc.ForeColor = System.Drawing.Color.Navy
        Me.txtDia_diem_nhap_hoc.Location = New System.Drawing.Point(160, 48)
        Me.txtDia_diem_nhap_hoc.MaxLength = 200
        Me.txtDia_diem_nhap_hoc.Name = "txtDia_diem_nhap_hoc"
        Me.txtDia_diem_nhap_hoc.Size = New System.Drawing.Size(885, 23)
        Me.txtDia_diem_nhap_hoc.TabIndex = 1
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(15, 49)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(140, 22)
        Me.Label30.TabIndex = 213
        Me.Label30.Text = "Địa điểm nhập học:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtThoi_gian_nhap_hoc
        '
        Me.txtThoi_gian_nhap_hoc.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtThoi_gian_nhap_hoc.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtThoi_gian_nhap_hoc.ForeColor = System.Drawing.Color.Navy
        Me.txtThoi_gian_nhap_hoc.Location = New System.Drawing.Point(160, 20)
        Me.txtThoi_gian_nhap_hoc.MaxLength = 200
        Me.txtThoi_gian_nhap_hoc.Name = "txtThoi_gian_nhap_hoc"
        Me.txtThoi_gian_nhap_hoc.Size = New System.Drawing.Size(885, 23)
        Me.txtThoi_gian_nhap_hoc.TabIndex = 0
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(15, 20)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(140, 23)
        Me.Label29.TabIndex = 213
        Me.Label29.Text = "Thời gian nhập học:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmDiaDiemNhapHoc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 611)
        Me.Controls.Add(Me.GroupThongTin)
        Me.Controls.Add(Me.grdDanhSachTruongTHPT)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmDiaDiemNhapHoc"
        Me.Text = "Địa điểm nhập học"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdDanhSachTruongTHPT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupThongTin.ResumeLayout(False)
        Me.GroupThongTin.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdDanhSachTruongTHPT As System.Windows.Forms.DataGridView
    Public WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents GroupThongTin As System.Windows.Forms.GroupBox
    Friend WithEvents txtDia_chi_nhap_hoc As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtDia_diem_nhap_hoc As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtThoi_gian_nhap_hoc As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents ID_dia_diem_nhap_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Thoi_gian_nhap_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dia_diem_nhap_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dia_chi_nhap_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
