<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDanhsachLopThemSinhVien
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

    Friend WithEvents HeKhoaKhoaLop1 As UniStudent.HeKhoaKhoaLop
    Friend WithEvents Label2 As System.Windows.Forms.Label

    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents txtMa_sv As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtHo_Ten As System.Windows.Forms.TextBox
    Friend WithEvents cmbID_tinh_ns As System.Windows.Forms.ComboBox
    Friend WithEvents cmbID_doi_tuong As System.Windows.Forms.ComboBox
    Friend WithEvents cmbID_gioi_tinh As System.Windows.Forms.ComboBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Public WithEvents dtmNgay_sinh As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnHelp_code As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDanhsachLopThemSinhVien))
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
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnHelp_code = New System.Windows.Forms.Button
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.dtmNgay_sinh = New System.Windows.Forms.DateTimePicker
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.chkAll1 = New System.Windows.Forms.CheckBox
        Me.grdViewGiayTo = New System.Windows.Forms.DataGridView
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Ten_Giay_to = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdViewGiayTo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        resources.ApplyResources(Me.cmbID_tinh_ns, "cmbID_tinh_ns")
        Me.cmbID_tinh_ns.Name = "cmbID_tinh_ns"
        '
        'cmbID_doi_tuong
        '
        Me.cmbID_doi_tuong.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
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
        resources.ApplyResources(Me.cmbID_gioi_tinh, "cmbID_gioi_tinh")
        Me.cmbID_gioi_tinh.Name = "cmbID_gioi_tinh"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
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
        resources.ApplyResources(Me.dtmNgay_sinh, "dtmNgay_sinh")
        Me.dtmNgay_sinh.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtmNgay_sinh.Name = "dtmNgay_sinh"
        Me.dtmNgay_sinh.ShowCheckBox = True
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Name = "Label9"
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
        'chkAll1
        '
        Me.chkAll1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkAll1, "chkAll1")
        Me.chkAll1.Name = "chkAll1"
        Me.chkAll1.UseVisualStyleBackColor = False
        '
        'grdViewGiayTo
        '
        Me.grdViewGiayTo.AllowUserToAddRows = False
        Me.grdViewGiayTo.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewGiayTo, "grdViewGiayTo")
        Me.grdViewGiayTo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewGiayTo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ten_Giay_to})
        Me.grdViewGiayTo.Name = "grdViewGiayTo"
        Me.grdViewGiayTo.RowHeadersVisible = False
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.FalseValue = "False"
        Me.Chon.FillWeight = 31.25!
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        Me.Chon.TrueValue = "True"
        '
        'Ten_Giay_to
        '
        Me.Ten_Giay_to.DataPropertyName = "Ten_Giay_to"
        Me.Ten_Giay_to.FillWeight = 162.372!
        resources.ApplyResources(Me.Ten_Giay_to, "Ten_Giay_to")
        Me.Ten_Giay_to.Name = "Ten_Giay_to"
        Me.Ten_Giay_to.ReadOnly = True
        Me.Ten_Giay_to.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Ten_Giay_to.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'frmDanhsachLopThemSinhVien
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.grdViewGiayTo)
        Me.Controls.Add(Me.chkAll1)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.dtmNgay_sinh)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.btnHelp_code)
        Me.Controls.Add(Me.cmbID_gioi_tinh)
        Me.Controls.Add(Me.cmbID_doi_tuong)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbID_tinh_ns)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtHo_Ten)
        Me.Controls.Add(Me.txtMa_sv)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label7)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmDanhsachLopThemSinhVien"
        Me.ShowInTaskbar = False
        Me.TopMost = True
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdViewGiayTo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkAll1 As System.Windows.Forms.CheckBox
    Friend WithEvents grdViewGiayTo As System.Windows.Forms.DataGridView
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ten_Giay_to As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
