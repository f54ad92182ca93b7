<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDanhSachBangPhoThong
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
        Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop()
        Me.grdViewDanhSach = New System.Windows.Forms.DataGridView()
        Me.cmdExcel = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        CType(Me.grdViewDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HeKhoaKhoaLop1
        '
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.Location = New System.Drawing.Point(12, 6)
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        Me.HeKhoaKhoaLop1.Size = New System.Drawing.Size(644, 56)
        Me.HeKhoaKhoaLop1.TabIndex = 3
        '
        'grdViewDanhSach
        '
        Me.grdViewDanhSach.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewDanhSach.Location = New System.Drawing.Point(12, 68)
        Me.grdViewDanhSach.Name = "grdViewDanhSach"
        Me.grdViewDanhSach.Size = New System.Drawing.Size(876, 400)
        Me.grdViewDanhSach.TabIndex = 0
        Me.grdViewDanhSach.AllowUserToAddRows = False
        Me.grdViewDanhSach.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        '
        'cmdExcel
        '
        Me.cmdExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExcel.Location = New System.Drawing.Point(692, 480)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(90, 27)
        Me.cmdExcel.TabIndex = 1
        Me.cmdExcel.Text = "Xuất Excel"
        Me.cmdExcel.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(798, 480)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(90, 27)
        Me.cmdClose.TabIndex = 2
        Me.cmdClose.Text = "Đóng"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'frmDanhSachBangPhoThong
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 520)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdExcel)
        Me.Controls.Add(Me.grdViewDanhSach)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Name = "frmDanhSachBangPhoThong"
        Me.Text = "Danh sách bằng tốt nghiệp phổ thông"
        CType(Me.grdViewDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HeKhoaKhoaLop1 As UniStudent.HeKhoaKhoaLop
    Friend WithEvents grdViewDanhSach As System.Windows.Forms.DataGridView
    Friend WithEvents cmdExcel As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
