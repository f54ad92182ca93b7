<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmThongKeBienDongSinhVien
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmThongKeBienDongSinhVien))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmbTongHopThu = New System.Windows.Forms.ToolStripButton
        Me.cmdPrintDs = New System.Windows.Forms.ToolStripButton
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.dg = New System.Windows.Forms.DataGridView
        Me.C1Report1 = New C1.C1Report.C1Report
        Me.cmbDenNam = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbDenThang = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop
        Me.cmbTuThang = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbTuNam = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbTongHopThu, Me.cmdPrintDs, Me.cmdExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmbTongHopThu
        '
        Me.cmbTongHopThu.Image = Global.UniStudent.My.Resources.Resources.ThongKe
        resources.ApplyResources(Me.cmbTongHopThu, "cmbTongHopThu")
        Me.cmbTongHopThu.Name = "cmbTongHopThu"
        '
        'cmdPrintDs
        '
        Me.cmdPrintDs.Image = Global.UniStudent.My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrintDs, "cmdPrintDs")
        Me.cmdPrintDs.Name = "cmdPrintDs"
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
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        resources.ApplyResources(Me.dg, "dg")
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Name = "dg"
        Me.dg.RowHeadersVisible = False
        '
        'C1Report1
        '
        Me.C1Report1.ReportDefinition = resources.GetString("C1Report1.ReportDefinition")
        Me.C1Report1.ReportName = "C1Report1"
        '
        'cmbDenNam
        '
        Me.cmbDenNam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbDenNam, "cmbDenNam")
        Me.cmbDenNam.Name = "cmbDenNam"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cmbDenThang
        '
        Me.cmbDenThang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDenThang.Items.AddRange(New Object() {resources.GetString("cmbDenThang.Items"), resources.GetString("cmbDenThang.Items1"), resources.GetString("cmbDenThang.Items2"), resources.GetString("cmbDenThang.Items3"), resources.GetString("cmbDenThang.Items4"), resources.GetString("cmbDenThang.Items5"), resources.GetString("cmbDenThang.Items6"), resources.GetString("cmbDenThang.Items7"), resources.GetString("cmbDenThang.Items8"), resources.GetString("cmbDenThang.Items9"), resources.GetString("cmbDenThang.Items10"), resources.GetString("cmbDenThang.Items11"), resources.GetString("cmbDenThang.Items12")})
        resources.ApplyResources(Me.cmbDenThang, "cmbDenThang")
        Me.cmbDenThang.Name = "cmbDenThang"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'cmbTuThang
        '
        Me.cmbTuThang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTuThang.Items.AddRange(New Object() {resources.GetString("cmbTuThang.Items"), resources.GetString("cmbTuThang.Items1"), resources.GetString("cmbTuThang.Items2"), resources.GetString("cmbTuThang.Items3"), resources.GetString("cmbTuThang.Items4"), resources.GetString("cmbTuThang.Items5"), resources.GetString("cmbTuThang.Items6"), resources.GetString("cmbTuThang.Items7"), resources.GetString("cmbTuThang.Items8"), resources.GetString("cmbTuThang.Items9"), resources.GetString("cmbTuThang.Items10"), resources.GetString("cmbTuThang.Items11"), resources.GetString("cmbTuThang.Items12")})
        resources.ApplyResources(Me.cmbTuThang, "cmbTuThang")
        Me.cmbTuThang.Name = "cmbTuThang"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'cmbTuNam
        '
        Me.cmbTuNam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbTuNam, "cmbTuNam")
        Me.cmbTuNam.Name = "cmbTuNam"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'frmThongKeBienDongSinhVien
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cmbTuThang)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbTuNam)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbDenThang)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbDenNam)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "frmThongKeBienDongSinhVien"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbTongHopThu As System.Windows.Forms.ToolStripButton
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents C1Report1 As C1.C1Report.C1Report
    Friend WithEvents cmdPrintDs As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeKhoaKhoaLop1 As UniStudent.HeKhoaKhoaLop
    Friend WithEvents cmbDenNam As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbDenThang As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbTuThang As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbTuNam As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
