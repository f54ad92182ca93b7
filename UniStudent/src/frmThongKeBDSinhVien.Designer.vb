<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmThongKeBDSinhVien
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmThongKeBDSinhVien))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.cmdPrint_BDSV = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint_siso = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdPrint_he = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrint_khoa = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrint_nganh = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrint_lop = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.ErrPro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtTu_khoa = New System.Windows.Forms.TextBox
        Me.txtDen_khoa = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ToolStrip1.SuspendLayout()
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint_BDSV, Me.cmdPrint_siso, Me.cmdClose})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdPrint_BDSV
        '
        Me.cmdPrint_BDSV.Image = My.Resources.Resources.Print
        Me.cmdPrint_BDSV.Name = "cmdPrint_BDSV"
        resources.ApplyResources(Me.cmdPrint_BDSV, "cmdPrint_BDSV")
        '
        'cmdPrint_siso
        '
        Me.cmdPrint_siso.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint_he, Me.cmdPrint_khoa, Me.cmdPrint_nganh, Me.cmdPrint_lop})
        Me.cmdPrint_siso.Image = My.Resources.Resources.Print
        Me.cmdPrint_siso.Name = "cmdPrint_siso"
        resources.ApplyResources(Me.cmdPrint_siso, "cmdPrint_siso")
        '
        'cmdPrint_he
        '
        Me.cmdPrint_he.Image = My.Resources.Resources.Print
        Me.cmdPrint_he.Name = "cmdPrint_he"
        resources.ApplyResources(Me.cmdPrint_he, "cmdPrint_he")
        '
        'cmdPrint_khoa
        '
        Me.cmdPrint_khoa.Image = My.Resources.Resources.Print
        Me.cmdPrint_khoa.Name = "cmdPrint_khoa"
        resources.ApplyResources(Me.cmdPrint_khoa, "cmdPrint_khoa")
        '
        'cmdPrint_nganh
        '
        Me.cmdPrint_nganh.Image = My.Resources.Resources.Print
        Me.cmdPrint_nganh.Name = "cmdPrint_nganh"
        resources.ApplyResources(Me.cmdPrint_nganh, "cmdPrint_nganh")
        '
        'cmdPrint_lop
        '
        Me.cmdPrint_lop.Image = My.Resources.Resources.Print
        Me.cmdPrint_lop.Name = "cmdPrint_lop"
        resources.ApplyResources(Me.cmdPrint_lop, "cmdPrint_lop")
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'ErrPro
        '
        Me.ErrPro.ContainerControl = Me
        Me.ErrPro.DataMember = ""
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbHoc_ky, "cmbHoc_ky")
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtTu_khoa
        '
        resources.ApplyResources(Me.txtTu_khoa, "txtTu_khoa")
        Me.txtTu_khoa.Name = "txtTu_khoa"
        '
        'txtDen_khoa
        '
        resources.ApplyResources(Me.txtDen_khoa, "txtDen_khoa")
        Me.txtDen_khoa.Name = "txtDen_khoa"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'frmThongKeBDSinhVien
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtDen_khoa)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtTu_khoa)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.Name = "frmThongKeBDSinhVien"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdPrint_BDSV As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ErrPro As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents HeKhoaKhoaLop1 As UniStudent.HeKhoaKhoaLop
    Friend WithEvents cmdPrint_siso As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrint_he As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_khoa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_nganh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_lop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDen_khoa As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTu_khoa As System.Windows.Forms.TextBox
End Class
