<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmThamSoHeThong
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmThamSoHeThong))
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.cmbNhomThamso = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.grdThamSoHeThong = New System.Windows.Forms.DataGridView
        Me.ID_tham_so = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_tham_so = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gia_tri = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ghi_chu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Active = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.UserName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DateModify = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdThamSoHeThong, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdClose})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'cmbNhomThamso
        '
        Me.cmbNhomThamso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNhomThamso.FormattingEnabled = True
        resources.ApplyResources(Me.cmbNhomThamso, "cmbNhomThamso")
        Me.cmbNhomThamso.Name = "cmbNhomThamso"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'grdThamSoHeThong
        '
        Me.grdThamSoHeThong.AllowUserToAddRows = False
        Me.grdThamSoHeThong.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdThamSoHeThong, "grdThamSoHeThong")
        Me.grdThamSoHeThong.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdThamSoHeThong.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdThamSoHeThong.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.grdThamSoHeThong.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_tham_so, Me.Ten_tham_so, Me.gia_tri, Me.ghi_chu, Me.Active, Me.UserName, Me.DateModify})
        Me.grdThamSoHeThong.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grdThamSoHeThong.Name = "grdThamSoHeThong"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdThamSoHeThong.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        '
        'ID_tham_so
        '
        Me.ID_tham_so.DataPropertyName = "ID_tham_so"
        resources.ApplyResources(Me.ID_tham_so, "ID_tham_so")
        Me.ID_tham_so.Name = "ID_tham_so"
        Me.ID_tham_so.ReadOnly = True
        '
        'Ten_tham_so
        '
        Me.Ten_tham_so.DataPropertyName = "Ten_tham_so"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ten_tham_so.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Ten_tham_so, "Ten_tham_so")
        Me.Ten_tham_so.Name = "Ten_tham_so"
        Me.Ten_tham_so.ReadOnly = True
        '
        'gia_tri
        '
        Me.gia_tri.DataPropertyName = "gia_tri"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.gia_tri.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.gia_tri, "gia_tri")
        Me.gia_tri.Name = "gia_tri"
        '
        'ghi_chu
        '
        Me.ghi_chu.DataPropertyName = "Ghi_chu"
        resources.ApplyResources(Me.ghi_chu, "ghi_chu")
        Me.ghi_chu.Name = "ghi_chu"
        Me.ghi_chu.ReadOnly = True
        '
        'Active
        '
        Me.Active.DataPropertyName = "Active"
        Me.Active.FalseValue = "0"
        resources.ApplyResources(Me.Active, "Active")
        Me.Active.Name = "Active"
        Me.Active.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Active.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Active.TrueValue = "1"
        '
        'UserName
        '
        Me.UserName.DataPropertyName = "UserName"
        resources.ApplyResources(Me.UserName, "UserName")
        Me.UserName.Name = "UserName"
        Me.UserName.ReadOnly = True
        '
        'DateModify
        '
        Me.DateModify.DataPropertyName = "DateModify"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Format = "dd/MM/yyyy"
        Me.DateModify.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.DateModify, "DateModify")
        Me.DateModify.Name = "DateModify"
        Me.DateModify.ReadOnly = True
        '
        'frmThamSoHeThong
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.grdThamSoHeThong)
        Me.Controls.Add(Me.cmbNhomThamso)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmThamSoHeThong"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdThamSoHeThong, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbNhomThamso As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grdThamSoHeThong As System.Windows.Forms.DataGridView
    Friend WithEvents ID_tham_so As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_tham_so As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gia_tri As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ghi_chu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Active As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents UserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DateModify As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
