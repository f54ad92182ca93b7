<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPhongHocList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPhongHocList))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.trvPhongHoc = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.dgvPhongHoc = New System.Windows.Forms.DataGridView()
        Me.ID_phong_ktx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.so_phong_ktx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ten_tang = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Suc_chua = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Thiet_bi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtSucChua = New System.Windows.Forms.Label()
        Me.txtSoPhong = New System.Windows.Forms.Label()
        Me.lblNam = New System.Windows.Forms.Label()
        Me.lblTong_so = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvPhongHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdDelete, Me.cmdPrint, Me.cmdClose})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdAdd
        '
        resources.ApplyResources(Me.cmdAdd, "cmdAdd")
        Me.cmdAdd.Image = My.Resources.Resources.Add
        Me.cmdAdd.Name = "cmdAdd"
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
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.trvPhongHoc)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'trvPhongHoc
        '
        resources.ApplyResources(Me.trvPhongHoc, "trvPhongHoc")
        Me.trvPhongHoc.ImageList = Me.ImageList1
        Me.trvPhongHoc.Name = "trvPhongHoc"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "HOUSE.ICO")
        Me.ImageList1.Images.SetKeyName(1, "folder.ico")
        Me.ImageList1.Images.SetKeyName(2, "open.ico")
        '
        'dgvPhongHoc
        '
        Me.dgvPhongHoc.AllowUserToAddRows = False
        Me.dgvPhongHoc.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.dgvPhongHoc, "dgvPhongHoc")
        Me.dgvPhongHoc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvPhongHoc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPhongHoc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_phong_ktx, Me.so_phong_ktx, Me.ten_tang, Me.Suc_chua, Me.Thiet_bi})
        Me.dgvPhongHoc.Name = "dgvPhongHoc"
        Me.dgvPhongHoc.ReadOnly = True
        '
        'ID_phong_ktx
        '
        Me.ID_phong_ktx.DataPropertyName = "ID_phong_ktx"
        resources.ApplyResources(Me.ID_phong_ktx, "ID_phong_ktx")
        Me.ID_phong_ktx.Name = "ID_phong_ktx"
        Me.ID_phong_ktx.ReadOnly = True
        '
        'so_phong_ktx
        '
        Me.so_phong_ktx.DataPropertyName = "so_phong_ktx"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.so_phong_ktx.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.so_phong_ktx, "so_phong_ktx")
        Me.so_phong_ktx.Name = "so_phong_ktx"
        Me.so_phong_ktx.ReadOnly = True
        '
        'ten_tang
        '
        Me.ten_tang.DataPropertyName = "ten_tang"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ten_tang.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.ten_tang, "ten_tang")
        Me.ten_tang.Name = "ten_tang"
        Me.ten_tang.ReadOnly = True
        '
        'Suc_chua
        '
        Me.Suc_chua.DataPropertyName = "suc_chua"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Suc_chua.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Suc_chua, "Suc_chua")
        Me.Suc_chua.Name = "Suc_chua"
        Me.Suc_chua.ReadOnly = True
        '
        'Thiet_bi
        '
        Me.Thiet_bi.DataPropertyName = "thiet_bi"
        resources.ApplyResources(Me.Thiet_bi, "Thiet_bi")
        Me.Thiet_bi.Name = "Thiet_bi"
        Me.Thiet_bi.ReadOnly = True
        '
        'txtSucChua
        '
        resources.ApplyResources(Me.txtSucChua, "txtSucChua")
        Me.txtSucChua.BackColor = System.Drawing.Color.Transparent
        Me.txtSucChua.ForeColor = System.Drawing.Color.Maroon
        Me.txtSucChua.Name = "txtSucChua"
        '
        'txtSoPhong
        '
        Me.txtSoPhong.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txtSoPhong, "txtSoPhong")
        Me.txtSoPhong.ForeColor = System.Drawing.Color.Maroon
        Me.txtSoPhong.Name = "txtSoPhong"
        '
        'lblNam
        '
        resources.ApplyResources(Me.lblNam, "lblNam")
        Me.lblNam.BackColor = System.Drawing.Color.Transparent
        Me.lblNam.Name = "lblNam"
        '
        'lblTong_so
        '
        Me.lblTong_so.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTong_so, "lblTong_so")
        Me.lblTong_so.Name = "lblTong_so"
        '
        'frmPhongHocList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.txtSucChua)
        Me.Controls.Add(Me.txtSoPhong)
        Me.Controls.Add(Me.lblNam)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.dgvPhongHoc)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmPhongHocList"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvPhongHoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Public WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents trvPhongHoc As System.Windows.Forms.TreeView
    Friend WithEvents dgvPhongHoc As System.Windows.Forms.DataGridView
    Friend WithEvents txtSucChua As System.Windows.Forms.Label
    Friend WithEvents txtSoPhong As System.Windows.Forms.Label
    Friend WithEvents lblNam As System.Windows.Forms.Label
    Friend WithEvents lblTong_so As System.Windows.Forms.Label
    Friend WithEvents ID_phong_ktx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents so_phong_ktx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ten_tang As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Suc_chua As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Thiet_bi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
