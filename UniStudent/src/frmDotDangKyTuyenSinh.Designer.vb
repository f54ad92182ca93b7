<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDotDangKyTuyenSinh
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.cmbNam_tuyen_sinh = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.grdTuyenSinhDotDangky = New System.Windows.Forms.DataGridView()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cmbDot_tuyen_sinh = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbPhuong_thuc_xet_tuyen = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtmTu_ngay = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtmDen_ngay = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Nam_tuyen_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dot_tuyen_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_phuong_thuc_xet_tuyen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tu_ngay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Den_ngay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdTuyenSinhDotDangky, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdCancel, Me.cmdSave, Me.cmdDelete, Me.cmdClose})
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
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(68, 24)
        Me.cmdClose.Text = "Thoát"
        '
        'cmbNam_tuyen_sinh
        '
        Me.cmbNam_tuyen_sinh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_tuyen_sinh.DropDownWidth = 160
        Me.cmbNam_tuyen_sinh.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNam_tuyen_sinh.Location = New System.Drawing.Point(120, 30)
        Me.cmbNam_tuyen_sinh.Name = "cmbNam_tuyen_sinh"
        Me.cmbNam_tuyen_sinh.Size = New System.Drawing.Size(76, 24)
        Me.cmbNam_tuyen_sinh.TabIndex = 44
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(5, 30)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(111, 24)
        Me.Label27.TabIndex = 45
        Me.Label27.Text = "Năm tuyển sinh:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grdTuyenSinhDotDangky
        '
        Me.grdTuyenSinhDotDangky.AccessibleRole = System.Windows.Forms.AccessibleRole.Equation
        Me.grdTuyenSinhDotDangky.AllowUserToAddRows = False
        Me.grdTuyenSinhDotDangky.AllowUserToDeleteRows = False
        Me.grdTuyenSinhDotDangky.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdTuyenSinhDotDangky.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdTuyenSinhDotDangky.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdTuyenSinhDotDangky.ColumnHeadersHeight = 40
        Me.grdTuyenSinhDotDangky.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Nam_tuyen_sinh, Me.Dot_tuyen_sinh, Me.Ten_phuong_thuc_xet_tuyen, Me.Tu_ngay, Me.Den_ngay})
        Me.grdTuyenSinhDotDangky.Location = New System.Drawing.Point(0, 91)
        Me.grdTuyenSinhDotDangky.Name = "grdTuyenSinhDotDangky"
        Me.grdTuyenSinhDotDangky.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdTuyenSinhDotDangky.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdTuyenSinhDotDangky.RowHeadersWidth = 30
        Me.grdTuyenSinhDotDangky.Size = New System.Drawing.Size(1084, 518)
        Me.grdTuyenSinhDotDangky.TabIndex = 0
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'cmbDot_tuyen_sinh
        '
        Me.cmbDot_tuyen_sinh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDot_tuyen_sinh.DropDownWidth = 160
        Me.cmbDot_tuyen_sinh.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDot_tuyen_sinh.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.cmbDot_tuyen_sinh.Location = New System.Drawing.Point(325, 31)
        Me.cmbDot_tuyen_sinh.Name = "cmbDot_tuyen_sinh"
        Me.cmbDot_tuyen_sinh.Size = New System.Drawing.Size(45, 24)
        Me.cmbDot_tuyen_sinh.TabIndex = 46
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(210, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 24)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = "Đợt tuyển sinh:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPhuong_thuc_xet_tuyen
        '
        Me.cmbPhuong_thuc_xet_tuyen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPhuong_thuc_xet_tuyen.DropDownWidth = 160
        Me.cmbPhuong_thuc_xet_tuyen.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPhuong_thuc_xet_tuyen.Location = New System.Drawing.Point(556, 32)
        Me.cmbPhuong_thuc_xet_tuyen.Name = "cmbPhuong_thuc_xet_tuyen"
        Me.cmbPhuong_thuc_xet_tuyen.Size = New System.Drawing.Size(391, 24)
        Me.cmbPhuong_thuc_xet_tuyen.TabIndex = 48
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(378, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(172, 24)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "Phương thức tuyển sinh:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtmTu_ngay
        '
        Me.dtmTu_ngay.CalendarMonthBackground = System.Drawing.SystemColors.HighlightText
        Me.dtmTu_ngay.CalendarTrailingForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.dtmTu_ngay.CustomFormat = "dd/MM/yyyy"
        Me.dtmTu_ngay.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.dtmTu_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtmTu_ngay.Location = New System.Drawing.Point(120, 60)
        Me.dtmTu_ngay.Name = "dtmTu_ngay"
        Me.dtmTu_ngay.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.dtmTu_ngay.ShowCheckBox = True
        Me.dtmTu_ngay.Size = New System.Drawing.Size(138, 23)
        Me.dtmTu_ngay.TabIndex = 206
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(27, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 23)
        Me.Label3.TabIndex = 207
        Me.Label3.Text = "Từ ngày:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtmDen_ngay
        '
        Me.dtmDen_ngay.CalendarMonthBackground = System.Drawing.SystemColors.HighlightText
        Me.dtmDen_ngay.CalendarTrailingForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.dtmDen_ngay.CustomFormat = "dd/MM/yyyy"
        Me.dtmDen_ngay.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.dtmDen_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtmDen_ngay.Location = New System.Drawing.Point(556, 62)
        Me.dtmDen_ngay.Name = "dtmDen_ngay"
        Me.dtmDen_ngay.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.dtmDen_ngay.ShowCheckBox = True
        Me.dtmDen_ngay.Size = New System.Drawing.Size(138, 23)
        Me.dtmDen_ngay.TabIndex = 208
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(463, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 23)
        Me.Label4.TabIndex = 209
        Me.Label4.Text = "Đến ngày:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Nam_tuyen_sinh
        '
        Me.Nam_tuyen_sinh.DataPropertyName = "Nam_tuyen_sinh"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Nam_tuyen_sinh.DefaultCellStyle = DataGridViewCellStyle3
        Me.Nam_tuyen_sinh.HeaderText = "Năm"
        Me.Nam_tuyen_sinh.MinimumWidth = 80
        Me.Nam_tuyen_sinh.Name = "Nam_tuyen_sinh"
        Me.Nam_tuyen_sinh.ReadOnly = True
        '
        'Dot_tuyen_sinh
        '
        Me.Dot_tuyen_sinh.DataPropertyName = "Dot_tuyen_sinh"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Dot_tuyen_sinh.DefaultCellStyle = DataGridViewCellStyle4
        Me.Dot_tuyen_sinh.HeaderText = "Đợt"
        Me.Dot_tuyen_sinh.Name = "Dot_tuyen_sinh"
        Me.Dot_tuyen_sinh.ReadOnly = True
        Me.Dot_tuyen_sinh.Width = 50
        '
        'Ten_phuong_thuc_xet_tuyen
        '
        Me.Ten_phuong_thuc_xet_tuyen.DataPropertyName = "Ten_phuong_thuc_xet_tuyen"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_phuong_thuc_xet_tuyen.DefaultCellStyle = DataGridViewCellStyle5
        Me.Ten_phuong_thuc_xet_tuyen.HeaderText = "Phương thức tuyển sinh"
        Me.Ten_phuong_thuc_xet_tuyen.MinimumWidth = 250
        Me.Ten_phuong_thuc_xet_tuyen.Name = "Ten_phuong_thuc_xet_tuyen"
        Me.Ten_phuong_thuc_xet_tuyen.ReadOnly = True
        Me.Ten_phuong_thuc_xet_tuyen.Width = 250
        '
        'Tu_ngay
        '
        Me.Tu_ngay.DataPropertyName = "Tu_ngay"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Format = "dd/MM/yyyy"
        Me.Tu_ngay.DefaultCellStyle = DataGridViewCellStyle6
        Me.Tu_ngay.HeaderText = "Từ ngày"
        Me.Tu_ngay.MinimumWidth = 100
        Me.Tu_ngay.Name = "Tu_ngay"
        Me.Tu_ngay.ReadOnly = True
        '
        'Den_ngay
        '
        Me.Den_ngay.DataPropertyName = "Den_ngay"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Format = "dd/MM/yyyy"
        Me.Den_ngay.DefaultCellStyle = DataGridViewCellStyle7
        Me.Den_ngay.HeaderText = "Đến ngày"
        Me.Den_ngay.MinimumWidth = 100
        Me.Den_ngay.Name = "Den_ngay"
        Me.Den_ngay.ReadOnly = True
        '
        'frmDotDangKyTuyenSinh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 611)
        Me.Controls.Add(Me.dtmDen_ngay)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dtmTu_ngay)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbPhuong_thuc_xet_tuyen)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbDot_tuyen_sinh)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grdTuyenSinhDotDangky)
        Me.Controls.Add(Me.cmbNam_tuyen_sinh)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmDotDangKyTuyenSinh"
        Me.Text = "Quản lý đợt đăng tuyển sinh"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdTuyenSinhDotDangky, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdTuyenSinhDotDangky As System.Windows.Forms.DataGridView
    Public WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmbNam_tuyen_sinh As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cmbDot_tuyen_sinh As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbPhuong_thuc_xet_tuyen As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents dtmDen_ngay As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents dtmTu_ngay As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Nam_tuyen_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dot_tuyen_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_phuong_thuc_xet_tuyen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tu_ngay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Den_ngay As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
