<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiemRenLuyenKy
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDiemRenLuyenKy))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdTongHop = New System.Windows.Forms.ToolStripButton()
        Me.cmdPhanLoai = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdPrintDiemRenLuyenA4Doc = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintDiemRenLuyenA4Ngang = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_quy_doi = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.grdDanhSachSinhVien = New System.Windows.Forms.DataGridView()
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tong_diem_rl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem_quy_doi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ky_luat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Xep_loai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.C1Report1 = New C1.C1Report.C1Report()
        Me.chkHien_thi_diem_HT = New System.Windows.Forms.CheckBox()
        Me.chkKhong_tinh_HP_hoclai = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbLoai_diem = New System.Windows.Forms.ComboBox()
        Me.cmbLan_thi = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop()
        Me.lblSo_sv = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkHienThiTieuChi = New System.Windows.Forms.CheckBox()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdDanhSachSinhVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdTongHop, Me.cmdPhanLoai, Me.cmdPrint, Me.cmdExportExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdTongHop
        '
        Me.cmdTongHop.Image = My.Resources.Resources.setting
        resources.ApplyResources(Me.cmdTongHop, "cmdTongHop")
        Me.cmdTongHop.Name = "cmdTongHop"
        '
        'cmdPhanLoai
        '
        Me.cmdPhanLoai.Image = My.Resources.Resources.stats
        resources.ApplyResources(Me.cmdPhanLoai, "cmdPhanLoai")
        Me.cmdPhanLoai.Name = "cmdPhanLoai"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrintDiemRenLuyenA4Doc, Me.cmdPrint_quy_doi, Me.cmdPrintDiemRenLuyenA4Ngang})
        Me.cmdPrint.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdPrintDiemRenLuyenA4Doc
        '
        Me.cmdPrintDiemRenLuyenA4Doc.Image = My.Resources.Resources.Print
        Me.cmdPrintDiemRenLuyenA4Doc.Name = "cmdPrintDiemRenLuyenA4Doc"
        resources.ApplyResources(Me.cmdPrintDiemRenLuyenA4Doc, "cmdPrintDiemRenLuyenA4Doc")
        '
        'cmdPrintDiemRenLuyenA4Ngang
        '
        Me.cmdPrintDiemRenLuyenA4Ngang.Image = My.Resources.Resources.Print
        Me.cmdPrintDiemRenLuyenA4Ngang.Name = "cmdPrintDiemRenLuyenA4Ngang"
        resources.ApplyResources(Me.cmdPrintDiemRenLuyenA4Ngang, "cmdPrintDiemRenLuyenA4Ngang")
        '
        'cmdPrint_quy_doi
        '
        Me.cmdPrint_quy_doi.Image = My.Resources.Resources.Print
        Me.cmdPrint_quy_doi.Name = "cmdPrint_quy_doi"
        resources.ApplyResources(Me.cmdPrint_quy_doi, "cmdPrint_quy_doi")
        '
        'cmdExportExcel
        '
        Me.cmdExportExcel.Image = My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdExportExcel, "cmdExportExcel")
        Me.cmdExportExcel.Name = "cmdExportExcel"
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
        Me.grdDanhSachSinhVien.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Tong_diem_rl, Me.Diem_quy_doi, Me.Ky_luat, Me.Xep_loai})
        Me.grdDanhSachSinhVien.Name = "grdDanhSachSinhVien"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachSinhVien.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle9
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
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "dd/MM/yyyy"
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        '
        'Tong_diem_rl
        '
        Me.Tong_diem_rl.DataPropertyName = "Tong_diem_rl"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tong_diem_rl.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Tong_diem_rl, "Tong_diem_rl")
        Me.Tong_diem_rl.Name = "Tong_diem_rl"
        Me.Tong_diem_rl.ReadOnly = True
        '
        'Diem_quy_doi
        '
        Me.Diem_quy_doi.DataPropertyName = "Diem_quy_doi"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.Diem_quy_doi.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Diem_quy_doi, "Diem_quy_doi")
        Me.Diem_quy_doi.Name = "Diem_quy_doi"
        Me.Diem_quy_doi.ReadOnly = True
        '
        'Ky_luat
        '
        Me.Ky_luat.DataPropertyName = "Ky_luat"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ky_luat.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Ky_luat, "Ky_luat")
        Me.Ky_luat.Name = "Ky_luat"
        Me.Ky_luat.ReadOnly = True
        '
        'Xep_loai
        '
        Me.Xep_loai.DataPropertyName = "Xep_loai"
        resources.ApplyResources(Me.Xep_loai, "Xep_loai")
        Me.Xep_loai.Name = "Xep_loai"
        Me.Xep_loai.ReadOnly = True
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
        'C1Report1
        '
        Me.C1Report1.ReportDefinition = resources.GetString("C1Report1.ReportDefinition")
        Me.C1Report1.ReportName = "C1Report1"
        '
        'chkHien_thi_diem_HT
        '
        resources.ApplyResources(Me.chkHien_thi_diem_HT, "chkHien_thi_diem_HT")
        Me.chkHien_thi_diem_HT.BackColor = System.Drawing.Color.Transparent
        Me.chkHien_thi_diem_HT.Name = "chkHien_thi_diem_HT"
        Me.chkHien_thi_diem_HT.UseVisualStyleBackColor = False
        '
        'chkKhong_tinh_HP_hoclai
        '
        resources.ApplyResources(Me.chkKhong_tinh_HP_hoclai, "chkKhong_tinh_HP_hoclai")
        Me.chkKhong_tinh_HP_hoclai.BackColor = System.Drawing.Color.Transparent
        Me.chkKhong_tinh_HP_hoclai.Name = "chkKhong_tinh_HP_hoclai"
        Me.chkKhong_tinh_HP_hoclai.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'cmbLoai_diem
        '
        Me.cmbLoai_diem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLoai_diem.Items.AddRange(New Object() {resources.GetString("cmbLoai_diem.Items"), resources.GetString("cmbLoai_diem.Items1")})
        resources.ApplyResources(Me.cmbLoai_diem, "cmbLoai_diem")
        Me.cmbLoai_diem.Name = "cmbLoai_diem"
        '
        'cmbLan_thi
        '
        Me.cmbLan_thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLan_thi.Items.AddRange(New Object() {resources.GetString("cmbLan_thi.Items"), resources.GetString("cmbLan_thi.Items1")})
        resources.ApplyResources(Me.cmbLan_thi, "cmbLan_thi")
        Me.cmbLan_thi.Name = "cmbLan_thi"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'lblSo_sv
        '
        resources.ApplyResources(Me.lblSo_sv, "lblSo_sv")
        Me.lblSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.lblSo_sv.ForeColor = System.Drawing.Color.Black
        Me.lblSo_sv.Name = "lblSo_sv"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'chkHienThiTieuChi
        '
        resources.ApplyResources(Me.chkHienThiTieuChi, "chkHienThiTieuChi")
        Me.chkHienThiTieuChi.BackColor = System.Drawing.Color.Transparent
        Me.chkHienThiTieuChi.Name = "chkHienThiTieuChi"
        Me.chkHienThiTieuChi.UseVisualStyleBackColor = False
        '
        'frmDiemRenLuyenKy
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.chkHienThiTieuChi)
        Me.Controls.Add(Me.lblSo_sv)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbLan_thi)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbLoai_diem)
        Me.Controls.Add(Me.chkHien_thi_diem_HT)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grdDanhSachSinhVien)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.chkKhong_tinh_HP_hoclai)
        Me.KeyPreview = True
        Me.Name = "frmDiemRenLuyenKy"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdDanhSachSinhVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdTongHop As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdDanhSachSinhVien As System.Windows.Forms.DataGridView
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrintDiemRenLuyenA4Ngang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_diem_rl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_quy_doi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ky_luat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Xep_loai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HeKhoaKhoaLop1 As UniStudent.HeKhoaKhoaLop
    Friend WithEvents C1Report1 As C1.C1Report.C1Report
    Friend WithEvents cmdPrintDiemRenLuyenA4Doc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkHien_thi_diem_HT As System.Windows.Forms.CheckBox
    Friend WithEvents chkKhong_tinh_HP_hoclai As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbLoai_diem As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLan_thi As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdPrint_quy_doi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblSo_sv As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdPhanLoai As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkHienThiTieuChi As System.Windows.Forms.CheckBox
End Class
