<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDangVienSinhVienList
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDangVienSinhVienList))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdSearch = New System.Windows.Forms.ToolStripButton()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdIn_QD = New System.Windows.Forms.ToolStripButton()
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.txtMaSV = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtHo_ten = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grdViewLop = New System.Windows.Forms.DataGridView()
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gioi_tinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Khoa_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_he = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_ket_nap_dang = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmbLoai_doi_tuong = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewLop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSearch, Me.cmdAdd, Me.cmdEdit, Me.cmdDelete, Me.cmdIn_QD, Me.cmdExportExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSearch
        '
        Me.cmdSearch.Image = My.Resources.Search
        resources.ApplyResources(Me.cmdSearch, "cmdSearch")
        Me.cmdSearch.Name = "cmdSearch"
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = My.Resources.Add
        resources.ApplyResources(Me.cmdAdd, "cmdAdd")
        Me.cmdAdd.Name = "cmdAdd"
        '
        'cmdEdit
        '
        resources.ApplyResources(Me.cmdEdit, "cmdEdit")
        Me.cmdEdit.Image = My.Resources.Edit
        Me.cmdEdit.Name = "cmdEdit"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = My.Resources.Delete
        resources.ApplyResources(Me.cmdDelete, "cmdDelete")
        Me.cmdDelete.Name = "cmdDelete"
        '
        'cmdIn_QD
        '
        Me.cmdIn_QD.Image = My.Resources.Print
        resources.ApplyResources(Me.cmdIn_QD, "cmdIn_QD")
        Me.cmdIn_QD.Name = "cmdIn_QD"
        '
        'cmdExportExcel
        '
        Me.cmdExportExcel.Image = My.Resources.excel
        resources.ApplyResources(Me.cmdExportExcel, "cmdExportExcel")
        Me.cmdExportExcel.Name = "cmdExportExcel"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'txtMaSV
        '
        resources.ApplyResources(Me.txtMaSV, "txtMaSV")
        Me.txtMaSV.Name = "txtMaSV"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtHo_ten
        '
        resources.ApplyResources(Me.txtHo_ten, "txtHo_ten")
        Me.txtHo_ten.Name = "txtHo_ten"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'grdViewLop
        '
        Me.grdViewLop.AllowUserToAddRows = False
        Me.grdViewLop.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewLop, "grdViewLop")
        Me.grdViewLop.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewLop.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewLop.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdViewLop.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewLop.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Gioi_tinh, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.Khoa_hoc, Me.DataGridViewTextBoxColumn3, Me.Ten_he, Me.Ngay_ket_nap_dang})
        Me.grdViewLop.Name = "grdViewLop"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewLop.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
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
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        '
        'Gioi_tinh
        '
        Me.Gioi_tinh.DataPropertyName = "Gioi_tinh"
        resources.ApplyResources(Me.Gioi_tinh, "Gioi_tinh")
        Me.Gioi_tinh.Name = "Gioi_tinh"
        Me.Gioi_tinh.ReadOnly = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Chuyen_nganh"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'Khoa_hoc
        '
        Me.Khoa_hoc.DataPropertyName = "Khoa_hoc"
        resources.ApplyResources(Me.Khoa_hoc, "Khoa_hoc")
        Me.Khoa_hoc.Name = "Khoa_hoc"
        Me.Khoa_hoc.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Ten_khoa"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'Ten_he
        '
        Me.Ten_he.DataPropertyName = "Ten_he"
        resources.ApplyResources(Me.Ten_he, "Ten_he")
        Me.Ten_he.Name = "Ten_he"
        Me.Ten_he.ReadOnly = True
        '
        'Ngay_ket_nap_dang
        '
        Me.Ngay_ket_nap_dang.DataPropertyName = "Ngay_ket_nap_dang"
        resources.ApplyResources(Me.Ngay_ket_nap_dang, "Ngay_ket_nap_dang")
        Me.Ngay_ket_nap_dang.Name = "Ngay_ket_nap_dang"
        Me.Ngay_ket_nap_dang.ReadOnly = True
        '
        'cmbLoai_doi_tuong
        '
        Me.cmbLoai_doi_tuong.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLoai_doi_tuong.FormattingEnabled = True
        Me.cmbLoai_doi_tuong.Items.AddRange(New Object() {resources.GetString("cmbLoai_doi_tuong.Items"), resources.GetString("cmbLoai_doi_tuong.Items1")})
        resources.ApplyResources(Me.cmbLoai_doi_tuong, "cmbLoai_doi_tuong")
        Me.cmbLoai_doi_tuong.Name = "cmbLoai_doi_tuong"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'frmDangVienSinhVienList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cmbLoai_doi_tuong)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.txtMaSV)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.grdViewLop)
        Me.Controls.Add(Me.txtHo_ten)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.KeyPreview = True
        Me.Name = "frmDangVienSinhVienList"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewLop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdIn_QD As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtMaSV As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grdViewLop As System.Windows.Forms.DataGridView
    Friend WithEvents cmdSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeKhoaKhoaLop1 As UniStudent.HeKhoaKhoaLop
    Friend WithEvents cmbLoai_doi_tuong As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gioi_tinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Khoa_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_he As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_ket_nap_dang As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
