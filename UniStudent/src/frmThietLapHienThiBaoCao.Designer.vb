<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmThietLapHienThiBaoCao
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmThietLapHienThiBaoCao))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.grdMauBaoCaoThietLap = New System.Windows.Forms.DataGridView()
        Me.Ten_quyen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nhom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.STT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nhan_cu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nhan_moi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Hide = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ModifyUserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModifyDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkHiden = New System.Windows.Forms.CheckBox()
        Me.txtTen_chuc_nang = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdMauBaoCaoThietLap, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'grdMauBaoCaoThietLap
        '
        Me.grdMauBaoCaoThietLap.AllowUserToAddRows = False
        Me.grdMauBaoCaoThietLap.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdMauBaoCaoThietLap, "grdMauBaoCaoThietLap")
        Me.grdMauBaoCaoThietLap.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdMauBaoCaoThietLap.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMauBaoCaoThietLap.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.grdMauBaoCaoThietLap.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ten_quyen, Me.Nhom, Me.STT, Me.Nhan_cu, Me.Nhan_moi, Me.Hide, Me.ModifyUserName, Me.ModifyDate})
        Me.grdMauBaoCaoThietLap.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grdMauBaoCaoThietLap.Name = "grdMauBaoCaoThietLap"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMauBaoCaoThietLap.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        '
        'Ten_quyen
        '
        Me.Ten_quyen.DataPropertyName = "Ten_quyen"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ten_quyen.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.Ten_quyen, "Ten_quyen")
        Me.Ten_quyen.Name = "Ten_quyen"
        Me.Ten_quyen.ReadOnly = True
        '
        'Nhom
        '
        Me.Nhom.DataPropertyName = "Nhom"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Nhom.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Nhom, "Nhom")
        Me.Nhom.Name = "Nhom"
        Me.Nhom.ReadOnly = True
        '
        'STT
        '
        Me.STT.DataPropertyName = "STT"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.STT.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.STT, "STT")
        Me.STT.Name = "STT"
        Me.STT.ReadOnly = True
        '
        'Nhan_cu
        '
        Me.Nhan_cu.DataPropertyName = "Nhan_cu"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Nhan_cu.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.Nhan_cu, "Nhan_cu")
        Me.Nhan_cu.Name = "Nhan_cu"
        Me.Nhan_cu.ReadOnly = True
        '
        'Nhan_moi
        '
        Me.Nhan_moi.DataPropertyName = "Nhan_moi"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Nhan_moi.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.Nhan_moi, "Nhan_moi")
        Me.Nhan_moi.Name = "Nhan_moi"
        '
        'Hide
        '
        Me.Hide.DataPropertyName = "Hide"
        resources.ApplyResources(Me.Hide, "Hide")
        Me.Hide.Name = "Hide"
        Me.Hide.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Hide.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ModifyUserName
        '
        Me.ModifyUserName.DataPropertyName = "ModifyUserName"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ModifyUserName.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ModifyUserName, "ModifyUserName")
        Me.ModifyUserName.Name = "ModifyUserName"
        Me.ModifyUserName.ReadOnly = True
        '
        'ModifyDate
        '
        Me.ModifyDate.DataPropertyName = "ModifyDate"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "dd/MM/yyyy"
        Me.ModifyDate.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ModifyDate, "ModifyDate")
        Me.ModifyDate.Name = "ModifyDate"
        Me.ModifyDate.ReadOnly = True
        '
        'chkHiden
        '
        resources.ApplyResources(Me.chkHiden, "chkHiden")
        Me.chkHiden.BackColor = System.Drawing.Color.Transparent
        Me.chkHiden.Name = "chkHiden"
        Me.chkHiden.UseVisualStyleBackColor = False
        '
        'txtTen_chuc_nang
        '
        resources.ApplyResources(Me.txtTen_chuc_nang, "txtTen_chuc_nang")
        Me.txtTen_chuc_nang.Name = "txtTen_chuc_nang"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'frmThietLapHienThiBaoCao
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtTen_chuc_nang)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.chkHiden)
        Me.Controls.Add(Me.grdMauBaoCaoThietLap)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmThietLapHienThiBaoCao"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdMauBaoCaoThietLap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdMauBaoCaoThietLap As System.Windows.Forms.DataGridView
    Friend WithEvents Ten_quyen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nhom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents STT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nhan_cu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nhan_moi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hide As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ModifyUserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ModifyDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkHiden As System.Windows.Forms.CheckBox
    Friend WithEvents txtTen_chuc_nang As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
