<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiemThuongRenLuyen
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
    Me.components = New System.ComponentModel.Container()
    Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDiemThuongRenLuyen))
    Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
    Me.cmdSave = New System.Windows.Forms.ToolStripButton()
    Me.cmdLock = New System.Windows.Forms.ToolStripButton()
    Me.cmdUnLock = New System.Windows.Forms.ToolStripButton()
    Me.cmdThoat = New System.Windows.Forms.ToolStripButton()
    Me.grdDanhSachSinhVien = New System.Windows.Forms.DataGridView()
    Me.imgLock = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Locked = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Diem = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
    Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
    Me.Label6 = New System.Windows.Forms.Label()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.trvLop = New UniStudent.TreeViewLop()
    Me.cmbOrder = New System.Windows.Forms.ComboBox()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.ToolStrip1.SuspendLayout()
    CType(Me.grdDanhSachSinhVien, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'ToolStrip1
    '
    resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
    Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdLock, Me.cmdUnLock, Me.cmdThoat})
    Me.ToolStrip1.Name = "ToolStrip1"
    '
    'cmdSave
    '
    resources.ApplyResources(Me.cmdSave, "cmdSave")
    Me.cmdSave.Image = My.Resources.Resources.Save
    Me.cmdSave.Name = "cmdSave"
    '
    'cmdLock
    '
    Me.cmdLock.Image = My.Resources.Resources.KhoaDuLieu
    resources.ApplyResources(Me.cmdLock, "cmdLock")
    Me.cmdLock.Name = "cmdLock"
    '
    'cmdUnLock
    '
    Me.cmdUnLock.Image = My.Resources.Resources.MoKhoaDuLieu
    resources.ApplyResources(Me.cmdUnLock, "cmdUnLock")
    Me.cmdUnLock.Name = "cmdUnLock"
    '
    'cmdThoat
    '
    Me.cmdThoat.Image = My.Resources.Resources.Close
    resources.ApplyResources(Me.cmdThoat, "cmdThoat")
    Me.cmdThoat.Name = "cmdThoat"
    '
    'grdDanhSachSinhVien
    '
    Me.grdDanhSachSinhVien.AllowUserToAddRows = False
    Me.grdDanhSachSinhVien.AllowUserToDeleteRows = False
    resources.ApplyResources(Me.grdDanhSachSinhVien, "grdDanhSachSinhVien")
    Me.grdDanhSachSinhVien.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.grdDanhSachSinhVien.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
    DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.AppWorkspace
    DataGridViewCellStyle30.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle30.ForeColor = System.Drawing.Color.CadetBlue
    DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.grdDanhSachSinhVien.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle30
    Me.grdDanhSachSinhVien.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.imgLock, Me.Locked, Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Diem})
    Me.grdDanhSachSinhVien.Name = "grdDanhSachSinhVien"
    DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle31.BackColor = System.Drawing.Color.Red
    DataGridViewCellStyle31.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.grdDanhSachSinhVien.RowHeadersDefaultCellStyle = DataGridViewCellStyle31
    Me.grdDanhSachSinhVien.ShowCellErrors = False
    '
    'imgLock
    '
    Me.imgLock.DataPropertyName = "imgLock"
    DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    Me.imgLock.DefaultCellStyle = DataGridViewCellStyle32
    resources.ApplyResources(Me.imgLock, "imgLock")
    Me.imgLock.Name = "imgLock"
    Me.imgLock.ReadOnly = True
    Me.imgLock.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'Locked
    '
    Me.Locked.DataPropertyName = "Locked"
    resources.ApplyResources(Me.Locked, "Locked")
    Me.Locked.Name = "Locked"
    Me.Locked.ReadOnly = True
    Me.Locked.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'Ma_sv
    '
    Me.Ma_sv.DataPropertyName = "Ma_sv"
    DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle33
    resources.ApplyResources(Me.Ma_sv, "Ma_sv")
    Me.Ma_sv.Name = "Ma_sv"
    Me.Ma_sv.ReadOnly = True
    Me.Ma_sv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'Ho_ten
    '
    Me.Ho_ten.DataPropertyName = "Ho_ten"
    resources.ApplyResources(Me.Ho_ten, "Ho_ten")
    Me.Ho_ten.Name = "Ho_ten"
    Me.Ho_ten.ReadOnly = True
    Me.Ho_ten.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'Ngay_sinh
    '
    Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
    DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle34.Format = "dd/MM/yyyy"
    Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle34
    resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
    Me.Ngay_sinh.Name = "Ngay_sinh"
    Me.Ngay_sinh.ReadOnly = True
    Me.Ngay_sinh.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'Diem
    '
    Me.Diem.DataPropertyName = "Diem"
    DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    Me.Diem.DefaultCellStyle = DataGridViewCellStyle35
    resources.ApplyResources(Me.Diem, "Diem")
    Me.Diem.Name = "Diem"
    Me.Diem.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'ErrorProvider1
    '
    Me.ErrorProvider1.ContainerControl = Me
    '
    'ImageList
    '
    Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
    Me.ImageList.Images.SetKeyName(0, "KhoaDuLieu.png")
    Me.ImageList.Images.SetKeyName(1, "QuaTrinhDiem.png")
    '
    'Label6
    '
    Me.Label6.BackColor = System.Drawing.Color.Transparent
    Me.Label6.ForeColor = System.Drawing.Color.Red
    resources.ApplyResources(Me.Label6, "Label6")
    Me.Label6.Name = "Label6"
    '
    'Label5
    '
    Me.Label5.BackColor = System.Drawing.Color.Transparent
    Me.Label5.ForeColor = System.Drawing.Color.Red
    resources.ApplyResources(Me.Label5, "Label5")
    Me.Label5.Name = "Label5"
    '
    'cmbNam_hoc
    '
    Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
    Me.cmbNam_hoc.Name = "cmbNam_hoc"
    '
    'Label2
    '
    Me.Label2.BackColor = System.Drawing.Color.Transparent
    resources.ApplyResources(Me.Label2, "Label2")
    Me.Label2.Name = "Label2"
    '
    'cmbHoc_ky
    '
    Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    resources.ApplyResources(Me.cmbHoc_ky, "cmbHoc_ky")
    Me.cmbHoc_ky.Name = "cmbHoc_ky"
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.Color.Transparent
    resources.ApplyResources(Me.Label1, "Label1")
    Me.Label1.Name = "Label1"
    '
    'trvLop
    '
    resources.ApplyResources(Me.trvLop, "trvLop")
    Me.trvLop.BackColor = System.Drawing.Color.Transparent
    Me.trvLop.dtLop = Nothing
    Me.trvLop.Name = "trvLop"
    '
    'cmbOrder
    '
    resources.ApplyResources(Me.cmbOrder, "cmbOrder")
    Me.cmbOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbOrder.Items.AddRange(New Object() {resources.GetString("cmbOrder.Items"), resources.GetString("cmbOrder.Items1")})
    Me.cmbOrder.Name = "cmbOrder"
    '
    'Label7
    '
    resources.ApplyResources(Me.Label7, "Label7")
    Me.Label7.BackColor = System.Drawing.Color.Transparent
    Me.Label7.Name = "Label7"
    '
    'frmDiemThuongRenLuyen
    '
    resources.ApplyResources(Me, "$this")
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.cmbOrder)
    Me.Controls.Add(Me.Label7)
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.cmbNam_hoc)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.cmbHoc_ky)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.grdDanhSachSinhVien)
    Me.Controls.Add(Me.ToolStrip1)
    Me.Controls.Add(Me.trvLop)
    Me.Name = "frmDiemThuongRenLuyen"
    Me.ToolStrip1.ResumeLayout(False)
    Me.ToolStrip1.PerformLayout()
    CType(Me.grdDanhSachSinhVien, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents trvLop As UniStudent.TreeViewLop
    Friend WithEvents grdDanhSachSinhVien As System.Windows.Forms.DataGridView
    Friend WithEvents imgLock As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Locked As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdThoat As System.Windows.Forms.ToolStripButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents cmdLock As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdUnLock As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbOrder As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
