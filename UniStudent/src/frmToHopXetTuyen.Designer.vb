<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmToHopXetTuyen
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton
        Me.cmdUpdate = New System.Windows.Forms.ToolStripButton
        Me.cmdCopy = New System.Windows.Forms.ToolStripButton
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.GroupThongTin = New System.Windows.Forms.GroupBox
        Me.txtM3 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTen_to_hop_xet_tuyen = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtM2 = New System.Windows.Forms.TextBox
        Me.lblHo_ten = New System.Windows.Forms.Label
        Me.txtDiem_xet_tuyen_HB = New System.Windows.Forms.TextBox
        Me.txtDiem_xet_tuyen_THPT = New System.Windows.Forms.TextBox
        Me.txtMa_to_hop = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtHS3 = New System.Windows.Forms.TextBox
        Me.txtHS2 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtHS1 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtM1 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblMa_sv = New System.Windows.Forms.Label
        Me.cmbID_nganh = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.GroupLoc = New System.Windows.Forms.GroupBox
        Me.txtTen_to_hop_tim_kiem = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbID_nganh_timkiem = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.grdDanhSachToHopXetTuyen = New System.Windows.Forms.DataGridView
        Me.ID_nganh_tuyen_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ID_to_hop_xet_tuyen = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma_nganh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_nganh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma_to_hop = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_to_hop_xet_tuyen = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nam_tuyen_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.M1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.HS1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.M2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.HS2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.M3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.HS3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Diem_xet_tuyen_THPT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Diem_xet_tuyen_HB = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbNam_tuyen_sinh = New System.Windows.Forms.ComboBox
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.GroupThongTin.SuspendLayout()
        Me.GroupLoc.SuspendLayout()
        CType(Me.grdDanhSachToHopXetTuyen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdSave, Me.cmdDelete, Me.cmdCancel, Me.cmdUpdate, Me.cmdCopy, Me.cmdExportExcel, Me.cmdClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(1209, 27)
        Me.ToolStrip1.TabIndex = 26
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdAdd
        '
        Me.cmdAdd.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdAdd.Image = My.Resources.Resources.Add
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(68, 24)
        Me.cmdAdd.Text = "Thêm"
        '
        'cmdEdit
        '
        Me.cmdEdit.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdEdit.Image = My.Resources.Resources.Edit
        Me.cmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(58, 24)
        Me.cmdEdit.Text = "Sửa"
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(57, 24)
        Me.cmdSave.Text = "Lưu"
        Me.cmdSave.Visible = False
        '
        'cmdDelete
        '
        Me.cmdDelete.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(56, 24)
        Me.cmdDelete.Text = "Xóa"
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdCancel.Image = My.Resources.Resources.Cancel
        Me.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(56, 24)
        Me.cmdCancel.Text = "Hủy"
        Me.cmdCancel.Visible = False
        '
        'cmdUpdate
        '
        Me.cmdUpdate.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdUpdate.Image = My.Resources.Resources.Edit
        Me.cmdUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(185, 24)
        Me.cmdUpdate.Text = "Cập nhật điểm xét tuyển"
        '
        'cmdCopy
        '
        Me.cmdCopy.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdCopy.Image = My.Resources.Resources.RaTruong
        Me.cmdCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Size = New System.Drawing.Size(198, 24)
        Me.cmdCopy.Text = "Sao chép tổ hợp xét tuyển"
        '
        'cmdExportExcel
        '
        Me.cmdExportExcel.Image = My.Resources.Resources.excel
        Me.cmdExportExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExportExcel.Name = "cmdExportExcel"
        Me.cmdExportExcel.Size = New System.Drawing.Size(96, 24)
        Me.cmdExportExcel.Text = "Xuất excel"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(69, 24)
        Me.cmdClose.Text = "Thoát"
        '
        'GroupThongTin
        '
        Me.GroupThongTin.Controls.Add(Me.txtM3)
        Me.GroupThongTin.Controls.Add(Me.Label2)
        Me.GroupThongTin.Controls.Add(Me.txtTen_to_hop_xet_tuyen)
        Me.GroupThongTin.Controls.Add(Me.Label3)
        Me.GroupThongTin.Controls.Add(Me.txtM2)
        Me.GroupThongTin.Controls.Add(Me.lblHo_ten)
        Me.GroupThongTin.Controls.Add(Me.txtDiem_xet_tuyen_HB)
        Me.GroupThongTin.Controls.Add(Me.txtDiem_xet_tuyen_THPT)
        Me.GroupThongTin.Controls.Add(Me.txtMa_to_hop)
        Me.GroupThongTin.Controls.Add(Me.Label1)
        Me.GroupThongTin.Controls.Add(Me.txtHS3)
        Me.GroupThongTin.Controls.Add(Me.txtHS2)
        Me.GroupThongTin.Controls.Add(Me.Label9)
        Me.GroupThongTin.Controls.Add(Me.txtHS1)
        Me.GroupThongTin.Controls.Add(Me.Label8)
        Me.GroupThongTin.Controls.Add(Me.txtM1)
        Me.GroupThongTin.Controls.Add(Me.Label11)
        Me.GroupThongTin.Controls.Add(Me.Label7)
        Me.GroupThongTin.Controls.Add(Me.Label10)
        Me.GroupThongTin.Controls.Add(Me.lblMa_sv)
        Me.GroupThongTin.Controls.Add(Me.cmbID_nganh)
        Me.GroupThongTin.Controls.Add(Me.Label15)
        Me.GroupThongTin.Enabled = False
        Me.GroupThongTin.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupThongTin.Location = New System.Drawing.Point(0, 64)
        Me.GroupThongTin.Name = "GroupThongTin"
        Me.GroupThongTin.Size = New System.Drawing.Size(1084, 115)
        Me.GroupThongTin.TabIndex = 27
        Me.GroupThongTin.TabStop = False
        Me.GroupThongTin.Text = "Thông tin tổ hợp xét tuyển"
        '
        'txtM3
        '
        Me.txtM3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtM3.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtM3.ForeColor = System.Drawing.Color.Navy
        Me.txtM3.Location = New System.Drawing.Point(846, 56)
        Me.txtM3.MaxLength = 200
        Me.txtM3.Name = "txtM3"
        Me.txtM3.Size = New System.Drawing.Size(106, 23)
        Me.txtM3.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(736, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 23)
        Me.Label2.TabIndex = 213
        Me.Label2.Text = "Tên môn 3:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTen_to_hop_xet_tuyen
        '
        Me.txtTen_to_hop_xet_tuyen.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTen_to_hop_xet_tuyen.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtTen_to_hop_xet_tuyen.ForeColor = System.Drawing.Color.Navy
        Me.txtTen_to_hop_xet_tuyen.Location = New System.Drawing.Point(846, 25)
        Me.txtTen_to_hop_xet_tuyen.MaxLength = 100
        Me.txtTen_to_hop_xet_tuyen.Name = "txtTen_to_hop_xet_tuyen"
        Me.txtTen_to_hop_xet_tuyen.Size = New System.Drawing.Size(220, 23)
        Me.txtTen_to_hop_xet_tuyen.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(733, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 23)
        Me.Label3.TabIndex = 213
        Me.Label3.Text = "Tên tổ hợp:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtM2
        '
        Me.txtM2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtM2.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtM2.ForeColor = System.Drawing.Color.Navy
        Me.txtM2.Location = New System.Drawing.Point(472, 56)
        Me.txtM2.MaxLength = 100
        Me.txtM2.Name = "txtM2"
        Me.txtM2.Size = New System.Drawing.Size(106, 23)
        Me.txtM2.TabIndex = 5
        '
        'lblHo_ten
        '
        Me.lblHo_ten.BackColor = System.Drawing.Color.Transparent
        Me.lblHo_ten.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblHo_ten.ForeColor = System.Drawing.Color.Black
        Me.lblHo_ten.Location = New System.Drawing.Point(359, 56)
        Me.lblHo_ten.Name = "lblHo_ten"
        Me.lblHo_ten.Size = New System.Drawing.Size(107, 23)
        Me.lblHo_ten.TabIndex = 213
        Me.lblHo_ten.Text = "Tên môn 2:"
        Me.lblHo_ten.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDiem_xet_tuyen_HB
        '
        Me.txtDiem_xet_tuyen_HB.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDiem_xet_tuyen_HB.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDiem_xet_tuyen_HB.ForeColor = System.Drawing.Color.Navy
        Me.txtDiem_xet_tuyen_HB.Location = New System.Drawing.Point(283, 86)
        Me.txtDiem_xet_tuyen_HB.MaxLength = 10
        Me.txtDiem_xet_tuyen_HB.Name = "txtDiem_xet_tuyen_HB"
        Me.txtDiem_xet_tuyen_HB.Size = New System.Drawing.Size(70, 23)
        Me.txtDiem_xet_tuyen_HB.TabIndex = 9
        '
        'txtDiem_xet_tuyen_THPT
        '
        Me.txtDiem_xet_tuyen_THPT.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDiem_xet_tuyen_THPT.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDiem_xet_tuyen_THPT.ForeColor = System.Drawing.Color.Navy
        Me.txtDiem_xet_tuyen_THPT.Location = New System.Drawing.Point(618, 86)
        Me.txtDiem_xet_tuyen_THPT.MaxLength = 10
        Me.txtDiem_xet_tuyen_THPT.Name = "txtDiem_xet_tuyen_THPT"
        Me.txtDiem_xet_tuyen_THPT.Size = New System.Drawing.Size(70, 23)
        Me.txtDiem_xet_tuyen_THPT.TabIndex = 10
        '
        'txtMa_to_hop
        '
        Me.txtMa_to_hop.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtMa_to_hop.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtMa_to_hop.ForeColor = System.Drawing.Color.Navy
        Me.txtMa_to_hop.Location = New System.Drawing.Point(472, 25)
        Me.txtMa_to_hop.MaxLength = 10
        Me.txtMa_to_hop.Name = "txtMa_to_hop"
        Me.txtMa_to_hop.Size = New System.Drawing.Size(216, 23)
        Me.txtMa_to_hop.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(373, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 23)
        Me.Label1.TabIndex = 211
        Me.Label1.Text = "Mã khối:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHS3
        '
        Me.txtHS3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtHS3.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtHS3.ForeColor = System.Drawing.Color.Navy
        Me.txtHS3.Location = New System.Drawing.Point(996, 56)
        Me.txtHS3.MaxLength = 10
        Me.txtHS3.Name = "txtHS3"
        Me.txtHS3.Size = New System.Drawing.Size(70, 23)
        Me.txtHS3.TabIndex = 8
        '
        'txtHS2
        '
        Me.txtHS2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtHS2.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtHS2.ForeColor = System.Drawing.Color.Navy
        Me.txtHS2.Location = New System.Drawing.Point(618, 56)
        Me.txtHS2.MaxLength = 10
        Me.txtHS2.Name = "txtHS2"
        Me.txtHS2.Size = New System.Drawing.Size(70, 23)
        Me.txtHS2.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(955, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 23)
        Me.Label9.TabIndex = 211
        Me.Label9.Text = "HS3:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHS1
        '
        Me.txtHS1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtHS1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtHS1.ForeColor = System.Drawing.Color.Navy
        Me.txtHS1.Location = New System.Drawing.Point(283, 56)
        Me.txtHS1.MaxLength = 10
        Me.txtHS1.Name = "txtHS1"
        Me.txtHS1.Size = New System.Drawing.Size(70, 23)
        Me.txtHS1.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(578, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 23)
        Me.Label8.TabIndex = 211
        Me.Label8.Text = "HS2:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtM1
        '
        Me.txtM1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtM1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtM1.ForeColor = System.Drawing.Color.Navy
        Me.txtM1.Location = New System.Drawing.Point(131, 56)
        Me.txtM1.MaxLength = 10
        Me.txtM1.Name = "txtM1"
        Me.txtM1.Size = New System.Drawing.Size(106, 23)
        Me.txtM1.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(32, 86)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(246, 23)
        Me.Label11.TabIndex = 211
        Me.Label11.Text = "Điểm xét tuyển học bạ:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(237, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 23)
        Me.Label7.TabIndex = 211
        Me.Label7.Text = "HS1:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(367, 86)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(246, 23)
        Me.Label10.TabIndex = 211
        Me.Label10.Text = "Điểm xét tuyển thi THPT:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMa_sv
        '
        Me.lblMa_sv.BackColor = System.Drawing.Color.Transparent
        Me.lblMa_sv.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblMa_sv.ForeColor = System.Drawing.Color.Black
        Me.lblMa_sv.Location = New System.Drawing.Point(32, 56)
        Me.lblMa_sv.Name = "lblMa_sv"
        Me.lblMa_sv.Size = New System.Drawing.Size(93, 23)
        Me.lblMa_sv.TabIndex = 211
        Me.lblMa_sv.Text = "Tên môn 1:"
        Me.lblMa_sv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_nganh
        '
        Me.cmbID_nganh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_nganh.DropDownWidth = 350
        Me.cmbID_nganh.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbID_nganh.Location = New System.Drawing.Point(131, 25)
        Me.cmbID_nganh.Name = "cmbID_nganh"
        Me.cmbID_nganh.Size = New System.Drawing.Size(222, 24)
        Me.cmbID_nganh.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(0, 25)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(125, 24)
        Me.Label15.TabIndex = 36
        Me.Label15.Text = "Ngành tuyển sinh:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupLoc
        '
        Me.GroupLoc.Controls.Add(Me.txtTen_to_hop_tim_kiem)
        Me.GroupLoc.Controls.Add(Me.Label6)
        Me.GroupLoc.Controls.Add(Me.cmbID_nganh_timkiem)
        Me.GroupLoc.Controls.Add(Me.Label5)
        Me.GroupLoc.Location = New System.Drawing.Point(0, 185)
        Me.GroupLoc.Name = "GroupLoc"
        Me.GroupLoc.Size = New System.Drawing.Size(1084, 51)
        Me.GroupLoc.TabIndex = 29
        Me.GroupLoc.TabStop = False
        Me.GroupLoc.Text = "Điều kiện lọc "
        '
        'txtTen_to_hop_tim_kiem
        '
        Me.txtTen_to_hop_tim_kiem.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTen_to_hop_tim_kiem.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtTen_to_hop_tim_kiem.ForeColor = System.Drawing.Color.Navy
        Me.txtTen_to_hop_tim_kiem.Location = New System.Drawing.Point(599, 19)
        Me.txtTen_to_hop_tim_kiem.MaxLength = 200
        Me.txtTen_to_hop_tim_kiem.Name = "txtTen_to_hop_tim_kiem"
        Me.txtTen_to_hop_tim_kiem.Size = New System.Drawing.Size(467, 23)
        Me.txtTen_to_hop_tim_kiem.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(413, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(180, 23)
        Me.Label6.TabIndex = 215
        Me.Label6.Text = "Mã tổ hợp, tên tổ hợp:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_nganh_timkiem
        '
        Me.cmbID_nganh_timkiem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_nganh_timkiem.DropDownWidth = 350
        Me.cmbID_nganh_timkiem.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbID_nganh_timkiem.Location = New System.Drawing.Point(131, 18)
        Me.cmbID_nganh_timkiem.Name = "cmbID_nganh_timkiem"
        Me.cmbID_nganh_timkiem.Size = New System.Drawing.Size(222, 24)
        Me.cmbID_nganh_timkiem.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(0, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(125, 24)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "Ngành tuyển sinh:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grdDanhSachToHopXetTuyen
        '
        Me.grdDanhSachToHopXetTuyen.AllowUserToAddRows = False
        Me.grdDanhSachToHopXetTuyen.AllowUserToDeleteRows = False
        Me.grdDanhSachToHopXetTuyen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdDanhSachToHopXetTuyen.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachToHopXetTuyen.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdDanhSachToHopXetTuyen.ColumnHeadersHeight = 40
        Me.grdDanhSachToHopXetTuyen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_nganh_tuyen_sinh, Me.ID_to_hop_xet_tuyen, Me.Ma_nganh, Me.Ten_nganh, Me.Ma_to_hop, Me.Ten_to_hop_xet_tuyen, Me.Nam_tuyen_sinh, Me.M1, Me.HS1, Me.M2, Me.HS2, Me.M3, Me.HS3, Me.Diem_xet_tuyen_THPT, Me.Diem_xet_tuyen_HB})
        Me.grdDanhSachToHopXetTuyen.Location = New System.Drawing.Point(0, 244)
        Me.grdDanhSachToHopXetTuyen.Name = "grdDanhSachToHopXetTuyen"
        Me.grdDanhSachToHopXetTuyen.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachToHopXetTuyen.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdDanhSachToHopXetTuyen.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdDanhSachToHopXetTuyen.Size = New System.Drawing.Size(1209, 369)
        Me.grdDanhSachToHopXetTuyen.TabIndex = 30
        '
        'ID_nganh_tuyen_sinh
        '
        Me.ID_nganh_tuyen_sinh.DataPropertyName = "ID_nganh_tuyen_sinh"
        Me.ID_nganh_tuyen_sinh.HeaderText = "ID_nganh_tuyen_sinh"
        Me.ID_nganh_tuyen_sinh.Name = "ID_nganh_tuyen_sinh"
        Me.ID_nganh_tuyen_sinh.Visible = False
        '
        'ID_to_hop_xet_tuyen
        '
        Me.ID_to_hop_xet_tuyen.DataPropertyName = "ID_to_hop_xet_tuyen"
        Me.ID_to_hop_xet_tuyen.HeaderText = "ID_to_hop_xet_tuyen"
        Me.ID_to_hop_xet_tuyen.Name = "ID_to_hop_xet_tuyen"
        Me.ID_to_hop_xet_tuyen.ReadOnly = True
        Me.ID_to_hop_xet_tuyen.Visible = False
        '
        'Ma_nganh
        '
        Me.Ma_nganh.DataPropertyName = "Ma_nganh"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_nganh.DefaultCellStyle = DataGridViewCellStyle3
        Me.Ma_nganh.HeaderText = "Mã ngành"
        Me.Ma_nganh.MinimumWidth = 40
        Me.Ma_nganh.Name = "Ma_nganh"
        Me.Ma_nganh.ReadOnly = True
        '
        'Ten_nganh
        '
        Me.Ten_nganh.DataPropertyName = "Ten_nganh"
        Me.Ten_nganh.HeaderText = "Tên nganh"
        Me.Ten_nganh.MinimumWidth = 120
        Me.Ten_nganh.Name = "Ten_nganh"
        Me.Ten_nganh.ReadOnly = True
        Me.Ten_nganh.Width = 120
        '
        'Ma_to_hop
        '
        Me.Ma_to_hop.DataPropertyName = "Ma_to_hop"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_to_hop.DefaultCellStyle = DataGridViewCellStyle4
        Me.Ma_to_hop.HeaderText = "Mã tổ hợp"
        Me.Ma_to_hop.MinimumWidth = 40
        Me.Ma_to_hop.Name = "Ma_to_hop"
        Me.Ma_to_hop.ReadOnly = True
        '
        'Ten_to_hop_xet_tuyen
        '
        Me.Ten_to_hop_xet_tuyen.DataPropertyName = "Ten_to_hop_xet_tuyen"
        Me.Ten_to_hop_xet_tuyen.HeaderText = "Tên tổ hợp"
        Me.Ten_to_hop_xet_tuyen.MinimumWidth = 120
        Me.Ten_to_hop_xet_tuyen.Name = "Ten_to_hop_xet_tuyen"
        Me.Ten_to_hop_xet_tuyen.ReadOnly = True
        Me.Ten_to_hop_xet_tuyen.Width = 120
        '
        'Nam_tuyen_sinh
        '
        Me.Nam_tuyen_sinh.DataPropertyName = "Nam_tuyen_sinh"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Nam_tuyen_sinh.DefaultCellStyle = DataGridViewCellStyle5
        Me.Nam_tuyen_sinh.HeaderText = "Năm tuyển sinh"
        Me.Nam_tuyen_sinh.MinimumWidth = 40
        Me.Nam_tuyen_sinh.Name = "Nam_tuyen_sinh"
        Me.Nam_tuyen_sinh.ReadOnly = True
        '
        'M1
        '
        Me.M1.DataPropertyName = "M1"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.M1.DefaultCellStyle = DataGridViewCellStyle6
        Me.M1.HeaderText = "Môn 1"
        Me.M1.MinimumWidth = 80
        Me.M1.Name = "M1"
        Me.M1.ReadOnly = True
        Me.M1.Width = 80
        '
        'HS1
        '
        Me.HS1.DataPropertyName = "HS1"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.HS1.DefaultCellStyle = DataGridViewCellStyle7
        Me.HS1.HeaderText = "HS1"
        Me.HS1.MinimumWidth = 60
        Me.HS1.Name = "HS1"
        Me.HS1.ReadOnly = True
        Me.HS1.Width = 60
        '
        'M2
        '
        Me.M2.DataPropertyName = "M2"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.M2.DefaultCellStyle = DataGridViewCellStyle8
        Me.M2.HeaderText = "Môn 2"
        Me.M2.MinimumWidth = 80
        Me.M2.Name = "M2"
        Me.M2.ReadOnly = True
        Me.M2.Width = 80
        '
        'HS2
        '
        Me.HS2.DataPropertyName = "HS2"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.HS2.DefaultCellStyle = DataGridViewCellStyle9
        Me.HS2.HeaderText = "HS2"
        Me.HS2.MinimumWidth = 60
        Me.HS2.Name = "HS2"
        Me.HS2.ReadOnly = True
        Me.HS2.Width = 60
        '
        'M3
        '
        Me.M3.DataPropertyName = "M3"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.M3.DefaultCellStyle = DataGridViewCellStyle10
        Me.M3.HeaderText = "Môn 3"
        Me.M3.MinimumWidth = 80
        Me.M3.Name = "M3"
        Me.M3.ReadOnly = True
        Me.M3.Width = 80
        '
        'HS3
        '
        Me.HS3.DataPropertyName = "HS3"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.HS3.DefaultCellStyle = DataGridViewCellStyle11
        Me.HS3.HeaderText = "HS3"
        Me.HS3.MinimumWidth = 60
        Me.HS3.Name = "HS3"
        Me.HS3.ReadOnly = True
        Me.HS3.Width = 60
        '
        'Diem_xet_tuyen_THPT
        '
        Me.Diem_xet_tuyen_THPT.DataPropertyName = "Diem_xet_tuyen_THPT"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Diem_xet_tuyen_THPT.DefaultCellStyle = DataGridViewCellStyle12
        Me.Diem_xet_tuyen_THPT.HeaderText = "Điểm xét tuyển THPT"
        Me.Diem_xet_tuyen_THPT.MinimumWidth = 100
        Me.Diem_xet_tuyen_THPT.Name = "Diem_xet_tuyen_THPT"
        '
        'Diem_xet_tuyen_HB
        '
        Me.Diem_xet_tuyen_HB.DataPropertyName = "Diem_xet_tuyen_HB"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Diem_xet_tuyen_HB.DefaultCellStyle = DataGridViewCellStyle13
        Me.Diem_xet_tuyen_HB.HeaderText = "Điểm xét tuyển học bạ"
        Me.Diem_xet_tuyen_HB.MinimumWidth = 100
        Me.Diem_xet_tuyen_HB.Name = "Diem_xet_tuyen_HB"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(0, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(125, 24)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "Năm tuyển sinh:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbNam_tuyen_sinh
        '
        Me.cmbNam_tuyen_sinh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_tuyen_sinh.DropDownWidth = 350
        Me.cmbNam_tuyen_sinh.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNam_tuyen_sinh.Location = New System.Drawing.Point(131, 34)
        Me.cmbNam_tuyen_sinh.Name = "cmbNam_tuyen_sinh"
        Me.cmbNam_tuyen_sinh.Size = New System.Drawing.Size(222, 24)
        Me.cmbNam_tuyen_sinh.TabIndex = 0
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmToHopXetTuyen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1209, 611)
        Me.Controls.Add(Me.grdDanhSachToHopXetTuyen)
        Me.Controls.Add(Me.GroupLoc)
        Me.Controls.Add(Me.GroupThongTin)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.cmbNam_tuyen_sinh)
        Me.Controls.Add(Me.Label4)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmToHopXetTuyen"
        Me.Text = "Tổ hợp xét tuyển sinh"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupThongTin.ResumeLayout(False)
        Me.GroupThongTin.PerformLayout()
        Me.GroupLoc.ResumeLayout(False)
        Me.GroupLoc.PerformLayout()
        CType(Me.grdDanhSachToHopXetTuyen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Public WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupThongTin As System.Windows.Forms.GroupBox
    Friend WithEvents txtM3 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtM2 As System.Windows.Forms.TextBox
    Friend WithEvents lblHo_ten As System.Windows.Forms.Label
    Friend WithEvents txtM1 As System.Windows.Forms.TextBox
    Friend WithEvents lblMa_sv As System.Windows.Forms.Label
    Friend WithEvents cmbID_nganh As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupLoc As System.Windows.Forms.GroupBox
    Friend WithEvents txtTen_to_hop_tim_kiem As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbID_nganh_timkiem As System.Windows.Forms.ComboBox
    Friend WithEvents grdDanhSachToHopXetTuyen As System.Windows.Forms.DataGridView
    Friend WithEvents txtTen_to_hop_xet_tuyen As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMa_to_hop As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtHS3 As System.Windows.Forms.TextBox
    Friend WithEvents txtHS2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtHS1 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDiem_xet_tuyen_HB As System.Windows.Forms.TextBox
    Friend WithEvents txtDiem_xet_tuyen_THPT As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_tuyen_sinh As System.Windows.Forms.ComboBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Public WithEvents cmdUpdate As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents ID_nganh_tuyen_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID_to_hop_xet_tuyen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_nganh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_nganh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_to_hop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_to_hop_xet_tuyen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_tuyen_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents M1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HS1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents M2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HS2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents M3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HS3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_xet_tuyen_THPT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_xet_tuyen_HB As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
