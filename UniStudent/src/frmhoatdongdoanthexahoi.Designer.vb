<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHoatDongDoanTheXaHoi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHoatDongDoanTheXaHoi))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtmNgay_thang = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblLop_hoc = New System.Windows.Forms.Label
        Me.lblHo_ten = New System.Windows.Forms.Label
        Me.txtNoi_dung = New System.Windows.Forms.TextBox
        Me.txtKet_qua = New System.Windows.Forms.TextBox
        Me.txtDiem_thuong = New System.Windows.Forms.TextBox
        Me.txtMa_sv = New System.Windows.Forms.TextBox
        Me.cmdTim_sv = New System.Windows.Forms.Button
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
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'dtmNgay_thang
        '
        Me.dtmNgay_thang.Checked = False
        resources.ApplyResources(Me.dtmNgay_thang, "dtmNgay_thang")
        Me.dtmNgay_thang.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtmNgay_thang.Name = "dtmNgay_thang"
        Me.dtmNgay_thang.ShowCheckBox = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'lblLop_hoc
        '
        Me.lblLop_hoc.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblLop_hoc, "lblLop_hoc")
        Me.lblLop_hoc.Name = "lblLop_hoc"
        '
        'lblHo_ten
        '
        Me.lblHo_ten.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblHo_ten, "lblHo_ten")
        Me.lblHo_ten.Name = "lblHo_ten"
        '
        'txtNoi_dung
        '
        Me.txtNoi_dung.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtNoi_dung, "txtNoi_dung")
        Me.txtNoi_dung.Name = "txtNoi_dung"
        '
        'txtKet_qua
        '
        Me.txtKet_qua.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtKet_qua, "txtKet_qua")
        Me.txtKet_qua.Name = "txtKet_qua"
        '
        'txtDiem_thuong
        '
        Me.txtDiem_thuong.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtDiem_thuong, "txtDiem_thuong")
        Me.txtDiem_thuong.Name = "txtDiem_thuong"
        '
        'txtMa_sv
        '
        Me.txtMa_sv.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtMa_sv, "txtMa_sv")
        Me.txtMa_sv.Name = "txtMa_sv"
        '
        'cmdTim_sv
        '
        resources.ApplyResources(Me.cmdTim_sv, "cmdTim_sv")
        Me.cmdTim_sv.ForeColor = System.Drawing.Color.Red
        Me.cmdTim_sv.Image = Global.UniStudent.My.Resources.Resources.Search
        Me.cmdTim_sv.Name = "cmdTim_sv"
        Me.cmdTim_sv.UseVisualStyleBackColor = True
        '
        'frmHoatDongDoanTheXaHoi
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmdTim_sv)
        Me.Controls.Add(Me.txtMa_sv)
        Me.Controls.Add(Me.txtNoi_dung)
        Me.Controls.Add(Me.txtKet_qua)
        Me.Controls.Add(Me.txtDiem_thuong)
        Me.Controls.Add(Me.lblLop_hoc)
        Me.Controls.Add(Me.lblHo_ten)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtmNgay_thang)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Name = "frmHoatDongDoanTheXaHoi"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtmNgay_thang As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblLop_hoc As System.Windows.Forms.Label
    Friend WithEvents lblHo_ten As System.Windows.Forms.Label
    Friend WithEvents txtNoi_dung As System.Windows.Forms.TextBox
    Friend WithEvents txtKet_qua As System.Windows.Forms.TextBox
    Friend WithEvents txtDiem_thuong As System.Windows.Forms.TextBox
    Friend WithEvents txtMa_sv As System.Windows.Forms.TextBox
    Friend WithEvents cmdTim_sv As System.Windows.Forms.Button
End Class
