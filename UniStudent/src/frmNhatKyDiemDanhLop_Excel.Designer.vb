<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNhatKyDiemDanhLop_Excel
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
        Me.lblHoc_ky = New System.Windows.Forms.Label()
        Me.lblHoc_ky_value = New System.Windows.Forms.Label()
        Me.lblNam_hoc = New System.Windows.Forms.Label()
        Me.lblNam_hoc_value = New System.Windows.Forms.Label()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.grdViewDuLieu = New System.Windows.Forms.DataGridView()
        Me.cmdImport = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        CType(Me.grdViewDuLieu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblHoc_ky
        '
        Me.lblHoc_ky.Location = New System.Drawing.Point(12, 15)
        Me.lblHoc_ky.Name = "lblHoc_ky"
        Me.lblHoc_ky.TabIndex = 0
        Me.lblHoc_ky.Text = "Học kỳ:"
        Me.lblHoc_ky.AutoSize = True
        '
        'lblHoc_ky_value
        '
        Me.lblHoc_ky_value.Location = New System.Drawing.Point(80, 15)
        Me.lblHoc_ky_value.Name = "lblHoc_ky_value"
        Me.lblHoc_ky_value.TabIndex = 1
        Me.lblHoc_ky_value.Text = ""
        Me.lblHoc_ky_value.AutoSize = True
        '
        'lblNam_hoc
        '
        Me.lblNam_hoc.Location = New System.Drawing.Point(160, 15)
        Me.lblNam_hoc.Name = "lblNam_hoc"
        Me.lblNam_hoc.TabIndex = 2
        Me.lblNam_hoc.Text = "Năm học:"
        Me.lblNam_hoc.AutoSize = True
        '
        'lblNam_hoc_value
        '
        Me.lblNam_hoc_value.Location = New System.Drawing.Point(230, 15)
        Me.lblNam_hoc_value.Name = "lblNam_hoc_value"
        Me.lblNam_hoc_value.TabIndex = 3
        Me.lblNam_hoc_value.Text = ""
        Me.lblNam_hoc_value.AutoSize = True
        '
        'lblFile
        '
        Me.lblFile.Location = New System.Drawing.Point(12, 45)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.TabIndex = 4
        Me.lblFile.Text = "Tệp Excel:"
        Me.lblFile.AutoSize = True
        '
        'txtFile
        '
        Me.txtFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFile.Location = New System.Drawing.Point(80, 42)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(620, 20)
        Me.txtFile.TabIndex = 5
        Me.txtFile.ReadOnly = True
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBrowse.Location = New System.Drawing.Point(708, 39)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(100, 27)
        Me.cmdBrowse.TabIndex = 6
        Me.cmdBrowse.Text = "Chọn tệp..."
        Me.cmdBrowse.UseVisualStyleBackColor = True
        '
        'grdViewDuLieu
        '
        Me.grdViewDuLieu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewDuLieu.Location = New System.Drawing.Point(12, 72)
        Me.grdViewDuLieu.Name = "grdViewDuLieu"
        Me.grdViewDuLieu.Size = New System.Drawing.Size(796, 376)
        Me.grdViewDuLieu.TabIndex = 7
        Me.grdViewDuLieu.AllowUserToAddRows = False
        Me.grdViewDuLieu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        '
        'cmdImport
        '
        Me.cmdImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImport.Location = New System.Drawing.Point(622, 460)
        Me.cmdImport.Name = "cmdImport"
        Me.cmdImport.Size = New System.Drawing.Size(90, 27)
        Me.cmdImport.TabIndex = 8
        Me.cmdImport.Text = "Nhập dữ liệu"
        Me.cmdImport.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(718, 460)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(90, 27)
        Me.cmdClose.TabIndex = 9
        Me.cmdClose.Text = "Đóng"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'frmNhatKyDiemDanhLop_Excel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(820, 500)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdImport)
        Me.Controls.Add(Me.grdViewDuLieu)
        Me.Controls.Add(Me.cmdBrowse)
        Me.Controls.Add(Me.txtFile)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.lblNam_hoc_value)
        Me.Controls.Add(Me.lblNam_hoc)
        Me.Controls.Add(Me.lblHoc_ky_value)
        Me.Controls.Add(Me.lblHoc_ky)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmNhatKyDiemDanhLop_Excel"
        Me.Text = "Nhập nhật ký điểm danh lớp từ Excel"
        CType(Me.grdViewDuLieu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHoc_ky As System.Windows.Forms.Label
    Friend WithEvents lblHoc_ky_value As System.Windows.Forms.Label
    Friend WithEvents lblNam_hoc As System.Windows.Forms.Label
    Friend WithEvents lblNam_hoc_value As System.Windows.Forms.Label
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents grdViewDuLieu As System.Windows.Forms.DataGridView
    Friend WithEvents cmdImport As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
