<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCapNhatAnh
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCapNhatAnh))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdProcess = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.cmbKhoa_hoc = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbID_lop = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbID_khoa = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbID_he = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtKy_tu_dau = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtMa_sv = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnFile = New System.Windows.Forms.Button
        Me.txtPathName = New System.Windows.Forms.TextBox
        Me.grdDanhSachSV = New System.Windows.Forms.DataGridView
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.grdDanhSachSVCapNhat = New System.Windows.Forms.DataGridView
        Me.Ma_sv1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_sinh1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.labTong2 = New System.Windows.Forms.Label
        Me.labTong1 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.FolderBrowser = New System.Windows.Forms.FolderBrowserDialog
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolStrip.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdDanhSachSV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdDanhSachSVCapNhat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdProcess, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdProcess
        '
        resources.ApplyResources(Me.cmdProcess, "cmdProcess")
        Me.cmdProcess.Image = My.Resources.Resources.no_avatar
        Me.cmdProcess.Name = "cmdProcess"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'cmbKhoa_hoc
        '
        resources.ApplyResources(Me.cmbKhoa_hoc, "cmbKhoa_hoc")
        Me.cmbKhoa_hoc.Name = "cmbKhoa_hoc"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'cmbID_lop
        '
        resources.ApplyResources(Me.cmbID_lop, "cmbID_lop")
        Me.cmbID_lop.Name = "cmbID_lop"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'cmbID_khoa
        '
        resources.ApplyResources(Me.cmbID_khoa, "cmbID_khoa")
        Me.cmbID_khoa.Name = "cmbID_khoa"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'cmbID_he
        '
        resources.ApplyResources(Me.cmbID_he, "cmbID_he")
        Me.cmbID_he.Name = "cmbID_he"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.cmbKhoa_hoc)
        Me.GroupBox1.Controls.Add(Me.cmbID_he)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.cmbID_lop)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cmbID_khoa)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.txtKy_tu_dau)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtMa_sv)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.btnFile)
        Me.GroupBox2.Controls.Add(Me.txtPathName)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'txtKy_tu_dau
        '
        resources.ApplyResources(Me.txtKy_tu_dau, "txtKy_tu_dau")
        Me.txtKy_tu_dau.Name = "txtKy_tu_dau"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtMa_sv
        '
        resources.ApplyResources(Me.txtMa_sv, "txtMa_sv")
        Me.txtMa_sv.Name = "txtMa_sv"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'btnFile
        '
        resources.ApplyResources(Me.btnFile, "btnFile")
        Me.btnFile.ForeColor = System.Drawing.Color.Brown
        Me.btnFile.Image = My.Resources.Resources.Folder
        Me.btnFile.Name = "btnFile"
        '
        'txtPathName
        '
        resources.ApplyResources(Me.txtPathName, "txtPathName")
        Me.txtPathName.Name = "txtPathName"
        Me.txtPathName.ReadOnly = True
        '
        'grdDanhSachSV
        '
        Me.grdDanhSachSV.AllowUserToAddRows = False
        Me.grdDanhSachSV.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdDanhSachSV, "grdDanhSachSV")
        Me.grdDanhSachSV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdDanhSachSV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDanhSachSV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh})
        Me.grdDanhSachSV.Name = "grdDanhSachSV"
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.Ma_sv, "Ma_sv")
        Me.Ma_sv.Name = "Ma_sv"
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.Ho_ten, "Ho_ten")
        Me.Ho_ten.Name = "Ho_ten"
        '
        'Ngay_sinh
        '
        Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        '
        'grdDanhSachSVCapNhat
        '
        Me.grdDanhSachSVCapNhat.AllowUserToAddRows = False
        Me.grdDanhSachSVCapNhat.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdDanhSachSVCapNhat, "grdDanhSachSVCapNhat")
        Me.grdDanhSachSVCapNhat.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdDanhSachSVCapNhat.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDanhSachSVCapNhat.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ma_sv1, Me.Ho_ten1, Me.Ngay_sinh1})
        Me.grdDanhSachSVCapNhat.Name = "grdDanhSachSVCapNhat"
        '
        'Ma_sv1
        '
        Me.Ma_sv1.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv1.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Ma_sv1, "Ma_sv1")
        Me.Ma_sv1.Name = "Ma_sv1"
        '
        'Ho_ten1
        '
        Me.Ho_ten1.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.Ho_ten1, "Ho_ten1")
        Me.Ho_ten1.Name = "Ho_ten1"
        '
        'Ngay_sinh1
        '
        Me.Ngay_sinh1.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ngay_sinh1.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Ngay_sinh1, "Ngay_sinh1")
        Me.Ngay_sinh1.Name = "Ngay_sinh1"
        '
        'labTong2
        '
        resources.ApplyResources(Me.labTong2, "labTong2")
        Me.labTong2.BackColor = System.Drawing.Color.Transparent
        Me.labTong2.Name = "labTong2"
        '
        'labTong1
        '
        resources.ApplyResources(Me.labTong1, "labTong1")
        Me.labTong1.BackColor = System.Drawing.Color.Transparent
        Me.labTong1.Name = "labTong1"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Name = "Label10"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Name = "Label9"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCapNhatAnh
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.labTong2)
        Me.Controls.Add(Me.labTong1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.grdDanhSachSVCapNhat)
        Me.Controls.Add(Me.grdDanhSachSV)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "frmCapNhatAnh"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.grdDanhSachSV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdDanhSachSVCapNhat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Public WithEvents cmdProcess As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbKhoa_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbID_lop As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbID_khoa As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbID_he As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtKy_tu_dau As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtMa_sv As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnFile As System.Windows.Forms.Button
    Friend WithEvents txtPathName As System.Windows.Forms.TextBox
    Friend WithEvents grdDanhSachSV As System.Windows.Forms.DataGridView
    Friend WithEvents grdDanhSachSVCapNhat As System.Windows.Forms.DataGridView
    Friend WithEvents labTong2 As System.Windows.Forms.Label
    Friend WithEvents labTong1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowser As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_sv1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
