<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKyLuatXoaAn
    Inherits System.Windows.Forms.Form

    'Form ghi đè dạng Dispose để dọn dẹp danh sách thành phần.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Yêu cầu bởi Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Ghi chú: Thủ tục sau là bắt buộc đối với Windows Form Designer
    'Có thể được sửa đổi bằng cách sử dụng Windows Form Designer.  
    'Không được thay đổi bằng cách sử dụng trình soạn thảo mã.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKyLuatXoaAn))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.chkXoa = New System.Windows.Forms.CheckBox()
        Me.txtLy_do = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.dtmNgay_xoa = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSave
        '
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'chkXoa
        '
        Me.chkXoa.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkXoa, "chkXoa")
        Me.chkXoa.Name = "chkXoa"
        Me.chkXoa.UseVisualStyleBackColor = False
        '
        'txtLy_do
        '
        Me.txtLy_do.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtLy_do, "txtLy_do")
        Me.txtLy_do.Name = "txtLy_do"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'dtmNgay_xoa
        '
        Me.dtmNgay_xoa.Checked = False
        resources.ApplyResources(Me.dtmNgay_xoa, "dtmNgay_xoa")
        Me.dtmNgay_xoa.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtmNgay_xoa.Name = "dtmNgay_xoa"
        Me.dtmNgay_xoa.ShowCheckBox = True
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmKyLuatXoaAn
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.chkXoa)
        Me.Controls.Add(Me.txtLy_do)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.dtmNgay_xoa)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ToolStrip)
        Me.Name = "frmKyLuatXoaAn"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Public WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkXoa As System.Windows.Forms.CheckBox
    Friend WithEvents txtLy_do As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dtmNgay_xoa As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
