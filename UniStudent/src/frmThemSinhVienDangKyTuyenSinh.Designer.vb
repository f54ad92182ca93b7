<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmThemSinhVienDangKyTuyenSinh
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents txtMa_sv As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtHo_Ten As System.Windows.Forms.TextBox
    Friend WithEvents cmbID_tinh_ns As System.Windows.Forms.ComboBox
    Friend WithEvents cmbID_doi_tuong As System.Windows.Forms.ComboBox
    Friend WithEvents cmbID_gioi_tinh As System.Windows.Forms.ComboBox
    Friend WithEvents cmbID_lop As System.Windows.Forms.ComboBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Public WithEvents dtmNgay_sinh As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbChuyenNganh As System.Windows.Forms.ComboBox
    Friend WithEvents btnHelp_code As System.Windows.Forms.Button
    Friend WithEvents txtTongDiem As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtSBD As System.Windows.Forms.TextBox
    Friend WithEvents cmbHe As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_nhap_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents dtpNgay_nhap_hoc As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmThemSinhVienDangKyTuyenSinh))
        Me.lblTitle = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.txtMa_sv = New System.Windows.Forms.TextBox
        Me.txtHo_Ten = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbID_tinh_ns = New System.Windows.Forms.ComboBox
        Me.cmbID_doi_tuong = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbID_gioi_tinh = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbID_lop = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnHelp_code = New System.Windows.Forms.Button
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.dtmNgay_sinh = New System.Windows.Forms.DateTimePicker
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbChuyenNganh = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtSBD = New System.Windows.Forms.TextBox
        Me.txtTongDiem = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbHe = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.cmbNam_nhap_hoc = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.dtpNgay_nhap_hoc = New System.Windows.Forms.DateTimePicker
        Me.Label18 = New System.Windows.Forms.Label
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.Name = "lblTitle"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "")
        Me.ImageList.Images.SetKeyName(1, "")
        Me.ImageList.Images.SetKeyName(2, "")
        Me.ImageList.Images.SetKeyName(3, "")
        Me.ImageList.Images.SetKeyName(4, "")
        Me.ImageList.Images.SetKeyName(5, "")
        Me.ImageList.Images.SetKeyName(6, "")
        '
        'txtMa_sv
        '
        Me.txtMa_sv.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtMa_sv, "txtMa_sv")
        Me.txtMa_sv.Name = "txtMa_sv"
        '
        'txtHo_Ten
        '
        resources.ApplyResources(Me.txtHo_Ten, "txtHo_Ten")
        Me.txtHo_Ten.Name = "txtHo_Ten"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'cmbID_tinh_ns
        '
        Me.cmbID_tinh_ns.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_tinh_ns.FormattingEnabled = True
        resources.ApplyResources(Me.cmbID_tinh_ns, "cmbID_tinh_ns")
        Me.cmbID_tinh_ns.Name = "cmbID_tinh_ns"
        '
        'cmbID_doi_tuong
        '
        Me.cmbID_doi_tuong.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_doi_tuong.FormattingEnabled = True
        resources.ApplyResources(Me.cmbID_doi_tuong, "cmbID_doi_tuong")
        Me.cmbID_doi_tuong.Name = "cmbID_doi_tuong"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'cmbID_gioi_tinh
        '
        Me.cmbID_gioi_tinh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_gioi_tinh.FormattingEnabled = True
        Me.cmbID_gioi_tinh.Items.AddRange(New Object() {resources.GetString("cmbID_gioi_tinh.Items"), resources.GetString("cmbID_gioi_tinh.Items1")})
        resources.ApplyResources(Me.cmbID_gioi_tinh, "cmbID_gioi_tinh")
        Me.cmbID_gioi_tinh.Name = "cmbID_gioi_tinh"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'cmbID_lop
        '
        Me.cmbID_lop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_lop.FormattingEnabled = True
        resources.ApplyResources(Me.cmbID_lop, "cmbID_lop")
        Me.cmbID_lop.Name = "cmbID_lop"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'btnHelp_code
        '
        Me.btnHelp_code.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnHelp_code, "btnHelp_code")
        Me.btnHelp_code.ForeColor = System.Drawing.Color.Brown
        Me.btnHelp_code.Image = My.Resources.Resources.Import
        Me.btnHelp_code.Name = "btnHelp_code"
        Me.btnHelp_code.TabStop = False
        Me.btnHelp_code.UseVisualStyleBackColor = False
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdClose})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.Name = "cmdSave"
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'dtmNgay_sinh
        '
        Me.dtmNgay_sinh.CalendarMonthBackground = System.Drawing.SystemColors.HighlightText
        Me.dtmNgay_sinh.CalendarTrailingForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.dtmNgay_sinh.Checked = False
        resources.ApplyResources(Me.dtmNgay_sinh, "dtmNgay_sinh")
        Me.dtmNgay_sinh.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtmNgay_sinh.Name = "dtmNgay_sinh"
        Me.dtmNgay_sinh.ShowCheckBox = True
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Name = "Label10"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Name = "Label11"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'cmbChuyenNganh
        '
        Me.cmbChuyenNganh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChuyenNganh.Items.AddRange(New Object() {resources.GetString("cmbChuyenNganh.Items"), resources.GetString("cmbChuyenNganh.Items1")})
        resources.ApplyResources(Me.cmbChuyenNganh, "cmbChuyenNganh")
        Me.cmbChuyenNganh.Name = "cmbChuyenNganh"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'txtSBD
        '
        resources.ApplyResources(Me.txtSBD, "txtSBD")
        Me.txtSBD.Name = "txtSBD"
        '
        'txtTongDiem
        '
        resources.ApplyResources(Me.txtTongDiem, "txtTongDiem")
        Me.txtTongDiem.Name = "txtTongDiem"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cmbHe
        '
        Me.cmbHe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHe.Items.AddRange(New Object() {resources.GetString("cmbHe.Items"), resources.GetString("cmbHe.Items1")})
        resources.ApplyResources(Me.cmbHe, "cmbHe")
        Me.cmbHe.Name = "cmbHe"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'cmbNam_nhap_hoc
        '
        Me.cmbNam_nhap_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_nhap_hoc.Items.AddRange(New Object() {resources.GetString("cmbNam_nhap_hoc.Items"), resources.GetString("cmbNam_nhap_hoc.Items1")})
        resources.ApplyResources(Me.cmbNam_nhap_hoc, "cmbNam_nhap_hoc")
        Me.cmbNam_nhap_hoc.Name = "cmbNam_nhap_hoc"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.Name = "Label15"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Name = "Label16"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'dtpNgay_nhap_hoc
        '
        Me.dtpNgay_nhap_hoc.CalendarMonthBackground = System.Drawing.SystemColors.HighlightText
        Me.dtpNgay_nhap_hoc.CalendarTrailingForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.dtpNgay_nhap_hoc.Checked = False
        resources.ApplyResources(Me.dtpNgay_nhap_hoc, "dtpNgay_nhap_hoc")
        Me.dtpNgay_nhap_hoc.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpNgay_nhap_hoc.Name = "dtpNgay_nhap_hoc"
        Me.dtpNgay_nhap_hoc.ShowCheckBox = True
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.Color.Red
        Me.Label18.Name = "Label18"
        '
        'frmThemSinhVienDangKyTuyenSinh
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.txtTongDiem)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtSBD)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cmbNam_nhap_hoc)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.cmbHe)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbChuyenNganh)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.dtpNgay_nhap_hoc)
        Me.Controls.Add(Me.dtmNgay_sinh)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.btnHelp_code)
        Me.Controls.Add(Me.cmbID_lop)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmbID_gioi_tinh)
        Me.Controls.Add(Me.cmbID_doi_tuong)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbID_tinh_ns)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtHo_Ten)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtMa_sv)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.Label7)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmThemSinhVienDangKyTuyenSinh"
        Me.ShowInTaskbar = False
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
