<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmThongKeTuyenSinh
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmThongKeTuyenSinh))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.cmdThongKe = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton
        Me.cmdXuatExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.fgKetQuaThongKe = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbHienThi = New System.Windows.Forms.ComboBox
        Me.cmbID_he = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.C1Chart1 = New C1.Win.C1Chart.C1Chart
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
        Me.cmdThongKe.Image = My.Resources.Resources.Import
        resources.ApplyResources(Me.cmdThongKe, "cmdThongKe")
        Me.cmdThongKe.Name = "cmdThongKe"
        '
        'cmdPrint
        '
        Me.cmdPrint.Image = My.Resources.Resources.Print
        Me.cmdPrint.Name = "cmdPrint"
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        '
        'cmdXuatExcel
        '
        Me.cmdXuatExcel.Image = My.Resources.Resources.excel
        Me.cmdXuatExcel.Name = "cmdXuatExcel"
        resources.ApplyResources(Me.cmdXuatExcel, "cmdXuatExcel")
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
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
        'cmbID_he
        '
        Me.cmbID_he.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_he.DropDownWidth = 200
        Me.cmbID_he.Items.AddRange(New Object() {resources.GetString("cmbID_he.Items"), resources.GetString("cmbID_he.Items1"), resources.GetString("cmbID_he.Items2"), resources.GetString("cmbID_he.Items3"), resources.GetString("cmbID_he.Items4"), resources.GetString("cmbID_he.Items5")})
        resources.ApplyResources(Me.cmbID_he, "cmbID_he")
        Me.cmbID_he.Name = "cmbID_he"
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
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'C1Chart1
        '
        resources.ApplyResources(Me.C1Chart1, "C1Chart1")
        Me.C1Chart1.Name = "C1Chart1"
        Me.C1Chart1.PropBag = resources.GetString("C1Chart1.PropBag")
        '
        'frmThongKeTuyenSinh
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbID_he)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbHienThi)
        Me.Controls.Add(Me.C1Chart1)
        Me.Controls.Add(Me.fgKetQuaThongKe)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.Name = "frmThongKeTuyenSinh"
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
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbHienThi As System.Windows.Forms.ComboBox
    Friend WithEvents cmbID_he As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdThongKe As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents C1Chart1 As C1.Win.C1Chart.C1Chart
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
End Class
