<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTongHopHocKy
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTongHopHocKy))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdLocDiemTongHop = New System.Windows.Forms.ToolStripButton
        Me.cmdTongHop = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdInBangDiemChiTiet = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintA3ngang = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdBangDiemKiemTraTo1 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdBangDiemKiemTraTo2 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox
        Me.lblLan_cap = New System.Windows.Forms.Label
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox
        Me.fgTongHopKy = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbPA_xet_hoc_bong = New System.Windows.Forms.ComboBox
        Me.C1Report1 = New C1.C1Report.C1Report
        Me.chkGhi_chu = New System.Windows.Forms.CheckBox
        Me.chkMonhoc = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbLoai_diem = New System.Windows.Forms.ComboBox
        Me.labSo_ban_ghi = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.cmbOrder = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtMa_ho_ten = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.chkHien_thi_hp_khong_tinh_TBC = New System.Windows.Forms.CheckBox
        Me.chkHien_thi_diem_TP = New System.Windows.Forms.CheckBox
        Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop
        Me.ToolStrip.SuspendLayout()
        CType(Me.fgTongHopKy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdLocDiemTongHop, Me.cmdTongHop, Me.cmdPrint, Me.cmdExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdLocDiemTongHop
        '
        Me.cmdLocDiemTongHop.Image = Global.UniStudent.My.Resources.Resources.search_pointer
        resources.ApplyResources(Me.cmdLocDiemTongHop, "cmdLocDiemTongHop")
        Me.cmdLocDiemTongHop.Name = "cmdLocDiemTongHop"
        '
        'cmdTongHop
        '
        Me.cmdTongHop.Image = Global.UniStudent.My.Resources.Resources.Import
        resources.ApplyResources(Me.cmdTongHop, "cmdTongHop")
        Me.cmdTongHop.Name = "cmdTongHop"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdInBangDiemChiTiet, Me.cmdPrintA3ngang, Me.cmdBangDiemKiemTraTo1, Me.cmdBangDiemKiemTraTo2})
        Me.cmdPrint.Image = Global.UniStudent.My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdInBangDiemChiTiet
        '
        Me.cmdInBangDiemChiTiet.Image = Global.UniStudent.My.Resources.Resources.Print
        Me.cmdInBangDiemChiTiet.Name = "cmdInBangDiemChiTiet"
        resources.ApplyResources(Me.cmdInBangDiemChiTiet, "cmdInBangDiemChiTiet")
        '
        'cmdPrintA3ngang
        '
        Me.cmdPrintA3ngang.Image = Global.UniStudent.My.Resources.Resources.Print
        Me.cmdPrintA3ngang.Name = "cmdPrintA3ngang"
        resources.ApplyResources(Me.cmdPrintA3ngang, "cmdPrintA3ngang")
        '
        'cmdBangDiemKiemTraTo1
        '
        Me.cmdBangDiemKiemTraTo1.Image = Global.UniStudent.My.Resources.Resources.Print
        Me.cmdBangDiemKiemTraTo1.Name = "cmdBangDiemKiemTraTo1"
        resources.ApplyResources(Me.cmdBangDiemKiemTraTo1, "cmdBangDiemKiemTraTo1")
        '
        'cmdBangDiemKiemTraTo2
        '
        Me.cmdBangDiemKiemTraTo2.Image = Global.UniStudent.My.Resources.Resources.Print
        Me.cmdBangDiemKiemTraTo2.Name = "cmdBangDiemKiemTraTo2"
        resources.ApplyResources(Me.cmdBangDiemKiemTraTo2, "cmdBangDiemKiemTraTo2")
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = Global.UniStudent.My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdExcel, "cmdExcel")
        Me.cmdExcel.Name = "cmdExcel"
        '
        'cmdClose
        '
        Me.cmdClose.Image = Global.UniStudent.My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'lblLan_cap
        '
        Me.lblLan_cap.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblLan_cap, "lblLan_cap")
        Me.lblLan_cap.Name = "lblLan_cap"
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbHoc_ky, "cmbHoc_ky")
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        '
        'fgTongHopKy
        '
        Me.fgTongHopKy.AllowEditing = False
        Me.fgTongHopKy.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Both
        Me.fgTongHopKy.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        resources.ApplyResources(Me.fgTongHopKy, "fgTongHopKy")
        Me.fgTongHopKy.BackColor = System.Drawing.Color.White
        Me.fgTongHopKy.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        Me.fgTongHopKy.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.fgTongHopKy.Name = "fgTongHopKy"
        Me.fgTongHopKy.Rows.Count = 0
        Me.fgTongHopKy.Rows.DefaultSize = 22
        Me.fgTongHopKy.Rows.Fixed = 0
        Me.fgTongHopKy.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgTongHopKy.StyleInfo = resources.GetString("fgTongHopKy.StyleInfo")
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cmbPA_xet_hoc_bong
        '
        Me.cmbPA_xet_hoc_bong.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPA_xet_hoc_bong.Items.AddRange(New Object() {resources.GetString("cmbPA_xet_hoc_bong.Items"), resources.GetString("cmbPA_xet_hoc_bong.Items1"), resources.GetString("cmbPA_xet_hoc_bong.Items2"), resources.GetString("cmbPA_xet_hoc_bong.Items3"), resources.GetString("cmbPA_xet_hoc_bong.Items4"), resources.GetString("cmbPA_xet_hoc_bong.Items5"), resources.GetString("cmbPA_xet_hoc_bong.Items6"), resources.GetString("cmbPA_xet_hoc_bong.Items7"), resources.GetString("cmbPA_xet_hoc_bong.Items8"), resources.GetString("cmbPA_xet_hoc_bong.Items9"), resources.GetString("cmbPA_xet_hoc_bong.Items10"), resources.GetString("cmbPA_xet_hoc_bong.Items11"), resources.GetString("cmbPA_xet_hoc_bong.Items12"), resources.GetString("cmbPA_xet_hoc_bong.Items13"), resources.GetString("cmbPA_xet_hoc_bong.Items14")})
        resources.ApplyResources(Me.cmbPA_xet_hoc_bong, "cmbPA_xet_hoc_bong")
        Me.cmbPA_xet_hoc_bong.Name = "cmbPA_xet_hoc_bong"
        '
        'C1Report1
        '
        Me.C1Report1.ReportDefinition = resources.GetString("C1Report1.ReportDefinition")
        Me.C1Report1.ReportName = "C1Report1"
        '
        'chkGhi_chu
        '
        resources.ApplyResources(Me.chkGhi_chu, "chkGhi_chu")
        Me.chkGhi_chu.BackColor = System.Drawing.Color.Transparent
        Me.chkGhi_chu.Name = "chkGhi_chu"
        Me.chkGhi_chu.UseVisualStyleBackColor = False
        '
        'chkMonhoc
        '
        resources.ApplyResources(Me.chkMonhoc, "chkMonhoc")
        Me.chkMonhoc.BackColor = System.Drawing.Color.Transparent
        Me.chkMonhoc.Checked = True
        Me.chkMonhoc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMonhoc.Name = "chkMonhoc"
        Me.chkMonhoc.UseVisualStyleBackColor = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'cmbLoai_diem
        '
        resources.ApplyResources(Me.cmbLoai_diem, "cmbLoai_diem")
        Me.cmbLoai_diem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLoai_diem.Items.AddRange(New Object() {resources.GetString("cmbLoai_diem.Items"), resources.GetString("cmbLoai_diem.Items1"), resources.GetString("cmbLoai_diem.Items2"), resources.GetString("cmbLoai_diem.Items3")})
        Me.cmbLoai_diem.Name = "cmbLoai_diem"
        '
        'labSo_ban_ghi
        '
        resources.ApplyResources(Me.labSo_ban_ghi, "labSo_ban_ghi")
        Me.labSo_ban_ghi.BackColor = System.Drawing.Color.Transparent
        Me.labSo_ban_ghi.Name = "labSo_ban_ghi"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Name = "Label5"
        '
        'cmbOrder
        '
        Me.cmbOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOrder.Items.AddRange(New Object() {resources.GetString("cmbOrder.Items"), resources.GetString("cmbOrder.Items1"), resources.GetString("cmbOrder.Items2")})
        resources.ApplyResources(Me.cmbOrder, "cmbOrder")
        Me.cmbOrder.Name = "cmbOrder"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'txtMa_ho_ten
        '
        resources.ApplyResources(Me.txtMa_ho_ten, "txtMa_ho_ten")
        Me.txtMa_ho_ten.Name = "txtMa_ho_ten"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'chkHien_thi_hp_khong_tinh_TBC
        '
        resources.ApplyResources(Me.chkHien_thi_hp_khong_tinh_TBC, "chkHien_thi_hp_khong_tinh_TBC")
        Me.chkHien_thi_hp_khong_tinh_TBC.BackColor = System.Drawing.Color.Transparent
        Me.chkHien_thi_hp_khong_tinh_TBC.Name = "chkHien_thi_hp_khong_tinh_TBC"
        Me.chkHien_thi_hp_khong_tinh_TBC.UseVisualStyleBackColor = False
        '
        'chkHien_thi_diem_TP
        '
        resources.ApplyResources(Me.chkHien_thi_diem_TP, "chkHien_thi_diem_TP")
        Me.chkHien_thi_diem_TP.BackColor = System.Drawing.Color.Transparent
        Me.chkHien_thi_diem_TP.Name = "chkHien_thi_diem_TP"
        Me.chkHien_thi_diem_TP.UseVisualStyleBackColor = False
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'frmTongHopHocKy
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.chkHien_thi_diem_TP)
        Me.Controls.Add(Me.chkHien_thi_hp_khong_tinh_TBC)
        Me.Controls.Add(Me.txtMa_ho_ten)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cmbOrder)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.labSo_ban_ghi)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbPA_xet_hoc_bong)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbLoai_diem)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.chkGhi_chu)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblLan_cap)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.chkMonhoc)
        Me.Controls.Add(Me.fgTongHopKy)
        Me.KeyPreview = True
        Me.Name = "frmTongHopHocKy"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.fgTongHopKy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdTongHop As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents lblLan_cap As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents fgTongHopKy As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbPA_xet_hoc_bong As System.Windows.Forms.ComboBox
    Friend WithEvents C1Report1 As C1.C1Report.C1Report
    Friend WithEvents chkGhi_chu As System.Windows.Forms.CheckBox
    Friend WithEvents chkMonhoc As System.Windows.Forms.CheckBox
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdInBangDiemChiTiet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeKhoaKhoaLop1 As HeKhoaKhoaLop
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbLoai_diem As System.Windows.Forms.ComboBox
    Friend WithEvents labSo_ban_ghi As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdPrintA3ngang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmdBangDiemKiemTraTo1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdBangDiemKiemTraTo2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdLocDiemTongHop As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbOrder As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMa_ho_ten As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chkHien_thi_hp_khong_tinh_TBC As System.Windows.Forms.CheckBox
    Friend WithEvents chkHien_thi_diem_TP As System.Windows.Forms.CheckBox
End Class
