<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNhatKyDiemDanhTongHopCongGV
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdTongHop = New System.Windows.Forms.ToolStripButton
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.grdNhatKyDiemDanhGV = New System.Windows.Forms.DataGridView
        Me.dtpTu_ngay = New System.Windows.Forms.DateTimePicker
        Me.Label18 = New System.Windows.Forms.Label
        Me.cmbCa_hoc = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtpDen_ngay = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Ngay_thang = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_ca = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_mon = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_khoa = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Khoa_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_tiet = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Tong_so_sv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_sv_di_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_sv_vang = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_sv_di_muon = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdNhatKyDiemDanhGV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdTongHop, Me.cmdSave, Me.cmdExportExcel, Me.cmdClose})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(1593, 27)
        Me.ToolStrip.TabIndex = 221
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdTongHop
        '
        Me.cmdTongHop.Image = My.Resources.Resources.Import
        Me.cmdTongHop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdTongHop.Name = "cmdTongHop"
        Me.cmdTongHop.Size = New System.Drawing.Size(94, 24)
        Me.cmdTongHop.Text = "Tổng hợp"
        Me.cmdTongHop.ToolTipText = "Nhóm môn tự chọn"
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(104, 24)
        Me.cmdSave.Text = "Lưu dữ liệu"
        Me.cmdSave.ToolTipText = "Nhóm môn tự chọn"
        '
        'cmdExportExcel
        '
        Me.cmdExportExcel.Image = My.Resources.Resources.excel
        Me.cmdExportExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExportExcel.Name = "cmdExportExcel"
        Me.cmdExportExcel.Size = New System.Drawing.Size(97, 24)
        Me.cmdExportExcel.Text = "Xuất Excel"
        Me.cmdExportExcel.ToolTipText = "Nhóm môn tự chọn"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(69, 24)
        Me.cmdClose.Text = "Thoát"
        '
        'grdNhatKyDiemDanhGV
        '
        Me.grdNhatKyDiemDanhGV.AllowUserToAddRows = False
        Me.grdNhatKyDiemDanhGV.AllowUserToDeleteRows = False
        Me.grdNhatKyDiemDanhGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdNhatKyDiemDanhGV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdNhatKyDiemDanhGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdNhatKyDiemDanhGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ngay_thang, Me.Ten_ca, Me.Ten_lop, Me.Ho_ten, Me.Ten_mon, Me.Ten_khoa, Me.Khoa_hoc, Me.So_tiet, Me.Tong_so_sv, Me.So_sv_di_hoc, Me.So_sv_vang, Me.So_sv_di_muon})
        Me.grdNhatKyDiemDanhGV.Location = New System.Drawing.Point(0, 98)
        Me.grdNhatKyDiemDanhGV.Name = "grdNhatKyDiemDanhGV"
        Me.grdNhatKyDiemDanhGV.Size = New System.Drawing.Size(1593, 487)
        Me.grdNhatKyDiemDanhGV.TabIndex = 223
        '
        'dtpTu_ngay
        '
        Me.dtpTu_ngay.Checked = False
        Me.dtpTu_ngay.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTu_ngay.Location = New System.Drawing.Point(479, 69)
        Me.dtpTu_ngay.Name = "dtpTu_ngay"
        Me.dtpTu_ngay.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.dtpTu_ngay.ShowCheckBox = True
        Me.dtpTu_ngay.Size = New System.Drawing.Size(107, 23)
        Me.dtpTu_ngay.TabIndex = 224
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label18.Location = New System.Drawing.Point(355, 68)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(123, 24)
        Me.Label18.TabIndex = 226
        Me.Label18.Text = "Từ ngày:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCa_hoc
        '
        Me.cmbCa_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCa_hoc.Items.AddRange(New Object() {"Sáng", "Chiều", "Tối"})
        Me.cmbCa_hoc.Location = New System.Drawing.Point(945, 68)
        Me.cmbCa_hoc.Name = "cmbCa_hoc"
        Me.cmbCa_hoc.Size = New System.Drawing.Size(99, 24)
        Me.cmbCa_hoc.TabIndex = 228
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(885, 68)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 24)
        Me.Label7.TabIndex = 229
        Me.Label7.Text = "Ca học:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(589, 68)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(25, 24)
        Me.Label8.TabIndex = 236
        Me.Label8.Text = "(*)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'HeKhoaKhoaLop1
        '
        Me.HeKhoaKhoaLop1.AutoSize = True
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.HeKhoaKhoaLop1.Location = New System.Drawing.Point(9, 36)
        Me.HeKhoaKhoaLop1.Margin = New System.Windows.Forms.Padding(0)
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        Me.HeKhoaKhoaLop1.Size = New System.Drawing.Size(1035, 28)
        Me.HeKhoaKhoaLop1.TabIndex = 222
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(615, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 24)
        Me.Label1.TabIndex = 226
        Me.Label1.Text = "Đến ngày:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpDen_ngay
        '
        Me.dtpDen_ngay.Checked = False
        Me.dtpDen_ngay.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDen_ngay.Location = New System.Drawing.Point(739, 69)
        Me.dtpDen_ngay.Name = "dtpDen_ngay"
        Me.dtpDen_ngay.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.dtpDen_ngay.ShowCheckBox = True
        Me.dtpDen_ngay.Size = New System.Drawing.Size(107, 23)
        Me.dtpDen_ngay.TabIndex = 224
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(849, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 24)
        Me.Label2.TabIndex = 236
        Me.Label2.Text = "(*)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(373, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 16)
        Me.Label9.TabIndex = 242
        Me.Label9.Text = "(*)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(137, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 16)
        Me.Label5.TabIndex = 241
        Me.Label5.Text = "(*)"
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_hoc.Items.AddRange(New Object() {"1", "2", "3"})
        Me.cmbNam_hoc.Location = New System.Drawing.Point(248, 68)
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        Me.cmbNam_hoc.Size = New System.Drawing.Size(119, 24)
        Me.cmbNam_hoc.TabIndex = 239
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(167, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 24)
        Me.Label4.TabIndex = 240
        Me.Label4.Text = "Năm học:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHoc_ky.Items.AddRange(New Object() {"01", "02"})
        Me.cmbHoc_ky.Location = New System.Drawing.Point(69, 68)
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        Me.cmbHoc_ky.Size = New System.Drawing.Size(62, 24)
        Me.cmbHoc_ky.TabIndex = 237
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(5, 68)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 24)
        Me.Label11.TabIndex = 238
        Me.Label11.Text = "Học kỳ:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Ngay_thang
        '
        Me.Ngay_thang.DataPropertyName = "Ngay_thang"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.Format = "dd/MM/yyyy"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.Ngay_thang.DefaultCellStyle = DataGridViewCellStyle1
        Me.Ngay_thang.Frozen = True
        Me.Ngay_thang.HeaderText = "Ngày điểm danh"
        Me.Ngay_thang.MinimumWidth = 120
        Me.Ngay_thang.Name = "Ngay_thang"
        Me.Ngay_thang.ReadOnly = True
        Me.Ngay_thang.Width = 120
        '
        'Ten_ca
        '
        Me.Ten_ca.DataPropertyName = "Ten_ca"
        Me.Ten_ca.Frozen = True
        Me.Ten_ca.HeaderText = "Ca học"
        Me.Ten_ca.Name = "Ten_ca"
        Me.Ten_ca.ReadOnly = True
        '
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        Me.Ten_lop.Frozen = True
        Me.Ten_lop.HeaderText = "Tên lớp"
        Me.Ten_lop.MinimumWidth = 150
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        Me.Ten_lop.Width = 150
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        Me.Ho_ten.Frozen = True
        Me.Ho_ten.HeaderText = "Họ tên giáo viên"
        Me.Ho_ten.MinimumWidth = 200
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.ReadOnly = True
        Me.Ho_ten.Width = 200
        '
        'Ten_mon
        '
        Me.Ten_mon.DataPropertyName = "Ten_mon"
        Me.Ten_mon.Frozen = True
        Me.Ten_mon.HeaderText = "Tên môn"
        Me.Ten_mon.MinimumWidth = 200
        Me.Ten_mon.Name = "Ten_mon"
        Me.Ten_mon.ReadOnly = True
        Me.Ten_mon.Width = 200
        '
        'Ten_khoa
        '
        Me.Ten_khoa.DataPropertyName = "Ten_khoa"
        Me.Ten_khoa.HeaderText = "Tên khoa"
        Me.Ten_khoa.MinimumWidth = 150
        Me.Ten_khoa.Name = "Ten_khoa"
        Me.Ten_khoa.ReadOnly = True
        Me.Ten_khoa.Visible = False
        Me.Ten_khoa.Width = 150
        '
        'Khoa_hoc
        '
        Me.Khoa_hoc.DataPropertyName = "Khoa_hoc"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Khoa_hoc.DefaultCellStyle = DataGridViewCellStyle2
        Me.Khoa_hoc.HeaderText = "Khóa học"
        Me.Khoa_hoc.MinimumWidth = 100
        Me.Khoa_hoc.Name = "Khoa_hoc"
        Me.Khoa_hoc.ReadOnly = True
        Me.Khoa_hoc.Visible = False
        '
        'So_tiet
        '
        Me.So_tiet.DataPropertyName = "So_tiet"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_tiet.DefaultCellStyle = DataGridViewCellStyle3
        Me.So_tiet.HeaderText = "Số tiết dạy"
        Me.So_tiet.Name = "So_tiet"
        Me.So_tiet.ReadOnly = True
        '
        'Tong_so_sv
        '
        Me.Tong_so_sv.DataPropertyName = "Tong_so_sv"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tong_so_sv.DefaultCellStyle = DataGridViewCellStyle4
        Me.Tong_so_sv.HeaderText = "Tổng số SV"
        Me.Tong_so_sv.Name = "Tong_so_sv"
        Me.Tong_so_sv.ReadOnly = True
        '
        'So_sv_di_hoc
        '
        Me.So_sv_di_hoc.DataPropertyName = "So_sv_di_hoc"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_sv_di_hoc.DefaultCellStyle = DataGridViewCellStyle5
        Me.So_sv_di_hoc.HeaderText = "Đi học"
        Me.So_sv_di_hoc.MinimumWidth = 100
        Me.So_sv_di_hoc.Name = "So_sv_di_hoc"
        Me.So_sv_di_hoc.ReadOnly = True
        '
        'So_sv_vang
        '
        Me.So_sv_vang.DataPropertyName = "So_sv_vang"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_sv_vang.DefaultCellStyle = DataGridViewCellStyle6
        Me.So_sv_vang.HeaderText = "Vắng"
        Me.So_sv_vang.Name = "So_sv_vang"
        Me.So_sv_vang.ReadOnly = True
        '
        'So_sv_di_muon
        '
        Me.So_sv_di_muon.DataPropertyName = "So_sv_di_muon"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_sv_di_muon.DefaultCellStyle = DataGridViewCellStyle7
        Me.So_sv_di_muon.HeaderText = "Đi muộn"
        Me.So_sv_di_muon.Name = "So_sv_di_muon"
        Me.So_sv_di_muon.ReadOnly = True
        '
        'frmNhatKyDiemDanhTongHopCongGV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1593, 581)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmbCa_hoc)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.dtpDen_ngay)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpTu_ngay)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.grdNhatKyDiemDanhGV)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmNhatKyDiemDanhTongHopCongGV"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tổng hợp điểm danh từ cổng giảng viên"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdNhatKyDiemDanhGV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdTongHop As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeKhoaKhoaLop1 As UniStudent.HeKhoaKhoaLop
    Friend WithEvents grdNhatKyDiemDanhGV As System.Windows.Forms.DataGridView
    Friend WithEvents dtpTu_ngay As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmbCa_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDen_ngay As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Ngay_thang As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_ca As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_mon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_khoa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Khoa_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tiet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_so_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_sv_di_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_sv_vang As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_sv_di_muon As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
