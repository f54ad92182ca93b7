<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportHoSoTuyenSinhKDCN
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportHoSoTuyenSinhKDCN))
        Me.grdViewDiem = New System.Windows.Forms.DataGridView
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.dlgOpenFile = New System.Windows.Forms.OpenFileDialog
        Me.cmbChonFile = New System.Windows.Forms.ComboBox
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtDauMa = New System.Windows.Forms.TextBox
        Me.txtKhoa_nhap_hoc = New System.Windows.Forms.TextBox
        Me.cmbDot = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbNam_tuyen_sinh = New System.Windows.Forms.ComboBox
        Me.lblCot_ma = New System.Windows.Forms.Label
        Me.cmdOpen = New System.Windows.Forms.Button
        Me.lblBang_tinh = New System.Windows.Forms.Label
        Me.grdViewTrung = New System.Windows.Forms.DataGridView
        CType(Me.grdViewDiem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdViewTrung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdViewDiem
        '
        Me.grdViewDiem.AllowUserToAddRows = False
        Me.grdViewDiem.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDiem, "grdViewDiem")
        Me.grdViewDiem.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDiem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewDiem.Name = "grdViewDiem"
        Me.grdViewDiem.ReadOnly = True
        Me.grdViewDiem.RowHeadersVisible = False
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSave
        '
        Me.cmdSave.Image = Global.UniStudent.My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdClose
        '
        Me.cmdClose.Image = Global.UniStudent.My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'dlgOpenFile
        '
        '
        'cmbChonFile
        '
        Me.cmbChonFile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbChonFile, "cmbChonFile")
        Me.cmbChonFile.Name = "cmbChonFile"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.txtDauMa)
        Me.GroupBox1.Controls.Add(Me.txtKhoa_nhap_hoc)
        Me.GroupBox1.Controls.Add(Me.cmbDot)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmbNam_tuyen_sinh)
        Me.GroupBox1.Controls.Add(Me.lblCot_ma)
        Me.GroupBox1.Controls.Add(Me.cmdOpen)
        Me.GroupBox1.Controls.Add(Me.cmbChonFile)
        Me.GroupBox1.Controls.Add(Me.lblBang_tinh)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Name = "Label2"
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Name = "Label29"
        '
        'txtDauMa
        '
        Me.txtDauMa.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtDauMa, "txtDauMa")
        Me.txtDauMa.ForeColor = System.Drawing.Color.Navy
        Me.txtDauMa.Name = "txtDauMa"
        '
        'txtKhoa_nhap_hoc
        '
        Me.txtKhoa_nhap_hoc.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtKhoa_nhap_hoc, "txtKhoa_nhap_hoc")
        Me.txtKhoa_nhap_hoc.ForeColor = System.Drawing.Color.Navy
        Me.txtKhoa_nhap_hoc.Name = "txtKhoa_nhap_hoc"
        '
        'cmbDot
        '
        Me.cmbDot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDot.Items.AddRange(New Object() {resources.GetString("cmbDot.Items"), resources.GetString("cmbDot.Items1"), resources.GetString("cmbDot.Items2"), resources.GetString("cmbDot.Items3"), resources.GetString("cmbDot.Items4")})
        resources.ApplyResources(Me.cmbDot, "cmbDot")
        Me.cmbDot.Name = "cmbDot"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cmbNam_tuyen_sinh
        '
        Me.cmbNam_tuyen_sinh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_tuyen_sinh, "cmbNam_tuyen_sinh")
        Me.cmbNam_tuyen_sinh.Name = "cmbNam_tuyen_sinh"
        '
        'lblCot_ma
        '
        Me.lblCot_ma.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblCot_ma, "lblCot_ma")
        Me.lblCot_ma.Name = "lblCot_ma"
        '
        'cmdOpen
        '
        resources.ApplyResources(Me.cmdOpen, "cmdOpen")
        Me.cmdOpen.ForeColor = System.Drawing.Color.Brown
        Me.cmdOpen.Name = "cmdOpen"
        '
        'lblBang_tinh
        '
        resources.ApplyResources(Me.lblBang_tinh, "lblBang_tinh")
        Me.lblBang_tinh.Name = "lblBang_tinh"
        '
        'grdViewTrung
        '
        Me.grdViewTrung.AllowUserToAddRows = False
        Me.grdViewTrung.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewTrung, "grdViewTrung")
        Me.grdViewTrung.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewTrung.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewTrung.Name = "grdViewTrung"
        Me.grdViewTrung.ReadOnly = True
        Me.grdViewTrung.RowHeadersVisible = False
        '
        'frmImportHoSoTuyenSinh
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.grdViewTrung)
        Me.Controls.Add(Me.grdViewDiem)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.GroupBox1)
        Me.KeyPreview = True
        Me.Name = "frmImportHoSoTuyenSinh"
        CType(Me.grdViewDiem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.grdViewTrung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdViewDiem As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents dlgOpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmbChonFile As System.Windows.Forms.ComboBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdOpen As System.Windows.Forms.Button
    Friend WithEvents lblBang_tinh As System.Windows.Forms.Label
    Friend WithEvents cmbNam_tuyen_sinh As System.Windows.Forms.ComboBox
    Friend WithEvents lblCot_ma As System.Windows.Forms.Label
    Friend WithEvents cmbDot As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtKhoa_nhap_hoc As System.Windows.Forms.TextBox
    Friend WithEvents grdViewTrung As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDauMa As System.Windows.Forms.TextBox
End Class
