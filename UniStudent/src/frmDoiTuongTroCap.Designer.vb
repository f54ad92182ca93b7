<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDoiTuongTroCap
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDoiTuongTroCap))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdSeach = New System.Windows.Forms.ToolStripButton
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdPrint_DanhSachTheoLop = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrint_DanhSachDoiTuongTheoLop = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrint_DanhSachDoiTuongTheoDoiTuong = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.optAll = New System.Windows.Forms.CheckBox
        Me.lblDoi_tuong = New System.Windows.Forms.Label
        Me.cmbDoi_tuong_hb = New System.Windows.Forms.ComboBox
        Me.grdDanhSachSinhVien = New System.Windows.Forms.DataGridView
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_dt_hb = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grdDanhSachSinhVienToiDuong = New System.Windows.Forms.DataGridView
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_lop1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.optAll1 = New System.Windows.Forms.CheckBox
        Me.lblSo_sv = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtMa_sv = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtHo_ten = New System.Windows.Forms.TextBox
        Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop
        Me.btnReMove1 = New System.Windows.Forms.Button
        Me.btnAdd1 = New System.Windows.Forms.Button
        Me.lblTong_so_doi_tuong = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdDanhSachSinhVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdDanhSachSinhVienToiDuong, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSeach, Me.cmdSave, Me.cmdPrint, Me.cmdExportExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSeach
        '
        resources.ApplyResources(Me.cmdSeach, "cmdSeach")
        Me.cmdSeach.Image = My.Resources.Resources.search_pointer
        Me.cmdSeach.Name = "cmdSeach"
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint_DanhSachTheoLop, Me.cmdPrint_DanhSachDoiTuongTheoLop, Me.cmdPrint_DanhSachDoiTuongTheoDoiTuong})
        Me.cmdPrint.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdPrint_DanhSachTheoLop
        '
        Me.cmdPrint_DanhSachTheoLop.Image = My.Resources.Resources.Print
        Me.cmdPrint_DanhSachTheoLop.Name = "cmdPrint_DanhSachTheoLop"
        resources.ApplyResources(Me.cmdPrint_DanhSachTheoLop, "cmdPrint_DanhSachTheoLop")
        '
        'cmdPrint_DanhSachDoiTuongTheoLop
        '
        Me.cmdPrint_DanhSachDoiTuongTheoLop.Image = My.Resources.Resources.Print
        Me.cmdPrint_DanhSachDoiTuongTheoLop.Name = "cmdPrint_DanhSachDoiTuongTheoLop"
        resources.ApplyResources(Me.cmdPrint_DanhSachDoiTuongTheoLop, "cmdPrint_DanhSachDoiTuongTheoLop")
        '
        'cmdPrint_DanhSachDoiTuongTheoDoiTuong
        '
        Me.cmdPrint_DanhSachDoiTuongTheoDoiTuong.Image = My.Resources.Resources.Print
        Me.cmdPrint_DanhSachDoiTuongTheoDoiTuong.Name = "cmdPrint_DanhSachDoiTuongTheoDoiTuong"
        resources.ApplyResources(Me.cmdPrint_DanhSachDoiTuongTheoDoiTuong, "cmdPrint_DanhSachDoiTuongTheoDoiTuong")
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
        'optAll
        '
        Me.optAll.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.optAll, "optAll")
        Me.optAll.Name = "optAll"
        Me.optAll.UseVisualStyleBackColor = False
        '
        'lblDoi_tuong
        '
        Me.lblDoi_tuong.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblDoi_tuong, "lblDoi_tuong")
        Me.lblDoi_tuong.Name = "lblDoi_tuong"
        '
        'cmbDoi_tuong_hb
        '
        Me.cmbDoi_tuong_hb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbDoi_tuong_hb, "cmbDoi_tuong_hb")
        Me.cmbDoi_tuong_hb.Name = "cmbDoi_tuong_hb"
        '
        'grdDanhSachSinhVien
        '
        Me.grdDanhSachSinhVien.AllowUserToAddRows = False
        Me.grdDanhSachSinhVien.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdDanhSachSinhVien, "grdDanhSachSinhVien")
        Me.grdDanhSachSinhVien.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdDanhSachSinhVien.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachSinhVien.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdDanhSachSinhVien.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Ten_lop, Me.Ten_dt_hb})
        Me.grdDanhSachSinhVien.Name = "grdDanhSachSinhVien"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachSinhVien.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.FalseValue = "False"
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        Me.Chon.TrueValue = "True"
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
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        '
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        resources.ApplyResources(Me.Ten_lop, "Ten_lop")
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        '
        'Ten_dt_hb
        '
        Me.Ten_dt_hb.DataPropertyName = "Ten_dt_hb"
        resources.ApplyResources(Me.Ten_dt_hb, "Ten_dt_hb")
        Me.Ten_dt_hb.Name = "Ten_dt_hb"
        Me.Ten_dt_hb.ReadOnly = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'grdDanhSachSinhVienToiDuong
        '
        Me.grdDanhSachSinhVienToiDuong.AllowUserToAddRows = False
        Me.grdDanhSachSinhVienToiDuong.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdDanhSachSinhVienToiDuong, "grdDanhSachSinhVienToiDuong")
        Me.grdDanhSachSinhVienToiDuong.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdDanhSachSinhVienToiDuong.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachSinhVienToiDuong.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.grdDanhSachSinhVienToiDuong.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.Ten_lop1, Me.DataGridViewTextBoxColumn4})
        Me.grdDanhSachSinhVienToiDuong.Name = "grdDanhSachSinhVienToiDuong"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachSinhVienToiDuong.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn1.FalseValue = "False"
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn1, "DataGridViewCheckBoxColumn1")
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.TrueValue = "True"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'Ten_lop1
        '
        Me.Ten_lop1.DataPropertyName = "Ten_lop"
        resources.ApplyResources(Me.Ten_lop1, "Ten_lop1")
        Me.Ten_lop1.Name = "Ten_lop1"
        Me.Ten_lop1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Ten_dt_hb"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'optAll1
        '
        Me.optAll1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.optAll1, "optAll1")
        Me.optAll1.Name = "optAll1"
        Me.optAll1.UseVisualStyleBackColor = False
        '
        'lblSo_sv
        '
        resources.ApplyResources(Me.lblSo_sv, "lblSo_sv")
        Me.lblSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.lblSo_sv.ForeColor = System.Drawing.Color.Red
        Me.lblSo_sv.Name = "lblSo_sv"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtMa_sv
        '
        Me.txtMa_sv.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtMa_sv, "txtMa_sv")
        Me.txtMa_sv.Name = "txtMa_sv"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtHo_ten
        '
        Me.txtHo_ten.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtHo_ten, "txtHo_ten")
        Me.txtHo_ten.Name = "txtHo_ten"
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'btnReMove1
        '
        resources.ApplyResources(Me.btnReMove1, "btnReMove1")
        Me.btnReMove1.BackColor = System.Drawing.Color.Transparent
        Me.btnReMove1.ForeColor = System.Drawing.Color.Brown
        Me.btnReMove1.Image = My.Resources.Resources.Remove
        Me.btnReMove1.Name = "btnReMove1"
        Me.btnReMove1.UseVisualStyleBackColor = False
        '
        'btnAdd1
        '
        resources.ApplyResources(Me.btnAdd1, "btnAdd1")
        Me.btnAdd1.BackColor = System.Drawing.Color.Transparent
        Me.btnAdd1.ForeColor = System.Drawing.Color.Brown
        Me.btnAdd1.Image = My.Resources.Resources.Add
        Me.btnAdd1.Name = "btnAdd1"
        Me.btnAdd1.UseVisualStyleBackColor = False
        '
        'lblTong_so_doi_tuong
        '
        resources.ApplyResources(Me.lblTong_so_doi_tuong, "lblTong_so_doi_tuong")
        Me.lblTong_so_doi_tuong.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so_doi_tuong.ForeColor = System.Drawing.Color.Red
        Me.lblTong_so_doi_tuong.Name = "lblTong_so_doi_tuong"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Name = "Label5"
        '
        'frmDoiTuongTroCap
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lblTong_so_doi_tuong)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtMa_sv)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtHo_ten)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.lblSo_sv)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.optAll1)
        Me.Controls.Add(Me.btnReMove1)
        Me.Controls.Add(Me.btnAdd1)
        Me.Controls.Add(Me.grdDanhSachSinhVienToiDuong)
        Me.Controls.Add(Me.grdDanhSachSinhVien)
        Me.Controls.Add(Me.cmbDoi_tuong_hb)
        Me.Controls.Add(Me.optAll)
        Me.Controls.Add(Me.lblDoi_tuong)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "frmDoiTuongTroCap"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdDanhSachSinhVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdDanhSachSinhVienToiDuong, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents optAll As System.Windows.Forms.CheckBox
    Friend WithEvents lblDoi_tuong As System.Windows.Forms.Label
    Friend WithEvents cmbDoi_tuong_hb As System.Windows.Forms.ComboBox
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdDanhSachSinhVien As System.Windows.Forms.DataGridView
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents grdDanhSachSinhVienToiDuong As System.Windows.Forms.DataGridView
    Friend WithEvents btnReMove1 As System.Windows.Forms.Button
    Friend WithEvents btnAdd1 As System.Windows.Forms.Button
    Friend WithEvents optAll1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSo_sv As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents HeKhoaKhoaLop1 As UniStudent.HeKhoaKhoaLop
    Public WithEvents cmdSeach As System.Windows.Forms.ToolStripButton
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_dt_hb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMa_sv As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrint_DanhSachTheoLop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_DanhSachDoiTuongTheoLop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_DanhSachDoiTuongTheoDoiTuong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblTong_so_doi_tuong As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
