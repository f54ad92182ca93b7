<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNgoaiTruSua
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNgoaiTruSua))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.dtmTu_ngay = New System.Windows.Forms.DateTimePicker
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtDia_chi = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TxtTen_chu_ho = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDien_thoai = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtGhi_chu = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblTen = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbID_phuong = New System.Windows.Forms.ComboBox
        Me.dtmDen_ngay = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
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
        'txtDia_chi
        '
        Me.txtDia_chi.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtDia_chi, "txtDia_chi")
        Me.txtDia_chi.Name = "txtDia_chi"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'TxtTen_chu_ho
        '
        Me.TxtTen_chu_ho.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.TxtTen_chu_ho, "TxtTen_chu_ho")
        Me.TxtTen_chu_ho.Name = "TxtTen_chu_ho"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtDien_thoai
        '
        Me.txtDien_thoai.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtDien_thoai, "txtDien_thoai")
        Me.txtDien_thoai.Name = "txtDien_thoai"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtGhi_chu
        '
        Me.txtGhi_chu.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtGhi_chu, "txtGhi_chu")
        Me.txtGhi_chu.Name = "txtGhi_chu"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'lblTen
        '
        Me.lblTen.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTen, "lblTen")
        Me.lblTen.Name = "lblTen"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'cmbID_phuong
        '
        Me.cmbID_phuong.FormattingEnabled = True
        resources.ApplyResources(Me.cmbID_phuong, "cmbID_phuong")
        Me.cmbID_phuong.Name = "cmbID_phuong"
        '
        'dtmDen_ngay
        '
        Me.dtmDen_ngay.Checked = False
        resources.ApplyResources(Me.dtmDen_ngay, "dtmDen_ngay")
        Me.dtmDen_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtmDen_ngay.Name = "dtmDen_ngay"
        Me.dtmDen_ngay.ShowCheckBox = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'frmNgoaiTruSua
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dtmDen_ngay)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbID_phuong)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblTen)
        Me.Controls.Add(Me.txtGhi_chu)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtDien_thoai)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtTen_chu_ho)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtDia_chi)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.dtmTu_ngay)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ToolStrip)
        Me.Name = "frmNgoaiTruSua"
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
    Friend WithEvents txtDia_chi As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtTen_chu_ho As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDien_thoai As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtGhi_chu As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblTen As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbID_phuong As System.Windows.Forms.ComboBox
    Friend WithEvents dtmDen_ngay As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
