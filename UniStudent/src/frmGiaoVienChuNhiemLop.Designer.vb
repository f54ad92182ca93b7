<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGiaoVienChuNhiemLop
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGiaoVienChuNhiemLop))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdUpdateGVChuNhiem = New System.Windows.Forms.ToolStripButton
        Me.cmdIn_ds = New System.Windows.Forms.ToolStripButton
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.grdGiaoVienChuNhiem = New System.Windows.Forms.DataGridView
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_sv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nien_khoa = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Khoa_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_khoa = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Chuyen_nganh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Giao_vien_chu_nhiem = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_dien_thoai = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ghi_chu_chu_nhiem = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop
        Me.lblFocus = New System.Windows.Forms.Label
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdGiaoVienChuNhiem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdUpdateGVChuNhiem, Me.cmdIn_ds, Me.cmdExportExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdUpdateGVChuNhiem
        '
        Me.cmdUpdateGVChuNhiem.Image = Global.UniStudent.My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdUpdateGVChuNhiem, "cmdUpdateGVChuNhiem")
        Me.cmdUpdateGVChuNhiem.Name = "cmdUpdateGVChuNhiem"
        '
        'cmdIn_ds
        '
        resources.ApplyResources(Me.cmdIn_ds, "cmdIn_ds")
        Me.cmdIn_ds.Name = "cmdIn_ds"
        '
        'cmdExportExcel
        '
        resources.ApplyResources(Me.cmdExportExcel, "cmdExportExcel")
        Me.cmdExportExcel.Name = "cmdExportExcel"
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'grdGiaoVienChuNhiem
        '
        Me.grdGiaoVienChuNhiem.AllowUserToAddRows = False
        Me.grdGiaoVienChuNhiem.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdGiaoVienChuNhiem, "grdGiaoVienChuNhiem")
        Me.grdGiaoVienChuNhiem.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdGiaoVienChuNhiem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdGiaoVienChuNhiem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ten_lop, Me.So_sv, Me.Nien_khoa, Me.Khoa_hoc, Me.Ten_khoa, Me.Chuyen_nganh, Me.Giao_vien_chu_nhiem, Me.So_dien_thoai, Me.Ghi_chu_chu_nhiem})
        Me.grdGiaoVienChuNhiem.Name = "grdGiaoVienChuNhiem"
        '
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        resources.ApplyResources(Me.Ten_lop, "Ten_lop")
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        '
        'So_sv
        '
        Me.So_sv.DataPropertyName = "So_sv"
        resources.ApplyResources(Me.So_sv, "So_sv")
        Me.So_sv.Name = "So_sv"
        Me.So_sv.ReadOnly = True
        '
        'Nien_khoa
        '
        Me.Nien_khoa.DataPropertyName = "Nien_khoa"
        resources.ApplyResources(Me.Nien_khoa, "Nien_khoa")
        Me.Nien_khoa.Name = "Nien_khoa"
        Me.Nien_khoa.ReadOnly = True
        '
        'Khoa_hoc
        '
        Me.Khoa_hoc.DataPropertyName = "Khoa_hoc"
        resources.ApplyResources(Me.Khoa_hoc, "Khoa_hoc")
        Me.Khoa_hoc.Name = "Khoa_hoc"
        Me.Khoa_hoc.ReadOnly = True
        '
        'Ten_khoa
        '
        Me.Ten_khoa.DataPropertyName = "Ten_khoa"
        resources.ApplyResources(Me.Ten_khoa, "Ten_khoa")
        Me.Ten_khoa.Name = "Ten_khoa"
        Me.Ten_khoa.ReadOnly = True
        '
        'Chuyen_nganh
        '
        Me.Chuyen_nganh.DataPropertyName = "Chuyen_nganh"
        resources.ApplyResources(Me.Chuyen_nganh, "Chuyen_nganh")
        Me.Chuyen_nganh.Name = "Chuyen_nganh"
        Me.Chuyen_nganh.ReadOnly = True
        '
        'Giao_vien_chu_nhiem
        '
        Me.Giao_vien_chu_nhiem.DataPropertyName = "Giao_vien_chu_nhiem"
        resources.ApplyResources(Me.Giao_vien_chu_nhiem, "Giao_vien_chu_nhiem")
        Me.Giao_vien_chu_nhiem.Name = "Giao_vien_chu_nhiem"
        '
        'So_dien_thoai
        '
        Me.So_dien_thoai.DataPropertyName = "So_dien_thoai"
        resources.ApplyResources(Me.So_dien_thoai, "So_dien_thoai")
        Me.So_dien_thoai.Name = "So_dien_thoai"
        '
        'Ghi_chu_chu_nhiem
        '
        Me.Ghi_chu_chu_nhiem.DataPropertyName = "Ghi_chu_chu_nhiem"
        resources.ApplyResources(Me.Ghi_chu_chu_nhiem, "Ghi_chu_chu_nhiem")
        Me.Ghi_chu_chu_nhiem.Name = "Ghi_chu_chu_nhiem"
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'lblFocus
        '
        resources.ApplyResources(Me.lblFocus, "lblFocus")
        Me.lblFocus.Name = "lblFocus"
        '
        'frmGiaoVienChuNhiemLop
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lblFocus)
        Me.Controls.Add(Me.grdGiaoVienChuNhiem)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "frmGiaoVienChuNhiemLop"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdGiaoVienChuNhiem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdUpdateGVChuNhiem As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdIn_ds As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeKhoaKhoaLop1 As UniStudent.HeKhoaKhoaLop
    Friend WithEvents grdGiaoVienChuNhiem As System.Windows.Forms.DataGridView
    Friend WithEvents lblFocus As System.Windows.Forms.Label
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nien_khoa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Khoa_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_khoa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuyen_nganh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Giao_vien_chu_nhiem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_dien_thoai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_chu_nhiem As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
