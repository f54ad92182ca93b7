<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmThongKeKyLuatTheoNhom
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmThongKeKyLuatTheoNhom))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdThongKe = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdPrintMau1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintMau2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintMau3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintMau4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdXuatExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.fgKetQuaThongKe = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbHienThi = New System.Windows.Forms.ComboBox()
        Me.cmbNhomTheo = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbLoaiThongKe = New System.Windows.Forms.ComboBox()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblLan_cap = New System.Windows.Forms.Label()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.C1Chart1 = New C1.Win.C1Chart.C1Chart()
        Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.fgKetQuaThongKe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdThongKe, Me.cmdPrint, Me.cmdXuatExcel, Me.cmdClose})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdThongKe
        '
        Me.cmdThongKe.Image = Global.UniStudent.My.Resources.Resources.Import
        resources.ApplyResources(Me.cmdThongKe, "cmdThongKe")
        Me.cmdThongKe.Name = "cmdThongKe"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrintMau1, Me.cmdPrintMau2, Me.cmdPrintMau3, Me.cmdPrintMau4})
        Me.cmdPrint.Image = Global.UniStudent.My.Resources.Resources.Print
        Me.cmdPrint.Name = "cmdPrint"
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        '
        'cmdPrintMau1
        '
        Me.cmdPrintMau1.Image = Global.UniStudent.My.Resources.Resources.Print
        Me.cmdPrintMau1.Name = "cmdPrintMau1"
        resources.ApplyResources(Me.cmdPrintMau1, "cmdPrintMau1")
        '
        'cmdPrintMau2
        '
        Me.cmdPrintMau2.Image = Global.UniStudent.My.Resources.Resources.Print
        Me.cmdPrintMau2.Name = "cmdPrintMau2"
        resources.ApplyResources(Me.cmdPrintMau2, "cmdPrintMau2")
        '
        'cmdPrintMau3
        '
        Me.cmdPrintMau3.Image = Global.UniStudent.My.Resources.Resources.Print
        Me.cmdPrintMau3.Name = "cmdPrintMau3"
        resources.ApplyResources(Me.cmdPrintMau3, "cmdPrintMau3")
        '
        'cmdPrintMau4
        '
        Me.cmdPrintMau4.Image = Global.UniStudent.My.Resources.Resources.Print
        Me.cmdPrintMau4.Name = "cmdPrintMau4"
        resources.ApplyResources(Me.cmdPrintMau4, "cmdPrintMau4")
        '
        'cmdXuatExcel
        '
        Me.cmdXuatExcel.Image = Global.UniStudent.My.Resources.Resources.excel
        Me.cmdXuatExcel.Name = "cmdXuatExcel"
        resources.ApplyResources(Me.cmdXuatExcel, "cmdXuatExcel")
        '
        'cmdClose
        '
        Me.cmdClose.Image = Global.UniStudent.My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'fgKetQuaThongKe
        '
        Me.fgKetQuaThongKe.AllowEditing = False
        Me.fgKetQuaThongKe.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Both
        Me.fgKetQuaThongKe.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        resources.ApplyResources(Me.fgKetQuaThongKe, "fgKetQuaThongKe")
        Me.fgKetQuaThongKe.BackColor = System.Drawing.Color.White
        Me.fgKetQuaThongKe.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        Me.fgKetQuaThongKe.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.fgKetQuaThongKe.Name = "fgKetQuaThongKe"
        Me.fgKetQuaThongKe.Rows.Count = 0
        Me.fgKetQuaThongKe.Rows.DefaultSize = 22
        Me.fgKetQuaThongKe.Rows.Fixed = 0
        Me.fgKetQuaThongKe.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgKetQuaThongKe.StyleInfo = resources.GetString("fgKetQuaThongKe.StyleInfo")
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'cmbHienThi
        '
        resources.ApplyResources(Me.cmbHienThi, "cmbHienThi")
        Me.cmbHienThi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHienThi.Items.AddRange(New Object() {resources.GetString("cmbHienThi.Items"), resources.GetString("cmbHienThi.Items1")})
        Me.cmbHienThi.Name = "cmbHienThi"
        '
        'cmbNhomTheo
        '
        Me.cmbNhomTheo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNhomTheo.DropDownWidth = 200
        Me.cmbNhomTheo.Items.AddRange(New Object() {resources.GetString("cmbNhomTheo.Items"), resources.GetString("cmbNhomTheo.Items1"), resources.GetString("cmbNhomTheo.Items2"), resources.GetString("cmbNhomTheo.Items3"), resources.GetString("cmbNhomTheo.Items4"), resources.GetString("cmbNhomTheo.Items5")})
        resources.ApplyResources(Me.cmbNhomTheo, "cmbNhomTheo")
        Me.cmbNhomTheo.Name = "cmbNhomTheo"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cmbLoaiThongKe
        '
        Me.cmbLoaiThongKe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLoaiThongKe.DropDownWidth = 200
        Me.cmbLoaiThongKe.Items.AddRange(New Object() {resources.GetString("cmbLoaiThongKe.Items"), resources.GetString("cmbLoaiThongKe.Items1"), resources.GetString("cmbLoaiThongKe.Items2")})
        resources.ApplyResources(Me.cmbLoaiThongKe, "cmbLoaiThongKe")
        Me.cmbLoaiThongKe.Name = "cmbLoaiThongKe"
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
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
        'C1Chart1
        '
        resources.ApplyResources(Me.C1Chart1, "C1Chart1")
        Me.C1Chart1.Name = "C1Chart1"
        Me.C1Chart1.PropBag = resources.GetString("C1Chart1.PropBag")
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'frmThongKeKyLuatTheoNhom
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmbLoaiThongKe)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblLan_cap)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.cmbNhomTheo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbHienThi)
        Me.Controls.Add(Me.C1Chart1)
        Me.Controls.Add(Me.fgKetQuaThongKe)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.Name = "frmThongKeKyLuatTheoNhom"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.fgKetQuaThongKe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdXuatExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents fgKetQuaThongKe As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents HeKhoaKhoaLop1 As UniStudent.HeKhoaKhoaLop
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbHienThi As System.Windows.Forms.ComboBox
    Friend WithEvents cmbNhomTheo As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdThongKe As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbLoaiThongKe As System.Windows.Forms.ComboBox
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblLan_cap As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrintMau1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintMau2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintMau3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintMau4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents C1Chart1 As C1.Win.C1Chart.C1Chart
End Class
