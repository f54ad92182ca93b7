<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiemRenLuyen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDiemRenLuyen))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.cmdKhoa_diem = New System.Windows.Forms.ToolStripButton
        Me.cmdMoKhoa = New System.Windows.Forms.ToolStripButton
        Me.cmdImportExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdNhapDiem = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdInDiemRenLuyen = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdExport = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.grdDanhSachSinhVien = New System.Windows.Forms.DataGridView
        Me.cmbID_loai_rl = New System.Windows.Forms.ComboBox
        Me.lblTieu_chi = New System.Windows.Forms.Label
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblDiem = New System.Windows.Forms.Label
        Me.C1Report1 = New C1.C1Report.C1Report
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.cmbOrder = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.trvLop = New UniStudent.TreeViewLop
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdDanhSachSinhVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdDelete, Me.cmdKhoa_diem, Me.cmdMoKhoa, Me.cmdImportExcel, Me.cmdPrint, Me.cmdExport, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        resources.ApplyResources(Me.cmdDelete, "cmdDelete")
        Me.cmdDelete.Name = "cmdDelete"
        '
        'cmdKhoa_diem
        '
        Me.cmdKhoa_diem.Image = My.Resources.Resources.DangNhap
        resources.ApplyResources(Me.cmdKhoa_diem, "cmdKhoa_diem")
        Me.cmdKhoa_diem.Name = "cmdKhoa_diem"
        '
        'cmdMoKhoa
        '
        Me.cmdMoKhoa.Image = My.Resources.Resources.Cancel
        resources.ApplyResources(Me.cmdMoKhoa, "cmdMoKhoa")
        Me.cmdMoKhoa.Name = "cmdMoKhoa"
        '
        'cmdImportExcel
        '
        Me.cmdImportExcel.Image = My.Resources.Resources.Import
        resources.ApplyResources(Me.cmdImportExcel, "cmdImportExcel")
        Me.cmdImportExcel.Name = "cmdImportExcel"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdNhapDiem, Me.cmdInDiemRenLuyen})
        Me.cmdPrint.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdNhapDiem
        '
        Me.cmdNhapDiem.Image = My.Resources.Resources.Print
        Me.cmdNhapDiem.Name = "cmdNhapDiem"
        resources.ApplyResources(Me.cmdNhapDiem, "cmdNhapDiem")
        '
        'cmdInDiemRenLuyen
        '
        Me.cmdInDiemRenLuyen.Image = My.Resources.Resources.Print
        Me.cmdInDiemRenLuyen.Name = "cmdInDiemRenLuyen"
        resources.ApplyResources(Me.cmdInDiemRenLuyen, "cmdInDiemRenLuyen")
        '
        'cmdExport
        '
        Me.cmdExport.Image = My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdExport, "cmdExport")
        Me.cmdExport.Name = "cmdExport"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'grdDanhSachSinhVien
        '
        Me.grdDanhSachSinhVien.AllowUserToAddRows = False
        Me.grdDanhSachSinhVien.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdDanhSachSinhVien, "grdDanhSachSinhVien")
        Me.grdDanhSachSinhVien.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdDanhSachSinhVien.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachSinhVien.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdDanhSachSinhVien.Name = "grdDanhSachSinhVien"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachSinhVien.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdDanhSachSinhVien.ShowCellErrors = False
        '
        'cmbID_loai_rl
        '
        resources.ApplyResources(Me.cmbID_loai_rl, "cmbID_loai_rl")
        Me.cmbID_loai_rl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_loai_rl.Name = "cmbID_loai_rl"
        '
        'lblTieu_chi
        '
        Me.lblTieu_chi.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTieu_chi, "lblTieu_chi")
        Me.lblTieu_chi.Name = "lblTieu_chi"
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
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
        resources.ApplyResources(Me.cmbHoc_ky, "cmbHoc_ky")
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Name = "Label8"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'lblDiem
        '
        Me.lblDiem.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblDiem, "lblDiem")
        Me.lblDiem.Name = "lblDiem"
        '
        'C1Report1
        '
        Me.C1Report1.ReportDefinition = resources.GetString("C1Report1.ReportDefinition")
        Me.C1Report1.ReportName = "C1Report1"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "KhoaDuLieu.png")
        Me.ImageList.Images.SetKeyName(1, "QuaTrinhDiem.png")
        '
        'cmbOrder
        '
        resources.ApplyResources(Me.cmbOrder, "cmbOrder")
        Me.cmbOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOrder.Items.AddRange(New Object() {resources.GetString("cmbOrder.Items"), resources.GetString("cmbOrder.Items1")})
        Me.cmbOrder.Name = "cmbOrder"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        '
        'trvLop
        '
        resources.ApplyResources(Me.trvLop, "trvLop")
        Me.trvLop.BackColor = System.Drawing.Color.Transparent
        Me.trvLop.dtLop = Nothing
        Me.trvLop.Name = "trvLop"
        '
        'frmDiemRenLuyen
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cmbOrder)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblDiem)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbID_loai_rl)
        Me.Controls.Add(Me.lblTieu_chi)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grdDanhSachSinhVien)
        Me.Controls.Add(Me.trvLop)
        Me.Controls.Add(Me.ToolStrip)
        Me.Name = "frmDiemRenLuyen"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdDanhSachSinhVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents trvLop As UniStudent.TreeViewLop
    Friend WithEvents grdDanhSachSinhVien As System.Windows.Forms.DataGridView
    Friend WithEvents cmbID_loai_rl As System.Windows.Forms.ComboBox
    Friend WithEvents lblTieu_chi As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdImportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents lblDiem As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdNhapDiem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdInDiemRenLuyen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents C1Report1 As C1.C1Report.C1Report
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents cmdKhoa_diem As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdMoKhoa As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbOrder As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label

End Class
