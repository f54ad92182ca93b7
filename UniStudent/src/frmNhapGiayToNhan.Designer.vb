<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNhapGiayToNhan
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNhapGiayToNhan))
        Dim dataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.PrintNop = New System.Windows.Forms.ToolStripButton
        Me.cmdPrintThieu = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.optAll = New System.Windows.Forms.CheckBox
        Me.grdDanhSachSinhVien = New System.Windows.Forms.DataGridView
        Me.ID_sv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.grdGiayToConThieu = New System.Windows.Forms.DataGridView
        Me.ChonGTT = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.ID_giay_to_thieu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_giay_to_thieu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.grdGiayToNop = New System.Windows.Forms.DataGridView
        Me.ChonGT = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.ID_giay_to_nop = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_giay_to = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblSo_sv = New System.Windows.Forms.Label
        Me.chkCheckAllNop = New System.Windows.Forms.CheckBox
        Me.trvLop = New UniStudent.TreeViewLop
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdDanhSachSinhVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdGiayToConThieu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdGiayToNop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdDelete, Me.PrintNop, Me.cmdPrintThieu, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSave
        '
        Me.cmdSave.Image = Global.UniStudent.My.Resources.Resources.Add
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = Global.UniStudent.My.Resources.Resources.Remove
        resources.ApplyResources(Me.cmdDelete, "cmdDelete")
        Me.cmdDelete.Name = "cmdDelete"
        '
        'PrintNop
        '
        Me.PrintNop.Image = Global.UniStudent.My.Resources.Resources.Print
        resources.ApplyResources(Me.PrintNop, "PrintNop")
        Me.PrintNop.Name = "PrintNop"
        '
        'cmdPrintThieu
        '
        Me.cmdPrintThieu.Image = Global.UniStudent.My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrintThieu, "cmdPrintThieu")
        Me.cmdPrintThieu.Name = "cmdPrintThieu"
        '
        'cmdClose
        '
        Me.cmdClose.Image = Global.UniStudent.My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'optAll
        '
        Me.optAll.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.optAll, "optAll")
        Me.optAll.Name = "optAll"
        Me.optAll.UseVisualStyleBackColor = False
        '
        'grdDanhSachSinhVien
        '
        Me.grdDanhSachSinhVien.AllowUserToAddRows = False
        Me.grdDanhSachSinhVien.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdDanhSachSinhVien, "grdDanhSachSinhVien")
        Me.grdDanhSachSinhVien.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdDanhSachSinhVien.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        dataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.AppWorkspace
        dataGridViewCellStyle13.Font = New System.Drawing.Font("Arial", 10.0!)
        dataGridViewCellStyle13.ForeColor = System.Drawing.Color.CadetBlue
        dataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachSinhVien.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle13
        Me.grdDanhSachSinhVien.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDanhSachSinhVien.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_sv, Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh})
        Me.grdDanhSachSinhVien.Name = "grdDanhSachSinhVien"
        dataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle16.BackColor = System.Drawing.Color.Red
        dataGridViewCellStyle16.Font = New System.Drawing.Font("Arial", 10.0!)
        dataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        dataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachSinhVien.RowHeadersDefaultCellStyle = dataGridViewCellStyle16
        Me.grdDanhSachSinhVien.RowHeadersVisible = False
        '
        'ID_sv
        '
        Me.ID_sv.DataPropertyName = "ID_sv"
        resources.ApplyResources(Me.ID_sv, "ID_sv")
        Me.ID_sv.Name = "ID_sv"
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle3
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
        'Ngay_sinh
        '
        Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "dd/MM/yyyy"
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        '
        'grdGiayToConThieu
        '
        Me.grdGiayToConThieu.AllowUserToAddRows = False
        Me.grdGiayToConThieu.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdGiayToConThieu, "grdGiayToConThieu")
        Me.grdGiayToConThieu.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdGiayToConThieu.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        dataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.AppWorkspace
        dataGridViewCellStyle14.Font = New System.Drawing.Font("Arial", 10.0!)
        dataGridViewCellStyle14.ForeColor = System.Drawing.Color.CadetBlue
        dataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdGiayToConThieu.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle14
        Me.grdGiayToConThieu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdGiayToConThieu.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ChonGTT, Me.ID_giay_to_thieu, Me.Ten_giay_to_thieu})
        Me.grdGiayToConThieu.Name = "grdGiayToConThieu"
        dataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle17.BackColor = System.Drawing.Color.Red
        dataGridViewCellStyle17.Font = New System.Drawing.Font("Arial", 10.0!)
        dataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        dataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdGiayToConThieu.RowHeadersDefaultCellStyle = dataGridViewCellStyle17
        Me.grdGiayToConThieu.RowHeadersVisible = False
        '
        'ChonGTT
        '
        Me.ChonGTT.DataPropertyName = "Chon"
        Me.ChonGTT.FalseValue = "False"
        resources.ApplyResources(Me.ChonGTT, "ChonGTT")
        Me.ChonGTT.Name = "ChonGTT"
        Me.ChonGTT.TrueValue = "True"
        '
        'ID_giay_to_thieu
        '
        Me.ID_giay_to_thieu.DataPropertyName = "ID_giay_to"
        resources.ApplyResources(Me.ID_giay_to_thieu, "ID_giay_to_thieu")
        Me.ID_giay_to_thieu.Name = "ID_giay_to_thieu"
        '
        'Ten_giay_to_thieu
        '
        Me.Ten_giay_to_thieu.DataPropertyName = "Ten_giay_to"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ten_giay_to_thieu.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.Ten_giay_to_thieu, "Ten_giay_to_thieu")
        Me.Ten_giay_to_thieu.Name = "Ten_giay_to_thieu"
        Me.Ten_giay_to_thieu.ReadOnly = True
        '
        'grdGiayToNop
        '
        Me.grdGiayToNop.AllowUserToAddRows = False
        Me.grdGiayToNop.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdGiayToNop, "grdGiayToNop")
        Me.grdGiayToNop.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdGiayToNop.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        dataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.AppWorkspace
        dataGridViewCellStyle15.Font = New System.Drawing.Font("Arial", 10.0!)
        dataGridViewCellStyle15.ForeColor = System.Drawing.Color.CadetBlue
        dataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdGiayToNop.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle15
        Me.grdGiayToNop.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdGiayToNop.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ChonGT, Me.ID_giay_to_nop, Me.Ten_giay_to})
        Me.grdGiayToNop.Name = "grdGiayToNop"
        dataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle1.BackColor = System.Drawing.Color.Red
        dataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!)
        dataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        dataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdGiayToNop.RowHeadersDefaultCellStyle = dataGridViewCellStyle1
        Me.grdGiayToNop.RowHeadersVisible = False
        '
        'ChonGT
        '
        Me.ChonGT.DataPropertyName = "Chon"
        Me.ChonGT.FalseValue = "False"
        resources.ApplyResources(Me.ChonGT, "ChonGT")
        Me.ChonGT.Name = "ChonGT"
        Me.ChonGT.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ChonGT.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ChonGT.TrueValue = "True"
        '
        'ID_giay_to_nop
        '
        Me.ID_giay_to_nop.DataPropertyName = "ID_giay_to"
        resources.ApplyResources(Me.ID_giay_to_nop, "ID_giay_to_nop")
        Me.ID_giay_to_nop.Name = "ID_giay_to_nop"
        '
        'Ten_giay_to
        '
        Me.Ten_giay_to.DataPropertyName = "Ten_giay_to"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ten_giay_to.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Ten_giay_to, "Ten_giay_to")
        Me.Ten_giay_to.Name = "Ten_giay_to"
        Me.Ten_giay_to.ReadOnly = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'lblSo_sv
        '
        resources.ApplyResources(Me.lblSo_sv, "lblSo_sv")
        Me.lblSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.lblSo_sv.ForeColor = System.Drawing.Color.Red
        Me.lblSo_sv.Name = "lblSo_sv"
        '
        'chkCheckAllNop
        '
        Me.chkCheckAllNop.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkCheckAllNop, "chkCheckAllNop")
        Me.chkCheckAllNop.Name = "chkCheckAllNop"
        Me.chkCheckAllNop.UseVisualStyleBackColor = False
        '
        'trvLop
        '
        resources.ApplyResources(Me.trvLop, "trvLop")
        Me.trvLop.BackColor = System.Drawing.Color.Transparent
        Me.trvLop.dtLop = Nothing
        Me.trvLop.Name = "trvLop"
        '
        'frmNhapGiayToNhan
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lblSo_sv)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.grdGiayToNop)
        Me.Controls.Add(Me.grdGiayToConThieu)
        Me.Controls.Add(Me.grdDanhSachSinhVien)
        Me.Controls.Add(Me.chkCheckAllNop)
        Me.Controls.Add(Me.optAll)
        Me.Controls.Add(Me.trvLop)
        Me.Controls.Add(Me.ToolStrip)
        Me.Name = "frmNhapGiayToNhan"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdDanhSachSinhVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdGiayToConThieu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdGiayToNop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrintThieu As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents trvLop As UniStudent.TreeViewLop
    Friend WithEvents optAll As System.Windows.Forms.CheckBox
    Friend WithEvents grdDanhSachSinhVien As System.Windows.Forms.DataGridView
    Friend WithEvents grdGiayToConThieu As System.Windows.Forms.DataGridView
    Friend WithEvents grdGiayToNop As System.Windows.Forms.DataGridView
    Friend WithEvents PrintNop As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents lblSo_sv As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkCheckAllNop As System.Windows.Forms.CheckBox
    Friend WithEvents ChonGTT As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ID_giay_to_thieu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_giay_to_thieu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ChonGT As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ID_giay_to_nop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_giay_to As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
