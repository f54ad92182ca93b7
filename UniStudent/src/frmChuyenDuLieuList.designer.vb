<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChuyenDuLieuList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChuyenDuLieuList))
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdImport = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.optCheckAll = New System.Windows.Forms.CheckBox()
        Me.txtNu = New System.Windows.Forms.Label()
        Me.txtNam = New System.Windows.Forms.Label()
        Me.txtSo_sv = New System.Windows.Forms.Label()
        Me.lblNu = New System.Windows.Forms.Label()
        Me.lblNam = New System.Windows.Forms.Label()
        Me.lblTong_so = New System.Windows.Forms.Label()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.grdDanhSachSinhVien = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbNam_nhap_hoc = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SBD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gioi_tinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Noi_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dienthoai_canhan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nganh_tuyen_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Xep_loai_tot_nghiep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.He_nhap_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tu_van_tuyen_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Email = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ghi_chu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdDanhSachSinhVien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSave
        '
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        resources.ApplyResources(Me.cmdDelete, "cmdDelete")
        Me.cmdDelete.Name = "cmdDelete"
        '
        'cmdImport
        '
        Me.cmdImport.Image = My.Resources.Resources.Add
        resources.ApplyResources(Me.cmdImport, "cmdImport")
        Me.cmdImport.Name = "cmdImport"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'optCheckAll
        '
        resources.ApplyResources(Me.optCheckAll, "optCheckAll")
        Me.optCheckAll.BackColor = System.Drawing.Color.Transparent
        Me.optCheckAll.Name = "optCheckAll"
        Me.optCheckAll.UseVisualStyleBackColor = False
        '
        'txtNu
        '
        resources.ApplyResources(Me.txtNu, "txtNu")
        Me.txtNu.BackColor = System.Drawing.Color.Transparent
        Me.txtNu.ForeColor = System.Drawing.Color.Maroon
        Me.txtNu.Name = "txtNu"
        '
        'txtNam
        '
        resources.ApplyResources(Me.txtNam, "txtNam")
        Me.txtNam.BackColor = System.Drawing.Color.Transparent
        Me.txtNam.ForeColor = System.Drawing.Color.Maroon
        Me.txtNam.Name = "txtNam"
        '
        'txtSo_sv
        '
        resources.ApplyResources(Me.txtSo_sv, "txtSo_sv")
        Me.txtSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.txtSo_sv.ForeColor = System.Drawing.Color.Maroon
        Me.txtSo_sv.Name = "txtSo_sv"
        '
        'lblNu
        '
        resources.ApplyResources(Me.lblNu, "lblNu")
        Me.lblNu.BackColor = System.Drawing.Color.Transparent
        Me.lblNu.Name = "lblNu"
        '
        'lblNam
        '
        resources.ApplyResources(Me.lblNam, "lblNam")
        Me.lblNam.BackColor = System.Drawing.Color.Transparent
        Me.lblNam.Name = "lblNam"
        '
        'lblTong_so
        '
        resources.ApplyResources(Me.lblTong_so, "lblTong_so")
        Me.lblTong_so.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so.Name = "lblTong_so"
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdDelete, Me.cmdImport, Me.cmdClose, Me.ToolStripLabel1, Me.ToolStripProgressBar})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        '
        'ToolStripProgressBar
        '
        Me.ToolStripProgressBar.Name = "ToolStripProgressBar"
        resources.ApplyResources(Me.ToolStripProgressBar, "ToolStripProgressBar")
        '
        'grdDanhSachSinhVien
        '
        Me.grdDanhSachSinhVien.AllowUserToAddRows = False
        Me.grdDanhSachSinhVien.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdDanhSachSinhVien, "grdDanhSachSinhVien")
        Me.grdDanhSachSinhVien.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdDanhSachSinhVien.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle31.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachSinhVien.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle31
        Me.grdDanhSachSinhVien.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDanhSachSinhVien.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.SBD, Me.Ho_ten, Me.Ngay_sinh, Me.Gioi_tinh, Me.Noi_sinh, Me.Dienthoai_canhan, Me.Nganh_tuyen_sinh, Me.Xep_loai_tot_nghiep, Me.He_nhap_hoc, Me.Ma_sv, Me.Lop, Me.Tu_van_tuyen_sinh, Me.Email, Me.Ghi_chu})
        Me.grdDanhSachSinhVien.Name = "grdDanhSachSinhVien"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle36.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle36.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle36.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle36.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachSinhVien.RowHeadersDefaultCellStyle = DataGridViewCellStyle36
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.DarkRed
        Me.Label1.Name = "Label1"
        '
        'cmbNam_nhap_hoc
        '
        Me.cmbNam_nhap_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_nhap_hoc.Items.AddRange(New Object() {resources.GetString("cmbNam_nhap_hoc.Items"), resources.GetString("cmbNam_nhap_hoc.Items1")})
        resources.ApplyResources(Me.cmbNam_nhap_hoc, "cmbNam_nhap_hoc")
        Me.cmbNam_nhap_hoc.Name = "cmbNam_nhap_hoc"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Name = "Label16"
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.FalseValue = "0"
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        Me.Chon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Chon.TrueValue = "1"
        '
        'SBD
        '
        Me.SBD.DataPropertyName = "SBD"
        resources.ApplyResources(Me.SBD, "SBD")
        Me.SBD.Name = "SBD"
        Me.SBD.ReadOnly = True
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
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle32.Format = "dd/MM/yyyy"
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle32
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        '
        'Gioi_tinh
        '
        Me.Gioi_tinh.DataPropertyName = "Gioi_tinh"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Gioi_tinh.DefaultCellStyle = DataGridViewCellStyle33
        resources.ApplyResources(Me.Gioi_tinh, "Gioi_tinh")
        Me.Gioi_tinh.Name = "Gioi_tinh"
        Me.Gioi_tinh.ReadOnly = True
        '
        'Noi_sinh
        '
        Me.Noi_sinh.DataPropertyName = "Noi_sinh"
        DataGridViewCellStyle34.Format = "dd/MM/yyyy"
        Me.Noi_sinh.DefaultCellStyle = DataGridViewCellStyle34
        resources.ApplyResources(Me.Noi_sinh, "Noi_sinh")
        Me.Noi_sinh.Name = "Noi_sinh"
        Me.Noi_sinh.ReadOnly = True
        '
        'Dienthoai_canhan
        '
        Me.Dienthoai_canhan.DataPropertyName = "Dienthoai_canhan"
        resources.ApplyResources(Me.Dienthoai_canhan, "Dienthoai_canhan")
        Me.Dienthoai_canhan.Name = "Dienthoai_canhan"
        '
        'Nganh_tuyen_sinh
        '
        Me.Nganh_tuyen_sinh.DataPropertyName = "Nganh_tuyen_sinh"
        resources.ApplyResources(Me.Nganh_tuyen_sinh, "Nganh_tuyen_sinh")
        Me.Nganh_tuyen_sinh.Name = "Nganh_tuyen_sinh"
        '
        'Xep_loai_tot_nghiep
        '
        Me.Xep_loai_tot_nghiep.DataPropertyName = "Xep_loai_tot_nghiep"
        resources.ApplyResources(Me.Xep_loai_tot_nghiep, "Xep_loai_tot_nghiep")
        Me.Xep_loai_tot_nghiep.Name = "Xep_loai_tot_nghiep"
        '
        'He_nhap_hoc
        '
        Me.He_nhap_hoc.DataPropertyName = "He_nhap_hoc"
        resources.ApplyResources(Me.He_nhap_hoc, "He_nhap_hoc")
        Me.He_nhap_hoc.Name = "He_nhap_hoc"
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle35
        resources.ApplyResources(Me.Ma_sv, "Ma_sv")
        Me.Ma_sv.Name = "Ma_sv"
        Me.Ma_sv.ReadOnly = True
        '
        'Lop
        '
        Me.Lop.DataPropertyName = "Lop"
        resources.ApplyResources(Me.Lop, "Lop")
        Me.Lop.Name = "Lop"
        Me.Lop.ReadOnly = True
        '
        'Tu_van_tuyen_sinh
        '
        Me.Tu_van_tuyen_sinh.DataPropertyName = "Tu_van_tuyen_sinh"
        resources.ApplyResources(Me.Tu_van_tuyen_sinh, "Tu_van_tuyen_sinh")
        Me.Tu_van_tuyen_sinh.Name = "Tu_van_tuyen_sinh"
        Me.Tu_van_tuyen_sinh.ReadOnly = True
        '
        'Email
        '
        Me.Email.DataPropertyName = "Email"
        resources.ApplyResources(Me.Email, "Email")
        Me.Email.Name = "Email"
        Me.Email.ReadOnly = True
        '
        'Ghi_chu
        '
        Me.Ghi_chu.DataPropertyName = "Ghi_chu"
        resources.ApplyResources(Me.Ghi_chu, "Ghi_chu")
        Me.Ghi_chu.Name = "Ghi_chu"
        Me.Ghi_chu.ReadOnly = True
        '
        'frmChuyenDuLieuList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cmbNam_nhap_hoc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtNu)
        Me.Controls.Add(Me.txtNam)
        Me.Controls.Add(Me.txtSo_sv)
        Me.Controls.Add(Me.lblNu)
        Me.Controls.Add(Me.lblNam)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.optCheckAll)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.grdDanhSachSinhVien)
        Me.KeyPreview = True
        Me.Name = "frmChuyenDuLieuList"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdDanhSachSinhVien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdImport As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents optCheckAll As System.Windows.Forms.CheckBox
    Friend WithEvents txtNu As System.Windows.Forms.Label
    Friend WithEvents txtNam As System.Windows.Forms.Label
    Friend WithEvents txtSo_sv As System.Windows.Forms.Label
    Friend WithEvents lblNu As System.Windows.Forms.Label
    Friend WithEvents lblNam As System.Windows.Forms.Label
    Friend WithEvents lblTong_so As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents grdDanhSachSinhVien As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_nhap_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents HeKhoaKhoaLop1 As HeKhoaKhoaLop
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SBD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gioi_tinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Noi_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dienthoai_canhan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nganh_tuyen_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Xep_loai_tot_nghiep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents He_nhap_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tu_van_tuyen_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Email As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
