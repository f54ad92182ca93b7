<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearchSinhVien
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
        Me.lblMa_sv = New System.Windows.Forms.Label()
        Me.txtMa_sv = New System.Windows.Forms.TextBox()
        Me.lblHo_ten = New System.Windows.Forms.Label()
        Me.txtHo_ten = New System.Windows.Forms.TextBox()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.grdViewSinhVien = New System.Windows.Forms.DataGridView()
        Me.lblSo_sv = New System.Windows.Forms.Label()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        CType(Me.grdViewSinhVien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMa_sv
        '
        Me.lblMa_sv.Location = New System.Drawing.Point(12, 15)
        Me.lblMa_sv.Name = "lblMa_sv"
        Me.lblMa_sv.TabIndex = 0
        Me.lblMa_sv.Text = "Mã sinh viên:"
        Me.lblMa_sv.AutoSize = True
        '
        'txtMa_sv
        '
        Me.txtMa_sv.Location = New System.Drawing.Point(100, 12)
        Me.txtMa_sv.Name = "txtMa_sv"
        Me.txtMa_sv.Size = New System.Drawing.Size(150, 20)
        Me.txtMa_sv.TabIndex = 1
        '
        'lblHo_ten
        '
        Me.lblHo_ten.Location = New System.Drawing.Point(270, 15)
        Me.lblHo_ten.Name = "lblHo_ten"
        Me.lblHo_ten.TabIndex = 2
        Me.lblHo_ten.Text = "Họ tên:"
        Me.lblHo_ten.AutoSize = True
        '
        'txtHo_ten
        '
        Me.txtHo_ten.Location = New System.Drawing.Point(330, 12)
        Me.txtHo_ten.Name = "txtHo_ten"
        Me.txtHo_ten.Size = New System.Drawing.Size(250, 20)
        Me.txtHo_ten.TabIndex = 3
        '
        'cmdSearch
        '
        Me.cmdSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSearch.Location = New System.Drawing.Point(598, 8)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(110, 27)
        Me.cmdSearch.TabIndex = 4
        Me.cmdSearch.Text = "Tìm kiếm"
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'grdViewSinhVien
        '
        Me.grdViewSinhVien.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewSinhVien.Location = New System.Drawing.Point(12, 42)
        Me.grdViewSinhVien.Name = "grdViewSinhVien"
        Me.grdViewSinhVien.Size = New System.Drawing.Size(696, 366)
        Me.grdViewSinhVien.TabIndex = 5
        Me.grdViewSinhVien.AllowUserToAddRows = False
        Me.grdViewSinhVien.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewSinhVien.AutoGenerateColumns = False
        Me.grdViewSinhVien.RowHeadersWidth = 24
        Me.grdViewSinhVien.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'lblSo_sv
        '
        Me.lblSo_sv.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSo_sv.Location = New System.Drawing.Point(12, 426)
        Me.lblSo_sv.Name = "lblSo_sv"
        Me.lblSo_sv.TabIndex = 6
        Me.lblSo_sv.Text = ""
        Me.lblSo_sv.AutoSize = True
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(522, 420)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(90, 27)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "Chọn"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(618, 420)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(90, 27)
        Me.cmdClose.TabIndex = 8
        Me.cmdClose.Text = "Đóng"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'frmSearchSinhVien
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(720, 460)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.lblSo_sv)
        Me.Controls.Add(Me.grdViewSinhVien)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.txtHo_ten)
        Me.Controls.Add(Me.lblHo_ten)
        Me.Controls.Add(Me.txtMa_sv)
        Me.Controls.Add(Me.lblMa_sv)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MinimizeBox = False
        Me.AcceptButton = Me.cmdSearch
        Me.CancelButton = Me.cmdClose
        Me.Name = "frmSearchSinhVien"
        Me.Text = "Tìm kiếm sinh viên"
        CType(Me.grdViewSinhVien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMa_sv As System.Windows.Forms.Label
    Friend WithEvents txtMa_sv As System.Windows.Forms.TextBox
    Friend WithEvents lblHo_ten As System.Windows.Forms.Label
    Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents grdViewSinhVien As System.Windows.Forms.DataGridView
    Friend WithEvents lblSo_sv As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
