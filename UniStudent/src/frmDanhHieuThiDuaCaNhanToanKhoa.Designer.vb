<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDanhHieuThiDuaCaNhanToanKhoa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDanhHieuThiDuaCaNhanToanKhoa))
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdProcess = New System.Windows.Forms.ToolStripButton
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.grdDanhSachSinhVien = New System.Windows.Forms.DataGridView
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TBCHT10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Xep_loai10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TBCHT4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Xep_loai4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Tong_diem_rl = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Xep_loai_rl = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Danh_hieu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.optAll = New System.Windows.Forms.CheckBox
        Me.optAll1 = New System.Windows.Forms.CheckBox
        Me.grdDanhSachXet = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Ma_sv1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TBCHT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Xep_loai101 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TBCHT41 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Xep_loai41 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Tong_diem_rl1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Xep_loai_rl1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Danh_hieu1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txtSo_sv = New System.Windows.Forms.Label
        Me.lblTong_so = New System.Windows.Forms.Label
        Me.txtSo_sv1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnAdd1 = New System.Windows.Forms.Button
        Me.btnReMove1 = New System.Windows.Forms.Button
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.chkTinh_ca_diem_hoc_lai = New System.Windows.Forms.CheckBox
        Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdDanhSachSinhVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdDanhSachXet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdProcess, Me.cmdSave, Me.cmdPrint, Me.ToolStripButton1, Me.cmdExportExcel, Me.cmdClose, Me.ToolStripLabel1})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdProcess
        '
        Me.cmdProcess.Image = My.Resources.Resources.Search
        resources.ApplyResources(Me.cmdProcess, "cmdProcess")
        Me.cmdProcess.Name = "cmdProcess"
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdPrint
        '
        Me.cmdPrint.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.Add
        resources.ApplyResources(Me.ToolStripButton1, "ToolStripButton1")
        Me.ToolStripButton1.Name = "ToolStripButton1"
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
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        '
        'grdDanhSachSinhVien
        '
        Me.grdDanhSachSinhVien.AllowUserToAddRows = False
        Me.grdDanhSachSinhVien.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdDanhSachSinhVien, "grdDanhSachSinhVien")
        Me.grdDanhSachSinhVien.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdDanhSachSinhVien.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle47.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle47.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle47.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle47.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle47.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle47.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachSinhVien.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle47
        Me.grdDanhSachSinhVien.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDanhSachSinhVien.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ma_sv, Me.Ho_ten, Me.Ten_lop, Me.TBCHT10, Me.Xep_loai10, Me.TBCHT4, Me.Xep_loai4, Me.Tong_diem_rl, Me.Xep_loai_rl, Me.Danh_hieu})
        Me.grdDanhSachSinhVien.Name = "grdDanhSachSinhVien"
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle53.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle53.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle53.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle53.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle53.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle53.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachSinhVien.RowHeadersDefaultCellStyle = DataGridViewCellStyle53
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.FalseValue = "False"
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        Me.Chon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Chon.TrueValue = "True"
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle48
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
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        resources.ApplyResources(Me.Ten_lop, "Ten_lop")
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        '
        'TBCHT10
        '
        Me.TBCHT10.DataPropertyName = "TBCHT10"
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TBCHT10.DefaultCellStyle = DataGridViewCellStyle49
        resources.ApplyResources(Me.TBCHT10, "TBCHT10")
        Me.TBCHT10.Name = "TBCHT10"
        Me.TBCHT10.ReadOnly = True
        '
        'Xep_loai10
        '
        Me.Xep_loai10.DataPropertyName = "Xep_loai10"
        resources.ApplyResources(Me.Xep_loai10, "Xep_loai10")
        Me.Xep_loai10.Name = "Xep_loai10"
        Me.Xep_loai10.ReadOnly = True
        '
        'TBCHT4
        '
        Me.TBCHT4.DataPropertyName = "TBCHT4"
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TBCHT4.DefaultCellStyle = DataGridViewCellStyle50
        resources.ApplyResources(Me.TBCHT4, "TBCHT4")
        Me.TBCHT4.Name = "TBCHT4"
        Me.TBCHT4.ReadOnly = True
        '
        'Xep_loai4
        '
        Me.Xep_loai4.DataPropertyName = "Xep_loai4"
        resources.ApplyResources(Me.Xep_loai4, "Xep_loai4")
        Me.Xep_loai4.Name = "Xep_loai4"
        Me.Xep_loai4.ReadOnly = True
        '
        'Tong_diem_rl
        '
        Me.Tong_diem_rl.DataPropertyName = "Tong_diem_rl"
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tong_diem_rl.DefaultCellStyle = DataGridViewCellStyle51
        resources.ApplyResources(Me.Tong_diem_rl, "Tong_diem_rl")
        Me.Tong_diem_rl.Name = "Tong_diem_rl"
        Me.Tong_diem_rl.ReadOnly = True
        '
        'Xep_loai_rl
        '
        Me.Xep_loai_rl.DataPropertyName = "Xep_loai_rl"
        resources.ApplyResources(Me.Xep_loai_rl, "Xep_loai_rl")
        Me.Xep_loai_rl.Name = "Xep_loai_rl"
        Me.Xep_loai_rl.ReadOnly = True
        '
        'Danh_hieu
        '
        Me.Danh_hieu.DataPropertyName = "Danh_hieu"
        resources.ApplyResources(Me.Danh_hieu, "Danh_hieu")
        Me.Danh_hieu.Name = "Danh_hieu"
        Me.Danh_hieu.ReadOnly = True
        '
        'optAll
        '
        Me.optAll.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.optAll, "optAll")
        Me.optAll.Name = "optAll"
        Me.optAll.UseVisualStyleBackColor = False
        '
        'optAll1
        '
        Me.optAll1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.optAll1, "optAll1")
        Me.optAll1.Name = "optAll1"
        Me.optAll1.UseVisualStyleBackColor = False
        '
        'grdDanhSachXet
        '
        Me.grdDanhSachXet.AllowUserToAddRows = False
        Me.grdDanhSachXet.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdDanhSachXet, "grdDanhSachXet")
        Me.grdDanhSachXet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdDanhSachXet.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle54.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle54.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle54.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle54.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle54.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle54.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachXet.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle54
        Me.grdDanhSachXet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDanhSachXet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.Ma_sv1, Me.Ho_ten1, Me.DataGridViewTextBoxColumn2, Me.TBCHT, Me.Xep_loai101, Me.TBCHT41, Me.Xep_loai41, Me.Tong_diem_rl1, Me.Xep_loai_rl1, Me.Danh_hieu1})
        Me.grdDanhSachXet.Name = "grdDanhSachXet"
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle52.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle52.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle52.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle52.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle52.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle52.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachXet.RowHeadersDefaultCellStyle = DataGridViewCellStyle52
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Chon"
        Me.DataGridViewTextBoxColumn1.FalseValue = "False"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewTextBoxColumn1.TrueValue = "True"
        '
        'Ma_sv1
        '
        Me.Ma_sv1.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv1.DefaultCellStyle = DataGridViewCellStyle55
        resources.ApplyResources(Me.Ma_sv1, "Ma_sv1")
        Me.Ma_sv1.Name = "Ma_sv1"
        Me.Ma_sv1.ReadOnly = True
        '
        'Ho_ten1
        '
        Me.Ho_ten1.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.Ho_ten1, "Ho_ten1")
        Me.Ho_ten1.Name = "Ho_ten1"
        Me.Ho_ten1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Ten_lop"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'TBCHT
        '
        Me.TBCHT.DataPropertyName = "TBCHT10"
        DataGridViewCellStyle56.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TBCHT.DefaultCellStyle = DataGridViewCellStyle56
        resources.ApplyResources(Me.TBCHT, "TBCHT")
        Me.TBCHT.Name = "TBCHT"
        Me.TBCHT.ReadOnly = True
        '
        'Xep_loai101
        '
        Me.Xep_loai101.DataPropertyName = "Xep_loai10"
        resources.ApplyResources(Me.Xep_loai101, "Xep_loai101")
        Me.Xep_loai101.Name = "Xep_loai101"
        '
        'TBCHT41
        '
        Me.TBCHT41.DataPropertyName = "TBCHT4"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TBCHT41.DefaultCellStyle = DataGridViewCellStyle31
        resources.ApplyResources(Me.TBCHT41, "TBCHT41")
        Me.TBCHT41.Name = "TBCHT41"
        Me.TBCHT41.ReadOnly = True
        '
        'Xep_loai41
        '
        Me.Xep_loai41.DataPropertyName = "Xep_loai4"
        resources.ApplyResources(Me.Xep_loai41, "Xep_loai41")
        Me.Xep_loai41.Name = "Xep_loai41"
        Me.Xep_loai41.ReadOnly = True
        '
        'Tong_diem_rl1
        '
        Me.Tong_diem_rl1.DataPropertyName = "Tong_diem_rl"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tong_diem_rl1.DefaultCellStyle = DataGridViewCellStyle32
        resources.ApplyResources(Me.Tong_diem_rl1, "Tong_diem_rl1")
        Me.Tong_diem_rl1.Name = "Tong_diem_rl1"
        Me.Tong_diem_rl1.ReadOnly = True
        '
        'Xep_loai_rl1
        '
        Me.Xep_loai_rl1.DataPropertyName = "Xep_loai_rl"
        DataGridViewCellStyle33.Format = "N2"
        Me.Xep_loai_rl1.DefaultCellStyle = DataGridViewCellStyle33
        resources.ApplyResources(Me.Xep_loai_rl1, "Xep_loai_rl1")
        Me.Xep_loai_rl1.Name = "Xep_loai_rl1"
        Me.Xep_loai_rl1.ReadOnly = True
        '
        'Danh_hieu1
        '
        Me.Danh_hieu1.DataPropertyName = "Danh_hieu"
        resources.ApplyResources(Me.Danh_hieu1, "Danh_hieu1")
        Me.Danh_hieu1.Name = "Danh_hieu1"
        Me.Danh_hieu1.ReadOnly = True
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
        'txtSo_sv1
        '
        resources.ApplyResources(Me.txtSo_sv1, "txtSo_sv1")
        Me.txtSo_sv1.BackColor = System.Drawing.Color.Transparent
        Me.txtSo_sv1.ForeColor = System.Drawing.Color.Maroon
        Me.txtSo_sv1.Name = "txtSo_sv1"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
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
        'btnReMove1
        '
        resources.ApplyResources(Me.btnReMove1, "btnReMove1")
        Me.btnReMove1.BackColor = System.Drawing.Color.Transparent
        Me.btnReMove1.ForeColor = System.Drawing.Color.Brown
        Me.btnReMove1.Image = My.Resources.Resources.Remove
        Me.btnReMove1.Name = "btnReMove1"
        Me.btnReMove1.UseVisualStyleBackColor = False
        '
        'ProgressBar1
        '
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.Name = "ProgressBar1"
        '
        'chkTinh_ca_diem_hoc_lai
        '
        Me.chkTinh_ca_diem_hoc_lai.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkTinh_ca_diem_hoc_lai, "chkTinh_ca_diem_hoc_lai")
        Me.chkTinh_ca_diem_hoc_lai.Name = "chkTinh_ca_diem_hoc_lai"
        Me.chkTinh_ca_diem_hoc_lai.UseVisualStyleBackColor = False
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'frmDanhHieuThiDuaCaNhanToanKhoa
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.btnReMove1)
        Me.Controls.Add(Me.btnAdd1)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.txtSo_sv1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtSo_sv)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.grdDanhSachXet)
        Me.Controls.Add(Me.grdDanhSachSinhVien)
        Me.Controls.Add(Me.optAll)
        Me.Controls.Add(Me.chkTinh_ca_diem_hoc_lai)
        Me.Controls.Add(Me.optAll1)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "frmDanhHieuThiDuaCaNhanToanKhoa"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdDanhSachSinhVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdDanhSachXet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdDanhSachSinhVien As System.Windows.Forms.DataGridView
    Friend WithEvents optAll As System.Windows.Forms.CheckBox
    Friend WithEvents optAll1 As System.Windows.Forms.CheckBox
    Friend WithEvents grdDanhSachXet As System.Windows.Forms.DataGridView
    Friend WithEvents txtSo_sv As System.Windows.Forms.Label
    Friend WithEvents lblTong_so As System.Windows.Forms.Label
    Friend WithEvents txtSo_sv1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeKhoaKhoaLop1 As UniStudent.HeKhoaKhoaLop
    Friend WithEvents cmdProcess As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnAdd1 As System.Windows.Forms.Button
    Friend WithEvents btnReMove1 As System.Windows.Forms.Button
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents chkTinh_ca_diem_hoc_lai As System.Windows.Forms.CheckBox
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBCHT10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Xep_loai10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBCHT4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Xep_loai4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_diem_rl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Xep_loai_rl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Danh_hieu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ma_sv1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBCHT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Xep_loai101 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBCHT41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Xep_loai41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_diem_rl1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Xep_loai_rl1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Danh_hieu1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
