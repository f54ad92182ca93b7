<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDanhSachLopChuyenLop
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
        Me.lblSo_sv = New System.Windows.Forms.Label()
        Me.lblSo_sv_value = New System.Windows.Forms.Label()
        Me.lblLop = New System.Windows.Forms.Label()
        Me.cmbID_lop = New System.Windows.Forms.ComboBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblSo_sv
        '
        Me.lblSo_sv.Location = New System.Drawing.Point(20, 20)
        Me.lblSo_sv.Name = "lblSo_sv"
        Me.lblSo_sv.TabIndex = 0
        Me.lblSo_sv.Text = "Số sinh viên chuyển:"
        Me.lblSo_sv.AutoSize = True
        '
        'lblSo_sv_value
        '
        Me.lblSo_sv_value.Location = New System.Drawing.Point(150, 20)
        Me.lblSo_sv_value.Name = "lblSo_sv_value"
        Me.lblSo_sv_value.TabIndex = 1
        Me.lblSo_sv_value.Text = "0"
        Me.lblSo_sv_value.AutoSize = True
        '
        'lblLop
        '
        Me.lblLop.Location = New System.Drawing.Point(20, 52)
        Me.lblLop.Name = "lblLop"
        Me.lblLop.TabIndex = 2
        Me.lblLop.Text = "Chuyển đến lớp:"
        Me.lblLop.AutoSize = True
        '
        'cmbID_lop
        '
        Me.cmbID_lop.Location = New System.Drawing.Point(150, 49)
        Me.cmbID_lop.Name = "cmbID_lop"
        Me.cmbID_lop.Size = New System.Drawing.Size(266, 21)
        Me.cmbID_lop.TabIndex = 3
        Me.cmbID_lop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(230, 105)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(90, 27)
        Me.cmdSave.TabIndex = 4
        Me.cmdSave.Text = "Chuyển lớp"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(326, 105)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(90, 27)
        Me.cmdClose.TabIndex = 5
        Me.cmdClose.Text = "Đóng"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'frmDanhSachLopChuyenLop
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 150)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmbID_lop)
        Me.Controls.Add(Me.lblLop)
        Me.Controls.Add(Me.lblSo_sv_value)
        Me.Controls.Add(Me.lblSo_sv)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmDanhSachLopChuyenLop"
        Me.Text = "Chuyển lớp"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSo_sv As System.Windows.Forms.Label
    Friend WithEvents lblSo_sv_value As System.Windows.Forms.Label
    Friend WithEvents lblLop As System.Windows.Forms.Label
    Friend WithEvents cmbID_lop As System.Windows.Forms.ComboBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
