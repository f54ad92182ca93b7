<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrangThai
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
        Me.lblTrangThai = New System.Windows.Forms.Label()
        Me.prbMaster = New System.Windows.Forms.ProgressBar()
        Me.prbSlave = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'lblTrangThai
        '
        Me.lblTrangThai.Location = New System.Drawing.Point(12, 9)
        Me.lblTrangThai.Name = "lblTrangThai"
        Me.lblTrangThai.Size = New System.Drawing.Size(376, 20)
        Me.lblTrangThai.TabIndex = 0
        Me.lblTrangThai.Text = "Tiến trình thực hiện"
        '
        'prbMaster
        '
        Me.prbMaster.Location = New System.Drawing.Point(12, 34)
        Me.prbMaster.Name = "prbMaster"
        Me.prbMaster.Size = New System.Drawing.Size(376, 20)
        Me.prbMaster.TabIndex = 1
        '
        'prbSlave
        '
        Me.prbSlave.Location = New System.Drawing.Point(12, 62)
        Me.prbSlave.Name = "prbSlave"
        Me.prbSlave.Size = New System.Drawing.Size(376, 14)
        Me.prbSlave.TabIndex = 2
        '
        'frmTrangThai
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 88)
        Me.ControlBox = False
        Me.Controls.Add(Me.prbSlave)
        Me.Controls.Add(Me.prbMaster)
        Me.Controls.Add(Me.lblTrangThai)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmTrangThai"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Trạng thái"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTrangThai As System.Windows.Forms.Label
    Friend WithEvents prbMaster As System.Windows.Forms.ProgressBar
    Friend WithEvents prbSlave As System.Windows.Forms.ProgressBar
End Class
