<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQuyetDinhThoiHocList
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmQuyetDinhThoiHocList))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdSearch = New System.Windows.Forms.ToolStripButton()
        Me.cmdNgungHoc = New System.Windows.Forms.ToolStripButton()
        Me.cmdSua = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmbChuyen_truong = New System.Windows.Forms.ToolStripButton()
        Me.cmdXetHocTiep = New System.Windows.Forms.ToolStripButton()
        Me.cmdChuyenDiemLopMoi = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdPrint_ds_qd = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbLoai_QD = New System.Windows.Forms.ComboBox()
        Me.grdViewQuyetDinh = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.So_QD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_QD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ly_do = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop_cu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lop_moi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreateUserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreateDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModifyUserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModifyDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.txtHo_ten = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbHoc_Ky = New System.Windows.Forms.ComboBox()
        Me.lblDoi_tuong = New System.Windows.Forms.Label()
        Me.cmbNam_Hoc = New System.Windows.Forms.ComboBox()
        Me.chkAllSV = New System.Windows.Forms.CheckBox()
        Me.HeKhoaKhoaLop2 = New HeKhoaKhoaLop()
        Me.txtSo_sv = New System.Windows.Forms.Label()
        Me.lblTong_so = New System.Windows.Forms.Label()
        Me.cmdDanhSachTheoLoaiQuyetDinh = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDanhSachTheoXetHocTiep = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbDen_nam_hoc = New System.Windows.Forms.ComboBox()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewQuyetDinh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSearch, Me.cmdNgungHoc, Me.cmdSua, Me.cmdDelete, Me.cmbChuyen_truong, Me.cmdXetHocTiep, Me.cmdChuyenDiemLopMoi, Me.cmdPrint, Me.cmdExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSearch
        '
        Me.cmdSearch.Image = My.Resources.Resources.search_pointer
        resources.ApplyResources(Me.cmdSearch, "cmdSearch")
        Me.cmdSearch.Name = "cmdSearch"
        '
        'cmdNgungHoc
        '
        Me.cmdNgungHoc.Image = My.Resources.Resources.Add
        resources.ApplyResources(Me.cmdNgungHoc, "cmdNgungHoc")
        Me.cmdNgungHoc.Name = "cmdNgungHoc"
        '
        'cmdSua
        '
        Me.cmdSua.Image = My.Resources.Resources.Edit
        resources.ApplyResources(Me.cmdSua, "cmdSua")
        Me.cmdSua.Name = "cmdSua"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        resources.ApplyResources(Me.cmdDelete, "cmdDelete")
        Me.cmdDelete.Name = "cmdDelete"
        '
        'cmbChuyen_truong
        '
        Me.cmbChuyen_truong.Image = My.Resources.Resources.Add
        resources.ApplyResources(Me.cmbChuyen_truong, "cmbChuyen_truong")
        Me.cmbChuyen_truong.Name = "cmbChuyen_truong"
        '
        'cmdXetHocTiep
        '
        Me.cmdXetHocTiep.Image = My.Resources.Resources.Add
        resources.ApplyResources(Me.cmdXetHocTiep, "cmdXetHocTiep")
        Me.cmdXetHocTiep.Name = "cmdXetHocTiep"
        '
        'cmdChuyenDiemLopMoi
        '
        Me.cmdChuyenDiemLopMoi.Image = My.Resources.Resources.ThongKe
        resources.ApplyResources(Me.cmdChuyenDiemLopMoi, "cmdChuyenDiemLopMoi")
        Me.cmdChuyenDiemLopMoi.Name = "cmdChuyenDiemLopMoi"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint_ds_qd, Me.cmdDanhSachTheoLoaiQuyetDinh, Me.cmdDanhSachTheoXetHocTiep})
        Me.cmdPrint.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdPrint_ds_qd
        '
        Me.cmdPrint_ds_qd.Image = My.Resources.Resources.Print
        Me.cmdPrint_ds_qd.Name = "cmdPrint_ds_qd"
        resources.ApplyResources(Me.cmdPrint_ds_qd, "cmdPrint_ds_qd")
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
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cmbLoai_QD
        '
        Me.cmbLoai_QD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLoai_QD.Items.AddRange(New Object() {resources.GetString("cmbLoai_QD.Items"), resources.GetString("cmbLoai_QD.Items1"), resources.GetString("cmbLoai_QD.Items2"), resources.GetString("cmbLoai_QD.Items3"), resources.GetString("cmbLoai_QD.Items4"), resources.GetString("cmbLoai_QD.Items5"), resources.GetString("cmbLoai_QD.Items6")})
        resources.ApplyResources(Me.cmbLoai_QD, "cmbLoai_QD")
        Me.cmbLoai_QD.Name = "cmbLoai_QD"
        '
        'grdViewQuyetDinh
        '
        Me.grdViewQuyetDinh.AllowUserToAddRows = False
        Me.grdViewQuyetDinh.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewQuyetDinh, "grdViewQuyetDinh")
        Me.grdViewQuyetDinh.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewQuyetDinh.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewQuyetDinh.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.So_QD, Me.Ngay_QD, Me.Ly_do, Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Ten_lop_cu, Me.Lop_moi, Me.CreateUserName, Me.CreateDate, Me.ModifyUserName, Me.ModifyDate})
        Me.grdViewQuyetDinh.Name = "grdViewQuyetDinh"
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.FalseValue = "false"
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        Me.Chon.TrueValue = "True"
        '
        'So_QD
        '
        Me.So_QD.DataPropertyName = "So_QD"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_QD.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.So_QD, "So_QD")
        Me.So_QD.Name = "So_QD"
        Me.So_QD.ReadOnly = True
        '
        'Ngay_QD
        '
        Me.Ngay_QD.DataPropertyName = "Ngay_QD"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ngay_QD.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.Ngay_QD, "Ngay_QD")
        Me.Ngay_QD.Name = "Ngay_QD"
        Me.Ngay_QD.ReadOnly = True
        '
        'Ly_do
        '
        Me.Ly_do.DataPropertyName = "Ly_do"
        resources.ApplyResources(Me.Ly_do, "Ly_do")
        Me.Ly_do.Name = "Ly_do"
        Me.Ly_do.ReadOnly = True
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
        DataGridViewCellStyle4.NullValue = Nothing
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle4
        Me.Ngay_sinh.FillWeight = 80.0!
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        '
        'Ten_lop_cu
        '
        Me.Ten_lop_cu.DataPropertyName = "Ten_lop_cu"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_lop_cu.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Ten_lop_cu, "Ten_lop_cu")
        Me.Ten_lop_cu.Name = "Ten_lop_cu"
        Me.Ten_lop_cu.ReadOnly = True
        '
        'Lop_moi
        '
        Me.Lop_moi.DataPropertyName = "Lop_moi"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Lop_moi.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Lop_moi, "Lop_moi")
        Me.Lop_moi.Name = "Lop_moi"
        Me.Lop_moi.ReadOnly = True
        '
        'CreateUserName
        '
        Me.CreateUserName.DataPropertyName = "CreateUserName"
        resources.ApplyResources(Me.CreateUserName, "CreateUserName")
        Me.CreateUserName.Name = "CreateUserName"
        '
        'CreateDate
        '
        Me.CreateDate.DataPropertyName = "CreateDate"
        resources.ApplyResources(Me.CreateDate, "CreateDate")
        Me.CreateDate.Name = "CreateDate"
        '
        'ModifyUserName
        '
        Me.ModifyUserName.DataPropertyName = "ModifyUserName"
        resources.ApplyResources(Me.ModifyUserName, "ModifyUserName")
        Me.ModifyUserName.Name = "ModifyUserName"
        '
        'ModifyDate
        '
        Me.ModifyDate.DataPropertyName = "ModifyDate"
        resources.ApplyResources(Me.ModifyDate, "ModifyDate")
        Me.ModifyDate.Name = "ModifyDate"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'txtHo_ten
        '
        resources.ApplyResources(Me.txtHo_ten, "txtHo_ten")
        Me.txtHo_ten.Name = "txtHo_ten"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'cmbHoc_Ky
        '
        Me.cmbHoc_Ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbHoc_Ky, "cmbHoc_Ky")
        Me.cmbHoc_Ky.Name = "cmbHoc_Ky"
        '
        'lblDoi_tuong
        '
        Me.lblDoi_tuong.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblDoi_tuong, "lblDoi_tuong")
        Me.lblDoi_tuong.Name = "lblDoi_tuong"
        '
        'cmbNam_Hoc
        '
        Me.cmbNam_Hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_Hoc, "cmbNam_Hoc")
        Me.cmbNam_Hoc.Name = "cmbNam_Hoc"
        '
        'chkAllSV
        '
        Me.chkAllSV.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkAllSV, "chkAllSV")
        Me.chkAllSV.Name = "chkAllSV"
        Me.chkAllSV.UseVisualStyleBackColor = False
        '
        'HeKhoaKhoaLop2
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop2, "HeKhoaKhoaLop2")
        Me.HeKhoaKhoaLop2.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop2.dtLop = Nothing
        Me.HeKhoaKhoaLop2.Name = "HeKhoaKhoaLop2"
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
        'cmdDanhSachTheoLoaiQuyetDinh
        '
        Me.cmdDanhSachTheoLoaiQuyetDinh.Image = My.Resources.Resources.Print
        Me.cmdDanhSachTheoLoaiQuyetDinh.Name = "cmdDanhSachTheoLoaiQuyetDinh"
        resources.ApplyResources(Me.cmdDanhSachTheoLoaiQuyetDinh, "cmdDanhSachTheoLoaiQuyetDinh")
        '
        'cmdDanhSachTheoXetHocTiep
        '
        Me.cmdDanhSachTheoXetHocTiep.Image = My.Resources.Resources.Print
        Me.cmdDanhSachTheoXetHocTiep.Name = "cmdDanhSachTheoXetHocTiep"
        resources.ApplyResources(Me.cmdDanhSachTheoXetHocTiep, "cmdDanhSachTheoXetHocTiep")
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cmbDen_nam_hoc
        '
        Me.cmbDen_nam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbDen_nam_hoc, "cmbDen_nam_hoc")
        Me.cmbDen_nam_hoc.Name = "cmbDen_nam_hoc"
        '
        'frmQuyetDinhThoiHocList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.txtSo_sv)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.chkAllSV)
        Me.Controls.Add(Me.HeKhoaKhoaLop2)
        Me.Controls.Add(Me.txtHo_ten)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.cmbLoai_QD)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbDen_nam_hoc)
        Me.Controls.Add(Me.cmbNam_Hoc)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblDoi_tuong)
        Me.Controls.Add(Me.cmbHoc_Ky)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.grdViewQuyetDinh)
        Me.KeyPreview = True
        Me.Name = "frmQuyetDinhThoiHocList"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewQuyetDinh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbLoai_QD As System.Windows.Forms.ComboBox
    Friend WithEvents grdViewQuyetDinh As System.Windows.Forms.DataGridView
    Friend WithEvents cmdNgungHoc As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdXetHocTiep As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbChuyen_truong As System.Windows.Forms.ToolStripButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_Ky As System.Windows.Forms.ComboBox
    Friend WithEvents lblDoi_tuong As System.Windows.Forms.Label
    Friend WithEvents cmbNam_Hoc As System.Windows.Forms.ComboBox
    Friend WithEvents cmdSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeKhoaKhoaLop1 As HeKhoaKhoaLop
    Friend WithEvents cmdSua As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrint_ds_qd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeKhoaKhoaLop2 As HeKhoaKhoaLop
    Friend WithEvents chkAllSV As System.Windows.Forms.CheckBox
    Friend WithEvents cmdChuyenDiemLopMoi As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtSo_sv As System.Windows.Forms.Label
    Friend WithEvents lblTong_so As System.Windows.Forms.Label
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents So_QD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_QD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ly_do As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop_cu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lop_moi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreateUserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreateDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ModifyUserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ModifyDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdDanhSachTheoLoaiQuyetDinh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdDanhSachTheoXetHocTiep As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbDen_nam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
