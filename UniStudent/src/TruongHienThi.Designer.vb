<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TruongHienThi
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TruongHienThi))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdTruongSTT = New System.Windows.Forms.ToolStripButton()
        Me.trvFields = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdTruongSTT})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdTruongSTT
        '
        resources.ApplyResources(Me.cmdTruongSTT, "cmdTruongSTT")
        Me.cmdTruongSTT.Image = My.Resources.Resources.Folder
        Me.cmdTruongSTT.Name = "cmdTruongSTT"
        '
        'trvFields
        '
        Me.trvFields.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.trvFields.CheckBoxes = True
        resources.ApplyResources(Me.trvFields, "trvFields")
        Me.trvFields.FullRowSelect = True
        Me.trvFields.ImageList = Me.ImageList1
        Me.trvFields.Name = "trvFields"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "orange_folder.png")
        Me.ImageList1.Images.SetKeyName(1, "checklist.png")
        '
        'TruongHienThi
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.trvFields)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "TruongHienThi"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents trvFields As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents cmdTruongSTT As System.Windows.Forms.ToolStripButton
End Class
