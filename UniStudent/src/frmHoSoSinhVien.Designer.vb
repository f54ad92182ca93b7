<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHoSoSinhVien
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
        Me.lblMa_sv = New System.Windows.Forms.Label()
        Me.txtMa_sv = New System.Windows.Forms.TextBox()
        Me.lblLop = New System.Windows.Forms.Label()
        Me.lblTen_lop = New System.Windows.Forms.Label()
        Me.lblHo_ten = New System.Windows.Forms.Label()
        Me.txtHo_ten = New System.Windows.Forms.TextBox()
        Me.lblNgay_sinh = New System.Windows.Forms.Label()
        Me.dtpNgay_sinh = New System.Windows.Forms.DateTimePicker()
        Me.lblGioi_tinh = New System.Windows.Forms.Label()
        Me.cmbID_gioi_tinh = New System.Windows.Forms.ComboBox()
        Me.lblNoi_sinh = New System.Windows.Forms.Label()
        Me.cmbID_tinh_ns = New System.Windows.Forms.ComboBox()
        Me.lblDan_toc = New System.Windows.Forms.Label()
        Me.cmbID_dan_toc = New System.Windows.Forms.ComboBox()
        Me.lblCMND = New System.Windows.Forms.Label()
        Me.txtCMND = New System.Windows.Forms.TextBox()
        Me.lblDienthoai_canhan = New System.Windows.Forms.Label()
        Me.txtDienthoai_canhan = New System.Windows.Forms.TextBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblDia_chi_tt = New System.Windows.Forms.Label()
        Me.txtDia_chi_tt = New System.Windows.Forms.TextBox()
        Me.lblHo_ten_cha = New System.Windows.Forms.Label()
        Me.txtHo_ten_cha = New System.Windows.Forms.TextBox()
        Me.lblHo_ten_me = New System.Windows.Forms.Label()
        Me.txtHo_ten_me = New System.Windows.Forms.TextBox()
        Me.lblGhi_chu = New System.Windows.Forms.Label()
        Me.txtGhi_chu = New System.Windows.Forms.TextBox()
        Me.cmdFirst = New System.Windows.Forms.Button()
        Me.cmdPrevious = New System.Windows.Forms.Button()
        Me.lblVi_tri = New System.Windows.Forms.Label()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdLast = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblMa_sv
        '
        Me.lblMa_sv.Location = New System.Drawing.Point(20, 20)
        Me.lblMa_sv.Name = "lblMa_sv"
        Me.lblMa_sv.TabIndex = 0
        Me.lblMa_sv.Text = "Mã sinh viên:"
        Me.lblMa_sv.AutoSize = True
        '
        'txtMa_sv
        '
        Me.txtMa_sv.Location = New System.Drawing.Point(130, 17)
        Me.txtMa_sv.Name = "txtMa_sv"
        Me.txtMa_sv.Size = New System.Drawing.Size(200, 20)
        Me.txtMa_sv.TabIndex = 1
        '
        'lblLop
        '
        Me.lblLop.Location = New System.Drawing.Point(360, 20)
        Me.lblLop.Name = "lblLop"
        Me.lblLop.TabIndex = 2
        Me.lblLop.Text = "Lớp:"
        Me.lblLop.AutoSize = True
        '
        'lblTen_lop
        '
        Me.lblTen_lop.Location = New System.Drawing.Point(460, 20)
        Me.lblTen_lop.Name = "lblTen_lop"
        Me.lblTen_lop.TabIndex = 3
        Me.lblTen_lop.Text = ""
        Me.lblTen_lop.AutoSize = True
        Me.lblTen_lop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        '
        'lblHo_ten
        '
        Me.lblHo_ten.Location = New System.Drawing.Point(20, 50)
        Me.lblHo_ten.Name = "lblHo_ten"
        Me.lblHo_ten.TabIndex = 4
        Me.lblHo_ten.Text = "Họ và tên:"
        Me.lblHo_ten.AutoSize = True
        '
        'txtHo_ten
        '
        Me.txtHo_ten.Location = New System.Drawing.Point(130, 47)
        Me.txtHo_ten.Name = "txtHo_ten"
        Me.txtHo_ten.Size = New System.Drawing.Size(200, 20)
        Me.txtHo_ten.TabIndex = 5
        '
        'lblNgay_sinh
        '
        Me.lblNgay_sinh.Location = New System.Drawing.Point(360, 50)
        Me.lblNgay_sinh.Name = "lblNgay_sinh"
        Me.lblNgay_sinh.TabIndex = 6
        Me.lblNgay_sinh.Text = "Ngày sinh:"
        Me.lblNgay_sinh.AutoSize = True
        '
        'dtpNgay_sinh
        '
        Me.dtpNgay_sinh.Location = New System.Drawing.Point(460, 47)
        Me.dtpNgay_sinh.Name = "dtpNgay_sinh"
        Me.dtpNgay_sinh.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.dtpNgay_sinh.Size = New System.Drawing.Size(200, 20)
        Me.dtpNgay_sinh.TabIndex = 7
        Me.dtpNgay_sinh.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpNgay_sinh.CustomFormat = "dd/MM/yyyy"
        Me.dtpNgay_sinh.ShowCheckBox = True
        '
        'lblGioi_tinh
        '
        Me.lblGioi_tinh.Location = New System.Drawing.Point(20, 80)
        Me.lblGioi_tinh.Name = "lblGioi_tinh"
        Me.lblGioi_tinh.TabIndex = 8
        Me.lblGioi_tinh.Text = "Giới tính:"
        Me.lblGioi_tinh.AutoSize = True
        '
        'cmbID_gioi_tinh
        '
        Me.cmbID_gioi_tinh.Location = New System.Drawing.Point(130, 77)
        Me.cmbID_gioi_tinh.Name = "cmbID_gioi_tinh"
        Me.cmbID_gioi_tinh.Size = New System.Drawing.Size(200, 21)
        Me.cmbID_gioi_tinh.TabIndex = 9
        Me.cmbID_gioi_tinh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblNoi_sinh
        '
        Me.lblNoi_sinh.Location = New System.Drawing.Point(360, 80)
        Me.lblNoi_sinh.Name = "lblNoi_sinh"
        Me.lblNoi_sinh.TabIndex = 10
        Me.lblNoi_sinh.Text = "Nơi sinh:"
        Me.lblNoi_sinh.AutoSize = True
        '
        'cmbID_tinh_ns
        '
        Me.cmbID_tinh_ns.Location = New System.Drawing.Point(460, 77)
        Me.cmbID_tinh_ns.Name = "cmbID_tinh_ns"
        Me.cmbID_tinh_ns.Size = New System.Drawing.Size(200, 21)
        Me.cmbID_tinh_ns.TabIndex = 11
        Me.cmbID_tinh_ns.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblDan_toc
        '
        Me.lblDan_toc.Location = New System.Drawing.Point(20, 110)
        Me.lblDan_toc.Name = "lblDan_toc"
        Me.lblDan_toc.TabIndex = 12
        Me.lblDan_toc.Text = "Dân tộc:"
        Me.lblDan_toc.AutoSize = True
        '
        'cmbID_dan_toc
        '
        Me.cmbID_dan_toc.Location = New System.Drawing.Point(130, 107)
        Me.cmbID_dan_toc.Name = "cmbID_dan_toc"
        Me.cmbID_dan_toc.Size = New System.Drawing.Size(200, 21)
        Me.cmbID_dan_toc.TabIndex = 13
        Me.cmbID_dan_toc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblCMND
        '
        Me.lblCMND.Location = New System.Drawing.Point(360, 110)
        Me.lblCMND.Name = "lblCMND"
        Me.lblCMND.TabIndex = 14
        Me.lblCMND.Text = "Số CMND/CCCD:"
        Me.lblCMND.AutoSize = True
        '
        'txtCMND
        '
        Me.txtCMND.Location = New System.Drawing.Point(460, 107)
        Me.txtCMND.Name = "txtCMND"
        Me.txtCMND.Size = New System.Drawing.Size(200, 20)
        Me.txtCMND.TabIndex = 15
        '
        'lblDienthoai_canhan
        '
        Me.lblDienthoai_canhan.Location = New System.Drawing.Point(20, 140)
        Me.lblDienthoai_canhan.Name = "lblDienthoai_canhan"
        Me.lblDienthoai_canhan.TabIndex = 16
        Me.lblDienthoai_canhan.Text = "Điện thoại:"
        Me.lblDienthoai_canhan.AutoSize = True
        '
        'txtDienthoai_canhan
        '
        Me.txtDienthoai_canhan.Location = New System.Drawing.Point(130, 137)
        Me.txtDienthoai_canhan.Name = "txtDienthoai_canhan"
        Me.txtDienthoai_canhan.Size = New System.Drawing.Size(200, 20)
        Me.txtDienthoai_canhan.TabIndex = 17
        '
        'lblEmail
        '
        Me.lblEmail.Location = New System.Drawing.Point(360, 140)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.TabIndex = 18
        Me.lblEmail.Text = "Email:"
        Me.lblEmail.AutoSize = True
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(460, 137)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(200, 20)
        Me.txtEmail.TabIndex = 19
        '
        'lblDia_chi_tt
        '
        Me.lblDia_chi_tt.Location = New System.Drawing.Point(20, 170)
        Me.lblDia_chi_tt.Name = "lblDia_chi_tt"
        Me.lblDia_chi_tt.TabIndex = 20
        Me.lblDia_chi_tt.Text = "Địa chỉ thường trú:"
        Me.lblDia_chi_tt.AutoSize = True
        '
        'txtDia_chi_tt
        '
        Me.txtDia_chi_tt.Location = New System.Drawing.Point(130, 167)
        Me.txtDia_chi_tt.Name = "txtDia_chi_tt"
        Me.txtDia_chi_tt.Size = New System.Drawing.Size(530, 20)
        Me.txtDia_chi_tt.TabIndex = 21
        '
        'lblHo_ten_cha
        '
        Me.lblHo_ten_cha.Location = New System.Drawing.Point(20, 200)
        Me.lblHo_ten_cha.Name = "lblHo_ten_cha"
        Me.lblHo_ten_cha.TabIndex = 22
        Me.lblHo_ten_cha.Text = "Họ tên cha:"
        Me.lblHo_ten_cha.AutoSize = True
        '
        'txtHo_ten_cha
        '
        Me.txtHo_ten_cha.Location = New System.Drawing.Point(130, 197)
        Me.txtHo_ten_cha.Name = "txtHo_ten_cha"
        Me.txtHo_ten_cha.Size = New System.Drawing.Size(200, 20)
        Me.txtHo_ten_cha.TabIndex = 23
        '
        'lblHo_ten_me
        '
        Me.lblHo_ten_me.Location = New System.Drawing.Point(360, 200)
        Me.lblHo_ten_me.Name = "lblHo_ten_me"
        Me.lblHo_ten_me.TabIndex = 24
        Me.lblHo_ten_me.Text = "Họ tên mẹ:"
        Me.lblHo_ten_me.AutoSize = True
        '
        'txtHo_ten_me
        '
        Me.txtHo_ten_me.Location = New System.Drawing.Point(460, 197)
        Me.txtHo_ten_me.Name = "txtHo_ten_me"
        Me.txtHo_ten_me.Size = New System.Drawing.Size(200, 20)
        Me.txtHo_ten_me.TabIndex = 25
        '
        'lblGhi_chu
        '
        Me.lblGhi_chu.Location = New System.Drawing.Point(20, 230)
        Me.lblGhi_chu.Name = "lblGhi_chu"
        Me.lblGhi_chu.TabIndex = 26
        Me.lblGhi_chu.Text = "Ghi chú:"
        Me.lblGhi_chu.AutoSize = True
        '
        'txtGhi_chu
        '
        Me.txtGhi_chu.Location = New System.Drawing.Point(130, 227)
        Me.txtGhi_chu.Name = "txtGhi_chu"
        Me.txtGhi_chu.Size = New System.Drawing.Size(530, 60)
        Me.txtGhi_chu.TabIndex = 27
        Me.txtGhi_chu.Multiline = True
        '
        'cmdFirst
        '
        Me.cmdFirst.Location = New System.Drawing.Point(20, 330)
        Me.cmdFirst.Name = "cmdFirst"
        Me.cmdFirst.Size = New System.Drawing.Size(40, 27)
        Me.cmdFirst.TabIndex = 28
        Me.cmdFirst.Text = "|<"
        Me.cmdFirst.UseVisualStyleBackColor = True
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Location = New System.Drawing.Point(64, 330)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(40, 27)
        Me.cmdPrevious.TabIndex = 29
        Me.cmdPrevious.Text = "<"
        Me.cmdPrevious.UseVisualStyleBackColor = True
        '
        'lblVi_tri
        '
        Me.lblVi_tri.Location = New System.Drawing.Point(108, 330)
        Me.lblVi_tri.Name = "lblVi_tri"
        Me.lblVi_tri.Size = New System.Drawing.Size(80, 27)
        Me.lblVi_tri.TabIndex = 30
        Me.lblVi_tri.Text = "0/0"
        Me.lblVi_tri.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(192, 330)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(40, 27)
        Me.cmdNext.TabIndex = 31
        Me.cmdNext.Text = ">"
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'cmdLast
        '
        Me.cmdLast.Location = New System.Drawing.Point(236, 330)
        Me.cmdLast.Name = "cmdLast"
        Me.cmdLast.Size = New System.Drawing.Size(40, 27)
        Me.cmdLast.TabIndex = 32
        Me.cmdLast.Text = ">|"
        Me.cmdLast.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(500, 330)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(85, 27)
        Me.cmdSave.TabIndex = 33
        Me.cmdSave.Text = "Ghi"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(595, 330)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(85, 27)
        Me.cmdClose.TabIndex = 34
        Me.cmdClose.Text = "Đóng"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'frmHoSoSinhVien
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 380)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdLast)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.lblVi_tri)
        Me.Controls.Add(Me.cmdPrevious)
        Me.Controls.Add(Me.cmdFirst)
        Me.Controls.Add(Me.txtGhi_chu)
        Me.Controls.Add(Me.lblGhi_chu)
        Me.Controls.Add(Me.txtHo_ten_me)
        Me.Controls.Add(Me.lblHo_ten_me)
        Me.Controls.Add(Me.txtHo_ten_cha)
        Me.Controls.Add(Me.lblHo_ten_cha)
        Me.Controls.Add(Me.txtDia_chi_tt)
        Me.Controls.Add(Me.lblDia_chi_tt)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.txtDienthoai_canhan)
        Me.Controls.Add(Me.lblDienthoai_canhan)
        Me.Controls.Add(Me.txtCMND)
        Me.Controls.Add(Me.lblCMND)
        Me.Controls.Add(Me.cmbID_dan_toc)
        Me.Controls.Add(Me.lblDan_toc)
        Me.Controls.Add(Me.cmbID_tinh_ns)
        Me.Controls.Add(Me.lblNoi_sinh)
        Me.Controls.Add(Me.cmbID_gioi_tinh)
        Me.Controls.Add(Me.lblGioi_tinh)
        Me.Controls.Add(Me.dtpNgay_sinh)
        Me.Controls.Add(Me.lblNgay_sinh)
        Me.Controls.Add(Me.txtHo_ten)
        Me.Controls.Add(Me.lblHo_ten)
        Me.Controls.Add(Me.lblTen_lop)
        Me.Controls.Add(Me.lblLop)
        Me.Controls.Add(Me.txtMa_sv)
        Me.Controls.Add(Me.lblMa_sv)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmHoSoSinhVien"
        Me.Text = "Hồ sơ sinh viên"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMa_sv As System.Windows.Forms.Label
    Friend WithEvents txtMa_sv As System.Windows.Forms.TextBox
    Friend WithEvents lblLop As System.Windows.Forms.Label
    Friend WithEvents lblTen_lop As System.Windows.Forms.Label
    Friend WithEvents lblHo_ten As System.Windows.Forms.Label
    Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
    Friend WithEvents lblNgay_sinh As System.Windows.Forms.Label
    Friend WithEvents dtpNgay_sinh As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblGioi_tinh As System.Windows.Forms.Label
    Friend WithEvents cmbID_gioi_tinh As System.Windows.Forms.ComboBox
    Friend WithEvents lblNoi_sinh As System.Windows.Forms.Label
    Friend WithEvents cmbID_tinh_ns As System.Windows.Forms.ComboBox
    Friend WithEvents lblDan_toc As System.Windows.Forms.Label
    Friend WithEvents cmbID_dan_toc As System.Windows.Forms.ComboBox
    Friend WithEvents lblCMND As System.Windows.Forms.Label
    Friend WithEvents txtCMND As System.Windows.Forms.TextBox
    Friend WithEvents lblDienthoai_canhan As System.Windows.Forms.Label
    Friend WithEvents txtDienthoai_canhan As System.Windows.Forms.TextBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblDia_chi_tt As System.Windows.Forms.Label
    Friend WithEvents txtDia_chi_tt As System.Windows.Forms.TextBox
    Friend WithEvents lblHo_ten_cha As System.Windows.Forms.Label
    Friend WithEvents txtHo_ten_cha As System.Windows.Forms.TextBox
    Friend WithEvents lblHo_ten_me As System.Windows.Forms.Label
    Friend WithEvents txtHo_ten_me As System.Windows.Forms.TextBox
    Friend WithEvents lblGhi_chu As System.Windows.Forms.Label
    Friend WithEvents txtGhi_chu As System.Windows.Forms.TextBox
    Friend WithEvents cmdFirst As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents lblVi_tri As System.Windows.Forms.Label
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdLast As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
