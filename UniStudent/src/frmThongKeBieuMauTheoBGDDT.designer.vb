<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmThongKeBieuMauTheoBGDDT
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmThongKeBieuMauTheoBGDDT))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.cmdThongKe = New System.Windows.Forms.ToolStripButton
        Me.cmdXuatExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbBieu_mau = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.fgKetQuaThongKe = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.txtTu_khoa = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDen_khoa = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ToolStrip1.SuspendLayout()
        CType(Me.fgKetQuaThongKe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdThongKe, Me.cmdXuatExcel, Me.cmdClose})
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
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.BackColor = System.Drawing.SystemColors.ControlLightLight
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
        'cmbBieu_mau
        '
        resources.ApplyResources(Me.cmbBieu_mau, "cmbBieu_mau")
        Me.cmbBieu_mau.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbBieu_mau.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBieu_mau.Items.AddRange(New Object() {resources.GetString("cmbBieu_mau.Items"), resources.GetString("cmbBieu_mau.Items1"), resources.GetString("cmbBieu_mau.Items2"), resources.GetString("cmbBieu_mau.Items3"), resources.GetString("cmbBieu_mau.Items4")})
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
        'txtTu_khoa
        '
        Me.txtTu_khoa.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtTu_khoa, "txtTu_khoa")
        Me.txtTu_khoa.Name = "txtTu_khoa"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtDen_khoa
        '
        Me.txtDen_khoa.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtDen_khoa, "txtDen_khoa")
        Me.txtDen_khoa.Name = "txtDen_khoa"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'frmThongKeBieuMauTheoBGDDT
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtDen_khoa)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtTu_khoa)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.fgKetQuaThongKe)
        Me.Controls.Add(Me.cmbBieu_mau)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmThongKeBieuMauTheoBGDDT"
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
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbBieu_mau As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fgKetQuaThongKe As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents txtTu_khoa As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDen_khoa As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
