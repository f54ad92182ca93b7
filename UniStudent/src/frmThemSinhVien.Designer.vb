<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmThemSinhVien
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmThemSinhVien))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtMa_sv = New System.Windows.Forms.TextBox
        Me.lblMa_sv = New System.Windows.Forms.Label
        Me.txtHo_ten = New System.Windows.Forms.TextBox
        Me.lblHo_ten = New System.Windows.Forms.Label
        Me.dtmNgay_sinh = New System.Windows.Forms.DateTimePicker
        Me.lblNgay_sinh = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblGioi_tinh = New System.Windows.Forms.Label
        Me.optNu = New System.Windows.Forms.RadioButton
        Me.optNam = New System.Windows.Forms.RadioButton
        Me.lblNoi_sinh = New System.Windows.Forms.Label
        Me.cmbID_Noi_sinh = New System.Windows.Forms.ComboBox
        Me.lblDoi_tuong = New System.Windows.Forms.Label
        Me.cmbID_doi_tuong = New System.Windows.Forms.ComboBox
        Me.lblDoi_tuong_HB = New System.Windows.Forms.Label
        Me.cmbID_doi_tuong_hb = New System.Windows.Forms.ComboBox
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
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Name = "Label12"
        '
        'txtMa_sv
        '
        Me.txtMa_sv.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtMa_sv, "txtMa_sv")
        Me.txtMa_sv.ForeColor = System.Drawing.Color.Navy
        Me.txtMa_sv.Name = "txtMa_sv"
        '
        'lblMa_sv
        '
        Me.lblMa_sv.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblMa_sv, "lblMa_sv")
        Me.lblMa_sv.ForeColor = System.Drawing.Color.Black
        Me.lblMa_sv.Name = "lblMa_sv"
        '
        'txtHo_ten
        '
        Me.txtHo_ten.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtHo_ten, "txtHo_ten")
        Me.txtHo_ten.ForeColor = System.Drawing.Color.Navy
        Me.txtHo_ten.Name = "txtHo_ten"
        '
        'lblHo_ten
        '
        Me.lblHo_ten.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblHo_ten, "lblHo_ten")
        Me.lblHo_ten.ForeColor = System.Drawing.Color.Black
        Me.lblHo_ten.Name = "lblHo_ten"
        '
        'dtmNgay_sinh
        '
        Me.dtmNgay_sinh.CalendarMonthBackground = System.Drawing.SystemColors.HighlightText
        Me.dtmNgay_sinh.CalendarTrailingForeColor = System.Drawing.SystemColors.ActiveCaptionText
        resources.ApplyResources(Me.dtmNgay_sinh, "dtmNgay_sinh")
        Me.dtmNgay_sinh.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtmNgay_sinh.Name = "dtmNgay_sinh"
        Me.dtmNgay_sinh.ShowCheckBox = True
        '
        'lblNgay_sinh
        '
        Me.lblNgay_sinh.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblNgay_sinh, "lblNgay_sinh")
        Me.lblNgay_sinh.ForeColor = System.Drawing.Color.Black
        Me.lblNgay_sinh.Name = "lblNgay_sinh"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Name = "Label13"
        '
        'lblGioi_tinh
        '
        Me.lblGioi_tinh.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblGioi_tinh, "lblGioi_tinh")
        Me.lblGioi_tinh.ForeColor = System.Drawing.Color.Black
        Me.lblGioi_tinh.Name = "lblGioi_tinh"
        '
        'optNu
        '
        Me.optNu.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.optNu, "optNu")
        Me.optNu.ForeColor = System.Drawing.Color.Black
        Me.optNu.Name = "optNu"
        Me.optNu.UseVisualStyleBackColor = False
        '
        'optNam
        '
        Me.optNam.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.optNam, "optNam")
        Me.optNam.Name = "optNam"
        Me.optNam.UseVisualStyleBackColor = False
        '
        'lblNoi_sinh
        '
        Me.lblNoi_sinh.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblNoi_sinh, "lblNoi_sinh")
        Me.lblNoi_sinh.ForeColor = System.Drawing.Color.Black
        Me.lblNoi_sinh.Name = "lblNoi_sinh"
        '
        'cmbID_Noi_sinh
        '
        Me.cmbID_Noi_sinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbID_Noi_sinh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbID_Noi_sinh, "cmbID_Noi_sinh")
        Me.cmbID_Noi_sinh.ForeColor = System.Drawing.Color.Navy
        Me.cmbID_Noi_sinh.Name = "cmbID_Noi_sinh"
        '
        'lblDoi_tuong
        '
        Me.lblDoi_tuong.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblDoi_tuong, "lblDoi_tuong")
        Me.lblDoi_tuong.ForeColor = System.Drawing.Color.Black
        Me.lblDoi_tuong.Name = "lblDoi_tuong"
        '
        'cmbID_doi_tuong
        '
        Me.cmbID_doi_tuong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbID_doi_tuong.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbID_doi_tuong, "cmbID_doi_tuong")
        Me.cmbID_doi_tuong.ForeColor = System.Drawing.Color.Navy
        Me.cmbID_doi_tuong.Name = "cmbID_doi_tuong"
        '
        'lblDoi_tuong_HB
        '
        Me.lblDoi_tuong_HB.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblDoi_tuong_HB, "lblDoi_tuong_HB")
        Me.lblDoi_tuong_HB.ForeColor = System.Drawing.Color.Black
        Me.lblDoi_tuong_HB.Name = "lblDoi_tuong_HB"
        '
        'cmbID_doi_tuong_hb
        '
        Me.cmbID_doi_tuong_hb.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbID_doi_tuong_hb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbID_doi_tuong_hb, "cmbID_doi_tuong_hb")
        Me.cmbID_doi_tuong_hb.ForeColor = System.Drawing.Color.Navy
        Me.cmbID_doi_tuong_hb.Name = "cmbID_doi_tuong_hb"
        '
        'frmThemSinhVien
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblDoi_tuong_HB)
        Me.Controls.Add(Me.cmbID_doi_tuong_hb)
        Me.Controls.Add(Me.lblDoi_tuong)
        Me.Controls.Add(Me.cmbID_doi_tuong)
        Me.Controls.Add(Me.lblNoi_sinh)
        Me.Controls.Add(Me.cmbID_Noi_sinh)
        Me.Controls.Add(Me.lblGioi_tinh)
        Me.Controls.Add(Me.optNu)
        Me.Controls.Add(Me.optNam)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.dtmNgay_sinh)
        Me.Controls.Add(Me.lblNgay_sinh)
        Me.Controls.Add(Me.txtHo_ten)
        Me.Controls.Add(Me.lblHo_ten)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtMa_sv)
        Me.Controls.Add(Me.lblMa_sv)
        Me.Controls.Add(Me.ToolStrip)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmThemSinhVien"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Public WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtMa_sv As System.Windows.Forms.TextBox
    Friend WithEvents lblMa_sv As System.Windows.Forms.Label
    Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
    Friend WithEvents lblHo_ten As System.Windows.Forms.Label
    Public WithEvents dtmNgay_sinh As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblNgay_sinh As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblGioi_tinh As System.Windows.Forms.Label
    Friend WithEvents optNu As System.Windows.Forms.RadioButton
    Friend WithEvents optNam As System.Windows.Forms.RadioButton
    Friend WithEvents lblNoi_sinh As System.Windows.Forms.Label
    Friend WithEvents cmbID_Noi_sinh As System.Windows.Forms.ComboBox
    Friend WithEvents lblDoi_tuong As System.Windows.Forms.Label
    Friend WithEvents cmbID_doi_tuong As System.Windows.Forms.ComboBox
    Friend WithEvents lblDoi_tuong_HB As System.Windows.Forms.Label
    Friend WithEvents cmbID_doi_tuong_hb As System.Windows.Forms.ComboBox
End Class
