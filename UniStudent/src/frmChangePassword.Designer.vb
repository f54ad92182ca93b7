<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChangePassword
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
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.lblUserName_value = New System.Windows.Forms.Label()
        Me.lblOldPass = New System.Windows.Forms.Label()
        Me.txtOldPass = New System.Windows.Forms.TextBox()
        Me.lblNewPass = New System.Windows.Forms.Label()
        Me.txtNewPass = New System.Windows.Forms.TextBox()
        Me.lblConfirmPass = New System.Windows.Forms.Label()
        Me.txtConfirmPass = New System.Windows.Forms.TextBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblUserName
        '
        Me.lblUserName.Location = New System.Drawing.Point(20, 20)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.TabIndex = 0
        Me.lblUserName.Text = "Tên đăng nhập:"
        Me.lblUserName.AutoSize = True
        '
        'lblUserName_value
        '
        Me.lblUserName_value.Location = New System.Drawing.Point(150, 20)
        Me.lblUserName_value.Name = "lblUserName_value"
        Me.lblUserName_value.TabIndex = 1
        Me.lblUserName_value.Text = ""
        Me.lblUserName_value.AutoSize = True
        Me.lblUserName_value.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        '
        'lblOldPass
        '
        Me.lblOldPass.Location = New System.Drawing.Point(20, 50)
        Me.lblOldPass.Name = "lblOldPass"
        Me.lblOldPass.TabIndex = 2
        Me.lblOldPass.Text = "Mật khẩu cũ:"
        Me.lblOldPass.AutoSize = True
        '
        'txtOldPass
        '
        Me.txtOldPass.Location = New System.Drawing.Point(150, 47)
        Me.txtOldPass.Name = "txtOldPass"
        Me.txtOldPass.Size = New System.Drawing.Size(210, 20)
        Me.txtOldPass.TabIndex = 3
        Me.txtOldPass.UseSystemPasswordChar = True
        '
        'lblNewPass
        '
        Me.lblNewPass.Location = New System.Drawing.Point(20, 80)
        Me.lblNewPass.Name = "lblNewPass"
        Me.lblNewPass.TabIndex = 4
        Me.lblNewPass.Text = "Mật khẩu mới:"
        Me.lblNewPass.AutoSize = True
        '
        'txtNewPass
        '
        Me.txtNewPass.Location = New System.Drawing.Point(150, 77)
        Me.txtNewPass.Name = "txtNewPass"
        Me.txtNewPass.Size = New System.Drawing.Size(210, 20)
        Me.txtNewPass.TabIndex = 5
        Me.txtNewPass.UseSystemPasswordChar = True
        '
        'lblConfirmPass
        '
        Me.lblConfirmPass.Location = New System.Drawing.Point(20, 110)
        Me.lblConfirmPass.Name = "lblConfirmPass"
        Me.lblConfirmPass.TabIndex = 6
        Me.lblConfirmPass.Text = "Nhập lại mật khẩu mới:"
        Me.lblConfirmPass.AutoSize = True
        '
        'txtConfirmPass
        '
        Me.txtConfirmPass.Location = New System.Drawing.Point(150, 107)
        Me.txtConfirmPass.Name = "txtConfirmPass"
        Me.txtConfirmPass.Size = New System.Drawing.Size(210, 20)
        Me.txtConfirmPass.TabIndex = 7
        Me.txtConfirmPass.UseSystemPasswordChar = True
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(174, 145)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(90, 27)
        Me.cmdSave.TabIndex = 8
        Me.cmdSave.Text = "Đồng ý"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(270, 145)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(90, 27)
        Me.cmdClose.TabIndex = 9
        Me.cmdClose.Text = "Đóng"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'frmChangePassword
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 186)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.txtConfirmPass)
        Me.Controls.Add(Me.lblConfirmPass)
        Me.Controls.Add(Me.txtNewPass)
        Me.Controls.Add(Me.lblNewPass)
        Me.Controls.Add(Me.txtOldPass)
        Me.Controls.Add(Me.lblOldPass)
        Me.Controls.Add(Me.lblUserName_value)
        Me.Controls.Add(Me.lblUserName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.AcceptButton = Me.cmdSave
        Me.CancelButton = Me.cmdClose
        Me.Name = "frmChangePassword"
        Me.Text = "Đổi mật khẩu"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents lblUserName_value As System.Windows.Forms.Label
    Friend WithEvents lblOldPass As System.Windows.Forms.Label
    Friend WithEvents txtOldPass As System.Windows.Forms.TextBox
    Friend WithEvents lblNewPass As System.Windows.Forms.Label
    Friend WithEvents txtNewPass As System.Windows.Forms.TextBox
    Friend WithEvents lblConfirmPass As System.Windows.Forms.Label
    Friend WithEvents txtConfirmPass As System.Windows.Forms.TextBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
