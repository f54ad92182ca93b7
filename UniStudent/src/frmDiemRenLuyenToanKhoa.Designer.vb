<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiemRenLuyenToanKhoa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDiemRenLuyenToanKhoa))
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdTongHop = New System.Windows.Forms.ToolStripButton()
        Me.cmdPhanLoai = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdBangDiemRenLuyen = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdBangPhanLoaiRL_HT = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintSinhVien = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdPrintTungSinhVien = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintNhieuSinhVien = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.grdDanhSachSinhVien = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tong_diem_nam1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tong_diem_nam2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tong_diem_nam3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tong_diem_nam4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tong_diem_nam5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tong_diem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem_quy_doi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ky_luat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Xep_loai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblSo_sv = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.C1Report1 = New C1.C1Report.C1Report()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdDanhSachSinhVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdTongHop, Me.cmdPhanLoai, Me.cmdPrint, Me.cmdPrintSinhVien, Me.cmdExportExcel, Me.cmdClose})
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
        'cmdPrintSinhVien
        '
        Me.cmdPrintSinhVien.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrintTungSinhVien, Me.cmdPrintNhieuSinhVien})
        Me.cmdPrintSinhVien.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrintSinhVien, "cmdPrintSinhVien")
        Me.cmdPrintSinhVien.Name = "cmdPrintSinhVien"
        '
        'cmdPrintTungSinhVien
        '
        Me.cmdPrintTungSinhVien.Image = My.Resources.Resources.Print
        Me.cmdPrintTungSinhVien.Name = "cmdPrintTungSinhVien"
        resources.ApplyResources(Me.cmdPrintTungSinhVien, "cmdPrintTungSinhVien")
        '
        'cmdPrintNhieuSinhVien
        '
        Me.cmdPrintNhieuSinhVien.Image = My.Resources.Resources.Print
        Me.cmdPrintNhieuSinhVien.Name = "cmdPrintNhieuSinhVien"
        resources.ApplyResources(Me.cmdPrintNhieuSinhVien, "cmdPrintNhieuSinhVien")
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
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachSinhVien.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.grdDanhSachSinhVien.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Tong_diem_nam1, Me.Tong_diem_nam2, Me.Tong_diem_nam3, Me.Tong_diem_nam4, Me.Tong_diem_nam5, Me.Tong_diem, Me.Diem_quy_doi, Me.Ky_luat, Me.Xep_loai})
        Me.grdDanhSachSinhVien.Name = "grdDanhSachSinhVien"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachSinhVien.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle19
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
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.Format = "dd/MM/yyyy"
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        '
        'Tong_diem_nam1
        '
        Me.Tong_diem_nam1.DataPropertyName = "Tong_diem_nam1"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tong_diem_nam1.DefaultCellStyle = DataGridViewCellStyle21
        resources.ApplyResources(Me.Tong_diem_nam1, "Tong_diem_nam1")
        Me.Tong_diem_nam1.Name = "Tong_diem_nam1"
        '
        'Tong_diem_nam2
        '
        Me.Tong_diem_nam2.DataPropertyName = "Tong_diem_nam2"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tong_diem_nam2.DefaultCellStyle = DataGridViewCellStyle22
        resources.ApplyResources(Me.Tong_diem_nam2, "Tong_diem_nam2")
        Me.Tong_diem_nam2.Name = "Tong_diem_nam2"
        '
        'Tong_diem_nam3
        '
        Me.Tong_diem_nam3.DataPropertyName = "Tong_diem_nam3"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tong_diem_nam3.DefaultCellStyle = DataGridViewCellStyle23
        resources.ApplyResources(Me.Tong_diem_nam3, "Tong_diem_nam3")
        Me.Tong_diem_nam3.Name = "Tong_diem_nam3"
        '
        'Tong_diem_nam4
        '
        Me.Tong_diem_nam4.DataPropertyName = "Tong_diem_nam4"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tong_diem_nam4.DefaultCellStyle = DataGridViewCellStyle24
        resources.ApplyResources(Me.Tong_diem_nam4, "Tong_diem_nam4")
        Me.Tong_diem_nam4.Name = "Tong_diem_nam4"
        '
        'Tong_diem_nam5
        '
        Me.Tong_diem_nam5.DataPropertyName = "Tong_diem_nam5"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tong_diem_nam5.DefaultCellStyle = DataGridViewCellStyle25
        resources.ApplyResources(Me.Tong_diem_nam5, "Tong_diem_nam5")
        Me.Tong_diem_nam5.Name = "Tong_diem_nam5"
        '
        'Tong_diem
        '
        Me.Tong_diem.DataPropertyName = "Tong_diem_rl"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tong_diem.DefaultCellStyle = DataGridViewCellStyle26
        resources.ApplyResources(Me.Tong_diem, "Tong_diem")
        Me.Tong_diem.Name = "Tong_diem"
        '
        'Diem_quy_doi
        '
        Me.Diem_quy_doi.DataPropertyName = "Diem_quy_doi"
        DataGridViewCellStyle27.Format = "N2"
        DataGridViewCellStyle27.NullValue = Nothing
        Me.Diem_quy_doi.DefaultCellStyle = DataGridViewCellStyle27
        resources.ApplyResources(Me.Diem_quy_doi, "Diem_quy_doi")
        Me.Diem_quy_doi.Name = "Diem_quy_doi"
        '
        'Ky_luat
        '
        Me.Ky_luat.DataPropertyName = "Ky_luat"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ky_luat.DefaultCellStyle = DataGridViewCellStyle28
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
        'C1Report1
        '
        Me.C1Report1.ReportDefinition = resources.GetString("C1Report1.ReportDefinition")
        Me.C1Report1.ReportName = "C1Report1"
        '
        'chkAll
        '
        Me.chkAll.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkAll, "chkAll")
        Me.chkAll.Name = "chkAll"
        Me.chkAll.UseVisualStyleBackColor = False
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'frmDiemRenLuyenToanKhoa
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.lblSo_sv)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.grdDanhSachSinhVien)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "frmDiemRenLuyenToanKhoa"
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
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblSo_sv As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents HeKhoaKhoaLop1 As UniStudent.HeKhoaKhoaLop
    Friend WithEvents cmdPhanLoai As System.Windows.Forms.ToolStripButton
    Friend WithEvents C1Report1 As C1.C1Report.C1Report
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdBangDiemRenLuyen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdBangPhanLoaiRL_HT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_diem_nam1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_diem_nam2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_diem_nam3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_diem_nam4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_diem_nam5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_diem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_quy_doi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ky_luat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Xep_loai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents cmdPrintSinhVien As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrintTungSinhVien As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintNhieuSinhVien As System.Windows.Forms.ToolStripMenuItem
End Class
