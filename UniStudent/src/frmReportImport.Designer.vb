<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportImport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportImport))
        Me.txtTen_cao_cao = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFile_bao_cao = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdReportLib = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.OpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.cmdOpenFile = New System.Windows.Forms.Button()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtTen_cao_cao
        '
        Me.txtTen_cao_cao.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtTen_cao_cao, "txtTen_cao_cao")
        Me.txtTen_cao_cao.Name = "txtTen_cao_cao"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtFile_bao_cao
        '
        Me.txtFile_bao_cao.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtFile_bao_cao, "txtFile_bao_cao")
        Me.txtFile_bao_cao.Name = "txtFile_bao_cao"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdReportLib, Me.cmdClose})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdAdd
        '
        resources.ApplyResources(Me.cmdAdd, "cmdAdd")
        Me.cmdAdd.Image = My.Resources.Resources.Save
        Me.cmdAdd.Name = "cmdAdd"
        '
        'cmdReportLib
        '
        resources.ApplyResources(Me.cmdReportLib, "cmdReportLib")
        Me.cmdReportLib.Image = My.Resources.Resources.search_pointer
        Me.cmdReportLib.Name = "cmdReportLib"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'OpenFile
        '
        Me.OpenFile.FileName = "OpenFileDialog1"
        '
        'cmdOpenFile
        '
        resources.ApplyResources(Me.cmdOpenFile, "cmdOpenFile")
        Me.cmdOpenFile.ForeColor = System.Drawing.Color.Brown
        Me.cmdOpenFile.Image = My.Resources.Resources.Folder
        Me.cmdOpenFile.Name = "cmdOpenFile"
        '
        'frmReportImport
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmdOpenFile)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.txtTen_cao_cao)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtFile_bao_cao)
        Me.Controls.Add(Me.Label3)
        Me.Name = "frmReportImport"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtTen_cao_cao As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFile_bao_cao As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Public WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdOpenFile As System.Windows.Forms.Button
    Public WithEvents cmdReportLib As System.Windows.Forms.ToolStripButton
End Class
