<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInTheSinhVien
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInTheSinhVien))
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdDanhSachSinhVien = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gioi_tinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Noi_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdPrint_ = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdPrint_InTheSV_Mattruoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_InTheSV_MatSau = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdLam_the = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gioi_tinh1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nganh_tuyen_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_tinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_huyen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Doi_tuong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Khu_vuc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem_UT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tong_diem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FolderBrowser = New System.Windows.Forms.FolderBrowserDialog()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Noi_tru = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngoai_tru = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Khoa_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nganh_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_the_thu_vien = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.optAnh = New System.Windows.Forms.CheckBox()
        Me.btnFile = New System.Windows.Forms.Button()
        Me.txtPathName = New System.Windows.Forms.TextBox()
        CType(Me.grdDanhSachSinhVien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdDanhSachSinhVien
        '
        Me.grdDanhSachSinhVien.AllowUserToAddRows = False
        Me.grdDanhSachSinhVien.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdDanhSachSinhVien, "grdDanhSachSinhVien")
        Me.grdDanhSachSinhVien.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle46.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle46.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle46.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle46.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle46.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle46.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachSinhVien.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle46
        Me.grdDanhSachSinhVien.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDanhSachSinhVien.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Gioi_tinh, Me.Ten_lop, Me.Noi_sinh})
        Me.grdDanhSachSinhVien.Name = "grdDanhSachSinhVien"
        Me.grdDanhSachSinhVien.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle61.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle61.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle61.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle61.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle61.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle61.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachSinhVien.RowHeadersDefaultCellStyle = DataGridViewCellStyle61
        Me.grdDanhSachSinhVien.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.FalseValue = "false"
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        Me.Chon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Chon.TrueValue = "True"
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle49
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
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle50.Format = "dd/MM/yyyy"
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle50
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        '
        'Gioi_tinh
        '
        Me.Gioi_tinh.DataPropertyName = "Gioi_tinh"
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Gioi_tinh.DefaultCellStyle = DataGridViewCellStyle51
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
        'Noi_sinh
        '
        Me.Noi_sinh.DataPropertyName = "Noi_sinh"
        DataGridViewCellStyle52.Format = "dd/MM/yyyy"
        Me.Noi_sinh.DefaultCellStyle = DataGridViewCellStyle52
        resources.ApplyResources(Me.Noi_sinh, "Noi_sinh")
        Me.Noi_sinh.Name = "Noi_sinh"
        Me.Noi_sinh.ReadOnly = True
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint_, Me.ToolStripDropDownButton1, Me.cmdClose})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdPrint_
        '
        Me.cmdPrint_.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint_InTheSV_Mattruoc, Me.cmdPrint_InTheSV_MatSau})
        Me.cmdPrint_.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint_, "cmdPrint_")
        Me.cmdPrint_.Name = "cmdPrint_"
        '
        'cmdPrint_InTheSV_Mattruoc
        '
        Me.cmdPrint_InTheSV_Mattruoc.Image = My.Resources.Resources.Print
        Me.cmdPrint_InTheSV_Mattruoc.Name = "cmdPrint_InTheSV_Mattruoc"
        resources.ApplyResources(Me.cmdPrint_InTheSV_Mattruoc, "cmdPrint_InTheSV_Mattruoc")
        '
        'cmdPrint_InTheSV_MatSau
        '
        Me.cmdPrint_InTheSV_MatSau.Image = My.Resources.Resources.Print
        Me.cmdPrint_InTheSV_MatSau.Name = "cmdPrint_InTheSV_MatSau"
        resources.ApplyResources(Me.cmdPrint_InTheSV_MatSau, "cmdPrint_InTheSV_MatSau")
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdLam_the})
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources.excel
        resources.ApplyResources(Me.ToolStripDropDownButton1, "ToolStripDropDownButton1")
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        '
        'cmdLam_the
        '
        Me.cmdLam_the.Image = My.Resources.Resources.excel
        Me.cmdLam_the.Name = "cmdLam_the"
        resources.ApplyResources(Me.cmdLam_the, "cmdLam_the")
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.DataGridView2, "DataGridView2")
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle53.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle53.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle53.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle53.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle53.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle53.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle53
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.Gioi_tinh1, Me.Nganh_tuyen_sinh, Me.Ten_tinh, Me.Ten_huyen, Me.Doi_tuong, Me.Khu_vuc, Me.Diem1, Me.Diem2, Me.Diem3, Me.Diem_UT, Me.Tong_diem})
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle48.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle48.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle48.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle48.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle48.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle48.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.RowHeadersDefaultCellStyle = DataGridViewCellStyle48
        Me.DataGridView2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "SBD"
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle54
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "Ho_ten"
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle55
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        '
        'Gioi_tinh1
        '
        Me.Gioi_tinh1.DataPropertyName = "Gioi_tinh"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.NullValue = """"""
        Me.Gioi_tinh1.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.Gioi_tinh1, "Gioi_tinh1")
        Me.Gioi_tinh1.Name = "Gioi_tinh1"
        Me.Gioi_tinh1.ReadOnly = True
        '
        'Nganh_tuyen_sinh
        '
        Me.Nganh_tuyen_sinh.DataPropertyName = "Nganh_tuyen_sinh"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.NullValue = """"""
        Me.Nganh_tuyen_sinh.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Nganh_tuyen_sinh, "Nganh_tuyen_sinh")
        Me.Nganh_tuyen_sinh.Name = "Nganh_tuyen_sinh"
        Me.Nganh_tuyen_sinh.ReadOnly = True
        '
        'Ten_tinh
        '
        Me.Ten_tinh.DataPropertyName = "Ten_tinh"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ten_tinh.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Ten_tinh, "Ten_tinh")
        Me.Ten_tinh.Name = "Ten_tinh"
        Me.Ten_tinh.ReadOnly = True
        '
        'Ten_huyen
        '
        Me.Ten_huyen.DataPropertyName = "Ten_huyen"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ten_huyen.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Ten_huyen, "Ten_huyen")
        Me.Ten_huyen.Name = "Ten_huyen"
        Me.Ten_huyen.ReadOnly = True
        '
        'Doi_tuong
        '
        Me.Doi_tuong.DataPropertyName = "Ten_dt"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Doi_tuong.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Doi_tuong, "Doi_tuong")
        Me.Doi_tuong.Name = "Doi_tuong"
        Me.Doi_tuong.ReadOnly = True
        '
        'Khu_vuc
        '
        Me.Khu_vuc.DataPropertyName = "Ten_kv"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Khu_vuc.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.Khu_vuc, "Khu_vuc")
        Me.Khu_vuc.Name = "Khu_vuc"
        Me.Khu_vuc.ReadOnly = True
        '
        'Diem1
        '
        Me.Diem1.DataPropertyName = "Diem1"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Diem1.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.Diem1, "Diem1")
        Me.Diem1.Name = "Diem1"
        Me.Diem1.ReadOnly = True
        '
        'Diem2
        '
        Me.Diem2.DataPropertyName = "Diem2"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Diem2.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Diem2, "Diem2")
        Me.Diem2.Name = "Diem2"
        Me.Diem2.ReadOnly = True
        '
        'Diem3
        '
        Me.Diem3.DataPropertyName = "Diem3"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Diem3.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Diem3, "Diem3")
        Me.Diem3.Name = "Diem3"
        Me.Diem3.ReadOnly = True
        '
        'Diem_UT
        '
        Me.Diem_UT.DataPropertyName = "Diem_thuong"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Diem_UT.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Diem_UT, "Diem_UT")
        Me.Diem_UT.Name = "Diem_UT"
        Me.Diem_UT.ReadOnly = True
        '
        'Tong_diem
        '
        Me.Tong_diem.DataPropertyName = "Tong_diem"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Tong_diem.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.Tong_diem, "Tong_diem")
        Me.Tong_diem.Name = "Tong_diem"
        Me.Tong_diem.ReadOnly = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn1, Me.Noi_tru, Me.Ngoai_tru, Me.Khoa_hoc, Me.DataGridViewTextBoxColumn5, Me.nganh_hoc, Me.So_the_thu_vien})
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Truong"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Dia_chi_tt"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'Noi_tru
        '
        Me.Noi_tru.DataPropertyName = "Noi_tru"
        resources.ApplyResources(Me.Noi_tru, "Noi_tru")
        Me.Noi_tru.Name = "Noi_tru"
        '
        'Ngoai_tru
        '
        Me.Ngoai_tru.DataPropertyName = "Ngoai_tru"
        resources.ApplyResources(Me.Ngoai_tru, "Ngoai_tru")
        Me.Ngoai_tru.Name = "Ngoai_tru"
        '
        'Khoa_hoc
        '
        Me.Khoa_hoc.DataPropertyName = "Khoa_hoc"
        resources.ApplyResources(Me.Khoa_hoc, "Khoa_hoc")
        Me.Khoa_hoc.Name = "Khoa_hoc"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Ten_lop"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'nganh_hoc
        '
        Me.nganh_hoc.DataPropertyName = "Nganh_hoc"
        resources.ApplyResources(Me.nganh_hoc, "nganh_hoc")
        Me.nganh_hoc.Name = "nganh_hoc"
        '
        'So_the_thu_vien
        '
        Me.So_the_thu_vien.DataPropertyName = "So_the_thu_vien"
        resources.ApplyResources(Me.So_the_thu_vien, "So_the_thu_vien")
        Me.So_the_thu_vien.Name = "So_the_thu_vien"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.ForeColor = System.Drawing.Color.Brown
        Me.Button1.Image = My.Resources.Resources.Edit
        Me.Button1.Name = "Button1"
        '
        'optAnh
        '
        Me.optAnh.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.optAnh, "optAnh")
        Me.optAnh.Name = "optAnh"
        Me.optAnh.UseVisualStyleBackColor = False
        '
        'btnFile
        '
        resources.ApplyResources(Me.btnFile, "btnFile")
        Me.btnFile.ForeColor = System.Drawing.Color.Brown
        Me.btnFile.Image = My.Resources.Resources.Folder
        Me.btnFile.Name = "btnFile"
        '
        'txtPathName
        '
        resources.ApplyResources(Me.txtPathName, "txtPathName")
        Me.txtPathName.Name = "txtPathName"
        Me.txtPathName.ReadOnly = True
        '
        'frmInTheSinhVien
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.optAnh)
        Me.Controls.Add(Me.btnFile)
        Me.Controls.Add(Me.txtPathName)
        Me.Controls.Add(Me.grdDanhSachSinhVien)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.DataGridView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmInTheSinhVien"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdDanhSachSinhVien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdDanhSachSinhVien As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint_ As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdLam_the As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gioi_tinh1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nganh_tuyen_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_tinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_huyen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Doi_tuong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Khu_vuc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_UT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_diem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FolderBrowser As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gioi_tinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Noi_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdPrint_InTheSV_Mattruoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_InTheSV_MatSau As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Noi_tru As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngoai_tru As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Khoa_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nganh_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_the_thu_vien As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents optAnh As System.Windows.Forms.CheckBox
    Friend WithEvents btnFile As System.Windows.Forms.Button
    Friend WithEvents txtPathName As System.Windows.Forms.TextBox
End Class
