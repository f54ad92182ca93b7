<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportShare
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
        Me.grdViewBaoCao = New System.Windows.Forms.DataGridView()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        CType(Me.grdViewBaoCao, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.txtTen_bao_cao.Size = New System.Drawing.Size(578, 20)
        Me.txtTen_bao_cao.TabIndex = 1
        '
        'grdViewBaoCao
        '
        Me.grdViewBaoCao.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewBaoCao.Location = New System.Drawing.Point(12, 44)
        Me.grdViewBaoCao.Name = "grdViewBaoCao"
        Me.grdViewBaoCao.Size = New System.Drawing.Size(676, 340)
        Me.grdViewBaoCao.TabIndex = 2
        Me.grdViewBaoCao.AllowUserToAddRows = False
        Me.grdViewBaoCao.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Location = New System.Drawing.Point(502, 400)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(90, 27)
        Me.cmdSave.TabIndex = 3
        Me.cmdSave.Text = "Chọn"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(598, 400)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(90, 27)
        Me.cmdClose.TabIndex = 4
        Me.cmdClose.Text = "Đóng"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'frmReportShare
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 440)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.grdViewBaoCao)
        Me.Controls.Add(Me.txtTen_bao_cao)
        Me.Controls.Add(Me.lblTen_bao_cao)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmReportShare"
        Me.Text = "Thư viện báo cáo dùng chung"
        CType(Me.grdViewBaoCao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTen_bao_cao As System.Windows.Forms.Label
    Friend WithEvents txtTen_bao_cao As System.Windows.Forms.TextBox
    Friend WithEvents grdViewBaoCao As System.Windows.Forms.DataGridView
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
