<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHienThiTruong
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHienThiTruong))
        Me.lsvDanh_sach = New System.Windows.Forms.ListView()
        Me.trvFields = New System.Windows.Forms.TreeView()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
        Me.cmdUp = New Janus.Windows.EditControls.UIButton()
        Me.cmdDown = New Janus.Windows.EditControls.UIButton()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdFieldDefault = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.radTruong_he_thong = New System.Windows.Forms.RadioButton()
        Me.radTruong_nguoi_dung = New System.Windows.Forms.RadioButton()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'lsvDanh_sach
        '
        Me.lsvDanh_sach.FullRowSelect = True
        Me.lsvDanh_sach.GridLines = True
        Me.lsvDanh_sach.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        resources.ApplyResources(Me.lsvDanh_sach, "lsvDanh_sach")
        Me.lsvDanh_sach.MultiSelect = False
        Me.lsvDanh_sach.Name = "lsvDanh_sach"
        Me.lsvDanh_sach.UseCompatibleStateImageBehavior = False
        Me.lsvDanh_sach.View = System.Windows.Forms.View.Details
        '
        'trvFields
        '
        resources.ApplyResources(Me.trvFields, "trvFields")
        Me.trvFields.CheckBoxes = True
        Me.trvFields.ImageList = Me.ImageList
        Me.trvFields.Name = "trvFields"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "orange_folder.png")
        Me.ImageList.Images.SetKeyName(1, "checklist.png")
        '
        'UiGroupBox1
        '
        resources.ApplyResources(Me.UiGroupBox1, "UiGroupBox1")
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.Controls.Add(Me.trvFields)
        Me.UiGroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.UiGroupBox1.Name = "UiGroupBox1"
        '
        'UiGroupBox2
        '
        resources.ApplyResources(Me.UiGroupBox2, "UiGroupBox2")
        Me.UiGroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox2.Controls.Add(Me.lsvDanh_sach)
        Me.UiGroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.UiGroupBox2.Name = "UiGroupBox2"
        '
        'cmdUp
        '
        Me.cmdUp.Image = Global.UniStudent.My.Resources.Resources.Add
        resources.ApplyResources(Me.cmdUp, "cmdUp")
        Me.cmdUp.Name = "cmdUp"
        '
        'cmdDown
        '
        Me.cmdDown.Image = Global.UniStudent.My.Resources.Resources.Remove
        resources.ApplyResources(Me.cmdDown, "cmdDown")
        Me.cmdDown.Name = "cmdDown"
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdFieldDefault, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSave
        '
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Image = Global.UniStudent.My.Resources.Resources.Save
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdFieldDefault
        '
        resources.ApplyResources(Me.cmdFieldDefault, "cmdFieldDefault")
        Me.cmdFieldDefault.Image = Global.UniStudent.My.Resources.Resources.Folder
        Me.cmdFieldDefault.Name = "cmdFieldDefault"
        '
        'cmdClose
        '
        Me.cmdClose.Image = Global.UniStudent.My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'radTruong_he_thong
        '
        resources.ApplyResources(Me.radTruong_he_thong, "radTruong_he_thong")
        Me.radTruong_he_thong.BackColor = System.Drawing.Color.Transparent
        Me.radTruong_he_thong.Checked = True
        Me.radTruong_he_thong.Name = "radTruong_he_thong"
        Me.radTruong_he_thong.TabStop = True
        Me.radTruong_he_thong.UseVisualStyleBackColor = False
        '
        'radTruong_nguoi_dung
        '
        resources.ApplyResources(Me.radTruong_nguoi_dung, "radTruong_nguoi_dung")
        Me.radTruong_nguoi_dung.BackColor = System.Drawing.Color.Transparent
        Me.radTruong_nguoi_dung.Name = "radTruong_nguoi_dung"
        Me.radTruong_nguoi_dung.UseVisualStyleBackColor = False
        '
        'frmHienThiTruong
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.radTruong_nguoi_dung)
        Me.Controls.Add(Me.radTruong_he_thong)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.cmdDown)
        Me.Controls.Add(Me.cmdUp)
        Me.Controls.Add(Me.UiGroupBox2)
        Me.Controls.Add(Me.UiGroupBox1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHienThiTruong"
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lsvDanh_sach As System.Windows.Forms.ListView
    Friend WithEvents trvFields As System.Windows.Forms.TreeView
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents cmdUp As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdDown As Janus.Windows.EditControls.UIButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Public WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Public WithEvents cmdFieldDefault As System.Windows.Forms.ToolStripButton
    Friend WithEvents radTruong_he_thong As System.Windows.Forms.RadioButton
    Friend WithEvents radTruong_nguoi_dung As System.Windows.Forms.RadioButton
End Class
