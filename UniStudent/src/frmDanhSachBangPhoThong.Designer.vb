<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDanhSachBangPhoThong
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
        Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop()
        Me.grdViewDanhSach = New System.Windows.Forms.DataGridView()
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gioi_tinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_truong_THPT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dia_chi_truong_THPT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nam_tot_nghiep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Xep_loai_tot_nghiep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Trinh_do_van_hoa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdExcel = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        CType(Me.grdViewDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HeKhoaKhoaLop1
        '
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.Location = New System.Drawing.Point(12, 6)
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        Me.HeKhoaKhoaLop1.Size = New System.Drawing.Size(644, 56)
        Me.HeKhoaKhoaLop1.TabIndex = 3
        '
        'grdViewDanhSach
        '
        Me.grdViewDanhSach.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewDanhSach.Location = New System.Drawing.Point(12, 68)
        Me.grdViewDanhSach.Name = "grdViewDanhSach"
        Me.grdViewDanhSach.Size = New System.Drawing.Size(876, 400)
        Me.grdViewDanhSach.TabIndex = 0
        Me.grdViewDanhSach.AllowUserToAddRows = False
        Me.grdViewDanhSach.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewDanhSach.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Gioi_tinh, Me.Ten_lop, Me.Ten_truong_THPT, Me.Dia_chi_truong_THPT, Me.Nam_tot_nghiep, Me.Xep_loai_tot_nghiep, Me.Trinh_do_van_hoa})
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        Me.Ma_sv.HeaderText = "Mã sinh viên"
        Me.Ma_sv.Name = "Ma_sv"
        Me.Ma_sv.ReadOnly = True
        Me.Ma_sv.Width = 90
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        Me.Ho_ten.HeaderText = "Họ và tên"
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.ReadOnly = True
        Me.Ho_ten.Width = 160
        '
        'Ngay_sinh
        '
        Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
        Me.Ngay_sinh.HeaderText = "Ngày sinh"
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        Me.Ngay_sinh.Width = 80
        '
        'Gioi_tinh
        '
        Me.Gioi_tinh.DataPropertyName = "Gioi_tinh"
        Me.Gioi_tinh.HeaderText = "Giới tính"
        Me.Gioi_tinh.Name = "Gioi_tinh"
        Me.Gioi_tinh.ReadOnly = True
        Me.Gioi_tinh.Width = 60
        '
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        Me.Ten_lop.HeaderText = "Lớp"
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        Me.Ten_lop.Width = 90
        '
        'Ten_truong_THPT
        '
        Me.Ten_truong_THPT.DataPropertyName = "Ten_truong_THPT"
        Me.Ten_truong_THPT.HeaderText = "Trường THPT"
        Me.Ten_truong_THPT.Name = "Ten_truong_THPT"
        Me.Ten_truong_THPT.ReadOnly = True
        Me.Ten_truong_THPT.Width = 160
        '
        'Dia_chi_truong_THPT
        '
        Me.Dia_chi_truong_THPT.DataPropertyName = "Dia_chi_truong_THPT"
        Me.Dia_chi_truong_THPT.HeaderText = "Địa chỉ trường"
        Me.Dia_chi_truong_THPT.Name = "Dia_chi_truong_THPT"
        Me.Dia_chi_truong_THPT.ReadOnly = True
        Me.Dia_chi_truong_THPT.Width = 150
        '
        'Nam_tot_nghiep
        '
        Me.Nam_tot_nghiep.DataPropertyName = "Nam_tot_nghiep"
        Me.Nam_tot_nghiep.HeaderText = "Năm tốt nghiệp"
        Me.Nam_tot_nghiep.Name = "Nam_tot_nghiep"
        Me.Nam_tot_nghiep.ReadOnly = True
        Me.Nam_tot_nghiep.Width = 70
        '
        'Xep_loai_tot_nghiep
        '
        Me.Xep_loai_tot_nghiep.DataPropertyName = "Xep_loai_tot_nghiep"
        Me.Xep_loai_tot_nghiep.HeaderText = "Xếp loại tốt nghiệp"
        Me.Xep_loai_tot_nghiep.Name = "Xep_loai_tot_nghiep"
        Me.Xep_loai_tot_nghiep.ReadOnly = True
        Me.Xep_loai_tot_nghiep.Width = 90
        '
        'Trinh_do_van_hoa
        '
        Me.Trinh_do_van_hoa.DataPropertyName = "Trinh_do_van_hoa"
        Me.Trinh_do_van_hoa.HeaderText = "Trình độ văn hoá"
        Me.Trinh_do_van_hoa.Name = "Trinh_do_van_hoa"
        Me.Trinh_do_van_hoa.ReadOnly = True
        Me.Trinh_do_van_hoa.Width = 90
        Me.Ngay_sinh.DefaultCellStyle.Format = "dd/MM/yyyy"
        '
        'cmdExcel
        '
        Me.cmdExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExcel.Location = New System.Drawing.Point(692, 480)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(90, 27)
        Me.cmdExcel.TabIndex = 1
        Me.cmdExcel.Text = "Xuất Excel"
        Me.cmdExcel.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(798, 480)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(90, 27)
        Me.cmdClose.TabIndex = 2
        Me.cmdClose.Text = "Đóng"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'frmDanhSachBangPhoThong
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 520)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdExcel)
        Me.Controls.Add(Me.grdViewDanhSach)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Name = "frmDanhSachBangPhoThong"
        Me.Text = "Danh sách bằng tốt nghiệp phổ thông"
        CType(Me.grdViewDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HeKhoaKhoaLop1 As UniStudent.HeKhoaKhoaLop
    Friend WithEvents grdViewDanhSach As System.Windows.Forms.DataGridView
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gioi_tinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_truong_THPT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dia_chi_truong_THPT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_tot_nghiep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Xep_loai_tot_nghiep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Trinh_do_van_hoa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdExcel As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
