<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmThiSinhRutHoSo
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.optAll = New System.Windows.Forms.CheckBox
        Me.grdHoSoNop = New System.Windows.Forms.DataGridView
        Me.Da_tra = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Ten_giay_to = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_tra = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nguoi_tra = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ghi_chu_tra = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdHoSoNop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdPrint, Me.cmdClose})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(835, 25)
        Me.ToolStrip.TabIndex = 29
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(52, 22)
        Me.cmdSave.Text = "Lưu"
        '
        'cmdPrint
        '
        Me.cmdPrint.Image = My.Resources.Resources.Print
        Me.cmdPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(98, 22)
        Me.cmdPrint.Text = "In phiếu trả"
        Me.cmdPrint.Visible = False
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(64, 22)
        Me.cmdClose.Text = "Thoát"
        '
        'optAll
        '
        Me.optAll.BackColor = System.Drawing.Color.Transparent
        Me.optAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.optAll.Location = New System.Drawing.Point(50, 35)
        Me.optAll.Name = "optAll"
        Me.optAll.Size = New System.Drawing.Size(125, 24)
        Me.optAll.TabIndex = 88
        Me.optAll.Text = "Chọn tất cả"
        Me.optAll.UseVisualStyleBackColor = False
        '
        'grdHoSoNop
        '
        Me.grdHoSoNop.AllowUserToAddRows = False
        Me.grdHoSoNop.AllowUserToDeleteRows = False
        Me.grdHoSoNop.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdHoSoNop.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdHoSoNop.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdHoSoNop.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdHoSoNop.ColumnHeadersHeight = 30
        Me.grdHoSoNop.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Da_tra, Me.Ten_giay_to, Me.Ngay_tra, Me.Nguoi_tra, Me.Ghi_chu_tra})
        Me.grdHoSoNop.Location = New System.Drawing.Point(0, 35)
        Me.grdHoSoNop.Name = "grdHoSoNop"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdHoSoNop.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdHoSoNop.RowHeadersWidth = 30
        Me.grdHoSoNop.Size = New System.Drawing.Size(835, 361)
        Me.grdHoSoNop.TabIndex = 87
        '
        'Da_tra
        '
        Me.Da_tra.DataPropertyName = "Da_tra"
        Me.Da_tra.HeaderText = "Trả HS"
        Me.Da_tra.MinimumWidth = 60
        Me.Da_tra.Name = "Da_tra"
        Me.Da_tra.Width = 60
        '
        'Ten_giay_to
        '
        Me.Ten_giay_to.DataPropertyName = "Ten_giay_to"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ten_giay_to.DefaultCellStyle = DataGridViewCellStyle3
        Me.Ten_giay_to.HeaderText = "Các loại giấy tờ sinh viên nộp"
        Me.Ten_giay_to.MinimumWidth = 250
        Me.Ten_giay_to.Name = "Ten_giay_to"
        Me.Ten_giay_to.ReadOnly = True
        Me.Ten_giay_to.Width = 250
        '
        'Ngay_tra
        '
        Me.Ngay_tra.DataPropertyName = "Ngay_tra"
        DataGridViewCellStyle4.Format = "dd/MM/yyyy"
        Me.Ngay_tra.DefaultCellStyle = DataGridViewCellStyle4
        Me.Ngay_tra.HeaderText = "Ngày trả"
        Me.Ngay_tra.MinimumWidth = 90
        Me.Ngay_tra.Name = "Ngay_tra"
        Me.Ngay_tra.ReadOnly = True
        Me.Ngay_tra.Width = 120
        '
        'Nguoi_tra
        '
        Me.Nguoi_tra.DataPropertyName = "Nguoi_tra"
        Me.Nguoi_tra.HeaderText = "Người trả"
        Me.Nguoi_tra.MinimumWidth = 100
        Me.Nguoi_tra.Name = "Nguoi_tra"
        Me.Nguoi_tra.ReadOnly = True
        Me.Nguoi_tra.Width = 180
        '
        'Ghi_chu_tra
        '
        Me.Ghi_chu_tra.DataPropertyName = "Ghi_chu_tra"
        Me.Ghi_chu_tra.HeaderText = "Ghi chú"
        Me.Ghi_chu_tra.MinimumWidth = 120
        Me.Ghi_chu_tra.Name = "Ghi_chu_tra"
        Me.Ghi_chu_tra.Width = 150
        '
        'frmThiSinhRutHoSo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(835, 397)
        Me.Controls.Add(Me.grdHoSoNop)
        Me.Controls.Add(Me.optAll)
        Me.Controls.Add(Me.ToolStrip)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "frmThiSinhRutHoSo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Thí sinh rút hồ sơ nhập học"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdHoSoNop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents optAll As System.Windows.Forms.CheckBox
    Friend WithEvents grdHoSoNop As System.Windows.Forms.DataGridView
    Friend WithEvents Da_tra As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ten_giay_to As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_tra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nguoi_tra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_tra As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
