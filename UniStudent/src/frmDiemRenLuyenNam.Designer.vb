<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiemRenLuyenNam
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDiemRenLuyenNam))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdDanhSachSinhVien = New System.Windows.Forms.DataGridView()
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tong_diem_ky1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tong_diem_ky2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tong_diem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem_quy_doi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ky_luat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Xep_loai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbLan_thi = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbLoai_diem = New System.Windows.Forms.ComboBox()
        Me.chkKhong_tinh_HP_hoclai = New System.Windows.Forms.CheckBox()
        Me.chkHienThi = New System.Windows.Forms.CheckBox()
        Me.cmdTongHop = New System.Windows.Forms.ToolStripButton()
        Me.cmdPhanLoai = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdBangDiemRenLuyen = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdBangPhanLoaiRL_HT = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop()
        Me.lblSo_sv = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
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
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachSinhVien.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdDanhSachSinhVien.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Tong_diem_ky1, Me.Tong_diem_ky2, Me.Tong_diem, Me.Diem_quy_doi, Me.Ky_luat, Me.Xep_loai})
        Me.grdDanhSachSinhVien.Name = "grdDanhSachSinhVien"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachSinhVien.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.Ma_sv, "Ma_sv")
        Me.Ma_sv.Name = "Ma_sv"
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.Ho_ten, "Ho_ten")
        Me.Ho_ten.Name = "Ho_ten"
        '
        'Ngay_sinh
        '
        Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "dd/MM/yyyy"
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        '
        'Tong_diem_ky1
        '
        Me.Tong_diem_ky1.DataPropertyName = "Tong_diem_ky1"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tong_diem_ky1.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Tong_diem_ky1, "Tong_diem_ky1")
        Me.Tong_diem_ky1.Name = "Tong_diem_ky1"
        '
        'Tong_diem_ky2
        '
        Me.Tong_diem_ky2.DataPropertyName = "Tong_diem_ky2"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tong_diem_ky2.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Tong_diem_ky2, "Tong_diem_ky2")
        Me.Tong_diem_ky2.Name = "Tong_diem_ky2"
        '
        'Tong_diem
        '
        Me.Tong_diem.DataPropertyName = "Tong_diem_rl"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tong_diem.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Tong_diem, "Tong_diem")
        Me.Tong_diem.Name = "Tong_diem"
        '
        'Diem_quy_doi
        '
        Me.Diem_quy_doi.DataPropertyName = "Diem_quy_doi"
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.Diem_quy_doi.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.Diem_quy_doi, "Diem_quy_doi")
        Me.Diem_quy_doi.Name = "Diem_quy_doi"
        '
        'Ky_luat
        '
        Me.Ky_luat.DataPropertyName = "Ky_luat"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ky_luat.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.Ky_luat, "Ky_luat")
        Me.Ky_luat.Name = "Ky_luat"
        Me.Ky_luat.ReadOnly = True
        '
        'Xep_loai
        '
        Me.Xep_loai.DataPropertyName = "Xep_loai"
        resources.ApplyResources(Me.Xep_loai, "Xep_loai")
        Me.Xep_loai.Name = "Xep_loai"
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
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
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
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'cmbLoai_diem
        '
        resources.ApplyResources(Me.cmbLoai_diem, "cmbLoai_diem")
        Me.cmbLoai_diem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLoai_diem.Items.AddRange(New Object() {resources.GetString("cmbLoai_diem.Items"), resources.GetString("cmbLoai_diem.Items1")})
        Me.cmbLoai_diem.Name = "cmbLoai_diem"
        '
        'chkKhong_tinh_HP_hoclai
        '
        resources.ApplyResources(Me.chkKhong_tinh_HP_hoclai, "chkKhong_tinh_HP_hoclai")
        Me.chkKhong_tinh_HP_hoclai.BackColor = System.Drawing.Color.Transparent
        Me.chkKhong_tinh_HP_hoclai.Name = "chkKhong_tinh_HP_hoclai"
        Me.chkKhong_tinh_HP_hoclai.UseVisualStyleBackColor = False
        '
        'chkHienThi
        '
        resources.ApplyResources(Me.chkHienThi, "chkHienThi")
        Me.chkHienThi.BackColor = System.Drawing.Color.Transparent
        Me.chkHienThi.Name = "chkHienThi"
        Me.chkHienThi.UseVisualStyleBackColor = False
        '
        'cmdTongHop
        '
        Me.cmdTongHop.Image = My.Resources.Resources.setting
        resources.ApplyResources(Me.cmdTongHop, "cmdTongHop")
        Me.cmdTongHop.Name = "cmdTongHop"
        '
        'cmdPhanLoai
        '
        Me.cmdPhanLoai.Image = My.Resources.Resources.pie_chart__3_
        resources.ApplyResources(Me.cmdPhanLoai, "cmdPhanLoai")
        Me.cmdPhanLoai.Name = "cmdPhanLoai"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdBangDiemRenLuyen, Me.cmdBangPhanLoaiRL_HT})
        Me.cmdPrint.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdBangDiemRenLuyen
        '
        Me.cmdBangDiemRenLuyen.Image = My.Resources.Resources.Print
        Me.cmdBangDiemRenLuyen.Name = "cmdBangDiemRenLuyen"
        resources.ApplyResources(Me.cmdBangDiemRenLuyen, "cmdBangDiemRenLuyen")
        '
        'cmdBangPhanLoaiRL_HT
        '
        Me.cmdBangPhanLoaiRL_HT.Image = My.Resources.Resources.Print
        Me.cmdBangPhanLoaiRL_HT.Name = "cmdBangPhanLoaiRL_HT"
        resources.ApplyResources(Me.cmdBangPhanLoaiRL_HT, "cmdBangPhanLoaiRL_HT")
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
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdTongHop, Me.cmdPhanLoai, Me.cmdPrint, Me.cmdExportExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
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
        'frmDiemRenLuyenNam
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lblSo_sv)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chkKhong_tinh_HP_hoclai)
        Me.Controls.Add(Me.chkHienThi)
        Me.Controls.Add(Me.cmbLan_thi)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbLoai_diem)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.grdDanhSachSinhVien)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "frmDiemRenLuyenNam"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdDanhSachSinhVien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdDanhSachSinhVien As System.Windows.Forms.DataGridView
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents HeKhoaKhoaLop1 As UniStudent.HeKhoaKhoaLop
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_diem_ky1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_diem_ky2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_diem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_quy_doi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ky_luat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Xep_loai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmbLan_thi As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbLoai_diem As System.Windows.Forms.ComboBox
    Friend WithEvents chkKhong_tinh_HP_hoclai As System.Windows.Forms.CheckBox
    Friend WithEvents chkHienThi As System.Windows.Forms.CheckBox
    Friend WithEvents cmdTongHop As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPhanLoai As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdBangDiemRenLuyen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdBangPhanLoaiRL_HT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents lblSo_sv As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
