<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNhapSinhVienNoiNgoaiTruList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNhapSinhVienNoiNgoaiTruList))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdDanhSachSinhVien = New System.Windows.Forms.DataGridView()
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tu_ngay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_phuong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Noi_o = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdNoi_tru = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdAddNoiTru = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdEditNoiTru = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDeleteNoiTru = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdNgoai_tru = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdXemChiTiet = New System.Windows.Forms.ToolStripButton()
        Me.cmdInBaoCao = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdInDanhSach = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdIndanhsachnoitru = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintThongKe = New System.Windows.Forms.ToolStripButton()
        Me.cmdXuatExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.trvLop = New UniStudent.TreeViewLop()
        CType(Me.grdDanhSachSinhVien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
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
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachSinhVien.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdDanhSachSinhVien.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDanhSachSinhVien.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Tu_ngay, Me.Ten_phuong, Me.Noi_o})
        Me.grdDanhSachSinhVien.Name = "grdDanhSachSinhVien"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachSinhVien.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle3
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "dd/MM/yyyy"
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        '
        'Tu_ngay
        '
        Me.Tu_ngay.DataPropertyName = "Tu_ngay"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Format = "dd/MM/yyyy"
        Me.Tu_ngay.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Tu_ngay, "Tu_ngay")
        Me.Tu_ngay.Name = "Tu_ngay"
        Me.Tu_ngay.ReadOnly = True
        '
        'Ten_phuong
        '
        Me.Ten_phuong.DataPropertyName = "Ten_phuong"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Format = "dd/MM/yyyy"
        Me.Ten_phuong.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Ten_phuong, "Ten_phuong")
        Me.Ten_phuong.Name = "Ten_phuong"
        Me.Ten_phuong.ReadOnly = True
        '
        'Noi_o
        '
        Me.Noi_o.DataPropertyName = "Noi_o"
        resources.ApplyResources(Me.Noi_o, "Noi_o")
        Me.Noi_o.Name = "Noi_o"
        Me.Noi_o.ReadOnly = True
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdNoi_tru, Me.cmdNgoai_tru, Me.cmdXemChiTiet, Me.cmdInBaoCao, Me.cmdPrintThongKe, Me.cmdXuatExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdNoi_tru
        '
        Me.cmdNoi_tru.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAddNoiTru, Me.cmdEditNoiTru, Me.cmdDeleteNoiTru})
        Me.cmdNoi_tru.Image = My.Resources.Resources.Add
        resources.ApplyResources(Me.cmdNoi_tru, "cmdNoi_tru")
        Me.cmdNoi_tru.Name = "cmdNoi_tru"
        '
        'cmdAddNoiTru
        '
        Me.cmdAddNoiTru.Image = My.Resources.Resources.Add
        Me.cmdAddNoiTru.Name = "cmdAddNoiTru"
        resources.ApplyResources(Me.cmdAddNoiTru, "cmdAddNoiTru")
        '
        'cmdEditNoiTru
        '
        Me.cmdEditNoiTru.Image = My.Resources.Resources.Edit
        Me.cmdEditNoiTru.Name = "cmdEditNoiTru"
        resources.ApplyResources(Me.cmdEditNoiTru, "cmdEditNoiTru")
        '
        'cmdDeleteNoiTru
        '
        Me.cmdDeleteNoiTru.Image = My.Resources.Resources.Delete
        Me.cmdDeleteNoiTru.Name = "cmdDeleteNoiTru"
        resources.ApplyResources(Me.cmdDeleteNoiTru, "cmdDeleteNoiTru")
        '
        'cmdNgoai_tru
        '
        Me.cmdNgoai_tru.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdDelete})
        resources.ApplyResources(Me.cmdNgoai_tru, "cmdNgoai_tru")
        Me.cmdNgoai_tru.Image = My.Resources.Resources.Edit
        Me.cmdNgoai_tru.Name = "cmdNgoai_tru"
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = My.Resources.Resources.Add
        Me.cmdAdd.Name = "cmdAdd"
        resources.ApplyResources(Me.cmdAdd, "cmdAdd")
        '
        'cmdEdit
        '
        Me.cmdEdit.Image = My.Resources.Resources.Edit
        Me.cmdEdit.Name = "cmdEdit"
        resources.ApplyResources(Me.cmdEdit, "cmdEdit")
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        Me.cmdDelete.Name = "cmdDelete"
        resources.ApplyResources(Me.cmdDelete, "cmdDelete")
        '
        'cmdXemChiTiet
        '
        Me.cmdXemChiTiet.Image = My.Resources.Resources.View
        resources.ApplyResources(Me.cmdXemChiTiet, "cmdXemChiTiet")
        Me.cmdXemChiTiet.Name = "cmdXemChiTiet"
        '
        'cmdInBaoCao
        '
        Me.cmdInBaoCao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdInDanhSach, Me.cmdIndanhsachnoitru})
        resources.ApplyResources(Me.cmdInBaoCao, "cmdInBaoCao")
        Me.cmdInBaoCao.Image = My.Resources.Resources.Print
        Me.cmdInBaoCao.Name = "cmdInBaoCao"
        '
        'cmdInDanhSach
        '
        Me.cmdInDanhSach.Image = My.Resources.Resources.Print
        Me.cmdInDanhSach.Name = "cmdInDanhSach"
        resources.ApplyResources(Me.cmdInDanhSach, "cmdInDanhSach")
        '
        'cmdIndanhsachnoitru
        '
        Me.cmdIndanhsachnoitru.Image = My.Resources.Resources.Print
        Me.cmdIndanhsachnoitru.Name = "cmdIndanhsachnoitru"
        resources.ApplyResources(Me.cmdIndanhsachnoitru, "cmdIndanhsachnoitru")
        '
        'cmdPrintThongKe
        '
        Me.cmdPrintThongKe.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrintThongKe, "cmdPrintThongKe")
        Me.cmdPrintThongKe.Name = "cmdPrintThongKe"
        '
        'cmdXuatExcel
        '
        Me.cmdXuatExcel.Image = My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdXuatExcel, "cmdXuatExcel")
        Me.cmdXuatExcel.Name = "cmdXuatExcel"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'trvLop
        '
        resources.ApplyResources(Me.trvLop, "trvLop")
        Me.trvLop.BackColor = System.Drawing.Color.Transparent
        Me.trvLop.dtLop = Nothing
        Me.trvLop.Name = "trvLop"
        '
        'frmNhapSinhVienNoiNgoaiTruList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.trvLop)
        Me.Controls.Add(Me.grdDanhSachSinhVien)
        Me.Controls.Add(Me.ToolStrip)
        Me.Name = "frmNhapSinhVienNoiNgoaiTruList"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdDanhSachSinhVien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents trvLop As TreeViewLop
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdDanhSachSinhVien As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tu_ngay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_phuong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Noi_o As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdXuatExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdXemChiTiet As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrintThongKe As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdNoi_tru As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdAddNoiTru As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdEditNoiTru As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdDeleteNoiTru As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmdNgoai_tru As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmdInBaoCao As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdInDanhSach As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdIndanhsachnoitru As System.Windows.Forms.ToolStripMenuItem
End Class
