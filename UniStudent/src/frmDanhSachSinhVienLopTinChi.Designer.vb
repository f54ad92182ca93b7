<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDanhSachSinhVienLopTinChi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDanhSachSinhVienLopTinChi))
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdViewDanhSachSinhVien = New System.Windows.Forms.DataGridView()
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_khoa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Noi_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C1Report1 = New C1.C1Report.C1Report()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton()
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.trvLopTinChi = New UniStudent.TreeViewLopTinChi()
        CType(Me.grdViewDanhSachSinhVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdViewDanhSachSinhVien
        '
        Me.grdViewDanhSachSinhVien.AllowUserToAddRows = False
        Me.grdViewDanhSachSinhVien.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDanhSachSinhVien, "grdViewDanhSachSinhVien")
        Me.grdViewDanhSachSinhVien.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDanhSachSinhVien.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewDanhSachSinhVien.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Ten_lop, Me.Ten_khoa, Me.Noi_sinh})
        Me.grdViewDanhSachSinhVien.Name = "grdViewDanhSachSinhVien"
        Me.grdViewDanhSachSinhVien.RowHeadersVisible = False
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle13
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
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        '
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_lop.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.Ten_lop, "Ten_lop")
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        '
        'Ten_khoa
        '
        Me.Ten_khoa.DataPropertyName = "Ten_khoa"
        resources.ApplyResources(Me.Ten_khoa, "Ten_khoa")
        Me.Ten_khoa.Name = "Ten_khoa"
        Me.Ten_khoa.ReadOnly = True
        '
        'Noi_sinh
        '
        Me.Noi_sinh.DataPropertyName = "Noi_sinh"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Noi_sinh.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.Noi_sinh, "Noi_sinh")
        Me.Noi_sinh.Name = "Noi_sinh"
        '
        'C1Report1
        '
        Me.C1Report1.ReportDefinition = resources.GetString("C1Report1.ReportDefinition")
        Me.C1Report1.ReportName = "C1Report1"
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint, Me.cmdExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdPrint
        '
        Me.cmdPrint.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdExcel, "cmdExcel")
        Me.cmdExcel.Name = "cmdExcel"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'trvLopTinChi
        '
        resources.ApplyResources(Me.trvLopTinChi, "trvLopTinChi")
        Me.trvLopTinChi.BackColor = System.Drawing.Color.Transparent
        Me.trvLopTinChi.ID_mon_tc_thi = 0
        Me.trvLopTinChi.Name = "trvLopTinChi"
        '
        'frmDanhSachSinhVienLopTinChi
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.trvLopTinChi)
        Me.Controls.Add(Me.grdViewDanhSachSinhVien)
        Me.Controls.Add(Me.ToolStrip)
        Me.Name = "frmDanhSachSinhVienLopTinChi"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdViewDanhSachSinhVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents trvLopTinChi As TreeViewLopTinChi
    Friend WithEvents grdViewDanhSachSinhVien As System.Windows.Forms.DataGridView
    Friend WithEvents C1Report1 As C1.C1Report.C1Report
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_khoa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Noi_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
