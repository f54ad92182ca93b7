<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDanhSachHoTroHocPhiThoiGianDangKy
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDanhSachHoTroHocPhiThoiGianDangKy))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.grdViewThoiGianDangKy = New System.Windows.Forms.DataGridView
        Me.Hoc_ky = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nam_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Tu_ngay1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Den_ngay1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Tu_khoa = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Den_khoa = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Cho_dang_ky = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox
        Me.chkCho_dang_ky = New System.Windows.Forms.CheckBox
        Me.dtpDen_ngay1 = New System.Windows.Forms.DateTimePicker
        Me.Label13 = New System.Windows.Forms.Label
        Me.dtpTu_ngay1 = New System.Windows.Forms.DateTimePicker
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbTu_khoa_hoc = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbDen_khoa_hoc = New System.Windows.Forms.ComboBox
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdViewThoiGianDangKy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdDelete, Me.cmdClose})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSave
        '
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdDelete
        '
        resources.ApplyResources(Me.cmdDelete, "cmdDelete")
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        Me.cmdDelete.Name = "cmdDelete"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'grdViewThoiGianDangKy
        '
        Me.grdViewThoiGianDangKy.AllowUserToAddRows = False
        Me.grdViewThoiGianDangKy.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewThoiGianDangKy, "grdViewThoiGianDangKy")
        Me.grdViewThoiGianDangKy.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewThoiGianDangKy.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Hoc_ky, Me.Nam_hoc, Me.Tu_ngay1, Me.Den_ngay1, Me.Tu_khoa, Me.Den_khoa, Me.Cho_dang_ky})
        Me.grdViewThoiGianDangKy.Name = "grdViewThoiGianDangKy"
        Me.grdViewThoiGianDangKy.ReadOnly = True
        '
        'Hoc_ky
        '
        Me.Hoc_ky.DataPropertyName = "Hoc_ky"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Hoc_ky.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.Hoc_ky, "Hoc_ky")
        Me.Hoc_ky.Name = "Hoc_ky"
        Me.Hoc_ky.ReadOnly = True
        '
        'Nam_hoc
        '
        Me.Nam_hoc.DataPropertyName = "Nam_hoc"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Nam_hoc.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.Nam_hoc, "Nam_hoc")
        Me.Nam_hoc.Name = "Nam_hoc"
        Me.Nam_hoc.ReadOnly = True
        '
        'Tu_ngay1
        '
        Me.Tu_ngay1.DataPropertyName = "tu_ngay"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "dd/MM/yyyy HH:mm"
        Me.Tu_ngay1.DefaultCellStyle = DataGridViewCellStyle3
        Me.Tu_ngay1.FillWeight = 110.0!
        resources.ApplyResources(Me.Tu_ngay1, "Tu_ngay1")
        Me.Tu_ngay1.Name = "Tu_ngay1"
        Me.Tu_ngay1.ReadOnly = True
        '
        'Den_ngay1
        '
        Me.Den_ngay1.DataPropertyName = "den_ngay"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "dd/MM/yyyy HH:mm"
        Me.Den_ngay1.DefaultCellStyle = DataGridViewCellStyle4
        Me.Den_ngay1.FillWeight = 110.0!
        resources.ApplyResources(Me.Den_ngay1, "Den_ngay1")
        Me.Den_ngay1.Name = "Den_ngay1"
        Me.Den_ngay1.ReadOnly = True
        '
        'Tu_khoa
        '
        Me.Tu_khoa.DataPropertyName = "Tu_khoa_hoc"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tu_khoa.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Tu_khoa, "Tu_khoa")
        Me.Tu_khoa.Name = "Tu_khoa"
        Me.Tu_khoa.ReadOnly = True
        '
        'Den_khoa
        '
        Me.Den_khoa.DataPropertyName = "Den_khoa_hoc"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Den_khoa.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Den_khoa, "Den_khoa")
        Me.Den_khoa.Name = "Den_khoa"
        Me.Den_khoa.ReadOnly = True
        '
        'Cho_dang_ky
        '
        Me.Cho_dang_ky.DataPropertyName = "Cho_dang_ky"
        resources.ApplyResources(Me.Cho_dang_ky, "Cho_dang_ky")
        Me.Cho_dang_ky.Name = "Cho_dang_ky"
        Me.Cho_dang_ky.ReadOnly = True
        Me.Cho_dang_ky.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Cho_dang_ky.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_hoc.Items.AddRange(New Object() {resources.GetString("cmbNam_hoc.Items"), resources.GetString("cmbNam_hoc.Items1"), resources.GetString("cmbNam_hoc.Items2")})
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHoc_ky.Items.AddRange(New Object() {resources.GetString("cmbHoc_ky.Items"), resources.GetString("cmbHoc_ky.Items1"), resources.GetString("cmbHoc_ky.Items2")})
        resources.ApplyResources(Me.cmbHoc_ky, "cmbHoc_ky")
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        '
        'chkCho_dang_ky
        '
        resources.ApplyResources(Me.chkCho_dang_ky, "chkCho_dang_ky")
        Me.chkCho_dang_ky.BackColor = System.Drawing.Color.Transparent
        Me.chkCho_dang_ky.Name = "chkCho_dang_ky"
        Me.chkCho_dang_ky.UseVisualStyleBackColor = False
        '
        'dtpDen_ngay1
        '
        Me.dtpDen_ngay1.Checked = False
        resources.ApplyResources(Me.dtpDen_ngay1, "dtpDen_ngay1")
        Me.dtpDen_ngay1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDen_ngay1.Name = "dtpDen_ngay1"
        Me.dtpDen_ngay1.ShowCheckBox = True
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'dtpTu_ngay1
        '
        Me.dtpTu_ngay1.Checked = False
        resources.ApplyResources(Me.dtpTu_ngay1, "dtpTu_ngay1")
        Me.dtpTu_ngay1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTu_ngay1.Name = "dtpTu_ngay1"
        Me.dtpTu_ngay1.ShowCheckBox = True
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cmbTu_khoa_hoc
        '
        Me.cmbTu_khoa_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTu_khoa_hoc.Items.AddRange(New Object() {resources.GetString("cmbTu_khoa_hoc.Items"), resources.GetString("cmbTu_khoa_hoc.Items1"), resources.GetString("cmbTu_khoa_hoc.Items2")})
        resources.ApplyResources(Me.cmbTu_khoa_hoc, "cmbTu_khoa_hoc")
        Me.cmbTu_khoa_hoc.Name = "cmbTu_khoa_hoc"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'cmbDen_khoa_hoc
        '
        Me.cmbDen_khoa_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDen_khoa_hoc.Items.AddRange(New Object() {resources.GetString("cmbDen_khoa_hoc.Items"), resources.GetString("cmbDen_khoa_hoc.Items1"), resources.GetString("cmbDen_khoa_hoc.Items2")})
        resources.ApplyResources(Me.cmbDen_khoa_hoc, "cmbDen_khoa_hoc")
        Me.cmbDen_khoa_hoc.Name = "cmbDen_khoa_hoc"
        '
        'frmQuyDinhDangKyHocNganh2
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbDen_khoa_hoc)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbTu_khoa_hoc)
        Me.Controls.Add(Me.dtpDen_ngay1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.dtpTu_ngay1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.chkCho_dang_ky)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.grdViewThoiGianDangKy)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.Name = "frmQuyDinhDangKyHocNganh2"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdViewThoiGianDangKy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Public WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewThoiGianDangKy As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents chkCho_dang_ky As System.Windows.Forms.CheckBox
    Friend WithEvents dtpDen_ngay1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents dtpTu_ngay1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbTu_khoa_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbDen_khoa_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Hoc_ky As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tu_ngay1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Den_ngay1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tu_khoa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Den_khoa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cho_dang_ky As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
