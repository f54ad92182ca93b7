<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQuanLyHopLop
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmQuanLyHopLop))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.grdQuanLyHopLop = New System.Windows.Forms.DataGridView
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Khoa_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Chuyen_nganh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_hop_lop = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Thu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ca_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Phong_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_sv_lop = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_sv_tham_gia = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Noi_dung = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ghi_chu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.labSo_lop = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtpNgay_hop_lop = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtPhong_hoc = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbCa_hoc = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtSo_sv_tham_gia = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtNoi_dung = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtGhi_chu = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdPrint_DanhSachHopLop = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrint_ThongKeHopLopKhoa = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrint_ThongKeHopLopGVCN = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.dtpTu_ngay = New System.Windows.Forms.DateTimePicker
        Me.Label19 = New System.Windows.Forms.Label
        Me.dtpDen_ngay = New System.Windows.Forms.DateTimePicker
        Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop
        CType(Me.grdQuanLyHopLop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdQuanLyHopLop
        '
        Me.grdQuanLyHopLop.AllowUserToAddRows = False
        Me.grdQuanLyHopLop.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdQuanLyHopLop, "grdQuanLyHopLop")
        Me.grdQuanLyHopLop.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdQuanLyHopLop.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdQuanLyHopLop.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ten_lop, Me.Khoa_hoc, Me.Chuyen_nganh, Me.Ngay_hop_lop, Me.Thu, Me.Ca_hoc, Me.Ho_ten, Me.Phong_hoc, Me.So_sv_lop, Me.So_sv_tham_gia, Me.Noi_dung, Me.Ghi_chu})
        Me.grdQuanLyHopLop.Name = "grdQuanLyHopLop"
        '
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        resources.ApplyResources(Me.Ten_lop, "Ten_lop")
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        '
        'Khoa_hoc
        '
        Me.Khoa_hoc.DataPropertyName = "Khoa_hoc"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Khoa_hoc.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.Khoa_hoc, "Khoa_hoc")
        Me.Khoa_hoc.Name = "Khoa_hoc"
        Me.Khoa_hoc.ReadOnly = True
        '
        'Chuyen_nganh
        '
        Me.Chuyen_nganh.DataPropertyName = "Chuyen_nganh"
        resources.ApplyResources(Me.Chuyen_nganh, "Chuyen_nganh")
        Me.Chuyen_nganh.Name = "Chuyen_nganh"
        Me.Chuyen_nganh.ReadOnly = True
        '
        'Ngay_hop_lop
        '
        Me.Ngay_hop_lop.DataPropertyName = "Ngay_hop_lop"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Format = "dd/MM/yyyy"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.Ngay_hop_lop.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.Ngay_hop_lop, "Ngay_hop_lop")
        Me.Ngay_hop_lop.Name = "Ngay_hop_lop"
        Me.Ngay_hop_lop.ReadOnly = True
        '
        'Thu
        '
        Me.Thu.DataPropertyName = "Thu"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Thu.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Thu, "Thu")
        Me.Thu.Name = "Thu"
        Me.Thu.ReadOnly = True
        '
        'Ca_hoc
        '
        Me.Ca_hoc.DataPropertyName = "Ca_hoc"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ca_hoc.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Ca_hoc, "Ca_hoc")
        Me.Ca_hoc.Name = "Ca_hoc"
        Me.Ca_hoc.ReadOnly = True
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.Ho_ten, "Ho_ten")
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.ReadOnly = True
        '
        'Phong_hoc
        '
        Me.Phong_hoc.DataPropertyName = "Phong_hoc"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Phong_hoc.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Phong_hoc, "Phong_hoc")
        Me.Phong_hoc.Name = "Phong_hoc"
        Me.Phong_hoc.ReadOnly = True
        '
        'So_sv_lop
        '
        Me.So_sv_lop.DataPropertyName = "So_sv_lop"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_sv_lop.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.So_sv_lop, "So_sv_lop")
        Me.So_sv_lop.Name = "So_sv_lop"
        Me.So_sv_lop.ReadOnly = True
        '
        'So_sv_tham_gia
        '
        Me.So_sv_tham_gia.DataPropertyName = "So_sv_tham_gia"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_sv_tham_gia.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.So_sv_tham_gia, "So_sv_tham_gia")
        Me.So_sv_tham_gia.Name = "So_sv_tham_gia"
        Me.So_sv_tham_gia.ReadOnly = True
        '
        'Noi_dung
        '
        Me.Noi_dung.DataPropertyName = "Noi_dung"
        resources.ApplyResources(Me.Noi_dung, "Noi_dung")
        Me.Noi_dung.Name = "Noi_dung"
        Me.Noi_dung.ReadOnly = True
        '
        'Ghi_chu
        '
        Me.Ghi_chu.DataPropertyName = "Ghi_chu"
        resources.ApplyResources(Me.Ghi_chu, "Ghi_chu")
        Me.Ghi_chu.Name = "Ghi_chu"
        Me.Ghi_chu.ReadOnly = True
        '
        'labSo_lop
        '
        resources.ApplyResources(Me.labSo_lop, "labSo_lop")
        Me.labSo_lop.BackColor = System.Drawing.Color.Transparent
        Me.labSo_lop.ForeColor = System.Drawing.Color.Brown
        Me.labSo_lop.Name = "labSo_lop"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Name = "Label11"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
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
        'dtpNgay_hop_lop
        '
        Me.dtpNgay_hop_lop.Checked = False
        Me.dtpNgay_hop_lop.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpNgay_hop_lop, "dtpNgay_hop_lop")
        Me.dtpNgay_hop_lop.Name = "dtpNgay_hop_lop"
        Me.dtpNgay_hop_lop.ShowCheckBox = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtPhong_hoc
        '
        Me.txtPhong_hoc.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtPhong_hoc, "txtPhong_hoc")
        Me.txtPhong_hoc.Name = "txtPhong_hoc"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'cmbCa_hoc
        '
        Me.cmbCa_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCa_hoc.Items.AddRange(New Object() {resources.GetString("cmbCa_hoc.Items"), resources.GetString("cmbCa_hoc.Items1"), resources.GetString("cmbCa_hoc.Items2")})
        resources.ApplyResources(Me.cmbCa_hoc, "cmbCa_hoc")
        Me.cmbCa_hoc.Name = "cmbCa_hoc"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'txtSo_sv_tham_gia
        '
        Me.txtSo_sv_tham_gia.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtSo_sv_tham_gia, "txtSo_sv_tham_gia")
        Me.txtSo_sv_tham_gia.Name = "txtSo_sv_tham_gia"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'txtNoi_dung
        '
        Me.txtNoi_dung.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtNoi_dung, "txtNoi_dung")
        Me.txtNoi_dung.Name = "txtNoi_dung"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'txtGhi_chu
        '
        Me.txtGhi_chu.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtGhi_chu, "txtGhi_chu")
        Me.txtGhi_chu.Name = "txtGhi_chu"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdSave, Me.cmdCancel, Me.cmdDelete, Me.cmdExportExcel, Me.cmdPrint, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = My.Resources.Resources.Add
        resources.ApplyResources(Me.cmdAdd, "cmdAdd")
        Me.cmdAdd.Name = "cmdAdd"
        '
        'cmdEdit
        '
        Me.cmdEdit.Image = My.Resources.Resources.Edit
        resources.ApplyResources(Me.cmdEdit, "cmdEdit")
        Me.cmdEdit.Name = "cmdEdit"
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdCancel
        '
        Me.cmdCancel.Image = My.Resources.Resources.Cancel
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        resources.ApplyResources(Me.cmdDelete, "cmdDelete")
        Me.cmdDelete.Name = "cmdDelete"
        '
        'cmdExportExcel
        '
        Me.cmdExportExcel.Image = My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdExportExcel, "cmdExportExcel")
        Me.cmdExportExcel.Name = "cmdExportExcel"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint_DanhSachHopLop, Me.cmdPrint_ThongKeHopLopKhoa, Me.cmdPrint_ThongKeHopLopGVCN})
        Me.cmdPrint.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdPrint_DanhSachHopLop
        '
        Me.cmdPrint_DanhSachHopLop.Image = My.Resources.Resources.Print
        Me.cmdPrint_DanhSachHopLop.Name = "cmdPrint_DanhSachHopLop"
        resources.ApplyResources(Me.cmdPrint_DanhSachHopLop, "cmdPrint_DanhSachHopLop")
        '
        'cmdPrint_ThongKeHopLopKhoa
        '
        Me.cmdPrint_ThongKeHopLopKhoa.Image = My.Resources.Resources.Print
        Me.cmdPrint_ThongKeHopLopKhoa.Name = "cmdPrint_ThongKeHopLopKhoa"
        resources.ApplyResources(Me.cmdPrint_ThongKeHopLopKhoa, "cmdPrint_ThongKeHopLopKhoa")
        '
        'cmdPrint_ThongKeHopLopGVCN
        '
        Me.cmdPrint_ThongKeHopLopGVCN.Image = My.Resources.Resources.Print
        Me.cmdPrint_ThongKeHopLopGVCN.Name = "cmdPrint_ThongKeHopLopGVCN"
        resources.ApplyResources(Me.cmdPrint_ThongKeHopLopGVCN, "cmdPrint_ThongKeHopLopGVCN")
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'dtpTu_ngay
        '
        Me.dtpTu_ngay.Checked = False
        Me.dtpTu_ngay.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpTu_ngay, "dtpTu_ngay")
        Me.dtpTu_ngay.Name = "dtpTu_ngay"
        Me.dtpTu_ngay.ShowCheckBox = True
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'dtpDen_ngay
        '
        Me.dtpDen_ngay.Checked = False
        Me.dtpDen_ngay.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDen_ngay, "dtpDen_ngay")
        Me.dtpDen_ngay.Name = "dtpDen_ngay"
        Me.dtpDen_ngay.ShowCheckBox = True
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'frmQuanLyHopLop
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.txtSo_sv_tham_gia)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtGhi_chu)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtNoi_dung)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtPhong_hoc)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.dtpDen_ngay)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.dtpTu_ngay)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.dtpNgay_hop_lop)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbCa_hoc)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.labSo_lop)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.grdQuanLyHopLop)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.KeyPreview = True
        Me.Name = "frmQuanLyHopLop"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdQuanLyHopLop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HeKhoaKhoaLop1 As UniStudent.HeKhoaKhoaLop
    Friend WithEvents grdQuanLyHopLop As System.Windows.Forms.DataGridView
    Friend WithEvents labSo_lop As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpNgay_hop_lop As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPhong_hoc As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbCa_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSo_sv_tham_gia As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtNoi_dung As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtGhi_chu As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrint_DanhSachHopLop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_ThongKeHopLopKhoa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_ThongKeHopLopGVCN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dtpDen_ngay As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents dtpTu_ngay As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Khoa_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuyen_nganh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_hop_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Thu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ca_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Phong_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_sv_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_sv_tham_gia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Noi_dung As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
