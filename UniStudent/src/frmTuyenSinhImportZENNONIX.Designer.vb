<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTuyenSinhImportZENNONIX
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTuyenSinhImportZENNONIX))
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmbChonFile = New System.Windows.Forms.ComboBox()
        Me.lblBang_tinh = New System.Windows.Forms.Label()
        Me.cmdOpen = New System.Windows.Forms.Button()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdDownloadFile = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.dlgOpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.txtSo_sv = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.grdDanhSachThiSinh = New System.Windows.Forms.DataGridView()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gioi_tinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Noi_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nam_vao_dang = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Trinh_do_chuyen_mon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.He_so_luong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Phu_cap_chuc_vu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chuc_vu_don_vi_cong_tac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chuc_danh_quy_hoach = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dien_uu_tien = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Van_bang_xet_tuyen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Don_vi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nguoi_tiep_nhan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ghi_chu_hoso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dienthoai_canhan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dlgSaveFile = New System.Windows.Forms.SaveFileDialog()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdDanhSachThiSinh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbChonFile
        '
        Me.cmbChonFile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbChonFile, "cmbChonFile")
        Me.cmbChonFile.Name = "cmbChonFile"
        '
        'lblBang_tinh
        '
        Me.lblBang_tinh.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblBang_tinh, "lblBang_tinh")
        Me.lblBang_tinh.Name = "lblBang_tinh"
        '
        'cmdOpen
        '
        resources.ApplyResources(Me.cmdOpen, "cmdOpen")
        Me.cmdOpen.ForeColor = System.Drawing.Color.Brown
        Me.cmdOpen.Image = Global.UniStudent.My.Resources.Resources.Folder
        Me.cmdOpen.Name = "cmdOpen"
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdDownloadFile, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSave
        '
        Me.cmdSave.Image = Global.UniStudent.My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdDownloadFile
        '
        Me.cmdDownloadFile.Image = Global.UniStudent.My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdDownloadFile, "cmdDownloadFile")
        Me.cmdDownloadFile.Name = "cmdDownloadFile"
        '
        'cmdClose
        '
        Me.cmdClose.Image = Global.UniStudent.My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'txtSo_sv
        '
        resources.ApplyResources(Me.txtSo_sv, "txtSo_sv")
        Me.txtSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.txtSo_sv.ForeColor = System.Drawing.Color.Maroon
        Me.txtSo_sv.Name = "txtSo_sv"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Name = "Label9"
        '
        'grdDanhSachThiSinh
        '
        Me.grdDanhSachThiSinh.AllowUserToAddRows = False
        Me.grdDanhSachThiSinh.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdDanhSachThiSinh, "grdDanhSachThiSinh")
        Me.grdDanhSachThiSinh.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachThiSinh.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.grdDanhSachThiSinh.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ho_ten, Me.Ngay_sinh, Me.Gioi_tinh, Me.Noi_sinh, Me.Nam_vao_dang, Me.Trinh_do_chuyen_mon, Me.He_so_luong, Me.Phu_cap_chuc_vu, Me.Chuc_vu_don_vi_cong_tac, Me.Chuc_danh_quy_hoach, Me.Dien_uu_tien, Me.Van_bang_xet_tuyen, Me.Don_vi, Me.Nguoi_tiep_nhan, Me.Ghi_chu_hoso, Me.Dienthoai_canhan})
        Me.grdDanhSachThiSinh.Name = "grdDanhSachThiSinh"
        Me.grdDanhSachThiSinh.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachThiSinh.RowHeadersDefaultCellStyle = DataGridViewCellStyle26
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
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle30.Format = "dd/MM/yyyy"
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle30
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        '
        'Gioi_tinh
        '
        Me.Gioi_tinh.DataPropertyName = "Gioi_tinh"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Gioi_tinh.DefaultCellStyle = DataGridViewCellStyle31
        resources.ApplyResources(Me.Gioi_tinh, "Gioi_tinh")
        Me.Gioi_tinh.Name = "Gioi_tinh"
        Me.Gioi_tinh.ReadOnly = True
        '
        'Noi_sinh
        '
        Me.Noi_sinh.DataPropertyName = "Noi_sinh"
        DataGridViewCellStyle32.Format = "dd/MM/yyyy"
        Me.Noi_sinh.DefaultCellStyle = DataGridViewCellStyle32
        resources.ApplyResources(Me.Noi_sinh, "Noi_sinh")
        Me.Noi_sinh.Name = "Noi_sinh"
        Me.Noi_sinh.ReadOnly = True
        '
        'Nam_vao_dang
        '
        Me.Nam_vao_dang.DataPropertyName = "Nam_vao_dang"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Nam_vao_dang.DefaultCellStyle = DataGridViewCellStyle33
        resources.ApplyResources(Me.Nam_vao_dang, "Nam_vao_dang")
        Me.Nam_vao_dang.Name = "Nam_vao_dang"
        Me.Nam_vao_dang.ReadOnly = True
        '
        'Trinh_do_chuyen_mon
        '
        Me.Trinh_do_chuyen_mon.DataPropertyName = "Trinh_do_chuyen_mon"
        resources.ApplyResources(Me.Trinh_do_chuyen_mon, "Trinh_do_chuyen_mon")
        Me.Trinh_do_chuyen_mon.Name = "Trinh_do_chuyen_mon"
        Me.Trinh_do_chuyen_mon.ReadOnly = True
        '
        'He_so_luong
        '
        Me.He_so_luong.DataPropertyName = "He_so_luong"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.He_so_luong.DefaultCellStyle = DataGridViewCellStyle34
        resources.ApplyResources(Me.He_so_luong, "He_so_luong")
        Me.He_so_luong.Name = "He_so_luong"
        Me.He_so_luong.ReadOnly = True
        '
        'Phu_cap_chuc_vu
        '
        Me.Phu_cap_chuc_vu.DataPropertyName = "Phu_cap_chuc_vu"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Phu_cap_chuc_vu.DefaultCellStyle = DataGridViewCellStyle35
        resources.ApplyResources(Me.Phu_cap_chuc_vu, "Phu_cap_chuc_vu")
        Me.Phu_cap_chuc_vu.Name = "Phu_cap_chuc_vu"
        Me.Phu_cap_chuc_vu.ReadOnly = True
        '
        'Chuc_vu_don_vi_cong_tac
        '
        Me.Chuc_vu_don_vi_cong_tac.DataPropertyName = "Chuc_vu_don_vi_cong_tac"
        resources.ApplyResources(Me.Chuc_vu_don_vi_cong_tac, "Chuc_vu_don_vi_cong_tac")
        Me.Chuc_vu_don_vi_cong_tac.Name = "Chuc_vu_don_vi_cong_tac"
        Me.Chuc_vu_don_vi_cong_tac.ReadOnly = True
        '
        'Chuc_danh_quy_hoach
        '
        Me.Chuc_danh_quy_hoach.DataPropertyName = "Chuc_danh_quy_hoach"
        resources.ApplyResources(Me.Chuc_danh_quy_hoach, "Chuc_danh_quy_hoach")
        Me.Chuc_danh_quy_hoach.Name = "Chuc_danh_quy_hoach"
        Me.Chuc_danh_quy_hoach.ReadOnly = True
        '
        'Dien_uu_tien
        '
        Me.Dien_uu_tien.DataPropertyName = "Dien_uu_tien"
        resources.ApplyResources(Me.Dien_uu_tien, "Dien_uu_tien")
        Me.Dien_uu_tien.Name = "Dien_uu_tien"
        Me.Dien_uu_tien.ReadOnly = True
        '
        'Van_bang_xet_tuyen
        '
        Me.Van_bang_xet_tuyen.DataPropertyName = "Van_bang_xet_tuyen"
        resources.ApplyResources(Me.Van_bang_xet_tuyen, "Van_bang_xet_tuyen")
        Me.Van_bang_xet_tuyen.Name = "Van_bang_xet_tuyen"
        Me.Van_bang_xet_tuyen.ReadOnly = True
        '
        'Don_vi
        '
        Me.Don_vi.DataPropertyName = "Don_vi"
        resources.ApplyResources(Me.Don_vi, "Don_vi")
        Me.Don_vi.Name = "Don_vi"
        Me.Don_vi.ReadOnly = True
        '
        'Nguoi_tiep_nhan
        '
        Me.Nguoi_tiep_nhan.DataPropertyName = "Nguoi_tiep_nhan"
        resources.ApplyResources(Me.Nguoi_tiep_nhan, "Nguoi_tiep_nhan")
        Me.Nguoi_tiep_nhan.Name = "Nguoi_tiep_nhan"
        Me.Nguoi_tiep_nhan.ReadOnly = True
        '
        'Ghi_chu_hoso
        '
        Me.Ghi_chu_hoso.DataPropertyName = "Ghi_chu_hoso"
        resources.ApplyResources(Me.Ghi_chu_hoso, "Ghi_chu_hoso")
        Me.Ghi_chu_hoso.Name = "Ghi_chu_hoso"
        Me.Ghi_chu_hoso.ReadOnly = True
        '
        'Dienthoai_canhan
        '
        Me.Dienthoai_canhan.DataPropertyName = "Dienthoai_canhan"
        resources.ApplyResources(Me.Dienthoai_canhan, "Dienthoai_canhan")
        Me.Dienthoai_canhan.Name = "Dienthoai_canhan"
        Me.Dienthoai_canhan.ReadOnly = True
        '
        'frmDanhSachTuyenSinhImportZENNONIX
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.grdDanhSachThiSinh)
        Me.Controls.Add(Me.txtSo_sv)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmdOpen)
        Me.Controls.Add(Me.lblBang_tinh)
        Me.Controls.Add(Me.cmbChonFile)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "frmDanhSachTuyenSinhImportZENNONIX"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdDanhSachThiSinh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbChonFile As System.Windows.Forms.ComboBox
    Friend WithEvents lblBang_tinh As System.Windows.Forms.Label
    Friend WithEvents cmdOpen As System.Windows.Forms.Button
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents dlgOpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtSo_sv As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdDownloadFile As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdDanhSachThiSinh As System.Windows.Forms.DataGridView
    Friend WithEvents dlgSaveFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gioi_tinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Noi_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_vao_dang As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Trinh_do_chuyen_mon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents He_so_luong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Phu_cap_chuc_vu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuc_vu_don_vi_cong_tac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuc_danh_quy_hoach As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dien_uu_tien As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Van_bang_xet_tuyen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Don_vi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nguoi_tiep_nhan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_hoso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dienthoai_canhan As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
