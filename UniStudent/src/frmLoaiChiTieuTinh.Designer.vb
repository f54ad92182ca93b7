<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoaiChiTieuTinh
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
        Me.grdViewLoaiChiTieu = New System.Windows.Forms.DataGridView
        Me.Ten_loai_chi_tieu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.grdViewTinh = New System.Windows.Forms.DataGridView
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Ten_tinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtTen_tinh = New System.Windows.Forms.TextBox
        Me.chkTinhDaDK = New System.Windows.Forms.CheckBox
        CType(Me.grdViewLoaiChiTieu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdViewTinh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdViewLoaiChiTieu
        '
        Me.grdViewLoaiChiTieu.AllowUserToAddRows = False
        Me.grdViewLoaiChiTieu.AllowUserToDeleteRows = False
        Me.grdViewLoaiChiTieu.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewLoaiChiTieu.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ten_loai_chi_tieu})
        Me.grdViewLoaiChiTieu.Location = New System.Drawing.Point(0, 28)
        Me.grdViewLoaiChiTieu.Name = "grdViewLoaiChiTieu"
        Me.grdViewLoaiChiTieu.Size = New System.Drawing.Size(320, 446)
        Me.grdViewLoaiChiTieu.TabIndex = 30
        '
        'Ten_loai_chi_tieu
        '
        Me.Ten_loai_chi_tieu.DataPropertyName = "Ten_loai_chi_tieu"
        Me.Ten_loai_chi_tieu.FillWeight = 250.0!
        Me.Ten_loai_chi_tieu.HeaderText = "Loại chỉ tiêu"
        Me.Ten_loai_chi_tieu.MinimumWidth = 250
        Me.Ten_loai_chi_tieu.Name = "Ten_loai_chi_tieu"
        Me.Ten_loai_chi_tieu.ReadOnly = True
        Me.Ten_loai_chi_tieu.Width = 250
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(719, 25)
        Me.ToolStrip1.TabIndex = 31
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(53, 22)
        Me.cmdSave.Text = "Lưu"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(65, 22)
        Me.cmdClose.Text = "Thoát"
        '
        'grdViewTinh
        '
        Me.grdViewTinh.AllowUserToAddRows = False
        Me.grdViewTinh.AllowUserToDeleteRows = False
        Me.grdViewTinh.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewTinh.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewTinh.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ten_tinh})
        Me.grdViewTinh.Location = New System.Drawing.Point(337, 28)
        Me.grdViewTinh.Name = "grdViewTinh"
        Me.grdViewTinh.Size = New System.Drawing.Size(382, 446)
        Me.grdViewTinh.TabIndex = 32
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.FalseValue = "False"
        Me.Chon.HeaderText = "Chọn"
        Me.Chon.MinimumWidth = 60
        Me.Chon.Name = "Chon"
        Me.Chon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Chon.TrueValue = "True"
        Me.Chon.Width = 60
        '
        'Ten_tinh
        '
        Me.Ten_tinh.DataPropertyName = "Ten_tinh"
        Me.Ten_tinh.FillWeight = 250.0!
        Me.Ten_tinh.HeaderText = "Tên tỉnh"
        Me.Ten_tinh.MinimumWidth = 100
        Me.Ten_tinh.Name = "Ten_tinh"
        Me.Ten_tinh.ReadOnly = True
        Me.Ten_tinh.Width = 200
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(328, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 23)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "Tỉnh:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTen_tinh
        '
        Me.txtTen_tinh.Location = New System.Drawing.Point(380, 2)
        Me.txtTen_tinh.Name = "txtTen_tinh"
        Me.txtTen_tinh.Size = New System.Drawing.Size(131, 23)
        Me.txtTen_tinh.TabIndex = 44
        '
        'chkTinhDaDK
        '
        Me.chkTinhDaDK.BackColor = System.Drawing.Color.Transparent
        Me.chkTinhDaDK.Location = New System.Drawing.Point(517, 2)
        Me.chkTinhDaDK.Name = "chkTinhDaDK"
        Me.chkTinhDaDK.Size = New System.Drawing.Size(190, 23)
        Me.chkTinhDaDK.TabIndex = 46
        Me.chkTinhDaDK.Text = "Hiển thị tỉnh đã đăng ký"
        Me.chkTinhDaDK.UseVisualStyleBackColor = False
        '
        'frmLoaiChiTieuTinh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(719, 470)
        Me.Controls.Add(Me.chkTinhDaDK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTen_tinh)
        Me.Controls.Add(Me.grdViewTinh)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.grdViewLoaiChiTieu)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "frmLoaiChiTieuTinh"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Loại chỉ tiêu theo tỉnh"
        CType(Me.grdViewLoaiChiTieu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdViewTinh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdViewLoaiChiTieu As System.Windows.Forms.DataGridView
    Friend WithEvents Ten_loai_chi_tieu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Public WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewTinh As System.Windows.Forms.DataGridView
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ten_tinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTen_tinh As System.Windows.Forms.TextBox
    Friend WithEvents chkTinhDaDK As System.Windows.Forms.CheckBox
End Class
