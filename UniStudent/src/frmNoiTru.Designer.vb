<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNoiTru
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNoiTru))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.dtmTu_ngay = New System.Windows.Forms.DateTimePicker
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblDoi_tuong = New System.Windows.Forms.Label
        Me.cmbToa_nha = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbTang = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbSo_phong = New System.Windows.Forms.ComboBox
        Me.txtGhi_chu = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblTen = New System.Windows.Forms.Label
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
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
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'dtmTu_ngay
        '
        Me.dtmTu_ngay.Checked = False
        resources.ApplyResources(Me.dtmTu_ngay, "dtmTu_ngay")
        Me.dtmTu_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtmTu_ngay.Name = "dtmTu_ngay"
        Me.dtmTu_ngay.ShowCheckBox = True
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'lblDoi_tuong
        '
        resources.ApplyResources(Me.lblDoi_tuong, "lblDoi_tuong")
        Me.lblDoi_tuong.BackColor = System.Drawing.Color.Transparent
        Me.lblDoi_tuong.Name = "lblDoi_tuong"
        '
        'cmbToa_nha
        '
        resources.ApplyResources(Me.cmbToa_nha, "cmbToa_nha")
        Me.cmbToa_nha.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbToa_nha.Name = "cmbToa_nha"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'cmbTang
        '
        resources.ApplyResources(Me.cmbTang, "cmbTang")
        Me.cmbTang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTang.Items.AddRange(New Object() {resources.GetString("cmbTang.Items"), resources.GetString("cmbTang.Items1"), resources.GetString("cmbTang.Items2"), resources.GetString("cmbTang.Items3"), resources.GetString("cmbTang.Items4"), resources.GetString("cmbTang.Items5"), resources.GetString("cmbTang.Items6"), resources.GetString("cmbTang.Items7"), resources.GetString("cmbTang.Items8"), resources.GetString("cmbTang.Items9"), resources.GetString("cmbTang.Items10"), resources.GetString("cmbTang.Items11"), resources.GetString("cmbTang.Items12"), resources.GetString("cmbTang.Items13"), resources.GetString("cmbTang.Items14"), resources.GetString("cmbTang.Items15"), resources.GetString("cmbTang.Items16"), resources.GetString("cmbTang.Items17"), resources.GetString("cmbTang.Items18"), resources.GetString("cmbTang.Items19")})
        Me.cmbTang.Name = "cmbTang"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'cmbSo_phong
        '
        resources.ApplyResources(Me.cmbSo_phong, "cmbSo_phong")
        Me.cmbSo_phong.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSo_phong.Name = "cmbSo_phong"
        '
        'txtGhi_chu
        '
        Me.txtGhi_chu.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtGhi_chu, "txtGhi_chu")
        Me.txtGhi_chu.Name = "txtGhi_chu"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'lblTen
        '
        Me.lblTen.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTen, "lblTen")
        Me.lblTen.Name = "lblTen"
        '
        'frmNoiTru
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblTen)
        Me.Controls.Add(Me.txtGhi_chu)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbSo_phong)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbTang)
        Me.Controls.Add(Me.lblDoi_tuong)
        Me.Controls.Add(Me.cmbToa_nha)
        Me.Controls.Add(Me.dtmTu_ngay)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ToolStrip)
        Me.Name = "frmNoiTru"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Public WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents dtmTu_ngay As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblDoi_tuong As System.Windows.Forms.Label
    Friend WithEvents cmbToa_nha As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbTang As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbSo_phong As System.Windows.Forms.ComboBox
    Friend WithEvents txtGhi_chu As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblTen As System.Windows.Forms.Label
End Class
