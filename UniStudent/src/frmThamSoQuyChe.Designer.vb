<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmThamSoQuyChe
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmThamSoQuyChe))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.grdThamSoQC = New System.Windows.Forms.DataGridView()
        Me.Quy_che = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ma_tham_so = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_tham_so = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gia_tri = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Active = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DateModify = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmbQuy_che = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbNhom = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbTrang_thai = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdThamSoQC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdPrint, Me.cmdClose})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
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
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'grdThamSoQC
        '
        Me.grdThamSoQC.AllowUserToAddRows = False
        Me.grdThamSoQC.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdThamSoQC, "grdThamSoQC")
        Me.grdThamSoQC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdThamSoQC.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdThamSoQC.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdThamSoQC.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Quy_che, Me.Ma_tham_so, Me.Ten_tham_so, Me.Gia_tri, Me.Active, Me.DateModify, Me.UserName})
        Me.grdThamSoQC.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grdThamSoQC.Name = "grdThamSoQC"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdThamSoQC.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        '
        'Quy_che
        '
        Me.Quy_che.DataPropertyName = "Quy_che"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Quy_che.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.Quy_che, "Quy_che")
        Me.Quy_che.Name = "Quy_che"
        Me.Quy_che.ReadOnly = True
        '
        'Ma_tham_so
        '
        Me.Ma_tham_so.DataPropertyName = "Ma_tham_so"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ma_tham_so.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Ma_tham_so, "Ma_tham_so")
        Me.Ma_tham_so.Name = "Ma_tham_so"
        Me.Ma_tham_so.ReadOnly = True
        '
        'Ten_tham_so
        '
        Me.Ten_tham_so.DataPropertyName = "Ten_tham_so"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ten_tham_so.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Ten_tham_so, "Ten_tham_so")
        Me.Ten_tham_so.Name = "Ten_tham_so"
        Me.Ten_tham_so.ReadOnly = True
        '
        'Gia_tri
        '
        Me.Gia_tri.DataPropertyName = "Gia_tri"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Gia_tri.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Gia_tri, "Gia_tri")
        Me.Gia_tri.Name = "Gia_tri"
        '
        'Active
        '
        Me.Active.DataPropertyName = "Active"
        resources.ApplyResources(Me.Active, "Active")
        Me.Active.Name = "Active"
        Me.Active.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Active.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DateModify
        '
        Me.DateModify.DataPropertyName = "DateModify"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DateModify.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.DateModify, "DateModify")
        Me.DateModify.Name = "DateModify"
        Me.DateModify.ReadOnly = True
        '
        'UserName
        '
        Me.UserName.DataPropertyName = "UserName"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.UserName.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.UserName, "UserName")
        Me.UserName.Name = "UserName"
        Me.UserName.ReadOnly = True
        '
        'cmbQuy_che
        '
        resources.ApplyResources(Me.cmbQuy_che, "cmbQuy_che")
        Me.cmbQuy_che.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbQuy_che.Name = "cmbQuy_che"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Name = "Label6"
        '
        'cmbNhom
        '
        resources.ApplyResources(Me.cmbNhom, "cmbNhom")
        Me.cmbNhom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNhom.Items.AddRange(New Object() {resources.GetString("cmbNhom.Items"), resources.GetString("cmbNhom.Items1"), resources.GetString("cmbNhom.Items2"), resources.GetString("cmbNhom.Items3")})
        Me.cmbNhom.Name = "cmbNhom"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Name = "Label1"
        '
        'cmbTrang_thai
        '
        resources.ApplyResources(Me.cmbTrang_thai, "cmbTrang_thai")
        Me.cmbTrang_thai.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTrang_thai.Items.AddRange(New Object() {resources.GetString("cmbTrang_thai.Items"), resources.GetString("cmbTrang_thai.Items1"), resources.GetString("cmbTrang_thai.Items2")})
        Me.cmbTrang_thai.Name = "cmbTrang_thai"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Name = "Label2"
        '
        'frmThamSoQuyChe
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cmbTrang_thai)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbNhom)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbQuy_che)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.grdThamSoQC)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.Name = "frmThamSoQuyChe"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdThamSoQC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdThamSoQC As System.Windows.Forms.DataGridView
    Friend WithEvents cmbQuy_che As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbNhom As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbTrang_thai As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents Quy_che As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_tham_so As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_tham_so As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gia_tri As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Active As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DateModify As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserName As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
