<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportDesigner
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
        Me.lblTen_bao_cao = New System.Windows.Forms.Label()
        Me.txtTen_bao_cao = New System.Windows.Forms.TextBox()
        Me.lblTieu_de1 = New System.Windows.Forms.Label()
        Me.txtTieu_de1 = New System.Windows.Forms.TextBox()
        Me.lblTieu_de2 = New System.Windows.Forms.Label()
        Me.txtTieu_de2 = New System.Windows.Forms.TextBox()
        Me.lblTieu_de3 = New System.Windows.Forms.Label()
        Me.txtTieu_de3 = New System.Windows.Forms.TextBox()
        Me.lblTieu_de4 = New System.Windows.Forms.Label()
        Me.txtTieu_de4 = New System.Windows.Forms.TextBox()
        Me.grdViewTruong = New System.Windows.Forms.DataGridView()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        CType(Me.grdViewTruong, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTen_bao_cao
        '
        Me.lblTen_bao_cao.Location = New System.Drawing.Point(12, 15)
        Me.lblTen_bao_cao.Name = "lblTen_bao_cao"
        Me.lblTen_bao_cao.TabIndex = 0
        Me.lblTen_bao_cao.Text = "Báo cáo:"
        Me.lblTen_bao_cao.AutoSize = True
        '
        'txtTen_bao_cao
        '
        Me.txtTen_bao_cao.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTen_bao_cao.Location = New System.Drawing.Point(110, 12)
        Me.txtTen_bao_cao.Name = "txtTen_bao_cao"
        Me.txtTen_bao_cao.Size = New System.Drawing.Size(638, 20)
        Me.txtTen_bao_cao.TabIndex = 1
        Me.txtTen_bao_cao.ReadOnly = True
        '
        'lblTieu_de1
        '
        Me.lblTieu_de1.Location = New System.Drawing.Point(12, 45)
        Me.lblTieu_de1.Name = "lblTieu_de1"
        Me.lblTieu_de1.TabIndex = 2
        Me.lblTieu_de1.Text = "Tiêu đề 1:"
        Me.lblTieu_de1.AutoSize = True
        '
        'txtTieu_de1
        '
        Me.txtTieu_de1.Location = New System.Drawing.Point(110, 42)
        Me.txtTieu_de1.Name = "txtTieu_de1"
        Me.txtTieu_de1.Size = New System.Drawing.Size(260, 20)
        Me.txtTieu_de1.TabIndex = 3
        '
        'lblTieu_de2
        '
        Me.lblTieu_de2.Location = New System.Drawing.Point(390, 45)
        Me.lblTieu_de2.Name = "lblTieu_de2"
        Me.lblTieu_de2.TabIndex = 4
        Me.lblTieu_de2.Text = "Tiêu đề 2:"
        Me.lblTieu_de2.AutoSize = True
        '
        'txtTieu_de2
        '
        Me.txtTieu_de2.Location = New System.Drawing.Point(488, 42)
        Me.txtTieu_de2.Name = "txtTieu_de2"
        Me.txtTieu_de2.Size = New System.Drawing.Size(260, 20)
        Me.txtTieu_de2.TabIndex = 5
        '
        'lblTieu_de3
        '
        Me.lblTieu_de3.Location = New System.Drawing.Point(12, 75)
        Me.lblTieu_de3.Name = "lblTieu_de3"
        Me.lblTieu_de3.TabIndex = 6
        Me.lblTieu_de3.Text = "Tiêu đề 3:"
        Me.lblTieu_de3.AutoSize = True
        '
        'txtTieu_de3
        '
        Me.txtTieu_de3.Location = New System.Drawing.Point(110, 72)
        Me.txtTieu_de3.Name = "txtTieu_de3"
        Me.txtTieu_de3.Size = New System.Drawing.Size(260, 20)
        Me.txtTieu_de3.TabIndex = 7
        '
        'lblTieu_de4
        '
        Me.lblTieu_de4.Location = New System.Drawing.Point(390, 75)
        Me.lblTieu_de4.Name = "lblTieu_de4"
        Me.lblTieu_de4.TabIndex = 8
        Me.lblTieu_de4.Text = "Tiêu đề 4:"
        Me.lblTieu_de4.AutoSize = True
        '
        'txtTieu_de4
        '
        Me.txtTieu_de4.Location = New System.Drawing.Point(488, 72)
        Me.txtTieu_de4.Name = "txtTieu_de4"
        Me.txtTieu_de4.Size = New System.Drawing.Size(260, 20)
        Me.txtTieu_de4.TabIndex = 9
        '
        'grdViewTruong
        '
        Me.grdViewTruong.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewTruong.Location = New System.Drawing.Point(12, 104)
        Me.grdViewTruong.Name = "grdViewTruong"
        Me.grdViewTruong.Size = New System.Drawing.Size(736, 322)
        Me.grdViewTruong.TabIndex = 10
        Me.grdViewTruong.AllowUserToAddRows = False
        Me.grdViewTruong.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Location = New System.Drawing.Point(562, 440)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(90, 27)
        Me.cmdSave.TabIndex = 11
        Me.cmdSave.Text = "Ghi"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(658, 440)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(90, 27)
        Me.cmdClose.TabIndex = 12
        Me.cmdClose.Text = "Đóng"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'frmReportDesigner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 480)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.grdViewTruong)
        Me.Controls.Add(Me.txtTieu_de4)
        Me.Controls.Add(Me.lblTieu_de4)
        Me.Controls.Add(Me.txtTieu_de3)
        Me.Controls.Add(Me.lblTieu_de3)
        Me.Controls.Add(Me.txtTieu_de2)
        Me.Controls.Add(Me.lblTieu_de2)
        Me.Controls.Add(Me.txtTieu_de1)
        Me.Controls.Add(Me.lblTieu_de1)
        Me.Controls.Add(Me.txtTen_bao_cao)
        Me.Controls.Add(Me.lblTen_bao_cao)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmReportDesigner"
        Me.Text = "Thiết kế báo cáo"
        CType(Me.grdViewTruong, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTen_bao_cao As System.Windows.Forms.Label
    Friend WithEvents txtTen_bao_cao As System.Windows.Forms.TextBox
    Friend WithEvents lblTieu_de1 As System.Windows.Forms.Label
    Friend WithEvents txtTieu_de1 As System.Windows.Forms.TextBox
    Friend WithEvents lblTieu_de2 As System.Windows.Forms.Label
    Friend WithEvents txtTieu_de2 As System.Windows.Forms.TextBox
    Friend WithEvents lblTieu_de3 As System.Windows.Forms.Label
    Friend WithEvents txtTieu_de3 As System.Windows.Forms.TextBox
    Friend WithEvents lblTieu_de4 As System.Windows.Forms.Label
    Friend WithEvents txtTieu_de4 As System.Windows.Forms.TextBox
    Friend WithEvents grdViewTruong As System.Windows.Forms.DataGridView
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
