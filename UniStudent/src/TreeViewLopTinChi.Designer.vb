<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TreeViewLopTinChi
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.trvLop = New System.Windows.Forms.TreeView()
        Me.lblHoc_ky = New System.Windows.Forms.Label()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.lblNam_hoc = New System.Windows.Forms.Label()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.trvLop)
        Me.GroupBox1.Controls.Add(Me.lblHoc_ky)
        Me.GroupBox1.Controls.Add(Me.cmbHoc_ky)
        Me.GroupBox1.Controls.Add(Me.lblNam_hoc)
        Me.GroupBox1.Controls.Add(Me.cmbNam_hoc)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.Text = "Lớp tín chỉ"
        Me.GroupBox1.TabStop = False
        '
        'trvLop
        '
        Me.trvLop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.trvLop.Location = New System.Drawing.Point(6, 72)
        Me.trvLop.Name = "trvLop"
        Me.trvLop.Size = New System.Drawing.Size(248, 362)
        Me.trvLop.TabIndex = 1
        Me.trvLop.HideSelection = False
        '
        'lblHoc_ky
        '
        Me.lblHoc_ky.Location = New System.Drawing.Point(6, 22)
        Me.lblHoc_ky.Name = "lblHoc_ky"
        Me.lblHoc_ky.TabIndex = 2
        Me.lblHoc_ky.Text = "Học kỳ:"
        Me.lblHoc_ky.AutoSize = True
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbHoc_ky.Location = New System.Drawing.Point(70, 19)
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        Me.cmbHoc_ky.Size = New System.Drawing.Size(184, 21)
        Me.cmbHoc_ky.TabIndex = 3
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHoc_ky.Items.AddRange(New Object() {"1", "2", "3"})
        '
        'lblNam_hoc
        '
        Me.lblNam_hoc.Location = New System.Drawing.Point(6, 49)
        Me.lblNam_hoc.Name = "lblNam_hoc"
        Me.lblNam_hoc.TabIndex = 4
        Me.lblNam_hoc.Text = "Năm học:"
        Me.lblNam_hoc.AutoSize = True
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbNam_hoc.Location = New System.Drawing.Point(70, 46)
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        Me.cmbNam_hoc.Size = New System.Drawing.Size(184, 21)
        Me.cmbNam_hoc.TabIndex = 5
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'TreeViewLopTinChi
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Size = New System.Drawing.Size(260, 440)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "TreeViewLopTinChi"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents trvLop As System.Windows.Forms.TreeView
    Friend WithEvents lblHoc_ky As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents lblNam_hoc As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
End Class
