<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmThongKeBieuMauTheoBLDTBXH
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmThongKeBieuMauTheoBLDTBXH))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.cmdThongKe = New System.Windows.Forms.ToolStripButton
        Me.cmdXuatExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.cmbNam = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbBieu_mau = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.fgKetQuaThongKe = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.dtpTu_ngay = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtpDen_ngay = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdPrintBaocaoTuyenSinh = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintBaocoTotNghiepViecLam = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1.SuspendLayout()
        CType(Me.fgKetQuaThongKe, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.cmdThongKe.Image = Global.UniStudent.My.Resources.Resources.ThongKe
        Me.cmdThongKe.Name = "cmdThongKe"
        resources.ApplyResources(Me.cmdThongKe, "cmdThongKe")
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
        'cmbNam
        '
        Me.cmbNam.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbNam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam, "cmbNam")
        Me.cmbNam.Name = "cmbNam"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'cmbBieu_mau
        '
        resources.ApplyResources(Me.cmbBieu_mau, "cmbBieu_mau")
        Me.cmbBieu_mau.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbBieu_mau.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBieu_mau.Items.AddRange(New Object() {resources.GetString("cmbBieu_mau.Items"), resources.GetString("cmbBieu_mau.Items1")})
        Me.cmbBieu_mau.Name = "cmbBieu_mau"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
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
        'dtpTu_ngay
        '
        Me.dtpTu_ngay.Checked = False
        resources.ApplyResources(Me.dtpTu_ngay, "dtpTu_ngay")
        Me.dtpTu_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTu_ngay.Name = "dtpTu_ngay"
        Me.dtpTu_ngay.ShowCheckBox = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'dtpDen_ngay
        '
        Me.dtpDen_ngay.Checked = False
        resources.ApplyResources(Me.dtpDen_ngay, "dtpDen_ngay")
        Me.dtpDen_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDen_ngay.Name = "dtpDen_ngay"
        Me.dtpDen_ngay.ShowCheckBox = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrintBaocaoTuyenSinh, Me.cmdPrintBaocoTotNghiepViecLam})
        Me.cmdPrint.Image = Global.UniStudent.My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdPrintBaocaoTuyenSinh
        '
        Me.cmdPrintBaocaoTuyenSinh.Image = Global.UniStudent.My.Resources.Resources.Print
        Me.cmdPrintBaocaoTuyenSinh.Name = "cmdPrintBaocaoTuyenSinh"
        resources.ApplyResources(Me.cmdPrintBaocaoTuyenSinh, "cmdPrintBaocaoTuyenSinh")
        '
        'cmdPrintBaocoTotNghiepViecLam
        '
        Me.cmdPrintBaocoTotNghiepViecLam.Image = Global.UniStudent.My.Resources.Resources.Print
        Me.cmdPrintBaocoTotNghiepViecLam.Name = "cmdPrintBaocoTotNghiepViecLam"
        resources.ApplyResources(Me.cmdPrintBaocoTotNghiepViecLam, "cmdPrintBaocoTotNghiepViecLam")
        '
        'frmThongKeBieuMauTheoBLDTBXH
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dtpDen_ngay)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtpTu_ngay)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.fgKetQuaThongKe)
        Me.Controls.Add(Me.cmbBieu_mau)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbNam)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmThongKeBieuMauTheoBLDTBXH"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.fgKetQuaThongKe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdThongKe As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdXuatExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbNam As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbBieu_mau As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fgKetQuaThongKe As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents dtpTu_ngay As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpDen_ngay As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrintBaocaoTuyenSinh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintBaocoTotNghiepViecLam As System.Windows.Forms.ToolStripMenuItem
End Class
