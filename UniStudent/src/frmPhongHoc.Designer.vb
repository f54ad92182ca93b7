<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPhongHoc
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
        Me.lblCo_so = New System.Windows.Forms.Label()
        Me.cmbID_co_so = New System.Windows.Forms.ComboBox()
        Me.lblNha_ktx = New System.Windows.Forms.Label()
        Me.cmbID_nha_ktx = New System.Windows.Forms.ComboBox()
        Me.lblTang = New System.Windows.Forms.Label()
        Me.cmbID_tang = New System.Windows.Forms.ComboBox()
        Me.lblSo_phong_ktx = New System.Windows.Forms.Label()
        Me.txtSo_phong_ktx = New System.Windows.Forms.TextBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblCo_so
        '
        Me.lblCo_so.Location = New System.Drawing.Point(20, 20)
        Me.lblCo_so.Name = "lblCo_so"
        Me.lblCo_so.TabIndex = 0
        Me.lblCo_so.Text = "Cơ sở:"
        Me.lblCo_so.AutoSize = True
        '
        'cmbID_co_so
        '
        Me.cmbID_co_so.Location = New System.Drawing.Point(130, 17)
        Me.cmbID_co_so.Name = "cmbID_co_so"
        Me.cmbID_co_so.Size = New System.Drawing.Size(240, 21)
        Me.cmbID_co_so.TabIndex = 1
        Me.cmbID_co_so.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblNha_ktx
        '
        Me.lblNha_ktx.Location = New System.Drawing.Point(20, 50)
        Me.lblNha_ktx.Name = "lblNha_ktx"
        Me.lblNha_ktx.TabIndex = 2
        Me.lblNha_ktx.Text = "Nhà ký túc xá:"
        Me.lblNha_ktx.AutoSize = True
        '
        'cmbID_nha_ktx
        '
        Me.cmbID_nha_ktx.Location = New System.Drawing.Point(130, 47)
        Me.cmbID_nha_ktx.Name = "cmbID_nha_ktx"
        Me.cmbID_nha_ktx.Size = New System.Drawing.Size(240, 21)
        Me.cmbID_nha_ktx.TabIndex = 3
        Me.cmbID_nha_ktx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblTang
        '
        Me.lblTang.Location = New System.Drawing.Point(20, 80)
        Me.lblTang.Name = "lblTang"
        Me.lblTang.TabIndex = 4
        Me.lblTang.Text = "Tầng:"
        Me.lblTang.AutoSize = True
        '
        'cmbID_tang
        '
        Me.cmbID_tang.Location = New System.Drawing.Point(130, 77)
        Me.cmbID_tang.Name = "cmbID_tang"
        Me.cmbID_tang.Size = New System.Drawing.Size(240, 21)
        Me.cmbID_tang.TabIndex = 5
        Me.cmbID_tang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblSo_phong_ktx
        '
        Me.lblSo_phong_ktx.Location = New System.Drawing.Point(20, 110)
        Me.lblSo_phong_ktx.Name = "lblSo_phong_ktx"
        Me.lblSo_phong_ktx.TabIndex = 6
        Me.lblSo_phong_ktx.Text = "Số phòng:"
        Me.lblSo_phong_ktx.AutoSize = True
        '
        'txtSo_phong_ktx
        '
        Me.txtSo_phong_ktx.Location = New System.Drawing.Point(130, 107)
        Me.txtSo_phong_ktx.Name = "txtSo_phong_ktx"
        Me.txtSo_phong_ktx.Size = New System.Drawing.Size(240, 20)
        Me.txtSo_phong_ktx.TabIndex = 7
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(184, 155)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(90, 27)
        Me.cmdSave.TabIndex = 8
        Me.cmdSave.Text = "Ghi"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(280, 155)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(90, 27)
        Me.cmdClose.TabIndex = 9
        Me.cmdClose.Text = "Đóng"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'frmPhongHoc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 200)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.txtSo_phong_ktx)
        Me.Controls.Add(Me.lblSo_phong_ktx)
        Me.Controls.Add(Me.cmbID_tang)
        Me.Controls.Add(Me.lblTang)
        Me.Controls.Add(Me.cmbID_nha_ktx)
        Me.Controls.Add(Me.lblNha_ktx)
        Me.Controls.Add(Me.cmbID_co_so)
        Me.Controls.Add(Me.lblCo_so)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.AcceptButton = Me.cmdSave
        Me.CancelButton = Me.cmdClose
        Me.Name = "frmPhongHoc"
        Me.Text = "Phòng ký túc xá"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCo_so As System.Windows.Forms.Label
    Friend WithEvents cmbID_co_so As System.Windows.Forms.ComboBox
    Friend WithEvents lblNha_ktx As System.Windows.Forms.Label
    Friend WithEvents cmbID_nha_ktx As System.Windows.Forms.ComboBox
    Friend WithEvents lblTang As System.Windows.Forms.Label
    Friend WithEvents cmbID_tang As System.Windows.Forms.ComboBox
    Friend WithEvents lblSo_phong_ktx As System.Windows.Forms.Label
    Friend WithEvents txtSo_phong_ktx As System.Windows.Forms.TextBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
