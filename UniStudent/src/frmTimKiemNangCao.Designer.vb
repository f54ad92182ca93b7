<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTimKiemNangCao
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTimKiemNangCao))
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanelTruongHienThi = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanel1Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.TruongHienThi = New UniStudent.TruongHienThi
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.cmdSearch = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.cmdView = New System.Windows.Forms.ToolStripButton
        Me.cmdSMS = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint_ThongKe = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdPrint_mau1 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrint_mau2 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrint_mau3 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrint_mau4 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrint_mau5 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrint_mau6 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grdViewKetQua = New System.Windows.Forms.DataGridView
        Me.lblSo_sv = New System.Windows.Forms.Label
        Me.lblTon_so_sv = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbOperatorb2 = New System.Windows.Forms.ComboBox
        Me.cmbField2 = New System.Windows.Forms.ComboBox
        Me.cmbOperatorb1 = New System.Windows.Forms.ComboBox
        Me.cmbField4 = New System.Windows.Forms.ComboBox
        Me.cmbValue2 = New System.Windows.Forms.ComboBox
        Me.lblValues2 = New System.Windows.Forms.Label
        Me.cmbValue3 = New System.Windows.Forms.ComboBox
        Me.cmbField1 = New System.Windows.Forms.ComboBox
        Me.cmbValue4 = New System.Windows.Forms.ComboBox
        Me.cmbOperator4 = New System.Windows.Forms.ComboBox
        Me.lblFields = New System.Windows.Forms.Label
        Me.txtValue4 = New System.Windows.Forms.TextBox
        Me.txtValue3 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtValue2 = New System.Windows.Forms.TextBox
        Me.txtValue1 = New System.Windows.Forms.TextBox
        Me.lblDieu_kien4 = New System.Windows.Forms.Label
        Me.Label90 = New System.Windows.Forms.Label
        Me.cmbOperator2 = New System.Windows.Forms.ComboBox
        Me.lblDieu_kien2 = New System.Windows.Forms.Label
        Me.Label100 = New System.Windows.Forms.Label
        Me.lblDieu_kien1 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbOperator1 = New System.Windows.Forms.ComboBox
        Me.cmbValue1 = New System.Windows.Forms.ComboBox
        Me.cmbOperator3 = New System.Windows.Forms.ComboBox
        Me.lblValues1 = New System.Windows.Forms.Label
        Me.lblOperators = New System.Windows.Forms.Label
        Me.cmbField3 = New System.Windows.Forms.ComboBox
        Me.cmbOperatorb3 = New System.Windows.Forms.ComboBox
        Me.lblDieu_kien3 = New System.Windows.Forms.Label
        Me.cmbID_hien_thi = New System.Windows.Forms.ComboBox
        Me.lblNhom_hien_thi = New System.Windows.Forms.Label
        Me.cmbNhomTruongTimKiem = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkBan_ghi_co_du_lieu = New System.Windows.Forms.CheckBox
        Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop
        Me.cmdPrintDanhSach = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdPrintDSMau1 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintDSMau2 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintDSMau3 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintDSMau4 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintDSMau5 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintDSMau6 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintDSMau7 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintDSMau8 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintDSMau9 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintDSMau10 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintDSMau11 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintDSMau12 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintDSMau13 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintDSMau14 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintDSMau15 = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanelTruongHienThi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelTruongHienThi.SuspendLayout()
        Me.uiPanel1Container.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewKetQua, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.PanelPadding.Bottom = CType(resources.GetObject("UiPanelManager1.PanelPadding.Bottom"), Integer)
        Me.UiPanelManager1.PanelPadding.Left = CType(resources.GetObject("UiPanelManager1.PanelPadding.Left"), Integer)
        Me.UiPanelManager1.PanelPadding.Right = CType(resources.GetObject("UiPanelManager1.PanelPadding.Right"), Integer)
        Me.UiPanelManager1.PanelPadding.Top = CType(resources.GetObject("UiPanelManager1.PanelPadding.Top"), Integer)
        resources.ApplyResources(Me.UiPanelManager1, "UiPanelManager1")
        Me.UiPanelManager1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        Me.uiPanelTruongHienThi.Id = New System.Guid("919ec899-6ba9-4254-9e2c-7b6b9c1fed17")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelTruongHienThi)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("919ec899-6ba9-4254-9e2c-7b6b9c1fed17"), Janus.Windows.UI.Dock.PanelDockStyle.Right, New System.Drawing.Size(250, 536), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("3034349a-680b-4c9e-9685-218f678e961d"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("919ec899-6ba9-4254-9e2c-7b6b9c1fed17"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanelTruongHienThi
        '
        resources.ApplyResources(Me.uiPanelTruongHienThi, "uiPanelTruongHienThi")
        Me.uiPanelTruongHienThi.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelTruongHienThi.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelTruongHienThi.InnerContainer = Me.uiPanel1Container
        Me.uiPanelTruongHienThi.Name = "uiPanelTruongHienThi"
        '
        'uiPanel1Container
        '
        Me.uiPanel1Container.Controls.Add(Me.TruongHienThi)
        resources.ApplyResources(Me.uiPanel1Container, "uiPanel1Container")
        Me.uiPanel1Container.Name = "uiPanel1Container"
        '
        'TruongHienThi
        '
        resources.ApplyResources(Me.TruongHienThi, "TruongHienThi")
        Me.TruongHienThi.Name = "TruongHienThi"
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSearch, Me.cmdDelete, Me.cmdView, Me.cmdSMS, Me.cmdPrint, Me.cmdPrint_ThongKe, Me.cmdPrintDanhSach, Me.cmdExportExcel, Me.cmdClose})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSearch
        '
        resources.ApplyResources(Me.cmdSearch, "cmdSearch")
        Me.cmdSearch.Image = My.Resources.Resources.search_pointer
        Me.cmdSearch.Name = "cmdSearch"
        '
        'cmdDelete
        '
        resources.ApplyResources(Me.cmdDelete, "cmdDelete")
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        Me.cmdDelete.Name = "cmdDelete"
        '
        'cmdView
        '
        Me.cmdView.Image = My.Resources.Resources.HosoSV
        resources.ApplyResources(Me.cmdView, "cmdView")
        Me.cmdView.Name = "cmdView"
        '
        'cmdSMS
        '
        Me.cmdSMS.Image = My.Resources.Resources.sms
        resources.ApplyResources(Me.cmdSMS, "cmdSMS")
        Me.cmdSMS.Name = "cmdSMS"
        '
        'cmdPrint
        '
        Me.cmdPrint.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdPrint_ThongKe
        '
        Me.cmdPrint_ThongKe.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint_mau1, Me.cmdPrint_mau2, Me.cmdPrint_mau3, Me.cmdPrint_mau4, Me.cmdPrint_mau5, Me.cmdPrint_mau6})
        Me.cmdPrint_ThongKe.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint_ThongKe, "cmdPrint_ThongKe")
        Me.cmdPrint_ThongKe.Name = "cmdPrint_ThongKe"
        '
        'cmdPrint_mau1
        '
        Me.cmdPrint_mau1.Image = My.Resources.Resources.Print
        Me.cmdPrint_mau1.Name = "cmdPrint_mau1"
        resources.ApplyResources(Me.cmdPrint_mau1, "cmdPrint_mau1")
        '
        'cmdPrint_mau2
        '
        Me.cmdPrint_mau2.Image = My.Resources.Resources.Print
        Me.cmdPrint_mau2.Name = "cmdPrint_mau2"
        resources.ApplyResources(Me.cmdPrint_mau2, "cmdPrint_mau2")
        '
        'cmdPrint_mau3
        '
        Me.cmdPrint_mau3.Image = My.Resources.Resources.Print
        Me.cmdPrint_mau3.Name = "cmdPrint_mau3"
        resources.ApplyResources(Me.cmdPrint_mau3, "cmdPrint_mau3")
        '
        'cmdPrint_mau4
        '
        Me.cmdPrint_mau4.Image = My.Resources.Resources.Print
        Me.cmdPrint_mau4.Name = "cmdPrint_mau4"
        resources.ApplyResources(Me.cmdPrint_mau4, "cmdPrint_mau4")
        '
        'cmdPrint_mau5
        '
        Me.cmdPrint_mau5.Image = My.Resources.Resources.Print
        Me.cmdPrint_mau5.Name = "cmdPrint_mau5"
        resources.ApplyResources(Me.cmdPrint_mau5, "cmdPrint_mau5")
        '
        'cmdPrint_mau6
        '
        Me.cmdPrint_mau6.Image = My.Resources.Resources.Print
        Me.cmdPrint_mau6.Name = "cmdPrint_mau6"
        resources.ApplyResources(Me.cmdPrint_mau6, "cmdPrint_mau6")
        '
        'cmdExportExcel
        '
        Me.cmdExportExcel.Image = My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdExportExcel, "cmdExportExcel")
        Me.cmdExportExcel.Name = "cmdExportExcel"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'grdViewKetQua
        '
        Me.grdViewKetQua.AllowUserToAddRows = False
        Me.grdViewKetQua.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewKetQua, "grdViewKetQua")
        Me.grdViewKetQua.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewKetQua.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.grdViewKetQua.Name = "grdViewKetQua"
        Me.grdViewKetQua.ReadOnly = True
        '
        'lblSo_sv
        '
        resources.ApplyResources(Me.lblSo_sv, "lblSo_sv")
        Me.lblSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.lblSo_sv.Name = "lblSo_sv"
        '
        'lblTon_so_sv
        '
        resources.ApplyResources(Me.lblTon_so_sv, "lblTon_so_sv")
        Me.lblTon_so_sv.BackColor = System.Drawing.Color.Transparent
        Me.lblTon_so_sv.Name = "lblTon_so_sv"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'cmbOperatorb2
        '
        Me.cmbOperatorb2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbOperatorb2, "cmbOperatorb2")
        Me.cmbOperatorb2.Items.AddRange(New Object() {resources.GetString("cmbOperatorb2.Items"), resources.GetString("cmbOperatorb2.Items1")})
        Me.cmbOperatorb2.Name = "cmbOperatorb2"
        '
        'cmbField2
        '
        Me.cmbField2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbField2.DropDownWidth = 200
        resources.ApplyResources(Me.cmbField2, "cmbField2")
        Me.cmbField2.Name = "cmbField2"
        '
        'cmbOperatorb1
        '
        Me.cmbOperatorb1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbOperatorb1, "cmbOperatorb1")
        Me.cmbOperatorb1.Items.AddRange(New Object() {resources.GetString("cmbOperatorb1.Items"), resources.GetString("cmbOperatorb1.Items1")})
        Me.cmbOperatorb1.Name = "cmbOperatorb1"
        '
        'cmbField4
        '
        Me.cmbField4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbField4.DropDownWidth = 200
        resources.ApplyResources(Me.cmbField4, "cmbField4")
        Me.cmbField4.Name = "cmbField4"
        '
        'cmbValue2
        '
        Me.cmbValue2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        resources.ApplyResources(Me.cmbValue2, "cmbValue2")
        Me.cmbValue2.Name = "cmbValue2"
        '
        'lblValues2
        '
        resources.ApplyResources(Me.lblValues2, "lblValues2")
        Me.lblValues2.BackColor = System.Drawing.Color.Transparent
        Me.lblValues2.Name = "lblValues2"
        '
        'cmbValue3
        '
        Me.cmbValue3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        resources.ApplyResources(Me.cmbValue3, "cmbValue3")
        Me.cmbValue3.Name = "cmbValue3"
        '
        'cmbField1
        '
        Me.cmbField1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbField1.DropDownWidth = 200
        resources.ApplyResources(Me.cmbField1, "cmbField1")
        Me.cmbField1.Name = "cmbField1"
        '
        'cmbValue4
        '
        Me.cmbValue4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        resources.ApplyResources(Me.cmbValue4, "cmbValue4")
        Me.cmbValue4.Name = "cmbValue4"
        '
        'cmbOperator4
        '
        Me.cmbOperator4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbOperator4, "cmbOperator4")
        Me.cmbOperator4.Name = "cmbOperator4"
        '
        'lblFields
        '
        resources.ApplyResources(Me.lblFields, "lblFields")
        Me.lblFields.BackColor = System.Drawing.Color.Transparent
        Me.lblFields.Name = "lblFields"
        '
        'txtValue4
        '
        resources.ApplyResources(Me.txtValue4, "txtValue4")
        Me.txtValue4.Name = "txtValue4"
        '
        'txtValue3
        '
        resources.ApplyResources(Me.txtValue3, "txtValue3")
        Me.txtValue3.Name = "txtValue3"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtValue2
        '
        resources.ApplyResources(Me.txtValue2, "txtValue2")
        Me.txtValue2.Name = "txtValue2"
        '
        'txtValue1
        '
        resources.ApplyResources(Me.txtValue1, "txtValue1")
        Me.txtValue1.Name = "txtValue1"
        '
        'lblDieu_kien4
        '
        resources.ApplyResources(Me.lblDieu_kien4, "lblDieu_kien4")
        Me.lblDieu_kien4.BackColor = System.Drawing.Color.Transparent
        Me.lblDieu_kien4.Name = "lblDieu_kien4"
        '
        'Label90
        '
        resources.ApplyResources(Me.Label90, "Label90")
        Me.Label90.Name = "Label90"
        '
        'cmbOperator2
        '
        Me.cmbOperator2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbOperator2, "cmbOperator2")
        Me.cmbOperator2.Name = "cmbOperator2"
        '
        'lblDieu_kien2
        '
        resources.ApplyResources(Me.lblDieu_kien2, "lblDieu_kien2")
        Me.lblDieu_kien2.BackColor = System.Drawing.Color.Transparent
        Me.lblDieu_kien2.Name = "lblDieu_kien2"
        '
        'Label100
        '
        resources.ApplyResources(Me.Label100, "Label100")
        Me.Label100.Name = "Label100"
        '
        'lblDieu_kien1
        '
        resources.ApplyResources(Me.lblDieu_kien1, "lblDieu_kien1")
        Me.lblDieu_kien1.BackColor = System.Drawing.Color.Transparent
        Me.lblDieu_kien1.Name = "lblDieu_kien1"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'cmbOperator1
        '
        Me.cmbOperator1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbOperator1, "cmbOperator1")
        Me.cmbOperator1.Name = "cmbOperator1"
        '
        'cmbValue1
        '
        Me.cmbValue1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        resources.ApplyResources(Me.cmbValue1, "cmbValue1")
        Me.cmbValue1.Name = "cmbValue1"
        '
        'cmbOperator3
        '
        Me.cmbOperator3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbOperator3, "cmbOperator3")
        Me.cmbOperator3.Name = "cmbOperator3"
        '
        'lblValues1
        '
        resources.ApplyResources(Me.lblValues1, "lblValues1")
        Me.lblValues1.BackColor = System.Drawing.Color.Transparent
        Me.lblValues1.Name = "lblValues1"
        '
        'lblOperators
        '
        resources.ApplyResources(Me.lblOperators, "lblOperators")
        Me.lblOperators.BackColor = System.Drawing.Color.Transparent
        Me.lblOperators.Name = "lblOperators"
        '
        'cmbField3
        '
        Me.cmbField3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbField3.DropDownWidth = 200
        resources.ApplyResources(Me.cmbField3, "cmbField3")
        Me.cmbField3.Name = "cmbField3"
        '
        'cmbOperatorb3
        '
        Me.cmbOperatorb3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbOperatorb3, "cmbOperatorb3")
        Me.cmbOperatorb3.Items.AddRange(New Object() {resources.GetString("cmbOperatorb3.Items"), resources.GetString("cmbOperatorb3.Items1")})
        Me.cmbOperatorb3.Name = "cmbOperatorb3"
        '
        'lblDieu_kien3
        '
        resources.ApplyResources(Me.lblDieu_kien3, "lblDieu_kien3")
        Me.lblDieu_kien3.BackColor = System.Drawing.Color.Transparent
        Me.lblDieu_kien3.Name = "lblDieu_kien3"
        '
        'cmbID_hien_thi
        '
        Me.cmbID_hien_thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_hien_thi.DropDownWidth = 250
        resources.ApplyResources(Me.cmbID_hien_thi, "cmbID_hien_thi")
        Me.cmbID_hien_thi.Name = "cmbID_hien_thi"
        '
        'lblNhom_hien_thi
        '
        Me.lblNhom_hien_thi.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblNhom_hien_thi, "lblNhom_hien_thi")
        Me.lblNhom_hien_thi.Name = "lblNhom_hien_thi"
        '
        'cmbNhomTruongTimKiem
        '
        Me.cmbNhomTruongTimKiem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNhomTruongTimKiem.DropDownWidth = 250
        resources.ApplyResources(Me.cmbNhomTruongTimKiem, "cmbNhomTruongTimKiem")
        Me.cmbNhomTruongTimKiem.Name = "cmbNhomTruongTimKiem"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'chkBan_ghi_co_du_lieu
        '
        resources.ApplyResources(Me.chkBan_ghi_co_du_lieu, "chkBan_ghi_co_du_lieu")
        Me.chkBan_ghi_co_du_lieu.BackColor = System.Drawing.Color.Transparent
        Me.chkBan_ghi_co_du_lieu.Checked = True
        Me.chkBan_ghi_co_du_lieu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBan_ghi_co_du_lieu.Name = "chkBan_ghi_co_du_lieu"
        Me.chkBan_ghi_co_du_lieu.UseVisualStyleBackColor = False
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'cmdPrintDanhSach
        '
        Me.cmdPrintDanhSach.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrintDSMau1, Me.cmdPrintDSMau2, Me.cmdPrintDSMau3, Me.cmdPrintDSMau4, Me.cmdPrintDSMau5, Me.cmdPrintDSMau6, Me.cmdPrintDSMau7, Me.cmdPrintDSMau8, Me.cmdPrintDSMau9, Me.cmdPrintDSMau10, Me.cmdPrintDSMau11, Me.cmdPrintDSMau12, Me.cmdPrintDSMau13, Me.cmdPrintDSMau14, Me.cmdPrintDSMau15})
        Me.cmdPrintDanhSach.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrintDanhSach, "cmdPrintDanhSach")
        Me.cmdPrintDanhSach.Name = "cmdPrintDanhSach"
        '
        'cmdPrintDSMau1
        '
        Me.cmdPrintDSMau1.Image = My.Resources.Resources.Print
        Me.cmdPrintDSMau1.Name = "cmdPrintDSMau1"
        resources.ApplyResources(Me.cmdPrintDSMau1, "cmdPrintDSMau1")
        '
        'cmdPrintDSMau2
        '
        Me.cmdPrintDSMau2.Image = My.Resources.Resources.Print
        Me.cmdPrintDSMau2.Name = "cmdPrintDSMau2"
        resources.ApplyResources(Me.cmdPrintDSMau2, "cmdPrintDSMau2")
        '
        'cmdPrintDSMau3
        '
        Me.cmdPrintDSMau3.Image = My.Resources.Resources.Print
        Me.cmdPrintDSMau3.Name = "cmdPrintDSMau3"
        resources.ApplyResources(Me.cmdPrintDSMau3, "cmdPrintDSMau3")
        '
        'cmdPrintDSMau4
        '
        Me.cmdPrintDSMau4.Image = My.Resources.Resources.Print
        Me.cmdPrintDSMau4.Name = "cmdPrintDSMau4"
        resources.ApplyResources(Me.cmdPrintDSMau4, "cmdPrintDSMau4")
        '
        'cmdPrintDSMau5
        '
        Me.cmdPrintDSMau5.Image = My.Resources.Resources.Print
        Me.cmdPrintDSMau5.Name = "cmdPrintDSMau5"
        resources.ApplyResources(Me.cmdPrintDSMau5, "cmdPrintDSMau5")
        '
        'cmdPrintDSMau6
        '
        Me.cmdPrintDSMau6.Image = My.Resources.Resources.Print
        Me.cmdPrintDSMau6.Name = "cmdPrintDSMau6"
        resources.ApplyResources(Me.cmdPrintDSMau6, "cmdPrintDSMau6")
        '
        'cmdPrintDSMau7
        '
        Me.cmdPrintDSMau7.Image = My.Resources.Resources.Print
        Me.cmdPrintDSMau7.Name = "cmdPrintDSMau7"
        resources.ApplyResources(Me.cmdPrintDSMau7, "cmdPrintDSMau7")
        '
        'cmdPrintDSMau8
        '
        Me.cmdPrintDSMau8.Image = My.Resources.Resources.Print
        Me.cmdPrintDSMau8.Name = "cmdPrintDSMau8"
        resources.ApplyResources(Me.cmdPrintDSMau8, "cmdPrintDSMau8")
        '
        'cmdPrintDSMau9
        '
        Me.cmdPrintDSMau9.Image = My.Resources.Resources.Print
        Me.cmdPrintDSMau9.Name = "cmdPrintDSMau9"
        resources.ApplyResources(Me.cmdPrintDSMau9, "cmdPrintDSMau9")
        '
        'cmdPrintDSMau10
        '
        Me.cmdPrintDSMau10.Image = My.Resources.Resources.Print
        Me.cmdPrintDSMau10.Name = "cmdPrintDSMau10"
        resources.ApplyResources(Me.cmdPrintDSMau10, "cmdPrintDSMau10")
        '
        'cmdPrintDSMau11
        '
        Me.cmdPrintDSMau11.Image = My.Resources.Resources.Print
        Me.cmdPrintDSMau11.Name = "cmdPrintDSMau11"
        resources.ApplyResources(Me.cmdPrintDSMau11, "cmdPrintDSMau11")
        '
        'cmdPrintDSMau12
        '
        Me.cmdPrintDSMau12.Image = My.Resources.Resources.Print
        Me.cmdPrintDSMau12.Name = "cmdPrintDSMau12"
        resources.ApplyResources(Me.cmdPrintDSMau12, "cmdPrintDSMau12")
        '
        'cmdPrintDSMau13
        '
        Me.cmdPrintDSMau13.Image = My.Resources.Resources.Print
        Me.cmdPrintDSMau13.Name = "cmdPrintDSMau13"
        resources.ApplyResources(Me.cmdPrintDSMau13, "cmdPrintDSMau13")
        '
        'cmdPrintDSMau14
        '
        Me.cmdPrintDSMau14.Image = My.Resources.Resources.Print
        Me.cmdPrintDSMau14.Name = "cmdPrintDSMau14"
        resources.ApplyResources(Me.cmdPrintDSMau14, "cmdPrintDSMau14")
        '
        'cmdPrintDSMau15
        '
        Me.cmdPrintDSMau15.Image = My.Resources.Resources.Print
        Me.cmdPrintDSMau15.Name = "cmdPrintDSMau15"
        resources.ApplyResources(Me.cmdPrintDSMau15, "cmdPrintDSMau15")
        '
        'frmTimKiemNangCao
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.chkBan_ghi_co_du_lieu)
        Me.Controls.Add(Me.cmbNhomTruongTimKiem)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblSo_sv)
        Me.Controls.Add(Me.lblTon_so_sv)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmbOperatorb2)
        Me.Controls.Add(Me.cmbField2)
        Me.Controls.Add(Me.cmbOperatorb1)
        Me.Controls.Add(Me.cmbField4)
        Me.Controls.Add(Me.cmbValue2)
        Me.Controls.Add(Me.lblValues2)
        Me.Controls.Add(Me.cmbValue3)
        Me.Controls.Add(Me.cmbField1)
        Me.Controls.Add(Me.cmbValue4)
        Me.Controls.Add(Me.cmbOperator4)
        Me.Controls.Add(Me.lblFields)
        Me.Controls.Add(Me.txtValue4)
        Me.Controls.Add(Me.txtValue3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtValue2)
        Me.Controls.Add(Me.txtValue1)
        Me.Controls.Add(Me.lblDieu_kien4)
        Me.Controls.Add(Me.Label90)
        Me.Controls.Add(Me.cmbOperator2)
        Me.Controls.Add(Me.lblDieu_kien2)
        Me.Controls.Add(Me.Label100)
        Me.Controls.Add(Me.lblDieu_kien1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmbOperator1)
        Me.Controls.Add(Me.cmbValue1)
        Me.Controls.Add(Me.cmbOperator3)
        Me.Controls.Add(Me.lblValues1)
        Me.Controls.Add(Me.lblOperators)
        Me.Controls.Add(Me.cmbField3)
        Me.Controls.Add(Me.cmbOperatorb3)
        Me.Controls.Add(Me.lblDieu_kien3)
        Me.Controls.Add(Me.cmbID_hien_thi)
        Me.Controls.Add(Me.lblNhom_hien_thi)
        Me.Controls.Add(Me.grdViewKetQua)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.Name = "frmTimKiemNangCao"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanelTruongHienThi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelTruongHienThi.ResumeLayout(False)
        Me.uiPanel1Container.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewKetQua, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdView As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents uiPanelTruongHienThi As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel1Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents TruongHienThi As UniStudent.TruongHienThi
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewKetQua As System.Windows.Forms.DataGridView
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblSo_sv As System.Windows.Forms.Label
    Friend WithEvents lblTon_so_sv As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbOperatorb2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbField2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbOperatorb1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbField4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbValue2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblValues2 As System.Windows.Forms.Label
    Friend WithEvents cmbValue3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbField1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbValue4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbOperator4 As System.Windows.Forms.ComboBox
    Friend WithEvents lblFields As System.Windows.Forms.Label
    Friend WithEvents txtValue4 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue3 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtValue2 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue1 As System.Windows.Forms.TextBox
    Friend WithEvents lblDieu_kien4 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents cmbOperator2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblDieu_kien2 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents lblDieu_kien1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbOperator1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbValue1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbOperator3 As System.Windows.Forms.ComboBox
    Friend WithEvents lblValues1 As System.Windows.Forms.Label
    Friend WithEvents lblOperators As System.Windows.Forms.Label
    Friend WithEvents cmbField3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbOperatorb3 As System.Windows.Forms.ComboBox
    Friend WithEvents lblDieu_kien3 As System.Windows.Forms.Label
    Friend WithEvents cmbID_hien_thi As System.Windows.Forms.ComboBox
    Friend WithEvents lblNhom_hien_thi As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbNhomTruongTimKiem As System.Windows.Forms.ComboBox
    Public WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkBan_ghi_co_du_lieu As System.Windows.Forms.CheckBox
    Friend WithEvents cmdPrint_ThongKe As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrint_mau1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_mau2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_mau3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_mau4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_mau5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_mau6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdSMS As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeKhoaKhoaLop1 As UniStudent.HeKhoaKhoaLop
    Friend WithEvents cmdPrintDanhSach As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrintDSMau1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintDSMau2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintDSMau3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintDSMau4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintDSMau5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintDSMau6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintDSMau7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintDSMau8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintDSMau9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintDSMau10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintDSMau11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintDSMau12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintDSMau13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintDSMau14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintDSMau15 As System.Windows.Forms.ToolStripMenuItem
End Class
