<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTimKiemDonGian
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTimKiemDonGian))
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanelTruongHienThi = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanel1Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.TruongHienThi = New UniStudent.TruongHienThi
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.cmdSearch = New System.Windows.Forms.ToolStripButton
        Me.cmdView = New System.Windows.Forms.ToolStripButton
        Me.cmdSMS = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint_ = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdPrint_giay_xn_sv = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrint_sv_hoc_phi = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrint_don_ht_hp = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdXN_hoctap_ren_luyen = New System.Windows.Forms.ToolStripMenuItem
        Me.CmdPrint_VayVon = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrint_ve_xe = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintGiayXacNhanMau7 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintGiayXacNhanMau8 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintGiayXacNhanMau9 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lblSo_sv = New System.Windows.Forms.Label
        Me.lblTon_so_sv = New System.Windows.Forms.Label
        Me.cmbID_hien_thi = New System.Windows.Forms.ComboBox
        Me.lblNhom_hien_thi = New System.Windows.Forms.Label
        Me.grdViewKetQua = New System.Windows.Forms.DataGridView
        Me.txtLoc_du_lieu_hien_thi = New System.Windows.Forms.TextBox
        Me.txtHo_ten = New System.Windows.Forms.TextBox
        Me.txtMa_sinh_vien = New System.Windows.Forms.TextBox
        Me.lblHokhau_thuongtru = New System.Windows.Forms.Label
        Me.lblHo_ten = New System.Windows.Forms.Label
        Me.lblMa_sv = New System.Windows.Forms.Label
        Me.txtNgay_sinh = New System.Windows.Forms.TextBox
        Me.lblNgay_sinh = New System.Windows.Forms.Label
        Me.chkBan_ghi_co_du_lieu = New System.Windows.Forms.CheckBox
        Me.HeKhoaKhoaLop1 = New UniStudent.HeKhoaKhoaLop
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
        Me.UiPanelManager1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        Me.uiPanelTruongHienThi.Id = New System.Guid("919ec899-6ba9-4254-9e2c-7b6b9c1fed17")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelTruongHienThi)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("919ec899-6ba9-4254-9e2c-7b6b9c1fed17"), Janus.Windows.UI.Dock.PanelDockStyle.Left, New System.Drawing.Size(250, 536), True)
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
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSearch, Me.cmdView, Me.cmdSMS, Me.cmdPrint, Me.cmdPrint_, Me.cmdExportExcel, Me.cmdClose})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSearch
        '
        resources.ApplyResources(Me.cmdSearch, "cmdSearch")
        Me.cmdSearch.Image = My.Resources.Resources.search_pointer
        Me.cmdSearch.Name = "cmdSearch"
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
        'cmdPrint_
        '
        Me.cmdPrint_.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint_giay_xn_sv, Me.cmdPrint_sv_hoc_phi, Me.cmdPrint_don_ht_hp, Me.cmdXN_hoctap_ren_luyen, Me.CmdPrint_VayVon, Me.cmdPrint_ve_xe, Me.cmdPrintGiayXacNhanMau7, Me.cmdPrintGiayXacNhanMau8, Me.cmdPrintGiayXacNhanMau9})
        Me.cmdPrint_.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint_, "cmdPrint_")
        Me.cmdPrint_.Name = "cmdPrint_"
        '
        'cmdPrint_giay_xn_sv
        '
        Me.cmdPrint_giay_xn_sv.Image = My.Resources.Resources.Print
        Me.cmdPrint_giay_xn_sv.Name = "cmdPrint_giay_xn_sv"
        resources.ApplyResources(Me.cmdPrint_giay_xn_sv, "cmdPrint_giay_xn_sv")
        '
        'cmdPrint_sv_hoc_phi
        '
        Me.cmdPrint_sv_hoc_phi.Image = My.Resources.Resources.Print
        Me.cmdPrint_sv_hoc_phi.Name = "cmdPrint_sv_hoc_phi"
        resources.ApplyResources(Me.cmdPrint_sv_hoc_phi, "cmdPrint_sv_hoc_phi")
        '
        'cmdPrint_don_ht_hp
        '
        Me.cmdPrint_don_ht_hp.Image = My.Resources.Resources.Print
        Me.cmdPrint_don_ht_hp.Name = "cmdPrint_don_ht_hp"
        resources.ApplyResources(Me.cmdPrint_don_ht_hp, "cmdPrint_don_ht_hp")
        '
        'cmdXN_hoctap_ren_luyen
        '
        Me.cmdXN_hoctap_ren_luyen.Image = My.Resources.Resources.Print
        Me.cmdXN_hoctap_ren_luyen.Name = "cmdXN_hoctap_ren_luyen"
        resources.ApplyResources(Me.cmdXN_hoctap_ren_luyen, "cmdXN_hoctap_ren_luyen")
        '
        'CmdPrint_VayVon
        '
        Me.CmdPrint_VayVon.Image = My.Resources.Resources.Print
        Me.CmdPrint_VayVon.Name = "CmdPrint_VayVon"
        resources.ApplyResources(Me.CmdPrint_VayVon, "CmdPrint_VayVon")
        '
        'cmdPrint_ve_xe
        '
        Me.cmdPrint_ve_xe.Image = My.Resources.Resources.Print
        Me.cmdPrint_ve_xe.Name = "cmdPrint_ve_xe"
        resources.ApplyResources(Me.cmdPrint_ve_xe, "cmdPrint_ve_xe")
        '
        'cmdPrintGiayXacNhanMau7
        '
        Me.cmdPrintGiayXacNhanMau7.Image = My.Resources.Resources.Print
        Me.cmdPrintGiayXacNhanMau7.Name = "cmdPrintGiayXacNhanMau7"
        resources.ApplyResources(Me.cmdPrintGiayXacNhanMau7, "cmdPrintGiayXacNhanMau7")
        '
        'cmdPrintGiayXacNhanMau8
        '
        Me.cmdPrintGiayXacNhanMau8.Image = My.Resources.Resources.Print
        Me.cmdPrintGiayXacNhanMau8.Name = "cmdPrintGiayXacNhanMau8"
        resources.ApplyResources(Me.cmdPrintGiayXacNhanMau8, "cmdPrintGiayXacNhanMau8")
        '
        'cmdPrintGiayXacNhanMau9
        '
        Me.cmdPrintGiayXacNhanMau9.Image = My.Resources.Resources.Print
        Me.cmdPrintGiayXacNhanMau9.Name = "cmdPrintGiayXacNhanMau9"
        resources.ApplyResources(Me.cmdPrintGiayXacNhanMau9, "cmdPrintGiayXacNhanMau9")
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
        'txtLoc_du_lieu_hien_thi
        '
        resources.ApplyResources(Me.txtLoc_du_lieu_hien_thi, "txtLoc_du_lieu_hien_thi")
        Me.txtLoc_du_lieu_hien_thi.Name = "txtLoc_du_lieu_hien_thi"
        '
        'txtHo_ten
        '
        resources.ApplyResources(Me.txtHo_ten, "txtHo_ten")
        Me.txtHo_ten.Name = "txtHo_ten"
        '
        'txtMa_sinh_vien
        '
        resources.ApplyResources(Me.txtMa_sinh_vien, "txtMa_sinh_vien")
        Me.txtMa_sinh_vien.Name = "txtMa_sinh_vien"
        '
        'lblHokhau_thuongtru
        '
        Me.lblHokhau_thuongtru.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblHokhau_thuongtru, "lblHokhau_thuongtru")
        Me.lblHokhau_thuongtru.Name = "lblHokhau_thuongtru"
        '
        'lblHo_ten
        '
        Me.lblHo_ten.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblHo_ten, "lblHo_ten")
        Me.lblHo_ten.Name = "lblHo_ten"
        '
        'lblMa_sv
        '
        Me.lblMa_sv.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblMa_sv, "lblMa_sv")
        Me.lblMa_sv.Name = "lblMa_sv"
        '
        'txtNgay_sinh
        '
        resources.ApplyResources(Me.txtNgay_sinh, "txtNgay_sinh")
        Me.txtNgay_sinh.Name = "txtNgay_sinh"
        '
        'lblNgay_sinh
        '
        Me.lblNgay_sinh.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblNgay_sinh, "lblNgay_sinh")
        Me.lblNgay_sinh.Name = "lblNgay_sinh"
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
        'frmTimKiemDonGian
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.chkBan_ghi_co_du_lieu)
        Me.Controls.Add(Me.lblSo_sv)
        Me.Controls.Add(Me.lblTon_so_sv)
        Me.Controls.Add(Me.cmbID_hien_thi)
        Me.Controls.Add(Me.lblNhom_hien_thi)
        Me.Controls.Add(Me.grdViewKetQua)
        Me.Controls.Add(Me.txtLoc_du_lieu_hien_thi)
        Me.Controls.Add(Me.txtHo_ten)
        Me.Controls.Add(Me.txtMa_sinh_vien)
        Me.Controls.Add(Me.lblHokhau_thuongtru)
        Me.Controls.Add(Me.lblHo_ten)
        Me.Controls.Add(Me.lblMa_sv)
        Me.Controls.Add(Me.txtNgay_sinh)
        Me.Controls.Add(Me.lblNgay_sinh)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.Name = "frmTimKiemDonGian"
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
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblSo_sv As System.Windows.Forms.Label
    Friend WithEvents lblTon_so_sv As System.Windows.Forms.Label
    Friend WithEvents cmbID_hien_thi As System.Windows.Forms.ComboBox
    Friend WithEvents lblNhom_hien_thi As System.Windows.Forms.Label
    Friend WithEvents grdViewKetQua As System.Windows.Forms.DataGridView
    Friend WithEvents txtLoc_du_lieu_hien_thi As System.Windows.Forms.TextBox
    Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
    Friend WithEvents txtMa_sinh_vien As System.Windows.Forms.TextBox
    Friend WithEvents lblHokhau_thuongtru As System.Windows.Forms.Label
    Friend WithEvents lblHo_ten As System.Windows.Forms.Label
    Friend WithEvents lblMa_sv As System.Windows.Forms.Label
    Friend WithEvents txtNgay_sinh As System.Windows.Forms.TextBox
    Friend WithEvents lblNgay_sinh As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint_ As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrint_giay_xn_sv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_sv_hoc_phi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_don_ht_hp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdXN_hoctap_ren_luyen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmdPrint_VayVon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_ve_xe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkBan_ghi_co_du_lieu As System.Windows.Forms.CheckBox
    Friend WithEvents TruongHienThi As TruongHienThi
    Friend WithEvents cmdSMS As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeKhoaKhoaLop1 As HeKhoaKhoaLop
    Friend WithEvents cmdPrintGiayXacNhanMau7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintGiayXacNhanMau8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintGiayXacNhanMau9 As System.Windows.Forms.ToolStripMenuItem
#End Region
End Class
