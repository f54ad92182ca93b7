<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNgoaiTruXemQuaTrinh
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNgoaiTruXemQuaTrinh))
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.lblTen = New System.Windows.Forms.Label()
        Me.grdThongTinNgoaiTru = New System.Windows.Forms.DataGridView()
        Me.Tu_ngay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Den_ngay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_phuong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dia_chi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dien_thoai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_chu_ho = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ghi_chu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdThongTinNgoaiTru, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdEdit, Me.cmdDelete, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdEdit
        '
        Me.cmdEdit.Image = My.Resources.Resources.Edit
        resources.ApplyResources(Me.cmdEdit, "cmdEdit")
        Me.cmdEdit.Name = "cmdEdit"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        resources.ApplyResources(Me.cmdDelete, "cmdDelete")
        Me.cmdDelete.Name = "cmdDelete"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'lblTen
        '
        Me.lblTen.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTen, "lblTen")
        Me.lblTen.Name = "lblTen"
        '
        'grdThongTinNgoaiTru
        '
        Me.grdThongTinNgoaiTru.AllowUserToAddRows = False
        Me.grdThongTinNgoaiTru.AllowUserToDeleteRows = False
        Me.grdThongTinNgoaiTru.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdThongTinNgoaiTru.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdThongTinNgoaiTru.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.grdThongTinNgoaiTru.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdThongTinNgoaiTru.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Tu_ngay, Me.Den_ngay, Me.Ten_phuong, Me.Dia_chi, Me.Dien_thoai, Me.Ten_chu_ho, Me.Ghi_chu})
        resources.ApplyResources(Me.grdThongTinNgoaiTru, "grdThongTinNgoaiTru")
        Me.grdThongTinNgoaiTru.Name = "grdThongTinNgoaiTru"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdThongTinNgoaiTru.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        '
        'Tu_ngay
        '
        Me.Tu_ngay.DataPropertyName = "Tu_ngay"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.Format = "dd/MM/yyyy"
        Me.Tu_ngay.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.Tu_ngay, "Tu_ngay")
        Me.Tu_ngay.Name = "Tu_ngay"
        Me.Tu_ngay.ReadOnly = True
        '
        'Den_ngay
        '
        Me.Den_ngay.DataPropertyName = "Den_ngay"
        resources.ApplyResources(Me.Den_ngay, "Den_ngay")
        Me.Den_ngay.Name = "Den_ngay"
        '
        'Ten_phuong
        '
        Me.Ten_phuong.DataPropertyName = "Ten_phuong"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.Format = "dd/MM/yyyy"
        Me.Den_ngay.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.Ten_phuong, "Ten_phuong")
        Me.Ten_phuong.Name = "Ten_phuong"
        Me.Ten_phuong.ReadOnly = True
        '
        'Dia_chi
        '
        Me.Dia_chi.DataPropertyName = "Dia_chi"
        resources.ApplyResources(Me.Dia_chi, "Dia_chi")
        Me.Dia_chi.Name = "Dia_chi"
        '
        'Dien_thoai
        '
        Me.Dien_thoai.DataPropertyName = "Dien_thoai"
        resources.ApplyResources(Me.Dien_thoai, "Dien_thoai")
        Me.Dien_thoai.Name = "Dien_thoai"
        '
        'Ten_chu_ho
        '
        Me.Ten_chu_ho.DataPropertyName = "Ten_chu_ho"
        resources.ApplyResources(Me.Ten_chu_ho, "Ten_chu_ho")
        Me.Ten_chu_ho.Name = "Ten_chu_ho"
        '
        'Ghi_chu
        '
        Me.Ghi_chu.DataPropertyName = "Ghi_chu"
        resources.ApplyResources(Me.Ghi_chu, "Ghi_chu")
        Me.Ghi_chu.Name = "Ghi_chu"
        Me.Ghi_chu.ReadOnly = True
        '
        'frmNgoaiTruXemQuaTrinh
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grdThongTinNgoaiTru)
        Me.Controls.Add(Me.lblTen)
        Me.Controls.Add(Me.ToolStrip)
        Me.Name = "frmNgoaiTruXemQuaTrinh"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdThongTinNgoaiTru, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblTen As System.Windows.Forms.Label
    Friend WithEvents grdThongTinNgoaiTru As System.Windows.Forms.DataGridView
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tu_ngay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Den_ngay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_phuong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dia_chi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dien_thoai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_chu_ho As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
