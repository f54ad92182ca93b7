<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQuyetDinhThoiHocImportExcel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmQuyetDinhThoiHocImportExcel))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.cmbChonFile = New System.Windows.Forms.ComboBox
        Me.lblBang_tinh = New System.Windows.Forms.Label
        Me.cmdOpen = New System.Windows.Forms.Button
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdDownloadFile = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.dlgOpenFile = New System.Windows.Forms.OpenFileDialog
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.txtSo_sv = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.dlgSaveFile = New System.Windows.Forms.SaveFileDialog
        Me.grdViewQuyetDinh = New System.Windows.Forms.DataGridView
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Hoc_ky = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nam_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_QD = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_QD = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Loai_QD = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_loai_QD = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Noi_dung = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_lop_cu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Lop_moi = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewQuyetDinh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbChonFile
        '
        Me.cmbChonFile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbChonFile, "cmbChonFile")
        Me.cmbChonFile.Name = "cmbChonFile"
        '
        'lblBang_tinh
        '
        Me.lblBang_tinh.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblBang_tinh, "lblBang_tinh")
        Me.lblBang_tinh.Name = "lblBang_tinh"
        '
        'cmdOpen
        '
        resources.ApplyResources(Me.cmdOpen, "cmdOpen")
        Me.cmdOpen.ForeColor = System.Drawing.Color.Brown
        Me.cmdOpen.Image = My.Resources.Resources.Folder
        Me.cmdOpen.Name = "cmdOpen"
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdDownloadFile, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdDownloadFile
        '
        Me.cmdDownloadFile.Image = My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdDownloadFile, "cmdDownloadFile")
        Me.cmdDownloadFile.Name = "cmdDownloadFile"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'txtSo_sv
        '
        resources.ApplyResources(Me.txtSo_sv, "txtSo_sv")
        Me.txtSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.txtSo_sv.ForeColor = System.Drawing.Color.Maroon
        Me.txtSo_sv.Name = "txtSo_sv"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Name = "Label9"
        '
        'grdViewQuyetDinh
        '
        Me.grdViewQuyetDinh.AllowUserToAddRows = False
        Me.grdViewQuyetDinh.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewQuyetDinh, "grdViewQuyetDinh")
        Me.grdViewQuyetDinh.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewQuyetDinh.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewQuyetDinh.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Hoc_ky, Me.Nam_hoc, Me.So_QD, Me.Ngay_QD, Me.Loai_QD, Me.Ten_loai_QD, Me.Noi_dung, Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Ten_lop_cu, Me.Lop_moi})
        Me.grdViewQuyetDinh.Name = "grdViewQuyetDinh"
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.FalseValue = "false"
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        Me.Chon.TrueValue = "True"
        '
        'Hoc_ky
        '
        Me.Hoc_ky.DataPropertyName = "Hoc_ky"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Hoc_ky.DefaultCellStyle = DataGridViewCellStyle4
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
        'So_QD
        '
        Me.So_QD.DataPropertyName = "So_QD"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_QD.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.So_QD, "So_QD")
        Me.So_QD.Name = "So_QD"
        Me.So_QD.ReadOnly = True
        '
        'Ngay_QD
        '
        Me.Ngay_QD.DataPropertyName = "Ngay_QD"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ngay_QD.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Ngay_QD, "Ngay_QD")
        Me.Ngay_QD.Name = "Ngay_QD"
        Me.Ngay_QD.ReadOnly = True
        '
        'Loai_QD
        '
        Me.Loai_QD.DataPropertyName = "Loai_QD"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Loai_QD.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.Loai_QD, "Loai_QD")
        Me.Loai_QD.Name = "Loai_QD"
        Me.Loai_QD.ReadOnly = True
        '
        'Ten_loai_QD
        '
        Me.Ten_loai_QD.DataPropertyName = "Ten_loai_QD"
        resources.ApplyResources(Me.Ten_loai_QD, "Ten_loai_QD")
        Me.Ten_loai_QD.Name = "Ten_loai_QD"
        Me.Ten_loai_QD.ReadOnly = True
        '
        'Noi_dung
        '
        Me.Noi_dung.DataPropertyName = "Noi_dung"
        resources.ApplyResources(Me.Noi_dung, "Noi_dung")
        Me.Noi_dung.Name = "Noi_dung"
        Me.Noi_dung.ReadOnly = True
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.Ma_sv, "Ma_sv")
        Me.Ma_sv.Name = "Ma_sv"
        Me.Ma_sv.ReadOnly = True
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.Ho_ten, "Ho_ten")
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.ReadOnly = True
        '
        'Ngay_sinh
        '
        Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Format = "dd/MM/yyyy"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle9
        Me.Ngay_sinh.FillWeight = 80.0!
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        '
        'Ten_lop_cu
        '
        Me.Ten_lop_cu.DataPropertyName = "Ten_lop_cu"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_lop_cu.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Ten_lop_cu, "Ten_lop_cu")
        Me.Ten_lop_cu.Name = "Ten_lop_cu"
        Me.Ten_lop_cu.ReadOnly = True
        '
        'Lop_moi
        '
        Me.Lop_moi.DataPropertyName = "Lop_moi"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Lop_moi.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.Lop_moi, "Lop_moi")
        Me.Lop_moi.Name = "Lop_moi"
        Me.Lop_moi.ReadOnly = True
        '
        'frmQuyetDinhThoiHocImportExcel
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.grdViewQuyetDinh)
        Me.Controls.Add(Me.txtSo_sv)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmdOpen)
        Me.Controls.Add(Me.lblBang_tinh)
        Me.Controls.Add(Me.cmbChonFile)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "frmQuyetDinhThoiHocImportExcel"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewQuyetDinh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbChonFile As System.Windows.Forms.ComboBox
    Friend WithEvents lblBang_tinh As System.Windows.Forms.Label
    Friend WithEvents cmdOpen As System.Windows.Forms.Button
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents dlgOpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtSo_sv As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdDownloadFile As System.Windows.Forms.ToolStripButton
    Friend WithEvents dlgSaveFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents grdViewQuyetDinh As System.Windows.Forms.DataGridView
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Hoc_ky As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_QD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_QD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Loai_QD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_loai_QD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Noi_dung As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop_cu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lop_moi As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
