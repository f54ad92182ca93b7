<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLapMaSinhVien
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
  Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLapMaSinhVien))
  Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
  Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
  Me.ToolStrip = New System.Windows.Forms.ToolStrip
  Me.cmdSearch = New System.Windows.Forms.ToolStripButton
  Me.cmdProcess = New System.Windows.Forms.ToolStripButton
  Me.cmdDelete = New System.Windows.Forms.ToolStripButton
  Me.cmdClose = New System.Windows.Forms.ToolStripButton
  Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
  Me.grdDanhSachSV = New System.Windows.Forms.DataGridView
  Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn
  Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn
  Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
  Me.Gioi_tinh = New System.Windows.Forms.DataGridViewTextBoxColumn
  Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn
  Me.grpThong_tin = New System.Windows.Forms.GroupBox
  Me.Label3 = New System.Windows.Forms.Label
  Me.txtPhan_cuoi = New System.Windows.Forms.TextBox
  Me.Label7 = New System.Windows.Forms.Label
  Me.chkNo = New System.Windows.Forms.CheckBox
  Me.Label2 = New System.Windows.Forms.Label
  Me.Label1 = New System.Windows.Forms.Label
  Me.txtDo_dai_ma = New System.Windows.Forms.TextBox
  Me.txtTo = New System.Windows.Forms.TextBox
  Me.txtFrom = New System.Windows.Forms.TextBox
  Me.txtPhan_dau = New System.Windows.Forms.TextBox
  Me.txtBat_dau = New System.Windows.Forms.TextBox
  Me.lblSo_sv = New System.Windows.Forms.Label
  Me.lblTo = New System.Windows.Forms.Label
  Me.lblFrom = New System.Windows.Forms.Label
  Me.lblPhan_dau = New System.Windows.Forms.Label
  Me.lblBat_dau = New System.Windows.Forms.Label
  Me.lblNum = New System.Windows.Forms.Label
  Me.lbTong_so = New System.Windows.Forms.Label
  Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
  Me.ProgressBar = New System.Windows.Forms.ProgressBar
  Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop
  Me.ToolStrip.SuspendLayout()
  CType(Me.grdDanhSachSV, System.ComponentModel.ISupportInitialize).BeginInit()
  Me.grpThong_tin.SuspendLayout()
  CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
  Me.SuspendLayout()
  '
  'ToolStrip
  '
  resources.ApplyResources(Me.ToolStrip, "ToolStrip")
  Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSearch, Me.cmdProcess, Me.cmdDelete, Me.cmdClose, Me.ToolStripLabel1})
  Me.ToolStrip.Name = "ToolStrip"
  Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
  '
  'cmdSearch
  '
  Me.cmdSearch.Image = My.Resources.Resources.Search
  resources.ApplyResources(Me.cmdSearch, "cmdSearch")
  Me.cmdSearch.Name = "cmdSearch"
  '
  'cmdProcess
  '
  resources.ApplyResources(Me.cmdProcess, "cmdProcess")
  Me.cmdProcess.Image = My.Resources.Resources.Save
  Me.cmdProcess.Name = "cmdProcess"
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
  'ToolStripLabel1
  '
  Me.ToolStripLabel1.Name = "ToolStripLabel1"
  resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
  '
  'grdDanhSachSV
  '
  Me.grdDanhSachSV.AllowUserToAddRows = False
  Me.grdDanhSachSV.AllowUserToDeleteRows = False
  resources.ApplyResources(Me.grdDanhSachSV, "grdDanhSachSV")
  Me.grdDanhSachSV.BorderStyle = System.Windows.Forms.BorderStyle.None
  Me.grdDanhSachSV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
  Me.grdDanhSachSV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Gioi_tinh, Me.Ten_lop})
  Me.grdDanhSachSV.Name = "grdDanhSachSV"
  '
  'Ma_sv
  '
  Me.Ma_sv.DataPropertyName = "Ma_sv"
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
  DataGridViewCellStyle1.Format = "dd/MM/yyyy"
  Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle1
  resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
  Me.Ngay_sinh.Name = "Ngay_sinh"
  Me.Ngay_sinh.ReadOnly = True
  Me.Ngay_sinh.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
  '
  'Gioi_tinh
  '
  Me.Gioi_tinh.DataPropertyName = "Gioi_tinh"
  resources.ApplyResources(Me.Gioi_tinh, "Gioi_tinh")
  Me.Gioi_tinh.Name = "Gioi_tinh"
  Me.Gioi_tinh.ReadOnly = True
  Me.Gioi_tinh.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
  '
  'Ten_lop
  '
  Me.Ten_lop.DataPropertyName = "Ten_lop"
  DataGridViewCellStyle2.NullValue = """"""
  Me.Ten_lop.DefaultCellStyle = DataGridViewCellStyle2
  resources.ApplyResources(Me.Ten_lop, "Ten_lop")
  Me.Ten_lop.Name = "Ten_lop"
  Me.Ten_lop.ReadOnly = True
  Me.Ten_lop.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
  '
  'grpThong_tin
  '
  resources.ApplyResources(Me.grpThong_tin, "grpThong_tin")
  Me.grpThong_tin.BackColor = System.Drawing.Color.Transparent
  Me.grpThong_tin.Controls.Add(Me.Label3)
  Me.grpThong_tin.Controls.Add(Me.txtPhan_cuoi)
  Me.grpThong_tin.Controls.Add(Me.Label7)
  Me.grpThong_tin.Controls.Add(Me.chkNo)
  Me.grpThong_tin.Controls.Add(Me.Label2)
  Me.grpThong_tin.Controls.Add(Me.Label1)
  Me.grpThong_tin.Controls.Add(Me.txtDo_dai_ma)
  Me.grpThong_tin.Controls.Add(Me.txtTo)
  Me.grpThong_tin.Controls.Add(Me.txtFrom)
  Me.grpThong_tin.Controls.Add(Me.txtPhan_dau)
  Me.grpThong_tin.Controls.Add(Me.txtBat_dau)
  Me.grpThong_tin.Controls.Add(Me.lblSo_sv)
  Me.grpThong_tin.Controls.Add(Me.lblTo)
  Me.grpThong_tin.Controls.Add(Me.lblFrom)
  Me.grpThong_tin.Controls.Add(Me.lblPhan_dau)
  Me.grpThong_tin.Controls.Add(Me.lblBat_dau)
  Me.grpThong_tin.Name = "grpThong_tin"
  Me.grpThong_tin.TabStop = False
  '
  'Label3
  '
  Me.Label3.BackColor = System.Drawing.Color.Transparent
  Me.Label3.ForeColor = System.Drawing.Color.Red
  resources.ApplyResources(Me.Label3, "Label3")
  Me.Label3.Name = "Label3"
  '
  'txtPhan_cuoi
  '
  resources.ApplyResources(Me.txtPhan_cuoi, "txtPhan_cuoi")
  Me.txtPhan_cuoi.Name = "txtPhan_cuoi"
  '
  'Label7
  '
  Me.Label7.BackColor = System.Drawing.Color.Transparent
  resources.ApplyResources(Me.Label7, "Label7")
  Me.Label7.Name = "Label7"
  '
  'chkNo
  '
  Me.chkNo.BackColor = System.Drawing.Color.Transparent
  resources.ApplyResources(Me.chkNo, "chkNo")
  Me.chkNo.Name = "chkNo"
  Me.chkNo.UseVisualStyleBackColor = False
  '
  'Label2
  '
  Me.Label2.BackColor = System.Drawing.Color.Transparent
  Me.Label2.ForeColor = System.Drawing.Color.Red
  resources.ApplyResources(Me.Label2, "Label2")
  Me.Label2.Name = "Label2"
  '
  'Label1
  '
  Me.Label1.BackColor = System.Drawing.Color.Transparent
  Me.Label1.ForeColor = System.Drawing.Color.Red
  resources.ApplyResources(Me.Label1, "Label1")
  Me.Label1.Name = "Label1"
  '
  'txtDo_dai_ma
  '
  resources.ApplyResources(Me.txtDo_dai_ma, "txtDo_dai_ma")
  Me.txtDo_dai_ma.Name = "txtDo_dai_ma"
  '
  'txtTo
  '
  resources.ApplyResources(Me.txtTo, "txtTo")
  Me.txtTo.Name = "txtTo"
  Me.txtTo.ReadOnly = True
  '
  'txtFrom
  '
  resources.ApplyResources(Me.txtFrom, "txtFrom")
  Me.txtFrom.Name = "txtFrom"
  Me.txtFrom.ReadOnly = True
  '
  'txtPhan_dau
  '
  resources.ApplyResources(Me.txtPhan_dau, "txtPhan_dau")
  Me.txtPhan_dau.Name = "txtPhan_dau"
  '
  'txtBat_dau
  '
  resources.ApplyResources(Me.txtBat_dau, "txtBat_dau")
  Me.txtBat_dau.Name = "txtBat_dau"
  '
  'lblSo_sv
  '
  Me.lblSo_sv.BackColor = System.Drawing.Color.Transparent
  resources.ApplyResources(Me.lblSo_sv, "lblSo_sv")
  Me.lblSo_sv.Name = "lblSo_sv"
  '
  'lblTo
  '
  Me.lblTo.BackColor = System.Drawing.Color.Transparent
  resources.ApplyResources(Me.lblTo, "lblTo")
  Me.lblTo.Name = "lblTo"
  '
  'lblFrom
  '
  Me.lblFrom.BackColor = System.Drawing.Color.Transparent
  resources.ApplyResources(Me.lblFrom, "lblFrom")
  Me.lblFrom.Name = "lblFrom"
  '
  'lblPhan_dau
  '
  Me.lblPhan_dau.BackColor = System.Drawing.Color.Transparent
  resources.ApplyResources(Me.lblPhan_dau, "lblPhan_dau")
  Me.lblPhan_dau.Name = "lblPhan_dau"
  '
  'lblBat_dau
  '
  Me.lblBat_dau.BackColor = System.Drawing.Color.Transparent
  resources.ApplyResources(Me.lblBat_dau, "lblBat_dau")
  Me.lblBat_dau.Name = "lblBat_dau"
  '
  'lblNum
  '
  resources.ApplyResources(Me.lblNum, "lblNum")
  Me.lblNum.BackColor = System.Drawing.Color.Transparent
  Me.lblNum.ForeColor = System.Drawing.Color.Brown
  Me.lblNum.Name = "lblNum"
  '
  'lbTong_so
  '
  resources.ApplyResources(Me.lbTong_so, "lbTong_so")
  Me.lbTong_so.BackColor = System.Drawing.Color.Transparent
  Me.lbTong_so.Name = "lbTong_so"
  '
  'ErrorProvider1
  '
  Me.ErrorProvider1.ContainerControl = Me
  '
  'ProgressBar
  '
  resources.ApplyResources(Me.ProgressBar, "ProgressBar")
  Me.ProgressBar.Name = "ProgressBar"
  '
  'HeKhoaKhoaLop1
  '
  resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
  Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
  Me.HeKhoaKhoaLop1.dtLop = Nothing
  Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
  '
  'frmLapMaSinhVien
  '
  Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
  resources.ApplyResources(Me, "$this")
  Me.Controls.Add(Me.HeKhoaKhoaLop1)
  Me.Controls.Add(Me.ProgressBar)
  Me.Controls.Add(Me.lblNum)
  Me.Controls.Add(Me.lbTong_so)
  Me.Controls.Add(Me.grpThong_tin)
  Me.Controls.Add(Me.ToolStrip)
  Me.Controls.Add(Me.grdDanhSachSV)
  Me.KeyPreview = True
  Me.Name = "frmLapMaSinhVien"
  Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
  Me.ToolStrip.ResumeLayout(False)
  Me.ToolStrip.PerformLayout()
  CType(Me.grdDanhSachSV, System.ComponentModel.ISupportInitialize).EndInit()
  Me.grpThong_tin.ResumeLayout(False)
  Me.grpThong_tin.PerformLayout()
  CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
  Me.ResumeLayout(False)
  Me.PerformLayout()

 End Sub
 Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
 Public WithEvents cmdProcess As System.Windows.Forms.ToolStripButton
 Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
 Friend WithEvents grdDanhSachSV As System.Windows.Forms.DataGridView
 Friend WithEvents grpThong_tin As System.Windows.Forms.GroupBox
 Friend WithEvents lblNum As System.Windows.Forms.Label
 Friend WithEvents lbTong_so As System.Windows.Forms.Label
 Friend WithEvents Label1 As System.Windows.Forms.Label
 Friend WithEvents txtDo_dai_ma As System.Windows.Forms.TextBox
 Friend WithEvents txtTo As System.Windows.Forms.TextBox
 Friend WithEvents txtFrom As System.Windows.Forms.TextBox
 Friend WithEvents txtPhan_dau As System.Windows.Forms.TextBox
 Friend WithEvents txtBat_dau As System.Windows.Forms.TextBox
 Friend WithEvents lblSo_sv As System.Windows.Forms.Label
 Friend WithEvents lblTo As System.Windows.Forms.Label
 Friend WithEvents lblFrom As System.Windows.Forms.Label
 Friend WithEvents lblPhan_dau As System.Windows.Forms.Label
 Friend WithEvents lblBat_dau As System.Windows.Forms.Label
 Friend WithEvents Label2 As System.Windows.Forms.Label
 Friend WithEvents cmdSearch As System.Windows.Forms.ToolStripButton
 Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
 Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
 Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
 Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
 Friend WithEvents Gioi_tinh As System.Windows.Forms.DataGridViewTextBoxColumn
 Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents chkNo As System.Windows.Forms.CheckBox
    Friend WithEvents txtPhan_cuoi As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
 Friend WithEvents HeKhoaKhoaLop1 As UniStudent.HeKhoaKhoaLop
 Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
