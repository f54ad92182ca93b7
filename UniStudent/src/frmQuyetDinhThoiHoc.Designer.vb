<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQuyetDinhThoiHoc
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
        Me.lblSo_qd = New System.Windows.Forms.Label()
        Me.txtSo_qd = New System.Windows.Forms.TextBox()
        Me.lblNgay_qd = New System.Windows.Forms.Label()
        Me.dtpNgay_qd = New System.Windows.Forms.DateTimePicker()
        Me.lblLoai_qd = New System.Windows.Forms.Label()
        Me.cmbLoai_qd = New System.Windows.Forms.ComboBox()
        Me.lblHe = New System.Windows.Forms.Label()
        Me.cmbHe = New System.Windows.Forms.ComboBox()
        Me.lblKhoaHoc = New System.Windows.Forms.Label()
        Me.cmbKhoa_hoc = New System.Windows.Forms.ComboBox()
        Me.lblChuyenNganh = New System.Windows.Forms.Label()
        Me.cmbID_chuyen_nganh = New System.Windows.Forms.ComboBox()
        Me.lblLop = New System.Windows.Forms.Label()
        Me.cmbID_lop = New System.Windows.Forms.ComboBox()
        Me.lblHoc_ky = New System.Windows.Forms.Label()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.lblNam_hoc = New System.Windows.Forms.Label()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.lblNoi_dung = New System.Windows.Forms.Label()
        Me.txtNoi_dung = New System.Windows.Forms.TextBox()
        Me.grdViewSinhVien = New System.Windows.Forms.DataGridView()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        CType(Me.grdViewSinhVien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblSo_qd
        '
        Me.lblSo_qd.Location = New System.Drawing.Point(12, 15)
        Me.lblSo_qd.Name = "lblSo_qd"
        Me.lblSo_qd.TabIndex = 0
        Me.lblSo_qd.Text = "Số quyết định:"
        Me.lblSo_qd.AutoSize = True
        Me.lblSo_qd.BackColor = System.Drawing.Color.Transparent
        '
        'txtSo_qd
        '
        Me.txtSo_qd.Location = New System.Drawing.Point(110, 12)
        Me.txtSo_qd.Name = "txtSo_qd"
        Me.txtSo_qd.Size = New System.Drawing.Size(180, 20)
        Me.txtSo_qd.TabIndex = 1
        '
        'lblNgay_qd
        '
        Me.lblNgay_qd.Location = New System.Drawing.Point(310, 15)
        Me.lblNgay_qd.Name = "lblNgay_qd"
        Me.lblNgay_qd.TabIndex = 2
        Me.lblNgay_qd.Text = "Ngày quyết định:"
        Me.lblNgay_qd.AutoSize = True
        Me.lblNgay_qd.BackColor = System.Drawing.Color.Transparent
        '
        'dtpNgay_qd
        '
        Me.dtpNgay_qd.Location = New System.Drawing.Point(410, 12)
        Me.dtpNgay_qd.Name = "dtpNgay_qd"
        Me.dtpNgay_qd.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.dtpNgay_qd.Size = New System.Drawing.Size(120, 20)
        Me.dtpNgay_qd.TabIndex = 3
        Me.dtpNgay_qd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpNgay_qd.CustomFormat = "dd/MM/yyyy"
        '
        'lblLoai_qd
        '
        Me.lblLoai_qd.Location = New System.Drawing.Point(550, 15)
        Me.lblLoai_qd.Name = "lblLoai_qd"
        Me.lblLoai_qd.TabIndex = 4
        Me.lblLoai_qd.Text = "Loại quyết định:"
        Me.lblLoai_qd.AutoSize = True
        Me.lblLoai_qd.BackColor = System.Drawing.Color.Transparent
        '
        'cmbLoai_qd
        '
        Me.cmbLoai_qd.Location = New System.Drawing.Point(650, 12)
        Me.cmbLoai_qd.Name = "cmbLoai_qd"
        Me.cmbLoai_qd.Size = New System.Drawing.Size(198, 21)
        Me.cmbLoai_qd.TabIndex = 5
        Me.cmbLoai_qd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblHe
        '
        Me.lblHe.Location = New System.Drawing.Point(12, 45)
        Me.lblHe.Name = "lblHe"
        Me.lblHe.TabIndex = 6
        Me.lblHe.Text = "Hệ đào tạo:"
        Me.lblHe.AutoSize = True
        Me.lblHe.BackColor = System.Drawing.Color.Transparent
        Me.lblHe.Visible = False
        '
        'cmbHe
        '
        Me.cmbHe.Location = New System.Drawing.Point(110, 42)
        Me.cmbHe.Name = "cmbHe"
        Me.cmbHe.Size = New System.Drawing.Size(180, 21)
        Me.cmbHe.TabIndex = 7
        Me.cmbHe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHe.Visible = False
        '
        'lblKhoaHoc
        '
        Me.lblKhoaHoc.Location = New System.Drawing.Point(310, 45)
        Me.lblKhoaHoc.Name = "lblKhoaHoc"
        Me.lblKhoaHoc.TabIndex = 8
        Me.lblKhoaHoc.Text = "Khoá học:"
        Me.lblKhoaHoc.AutoSize = True
        Me.lblKhoaHoc.BackColor = System.Drawing.Color.Transparent
        Me.lblKhoaHoc.Visible = False
        '
        'cmbKhoa_hoc
        '
        Me.cmbKhoa_hoc.Location = New System.Drawing.Point(410, 42)
        Me.cmbKhoa_hoc.Name = "cmbKhoa_hoc"
        Me.cmbKhoa_hoc.Size = New System.Drawing.Size(120, 21)
        Me.cmbKhoa_hoc.TabIndex = 9
        Me.cmbKhoa_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKhoa_hoc.Visible = False
        '
        'lblChuyenNganh
        '
        Me.lblChuyenNganh.Location = New System.Drawing.Point(550, 45)
        Me.lblChuyenNganh.Name = "lblChuyenNganh"
        Me.lblChuyenNganh.TabIndex = 10
        Me.lblChuyenNganh.Text = "Chuyên ngành:"
        Me.lblChuyenNganh.AutoSize = True
        Me.lblChuyenNganh.BackColor = System.Drawing.Color.Transparent
        Me.lblChuyenNganh.Visible = False
        '
        'cmbID_chuyen_nganh
        '
        Me.cmbID_chuyen_nganh.Location = New System.Drawing.Point(650, 42)
        Me.cmbID_chuyen_nganh.Name = "cmbID_chuyen_nganh"
        Me.cmbID_chuyen_nganh.Size = New System.Drawing.Size(198, 21)
        Me.cmbID_chuyen_nganh.TabIndex = 11
        Me.cmbID_chuyen_nganh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_chuyen_nganh.Visible = False
        '
        'lblLop
        '
        Me.lblLop.Location = New System.Drawing.Point(12, 75)
        Me.lblLop.Name = "lblLop"
        Me.lblLop.TabIndex = 12
        Me.lblLop.Text = "Lớp mới:"
        Me.lblLop.AutoSize = True
        Me.lblLop.BackColor = System.Drawing.Color.Transparent
        Me.lblLop.Visible = False
        '
        'cmbID_lop
        '
        Me.cmbID_lop.Location = New System.Drawing.Point(110, 72)
        Me.cmbID_lop.Name = "cmbID_lop"
        Me.cmbID_lop.Size = New System.Drawing.Size(180, 21)
        Me.cmbID_lop.TabIndex = 13
        Me.cmbID_lop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_lop.Visible = False
        '
        'lblHoc_ky
        '
        Me.lblHoc_ky.AutoSize = True
        Me.lblHoc_ky.BackColor = System.Drawing.Color.Transparent
        Me.lblHoc_ky.Location = New System.Drawing.Point(310, 75)
        Me.lblHoc_ky.Name = "lblHoc_ky"
        Me.lblHoc_ky.Text = "Học kỳ:"
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHoc_ky.Location = New System.Drawing.Point(410, 72)
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        Me.cmbHoc_ky.Size = New System.Drawing.Size(120, 21)
        '
        'lblNam_hoc
        '
        Me.lblNam_hoc.AutoSize = True
        Me.lblNam_hoc.BackColor = System.Drawing.Color.Transparent
        Me.lblNam_hoc.Location = New System.Drawing.Point(550, 75)
        Me.lblNam_hoc.Name = "lblNam_hoc"
        Me.lblNam_hoc.Text = "Năm học:"
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_hoc.Location = New System.Drawing.Point(650, 72)
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        Me.cmbNam_hoc.Size = New System.Drawing.Size(198, 21)
        '
        'lblNoi_dung
        '
        Me.lblNoi_dung.Location = New System.Drawing.Point(12, 105)
        Me.lblNoi_dung.Name = "lblNoi_dung"
        Me.lblNoi_dung.TabIndex = 14
        Me.lblNoi_dung.Text = "Nội dung:"
        Me.lblNoi_dung.AutoSize = True
        Me.lblNoi_dung.BackColor = System.Drawing.Color.Transparent
        '
        'txtNoi_dung
        '
        Me.txtNoi_dung.Location = New System.Drawing.Point(110, 102)
        Me.txtNoi_dung.Name = "txtNoi_dung"
        Me.txtNoi_dung.Size = New System.Drawing.Size(738, 20)
        Me.txtNoi_dung.TabIndex = 15
        '
        'grdViewSinhVien
        '
        Me.grdViewSinhVien.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewSinhVien.Location = New System.Drawing.Point(12, 132)
        Me.grdViewSinhVien.Name = "grdViewSinhVien"
        Me.grdViewSinhVien.Size = New System.Drawing.Size(836, 374)
        Me.grdViewSinhVien.TabIndex = 16
        Me.grdViewSinhVien.AllowUserToAddRows = False
        Me.grdViewSinhVien.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        '
        'cmdAdd
        '
        Me.cmdAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAdd.Location = New System.Drawing.Point(12, 520)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(90, 27)
        Me.cmdAdd.TabIndex = 17
        Me.cmdAdd.Text = "Thêm SV"
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdDelete.Location = New System.Drawing.Point(108, 520)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(90, 27)
        Me.cmdDelete.TabIndex = 18
        Me.cmdDelete.Text = "Xoá SV"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Location = New System.Drawing.Point(662, 520)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(90, 27)
        Me.cmdSave.TabIndex = 19
        Me.cmdSave.Text = "Ghi"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(758, 520)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(90, 27)
        Me.cmdClose.TabIndex = 20
        Me.cmdClose.Text = "Đóng"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'frmQuyetDinhThoiHoc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 560)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.grdViewSinhVien)
        Me.Controls.Add(Me.txtNoi_dung)
        Me.Controls.Add(Me.lblNoi_dung)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.lblNam_hoc)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.lblHoc_ky)
        Me.Controls.Add(Me.cmbID_lop)
        Me.Controls.Add(Me.lblLop)
        Me.Controls.Add(Me.cmbID_chuyen_nganh)
        Me.Controls.Add(Me.lblChuyenNganh)
        Me.Controls.Add(Me.cmbKhoa_hoc)
        Me.Controls.Add(Me.lblKhoaHoc)
        Me.Controls.Add(Me.cmbHe)
        Me.Controls.Add(Me.lblHe)
        Me.Controls.Add(Me.cmbLoai_qd)
        Me.Controls.Add(Me.lblLoai_qd)
        Me.Controls.Add(Me.dtpNgay_qd)
        Me.Controls.Add(Me.lblNgay_qd)
        Me.Controls.Add(Me.txtSo_qd)
        Me.Controls.Add(Me.lblSo_qd)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmQuyetDinhThoiHoc"
        Me.Text = "Quyết định thôi học, ngừng học"
        CType(Me.grdViewSinhVien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSo_qd As System.Windows.Forms.Label
    Friend WithEvents txtSo_qd As System.Windows.Forms.TextBox
    Friend WithEvents lblNgay_qd As System.Windows.Forms.Label
    Friend WithEvents dtpNgay_qd As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblLoai_qd As System.Windows.Forms.Label
    Friend WithEvents cmbLoai_qd As System.Windows.Forms.ComboBox
    Friend WithEvents lblHe As System.Windows.Forms.Label
    Friend WithEvents cmbHe As System.Windows.Forms.ComboBox
    Friend WithEvents lblKhoaHoc As System.Windows.Forms.Label
    Friend WithEvents cmbKhoa_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents lblChuyenNganh As System.Windows.Forms.Label
    Friend WithEvents cmbID_chuyen_nganh As System.Windows.Forms.ComboBox
    Friend WithEvents lblLop As System.Windows.Forms.Label
    Friend WithEvents cmbID_lop As System.Windows.Forms.ComboBox
    Friend WithEvents lblHoc_ky As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents lblNam_hoc As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents lblNoi_dung As System.Windows.Forms.Label
    Friend WithEvents txtNoi_dung As System.Windows.Forms.TextBox
    Friend WithEvents grdViewSinhVien As System.Windows.Forms.DataGridView
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
