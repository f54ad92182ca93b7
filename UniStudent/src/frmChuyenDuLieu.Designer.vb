<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChuyenDuLieu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChuyenDuLieu))
        Me.grpResult = New System.Windows.Forms.GroupBox
        Me.chkTu_dong_thiet_lap_truong = New System.Windows.Forms.CheckBox
        Me.lsvTruong_anh_xa = New System.Windows.Forms.ListView
        Me.grpTen_truong_SQL = New System.Windows.Forms.GroupBox
        Me.lsvTen_truong_SQL = New System.Windows.Forms.ListView
        Me.grpTen_truong_ODBC = New System.Windows.Forms.GroupBox
        Me.lsvTen_truong_ODBC = New System.Windows.Forms.ListView
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdUpdate = New System.Windows.Forms.ToolStripButton
        Me.cmdImportData = New System.Windows.Forms.ToolStripButton
        Me.cmdFileMau = New System.Windows.Forms.ToolStripButton
        Me.cmdViewData = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripProgressBar = New System.Windows.Forms.ToolStripProgressBar
        Me.btnLuu_TL = New System.Windows.Forms.Button
        Me.btnDel = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.OpenFile = New System.Windows.Forms.OpenFileDialog
        Me.ErrPro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmbFont = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmdOpenFile = New System.Windows.Forms.Button
        Me.lblBang_tinh = New System.Windows.Forms.Label
        Me.cmbChonSheet = New System.Windows.Forms.ComboBox
        Me.dlgSaveFile = New System.Windows.Forms.SaveFileDialog
        Me.grpResult.SuspendLayout()
        Me.grpTen_truong_SQL.SuspendLayout()
        Me.grpTen_truong_ODBC.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpResult
        '
        resources.ApplyResources(Me.grpResult, "grpResult")
        Me.grpResult.BackColor = System.Drawing.Color.Transparent
        Me.grpResult.Controls.Add(Me.chkTu_dong_thiet_lap_truong)
        Me.grpResult.Controls.Add(Me.lsvTruong_anh_xa)
        Me.grpResult.Name = "grpResult"
        Me.grpResult.TabStop = False
        '
        'chkTu_dong_thiet_lap_truong
        '
        Me.chkTu_dong_thiet_lap_truong.Checked = True
        Me.chkTu_dong_thiet_lap_truong.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkTu_dong_thiet_lap_truong, "chkTu_dong_thiet_lap_truong")
        Me.chkTu_dong_thiet_lap_truong.Name = "chkTu_dong_thiet_lap_truong"
        Me.chkTu_dong_thiet_lap_truong.UseVisualStyleBackColor = True
        '
        'lsvTruong_anh_xa
        '
        resources.ApplyResources(Me.lsvTruong_anh_xa, "lsvTruong_anh_xa")
        Me.lsvTruong_anh_xa.CheckBoxes = True
        Me.lsvTruong_anh_xa.FullRowSelect = True
        Me.lsvTruong_anh_xa.GridLines = True
        Me.lsvTruong_anh_xa.Name = "lsvTruong_anh_xa"
        Me.lsvTruong_anh_xa.UseCompatibleStateImageBehavior = False
        Me.lsvTruong_anh_xa.View = System.Windows.Forms.View.Details
        '
        'grpTen_truong_SQL
        '
        resources.ApplyResources(Me.grpTen_truong_SQL, "grpTen_truong_SQL")
        Me.grpTen_truong_SQL.BackColor = System.Drawing.Color.Transparent
        Me.grpTen_truong_SQL.Controls.Add(Me.lsvTen_truong_SQL)
        Me.grpTen_truong_SQL.Name = "grpTen_truong_SQL"
        Me.grpTen_truong_SQL.TabStop = False
        '
        'lsvTen_truong_SQL
        '
        resources.ApplyResources(Me.lsvTen_truong_SQL, "lsvTen_truong_SQL")
        Me.lsvTen_truong_SQL.CheckBoxes = True
        Me.lsvTen_truong_SQL.FullRowSelect = True
        Me.lsvTen_truong_SQL.GridLines = True
        Me.lsvTen_truong_SQL.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lsvTen_truong_SQL.MultiSelect = False
        Me.lsvTen_truong_SQL.Name = "lsvTen_truong_SQL"
        Me.lsvTen_truong_SQL.UseCompatibleStateImageBehavior = False
        Me.lsvTen_truong_SQL.View = System.Windows.Forms.View.Details
        '
        'grpTen_truong_ODBC
        '
        resources.ApplyResources(Me.grpTen_truong_ODBC, "grpTen_truong_ODBC")
        Me.grpTen_truong_ODBC.BackColor = System.Drawing.Color.Transparent
        Me.grpTen_truong_ODBC.Controls.Add(Me.lsvTen_truong_ODBC)
        Me.grpTen_truong_ODBC.Name = "grpTen_truong_ODBC"
        Me.grpTen_truong_ODBC.TabStop = False
        '
        'lsvTen_truong_ODBC
        '
        resources.ApplyResources(Me.lsvTen_truong_ODBC, "lsvTen_truong_ODBC")
        Me.lsvTen_truong_ODBC.CheckBoxes = True
        Me.lsvTen_truong_ODBC.FullRowSelect = True
        Me.lsvTen_truong_ODBC.GridLines = True
        Me.lsvTen_truong_ODBC.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lsvTen_truong_ODBC.Name = "lsvTen_truong_ODBC"
        Me.lsvTen_truong_ODBC.UseCompatibleStateImageBehavior = False
        Me.lsvTen_truong_ODBC.View = System.Windows.Forms.View.Details
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdUpdate, Me.cmdImportData, Me.cmdFileMau, Me.cmdViewData, Me.cmdClose, Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.ToolStripProgressBar})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdUpdate
        '
        resources.ApplyResources(Me.cmdUpdate, "cmdUpdate")
        Me.cmdUpdate.Image = My.Resources.Resources.Save
        Me.cmdUpdate.Name = "cmdUpdate"
        '
        'cmdImportData
        '
        resources.ApplyResources(Me.cmdImportData, "cmdImportData")
        Me.cmdImportData.Image = My.Resources.Resources.Import
        Me.cmdImportData.Name = "cmdImportData"
        '
        'cmdFileMau
        '
        resources.ApplyResources(Me.cmdFileMau, "cmdFileMau")
        Me.cmdFileMau.Image = My.Resources.Resources.excel
        Me.cmdFileMau.Name = "cmdFileMau"
        '
        'cmdViewData
        '
        Me.cmdViewData.Image = My.Resources.Resources.View
        resources.ApplyResources(Me.cmdViewData, "cmdViewData")
        Me.cmdViewData.Name = "cmdViewData"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        '
        'ToolStripProgressBar
        '
        Me.ToolStripProgressBar.Name = "ToolStripProgressBar"
        resources.ApplyResources(Me.ToolStripProgressBar, "ToolStripProgressBar")
        '
        'btnLuu_TL
        '
        resources.ApplyResources(Me.btnLuu_TL, "btnLuu_TL")
        Me.btnLuu_TL.BackColor = System.Drawing.Color.Transparent
        Me.btnLuu_TL.ForeColor = System.Drawing.Color.Brown
        Me.btnLuu_TL.Image = My.Resources.Resources.Save
        Me.btnLuu_TL.Name = "btnLuu_TL"
        Me.btnLuu_TL.UseVisualStyleBackColor = False
        '
        'btnDel
        '
        resources.ApplyResources(Me.btnDel, "btnDel")
        Me.btnDel.BackColor = System.Drawing.Color.Transparent
        Me.btnDel.ForeColor = System.Drawing.Color.Brown
        Me.btnDel.Image = My.Resources.Resources.Delete
        Me.btnDel.Name = "btnDel"
        Me.btnDel.UseVisualStyleBackColor = False
        '
        'btnAdd
        '
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.BackColor = System.Drawing.Color.Transparent
        Me.btnAdd.ForeColor = System.Drawing.Color.Brown
        Me.btnAdd.Image = My.Resources.Resources.Add
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'ErrPro
        '
        Me.ErrPro.ContainerControl = Me
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.cmbFont)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.cmdOpenFile)
        Me.GroupBox1.Controls.Add(Me.lblBang_tinh)
        Me.GroupBox1.Controls.Add(Me.cmbChonSheet)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'cmbFont
        '
        Me.cmbFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbFont, "cmbFont")
        Me.cmbFont.Name = "cmbFont"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'cmdOpenFile
        '
        resources.ApplyResources(Me.cmdOpenFile, "cmdOpenFile")
        Me.cmdOpenFile.ForeColor = System.Drawing.Color.Brown
        Me.cmdOpenFile.Image = My.Resources.Resources.Folder
        Me.cmdOpenFile.Name = "cmdOpenFile"
        '
        'lblBang_tinh
        '
        resources.ApplyResources(Me.lblBang_tinh, "lblBang_tinh")
        Me.lblBang_tinh.Name = "lblBang_tinh"
        '
        'cmbChonSheet
        '
        Me.cmbChonSheet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbChonSheet, "cmbChonSheet")
        Me.cmbChonSheet.Name = "cmbChonSheet"
        '
        'frmChuyenDuLieu
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnLuu_TL)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnDel)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.grpTen_truong_SQL)
        Me.Controls.Add(Me.grpTen_truong_ODBC)
        Me.Controls.Add(Me.grpResult)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmChuyenDuLieu"
        Me.grpResult.ResumeLayout(False)
        Me.grpTen_truong_SQL.ResumeLayout(False)
        Me.grpTen_truong_ODBC.ResumeLayout(False)
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpResult As System.Windows.Forms.GroupBox
    Friend WithEvents btnLuu_TL As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents lsvTruong_anh_xa As System.Windows.Forms.ListView
    Friend WithEvents grpTen_truong_SQL As System.Windows.Forms.GroupBox
    Friend WithEvents lsvTen_truong_SQL As System.Windows.Forms.ListView
    Friend WithEvents grpTen_truong_ODBC As System.Windows.Forms.GroupBox
    Friend WithEvents lsvTen_truong_ODBC As System.Windows.Forms.ListView
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Public WithEvents cmdImportData As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdViewData As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ErrPro As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripProgressBar As System.Windows.Forms.ToolStripProgressBar
    Public WithEvents cmdUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbFont As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdOpenFile As System.Windows.Forms.Button
    Friend WithEvents lblBang_tinh As System.Windows.Forms.Label
    Friend WithEvents cmbChonSheet As System.Windows.Forms.ComboBox
    Friend WithEvents chkTu_dong_thiet_lap_truong As System.Windows.Forms.CheckBox
    Public WithEvents cmdFileMau As System.Windows.Forms.ToolStripButton
    Friend WithEvents dlgSaveFile As System.Windows.Forms.SaveFileDialog

End Class
