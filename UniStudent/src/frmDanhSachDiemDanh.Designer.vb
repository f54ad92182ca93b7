<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDanhSachDiemDanh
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDanhSachDiemDanh))
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdSeach = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdPrint_DanhSachTongHop = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrint_DanhSachChiTietSV = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.grdDanhSachTongHop = New System.Windows.Forms.DataGridView
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Gioi_tinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_tiet_di_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_tiet_vang = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_buoi_di_muon = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grdDanhSachChiTiet = New System.Windows.Forms.DataGridView
        Me.Ten_mon = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ca_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_tiet = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Di_hoc = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Khong_ly_do = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Co_ly_do = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Di_muon = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Ghi_chu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.C1Report1 = New C1.C1Report.C1Report
        Me.dtpTu_ngay = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtpDen_ngay = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtMaSV_Hoten = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtSo_sv = New System.Windows.Forms.Label
        Me.lblTong_so = New System.Windows.Forms.Label
        Me.chkNghi_toan_bo = New System.Windows.Forms.CheckBox
        Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdDanhSachTongHop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdDanhSachChiTiet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSeach, Me.cmdPrint, Me.cmdExportExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSeach
        '
        resources.ApplyResources(Me.cmdSeach, "cmdSeach")
        Me.cmdSeach.Image = My.Resources.Resources.search_pointer
        Me.cmdSeach.Name = "cmdSeach"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint_DanhSachTongHop, Me.cmdPrint_DanhSachChiTietSV})
        Me.cmdPrint.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdPrint_DanhSachTongHop
        '
        Me.cmdPrint_DanhSachTongHop.Image = My.Resources.Resources.Print
        Me.cmdPrint_DanhSachTongHop.Name = "cmdPrint_DanhSachTongHop"
        resources.ApplyResources(Me.cmdPrint_DanhSachTongHop, "cmdPrint_DanhSachTongHop")
        '
        'cmdPrint_DanhSachChiTietSV
        '
        Me.cmdPrint_DanhSachChiTietSV.Image = My.Resources.Resources.Print
        Me.cmdPrint_DanhSachChiTietSV.Name = "cmdPrint_DanhSachChiTietSV"
        resources.ApplyResources(Me.cmdPrint_DanhSachChiTietSV, "cmdPrint_DanhSachChiTietSV")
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
        'grdDanhSachTongHop
        '
        Me.grdDanhSachTongHop.AllowUserToAddRows = False
        Me.grdDanhSachTongHop.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdDanhSachTongHop, "grdDanhSachTongHop")
        Me.grdDanhSachTongHop.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdDanhSachTongHop.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachTongHop.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.grdDanhSachTongHop.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Gioi_tinh, Me.Ten_lop, Me.So_tiet_di_hoc, Me.So_tiet_vang, Me.So_buoi_di_muon})
        Me.grdDanhSachTongHop.Name = "grdDanhSachTongHop"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachTongHop.RowHeadersDefaultCellStyle = DataGridViewCellStyle16
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle14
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
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.Format = "dd/MM/yyyy"
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle15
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
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        resources.ApplyResources(Me.Ten_lop, "Ten_lop")
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        '
        'So_tiet_di_hoc
        '
        Me.So_tiet_di_hoc.DataPropertyName = "So_tiet_di_hoc"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_tiet_di_hoc.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.So_tiet_di_hoc, "So_tiet_di_hoc")
        Me.So_tiet_di_hoc.Name = "So_tiet_di_hoc"
        Me.So_tiet_di_hoc.ReadOnly = True
        '
        'So_tiet_vang
        '
        Me.So_tiet_vang.DataPropertyName = "So_tiet_vang"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_tiet_vang.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.So_tiet_vang, "So_tiet_vang")
        Me.So_tiet_vang.Name = "So_tiet_vang"
        Me.So_tiet_vang.ReadOnly = True
        '
        'So_buoi_di_muon
        '
        Me.So_buoi_di_muon.DataPropertyName = "So_buoi_di_muon"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_buoi_di_muon.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.So_buoi_di_muon, "So_buoi_di_muon")
        Me.So_buoi_di_muon.Name = "So_buoi_di_muon"
        Me.So_buoi_di_muon.ReadOnly = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'grdDanhSachChiTiet
        '
        Me.grdDanhSachChiTiet.AllowUserToAddRows = False
        Me.grdDanhSachChiTiet.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdDanhSachChiTiet, "grdDanhSachChiTiet")
        Me.grdDanhSachChiTiet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdDanhSachChiTiet.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachChiTiet.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdDanhSachChiTiet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ten_mon, Me.DataGridViewTextBoxColumn3, Me.Ca_hoc, Me.So_tiet, Me.Di_hoc, Me.Khong_ly_do, Me.Co_ly_do, Me.Di_muon, Me.Ghi_chu})
        Me.grdDanhSachChiTiet.Name = "grdDanhSachChiTiet"
        Me.grdDanhSachChiTiet.ReadOnly = True
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachChiTiet.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        '
        'Ten_mon
        '
        Me.Ten_mon.DataPropertyName = "Ten_mon"
        resources.ApplyResources(Me.Ten_mon, "Ten_mon")
        Me.Ten_mon.Name = "Ten_mon"
        Me.Ten_mon.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Ngay_thang"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'Ca_hoc
        '
        Me.Ca_hoc.DataPropertyName = "Ten_ca"
        resources.ApplyResources(Me.Ca_hoc, "Ca_hoc")
        Me.Ca_hoc.Name = "Ca_hoc"
        Me.Ca_hoc.ReadOnly = True
        '
        'So_tiet
        '
        Me.So_tiet.DataPropertyName = "So_tiet"
        resources.ApplyResources(Me.So_tiet, "So_tiet")
        Me.So_tiet.Name = "So_tiet"
        Me.So_tiet.ReadOnly = True
        '
        'Di_hoc
        '
        Me.Di_hoc.DataPropertyName = "Di_hoc"
        resources.ApplyResources(Me.Di_hoc, "Di_hoc")
        Me.Di_hoc.Name = "Di_hoc"
        Me.Di_hoc.ReadOnly = True
        '
        'Khong_ly_do
        '
        Me.Khong_ly_do.DataPropertyName = "Khong_ly_do"
        resources.ApplyResources(Me.Khong_ly_do, "Khong_ly_do")
        Me.Khong_ly_do.Name = "Khong_ly_do"
        Me.Khong_ly_do.ReadOnly = True
        Me.Khong_ly_do.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Khong_ly_do.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Co_ly_do
        '
        Me.Co_ly_do.DataPropertyName = "Co_ly_do"
        resources.ApplyResources(Me.Co_ly_do, "Co_ly_do")
        Me.Co_ly_do.Name = "Co_ly_do"
        Me.Co_ly_do.ReadOnly = True
        Me.Co_ly_do.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Co_ly_do.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Di_muon
        '
        Me.Di_muon.DataPropertyName = "Di_muon"
        resources.ApplyResources(Me.Di_muon, "Di_muon")
        Me.Di_muon.Name = "Di_muon"
        Me.Di_muon.ReadOnly = True
        Me.Di_muon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Di_muon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Ghi_chu
        '
        Me.Ghi_chu.DataPropertyName = "Ghi_chu"
        resources.ApplyResources(Me.Ghi_chu, "Ghi_chu")
        Me.Ghi_chu.Name = "Ghi_chu"
        Me.Ghi_chu.ReadOnly = True
        '
        'C1Report1
        '
        Me.C1Report1.ReportDefinition = resources.GetString("C1Report1.ReportDefinition")
        Me.C1Report1.ReportName = "C1Report1"
        '
        'dtpTu_ngay
        '
        Me.dtpTu_ngay.Checked = False
        resources.ApplyResources(Me.dtpTu_ngay, "dtpTu_ngay")
        Me.dtpTu_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTu_ngay.Name = "dtpTu_ngay"
        Me.dtpTu_ngay.ShowCheckBox = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'dtpDen_ngay
        '
        Me.dtpDen_ngay.Checked = False
        resources.ApplyResources(Me.dtpDen_ngay, "dtpDen_ngay")
        Me.dtpDen_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDen_ngay.Name = "dtpDen_ngay"
        Me.dtpDen_ngay.ShowCheckBox = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtMaSV_Hoten
        '
        resources.ApplyResources(Me.txtMaSV_Hoten, "txtMaSV_Hoten")
        Me.txtMaSV_Hoten.Name = "txtMaSV_Hoten"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtSo_sv
        '
        resources.ApplyResources(Me.txtSo_sv, "txtSo_sv")
        Me.txtSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.txtSo_sv.ForeColor = System.Drawing.Color.Maroon
        Me.txtSo_sv.Name = "txtSo_sv"
        '
        'lblTong_so
        '
        resources.ApplyResources(Me.lblTong_so, "lblTong_so")
        Me.lblTong_so.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so.Name = "lblTong_so"
        '
        'chkNghi_toan_bo
        '
        Me.chkNghi_toan_bo.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkNghi_toan_bo, "chkNghi_toan_bo")
        Me.chkNghi_toan_bo.Name = "chkNghi_toan_bo"
        Me.chkNghi_toan_bo.UseVisualStyleBackColor = False
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'frmDanhSachDiemDanh
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.chkNghi_toan_bo)
        Me.Controls.Add(Me.txtSo_sv)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.txtMaSV_Hoten)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.dtpDen_ngay)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpTu_ngay)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.grdDanhSachChiTiet)
        Me.Controls.Add(Me.grdDanhSachTongHop)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "frmDanhSachDiemDanh"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdDanhSachTongHop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdDanhSachChiTiet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdDanhSachTongHop As System.Windows.Forms.DataGridView
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents grdDanhSachChiTiet As System.Windows.Forms.DataGridView
    Friend WithEvents HeKhoaKhoaLop1 As UniStudent.HeKhoaKhoaLop
    Public WithEvents cmdSeach As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrint_DanhSachTongHop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_DanhSachChiTietSV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents C1Report1 As C1.C1Report.C1Report
    Friend WithEvents dtpDen_ngay As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpTu_ngay As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtMaSV_Hoten As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSo_sv As System.Windows.Forms.Label
    Friend WithEvents lblTong_so As System.Windows.Forms.Label
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gioi_tinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tiet_di_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tiet_vang As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_buoi_di_muon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_mon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ca_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tiet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Di_hoc As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Khong_ly_do As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Co_ly_do As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Di_muon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ghi_chu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkNghi_toan_bo As System.Windows.Forms.CheckBox
End Class
