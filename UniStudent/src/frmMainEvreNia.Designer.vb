<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainEvreNia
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainEvreNia))
        Me.staInfo = New System.Windows.Forms.StatusStrip()
        Me.staInfo1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.staInfo2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuEvreNia = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTuyenSinh = New System.Windows.Forms.ToolStripMenuItem()
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiUniStudent = New Janus.Windows.UI.Dock.UIPanelGroup()
        Me.uiTuyenSinh = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiNhapTruong = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiNhapTruongContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.tvNhapTruong = New System.Windows.Forms.TreeView()
        Me.uiHoSo = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiHoSoContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.tvHoSo = New System.Windows.Forms.TreeView()
        Me.uiDiemRenLuyen = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.tvDiemRenLuyen = New System.Windows.Forms.TreeView()
        Me.uiXetDuyet = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiTimKiemContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.tvXetDuyet = New System.Windows.Forms.TreeView()
        Me.uiTimKiemThongKe = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiThongKeContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.tvTimKiemThongKe = New System.Windows.Forms.TreeView()
        Me.uiHeThong = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiBaoCaoContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.tvHeThong = New System.Windows.Forms.TreeView()
        Me.uiDanhMuc = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiDanhMucContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.trvDanhMuc = New System.Windows.Forms.TreeView()
        Me.tvDanhGiaGiangVien = New System.Windows.Forms.TreeView()
        Me.imgSV_nhaptruong = New System.Windows.Forms.ImageList(Me.components)
        Me.imgDiemRenLuyen = New System.Windows.Forms.ImageList(Me.components)
        Me.imgHoSo = New System.Windows.Forms.ImageList(Me.components)
        Me.imgXetDuyet = New System.Windows.Forms.ImageList(Me.components)
        Me.imgHeThong = New System.Windows.Forms.ImageList(Me.components)
        Me.imgTimKiemThongKe = New System.Windows.Forms.ImageList(Me.components)
        Me.imgDanh_muc = New System.Windows.Forms.ImageList(Me.components)
        Me.uiPanel0 = New Janus.Windows.UI.Dock.UIPanel()
        Me.imgTuyenSinh = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.staInfo.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiUniStudent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiUniStudent.SuspendLayout()
        CType(Me.uiTuyenSinh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiNhapTruong, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiNhapTruong.SuspendLayout()
        Me.uiNhapTruongContainer.SuspendLayout()
        CType(Me.uiHoSo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiHoSo.SuspendLayout()
        Me.uiHoSoContainer.SuspendLayout()
        CType(Me.uiDiemRenLuyen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiDiemRenLuyen.SuspendLayout()
        Me.uiPanel0Container.SuspendLayout()
        CType(Me.uiXetDuyet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiXetDuyet.SuspendLayout()
        Me.uiTimKiemContainer.SuspendLayout()
        CType(Me.uiTimKiemThongKe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiTimKiemThongKe.SuspendLayout()
        Me.uiThongKeContainer.SuspendLayout()
        CType(Me.uiHeThong, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiHeThong.SuspendLayout()
        Me.uiBaoCaoContainer.SuspendLayout()
        CType(Me.uiDanhMuc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiDanhMuc.SuspendLayout()
        Me.uiDanhMucContainer.SuspendLayout()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'staInfo
        '
        Me.staInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.staInfo1, Me.staInfo2, Me.ToolStripStatusLabel1})
        resources.ApplyResources(Me.staInfo, "staInfo")
        Me.staInfo.Name = "staInfo"
        Me.staInfo.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'staInfo1
        '
        Me.staInfo1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.staInfo1.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.staInfo1.Name = "staInfo1"
        resources.ApplyResources(Me.staInfo1, "staInfo1")
        '
        'staInfo2
        '
        Me.staInfo2.Name = "staInfo2"
        resources.ApplyResources(Me.staInfo2, "staInfo2")
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        resources.ApplyResources(Me.ToolStripStatusLabel1, "ToolStripStatusLabel1")
        '
        'MenuStrip1
        '
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEvreNia, Me.mnuTuyenSinh})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'mnuEvreNia
        '
        resources.ApplyResources(Me.mnuEvreNia, "mnuEvreNia")
        Me.mnuEvreNia.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuEvreNia.Image = My.Resources.Resources.LogoEvrenia
        Me.mnuEvreNia.Name = "mnuEvreNia"
        Me.mnuEvreNia.Padding = New System.Windows.Forms.Padding(0)
        '
        'mnuTuyenSinh
        '
        resources.ApplyResources(Me.mnuTuyenSinh, "mnuTuyenSinh")
        Me.mnuTuyenSinh.ForeColor = System.Drawing.Color.Crimson
        Me.mnuTuyenSinh.Name = "mnuTuyenSinh"
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.PanelPadding.Bottom = CType(resources.GetObject("UiPanelManager1.PanelPadding.Bottom"), Integer)
        Me.UiPanelManager1.PanelPadding.Left = CType(resources.GetObject("UiPanelManager1.PanelPadding.Left"), Integer)
        Me.UiPanelManager1.PanelPadding.Right = CType(resources.GetObject("UiPanelManager1.PanelPadding.Right"), Integer)
        Me.UiPanelManager1.PanelPadding.Top = CType(resources.GetObject("UiPanelManager1.PanelPadding.Top"), Integer)
        resources.ApplyResources(Me.UiPanelManager1, "UiPanelManager1")
        Me.UiPanelManager1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'uiUniStudent
        '
        Me.uiUniStudent.Id = New System.Guid("a10cc575-6ad6-4c91-a191-4fe7f2165d6b")
        Me.uiUniStudent.StaticGroup = True
        Me.uiTuyenSinh.Id = New System.Guid("c82ddb21-a298-44bc-b623-42c6e573bfb2")
        Me.uiUniStudent.Panels.Add(Me.uiTuyenSinh)
        Me.uiNhapTruong.Id = New System.Guid("ff74cab3-27f2-4b18-854a-29a03dc03a3e")
        Me.uiUniStudent.Panels.Add(Me.uiNhapTruong)
        Me.uiHoSo.Id = New System.Guid("5a58ab10-3a81-4051-b98a-85590b982d72")
        Me.uiUniStudent.Panels.Add(Me.uiHoSo)
        Me.uiDiemRenLuyen.Id = New System.Guid("ff578138-7edd-4bd1-a0e6-480d38bca4b5")
        Me.uiUniStudent.Panels.Add(Me.uiDiemRenLuyen)
        Me.uiXetDuyet.Id = New System.Guid("de2964f9-0a6f-4f34-a819-116f727d28b3")
        Me.uiUniStudent.Panels.Add(Me.uiXetDuyet)
        Me.uiTimKiemThongKe.Id = New System.Guid("29759ca1-2253-43c6-acb2-6cdd775af895")
        Me.uiUniStudent.Panels.Add(Me.uiTimKiemThongKe)
        Me.uiHeThong.Id = New System.Guid("8a1fd126-a11b-47ac-9086-b43b6c756090")
        Me.uiUniStudent.Panels.Add(Me.uiHeThong)
        Me.uiDanhMuc.Id = New System.Guid("d7246853-190f-40ef-8bd0-6737b23410f7")
        Me.uiUniStudent.Panels.Add(Me.uiDanhMuc)
        Me.UiPanelManager1.Panels.Add(Me.uiUniStudent)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("a10cc575-6ad6-4c91-a191-4fe7f2165d6b"), Janus.Windows.UI.Dock.PanelGroupStyle.Tabbed, Janus.Windows.UI.Dock.PanelDockStyle.Left, True, New System.Drawing.Size(220, 687), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("c82ddb21-a298-44bc-b623-42c6e573bfb2"), New System.Guid("a10cc575-6ad6-4c91-a191-4fe7f2165d6b"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("ff74cab3-27f2-4b18-854a-29a03dc03a3e"), New System.Guid("a10cc575-6ad6-4c91-a191-4fe7f2165d6b"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("5a58ab10-3a81-4051-b98a-85590b982d72"), New System.Guid("a10cc575-6ad6-4c91-a191-4fe7f2165d6b"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("ff578138-7edd-4bd1-a0e6-480d38bca4b5"), New System.Guid("a10cc575-6ad6-4c91-a191-4fe7f2165d6b"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("de2964f9-0a6f-4f34-a819-116f727d28b3"), New System.Guid("a10cc575-6ad6-4c91-a191-4fe7f2165d6b"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("29759ca1-2253-43c6-acb2-6cdd775af895"), New System.Guid("a10cc575-6ad6-4c91-a191-4fe7f2165d6b"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("8a1fd126-a11b-47ac-9086-b43b6c756090"), New System.Guid("a10cc575-6ad6-4c91-a191-4fe7f2165d6b"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("d7246853-190f-40ef-8bd0-6737b23410f7"), New System.Guid("a10cc575-6ad6-4c91-a191-4fe7f2165d6b"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("7540e398-9d20-4f6b-9c0f-fa0b63fc89df"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(592, 200), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("a10cc575-6ad6-4c91-a191-4fe7f2165d6b"), Janus.Windows.UI.Dock.PanelGroupStyle.Tabbed, True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("ff74cab3-27f2-4b18-854a-29a03dc03a3e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("5a58ab10-3a81-4051-b98a-85590b982d72"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("de2964f9-0a6f-4f34-a819-116f727d28b3"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("29759ca1-2253-43c6-acb2-6cdd775af895"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("8a1fd126-a11b-47ac-9086-b43b6c756090"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("d7246853-190f-40ef-8bd0-6737b23410f7"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("90e44702-82ec-484a-882f-c80261df9cae"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("ff578138-7edd-4bd1-a0e6-480d38bca4b5"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("c82ddb21-a298-44bc-b623-42c6e573bfb2"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiUniStudent
        '
        resources.ApplyResources(Me.uiUniStudent, "uiUniStudent")
        Me.uiUniStudent.GroupStyle = Janus.Windows.UI.Dock.PanelGroupStyle.Tabbed
        Me.uiUniStudent.Name = "uiUniStudent"
        Me.uiUniStudent.SelectedPanel = Me.uiTuyenSinh
        '
        'uiTuyenSinh
        '
        resources.ApplyResources(Me.uiTuyenSinh, "uiTuyenSinh")
        Me.uiTuyenSinh.Name = "uiTuyenSinh"
        '
        'uiNhapTruong
        '
        resources.ApplyResources(Me.uiNhapTruong, "uiNhapTruong")
        Me.uiNhapTruong.InnerContainer = Me.uiNhapTruongContainer
        Me.uiNhapTruong.Name = "uiNhapTruong"
        Me.uiNhapTruong.Tag = "1"
        '
        'uiNhapTruongContainer
        '
        Me.uiNhapTruongContainer.Controls.Add(Me.tvNhapTruong)
        resources.ApplyResources(Me.uiNhapTruongContainer, "uiNhapTruongContainer")
        Me.uiNhapTruongContainer.Name = "uiNhapTruongContainer"
        '
        'tvNhapTruong
        '
        Me.tvNhapTruong.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.tvNhapTruong, "tvNhapTruong")
        Me.tvNhapTruong.ForeColor = System.Drawing.Color.DarkGreen
        Me.tvNhapTruong.FullRowSelect = True
        Me.tvNhapTruong.HideSelection = False
        Me.tvNhapTruong.ItemHeight = 40
        Me.tvNhapTruong.Name = "tvNhapTruong"
        Me.tvNhapTruong.ShowLines = False
        Me.tvNhapTruong.ShowPlusMinus = False
        Me.tvNhapTruong.ShowRootLines = False
        '
        'uiHoSo
        '
        resources.ApplyResources(Me.uiHoSo, "uiHoSo")
        Me.uiHoSo.InnerContainer = Me.uiHoSoContainer
        Me.uiHoSo.Name = "uiHoSo"
        Me.uiHoSo.Tag = "2"
        '
        'uiHoSoContainer
        '
        Me.uiHoSoContainer.Controls.Add(Me.tvHoSo)
        resources.ApplyResources(Me.uiHoSoContainer, "uiHoSoContainer")
        Me.uiHoSoContainer.Name = "uiHoSoContainer"
        '
        'tvHoSo
        '
        Me.tvHoSo.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.tvHoSo, "tvHoSo")
        Me.tvHoSo.ForeColor = System.Drawing.Color.DarkGreen
        Me.tvHoSo.FullRowSelect = True
        Me.tvHoSo.HideSelection = False
        Me.tvHoSo.ItemHeight = 40
        Me.tvHoSo.Name = "tvHoSo"
        Me.tvHoSo.ShowLines = False
        Me.tvHoSo.ShowPlusMinus = False
        Me.tvHoSo.ShowRootLines = False
        '
        'uiDiemRenLuyen
        '
        resources.ApplyResources(Me.uiDiemRenLuyen, "uiDiemRenLuyen")
        Me.uiDiemRenLuyen.InnerContainer = Me.uiPanel0Container
        Me.uiDiemRenLuyen.Name = "uiDiemRenLuyen"
        Me.uiDiemRenLuyen.Tag = "3"
        '
        'uiPanel0Container
        '
        Me.uiPanel0Container.Controls.Add(Me.tvDiemRenLuyen)
        resources.ApplyResources(Me.uiPanel0Container, "uiPanel0Container")
        Me.uiPanel0Container.Name = "uiPanel0Container"
        '
        'tvDiemRenLuyen
        '
        Me.tvDiemRenLuyen.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.tvDiemRenLuyen, "tvDiemRenLuyen")
        Me.tvDiemRenLuyen.ForeColor = System.Drawing.Color.DarkGreen
        Me.tvDiemRenLuyen.FullRowSelect = True
        Me.tvDiemRenLuyen.HideSelection = False
        Me.tvDiemRenLuyen.ItemHeight = 40
        Me.tvDiemRenLuyen.Name = "tvDiemRenLuyen"
        Me.tvDiemRenLuyen.ShowLines = False
        Me.tvDiemRenLuyen.ShowPlusMinus = False
        Me.tvDiemRenLuyen.ShowRootLines = False
        '
        'uiXetDuyet
        '
        resources.ApplyResources(Me.uiXetDuyet, "uiXetDuyet")
        Me.uiXetDuyet.InnerContainer = Me.uiTimKiemContainer
        Me.uiXetDuyet.Name = "uiXetDuyet"
        Me.uiXetDuyet.Tag = "4"
        '
        'uiTimKiemContainer
        '
        Me.uiTimKiemContainer.Controls.Add(Me.tvXetDuyet)
        resources.ApplyResources(Me.uiTimKiemContainer, "uiTimKiemContainer")
        Me.uiTimKiemContainer.Name = "uiTimKiemContainer"
        '
        'tvXetDuyet
        '
        Me.tvXetDuyet.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.tvXetDuyet, "tvXetDuyet")
        Me.tvXetDuyet.ForeColor = System.Drawing.Color.DarkGreen
        Me.tvXetDuyet.FullRowSelect = True
        Me.tvXetDuyet.HideSelection = False
        Me.tvXetDuyet.ItemHeight = 40
        Me.tvXetDuyet.Name = "tvXetDuyet"
        Me.tvXetDuyet.ShowLines = False
        Me.tvXetDuyet.ShowPlusMinus = False
        Me.tvXetDuyet.ShowRootLines = False
        '
        'uiTimKiemThongKe
        '
        resources.ApplyResources(Me.uiTimKiemThongKe, "uiTimKiemThongKe")
        Me.uiTimKiemThongKe.InnerContainer = Me.uiThongKeContainer
        Me.uiTimKiemThongKe.Name = "uiTimKiemThongKe"
        Me.uiTimKiemThongKe.Tag = "5"
        '
        'uiThongKeContainer
        '
        Me.uiThongKeContainer.Controls.Add(Me.tvTimKiemThongKe)
        resources.ApplyResources(Me.uiThongKeContainer, "uiThongKeContainer")
        Me.uiThongKeContainer.Name = "uiThongKeContainer"
        '
        'tvTimKiemThongKe
        '
        Me.tvTimKiemThongKe.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.tvTimKiemThongKe, "tvTimKiemThongKe")
        Me.tvTimKiemThongKe.ForeColor = System.Drawing.Color.DarkGreen
        Me.tvTimKiemThongKe.FullRowSelect = True
        Me.tvTimKiemThongKe.HideSelection = False
        Me.tvTimKiemThongKe.ItemHeight = 40
        Me.tvTimKiemThongKe.Name = "tvTimKiemThongKe"
        Me.tvTimKiemThongKe.ShowLines = False
        Me.tvTimKiemThongKe.ShowPlusMinus = False
        Me.tvTimKiemThongKe.ShowRootLines = False
        '
        'uiHeThong
        '
        resources.ApplyResources(Me.uiHeThong, "uiHeThong")
        Me.uiHeThong.InnerContainer = Me.uiBaoCaoContainer
        Me.uiHeThong.Name = "uiHeThong"
        Me.uiHeThong.Tag = "6"
        '
        'uiBaoCaoContainer
        '
        Me.uiBaoCaoContainer.Controls.Add(Me.tvHeThong)
        resources.ApplyResources(Me.uiBaoCaoContainer, "uiBaoCaoContainer")
        Me.uiBaoCaoContainer.Name = "uiBaoCaoContainer"
        '
        'tvHeThong
        '
        Me.tvHeThong.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.tvHeThong, "tvHeThong")
        Me.tvHeThong.ForeColor = System.Drawing.Color.DarkGreen
        Me.tvHeThong.FullRowSelect = True
        Me.tvHeThong.HideSelection = False
        Me.tvHeThong.ItemHeight = 40
        Me.tvHeThong.Name = "tvHeThong"
        Me.tvHeThong.ShowLines = False
        Me.tvHeThong.ShowPlusMinus = False
        Me.tvHeThong.ShowRootLines = False
        '
        'uiDanhMuc
        '
        resources.ApplyResources(Me.uiDanhMuc, "uiDanhMuc")
        Me.uiDanhMuc.InnerContainer = Me.uiDanhMucContainer
        Me.uiDanhMuc.Name = "uiDanhMuc"
        Me.uiDanhMuc.Tag = "7"
        '
        'uiDanhMucContainer
        '
        Me.uiDanhMucContainer.Controls.Add(Me.trvDanhMuc)
        resources.ApplyResources(Me.uiDanhMucContainer, "uiDanhMucContainer")
        Me.uiDanhMucContainer.Name = "uiDanhMucContainer"
        '
        'trvDanhMuc
        '
        Me.trvDanhMuc.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.trvDanhMuc, "trvDanhMuc")
        Me.trvDanhMuc.ForeColor = System.Drawing.Color.DarkGreen
        Me.trvDanhMuc.FullRowSelect = True
        Me.trvDanhMuc.HideSelection = False
        Me.trvDanhMuc.ItemHeight = 40
        Me.trvDanhMuc.Name = "trvDanhMuc"
        Me.trvDanhMuc.ShowLines = False
        Me.trvDanhMuc.ShowPlusMinus = False
        Me.trvDanhMuc.ShowRootLines = False
        '
        'tvDanhGiaGiangVien
        '
        Me.tvDanhGiaGiangVien.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.tvDanhGiaGiangVien, "tvDanhGiaGiangVien")
        Me.tvDanhGiaGiangVien.ForeColor = System.Drawing.Color.DarkGreen
        Me.tvDanhGiaGiangVien.FullRowSelect = True
        Me.tvDanhGiaGiangVien.HideSelection = False
        Me.tvDanhGiaGiangVien.ItemHeight = 40
        Me.tvDanhGiaGiangVien.LineColor = System.Drawing.Color.Empty
        Me.tvDanhGiaGiangVien.Name = "tvDanhGiaGiangVien"
        Me.tvDanhGiaGiangVien.ShowLines = False
        Me.tvDanhGiaGiangVien.ShowPlusMinus = False
        Me.tvDanhGiaGiangVien.ShowRootLines = False
        '
        'imgSV_nhaptruong
        '
        Me.imgSV_nhaptruong.ImageStream = CType(resources.GetObject("imgSV_nhaptruong.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgSV_nhaptruong.TransparentColor = System.Drawing.Color.Transparent
        Me.imgSV_nhaptruong.Images.SetKeyName(0, "excel.png")
        Me.imgSV_nhaptruong.Images.SetKeyName(1, "paint.png")
        Me.imgSV_nhaptruong.Images.SetKeyName(2, "currency_dollar_red24.png")
        Me.imgSV_nhaptruong.Images.SetKeyName(3, "inkscape.png")
        Me.imgSV_nhaptruong.Images.SetKeyName(4, "outlook.png")
        Me.imgSV_nhaptruong.Images.SetKeyName(5, "music.png")
        Me.imgSV_nhaptruong.Images.SetKeyName(6, "rss.png")
        '
        'imgDiemRenLuyen
        '
        Me.imgDiemRenLuyen.ImageStream = CType(resources.GetObject("imgDiemRenLuyen.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgDiemRenLuyen.TransparentColor = System.Drawing.Color.Transparent
        Me.imgDiemRenLuyen.Images.SetKeyName(0, "canary.png")
        Me.imgDiemRenLuyen.Images.SetKeyName(1, "foobar.png")
        Me.imgDiemRenLuyen.Images.SetKeyName(2, "recycling_bin_full.png")
        Me.imgDiemRenLuyen.Images.SetKeyName(3, "onenote.png")
        Me.imgDiemRenLuyen.Images.SetKeyName(4, "steam.png")
        '
        'imgHoSo
        '
        Me.imgHoSo.ImageStream = CType(resources.GetObject("imgHoSo.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgHoSo.TransparentColor = System.Drawing.Color.Transparent
        Me.imgHoSo.Images.SetKeyName(0, "calculator.png")
        Me.imgHoSo.Images.SetKeyName(1, "drive.png")
        Me.imgHoSo.Images.SetKeyName(2, "tasks.png")
        Me.imgHoSo.Images.SetKeyName(3, "tasks (1).png")
        Me.imgHoSo.Images.SetKeyName(4, "pictures.png")
        Me.imgHoSo.Images.SetKeyName(5, "desktop.png")
        Me.imgHoSo.Images.SetKeyName(6, "winamp.png")
        Me.imgHoSo.Images.SetKeyName(7, "rss.png")
        Me.imgHoSo.Images.SetKeyName(8, "excel.png")
        Me.imgHoSo.Images.SetKeyName(9, "antivirus.png")
        Me.imgHoSo.Images.SetKeyName(10, "checklist.png")
        Me.imgHoSo.Images.SetKeyName(11, "directory_object_class.ico")
        Me.imgHoSo.Images.SetKeyName(12, "documents.png")
        Me.imgHoSo.Images.SetKeyName(13, "folder.png")
        Me.imgHoSo.Images.SetKeyName(14, "forms.png")
        Me.imgHoSo.Images.SetKeyName(15, "mail.png")
        Me.imgHoSo.Images.SetKeyName(16, "paint.png")
        Me.imgHoSo.Images.SetKeyName(17, "pictures.png")
        Me.imgHoSo.Images.SetKeyName(18, "checkmark.png")
        '
        'imgXetDuyet
        '
        Me.imgXetDuyet.ImageStream = CType(resources.GetObject("imgXetDuyet.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgXetDuyet.TransparentColor = System.Drawing.Color.Transparent
        Me.imgXetDuyet.Images.SetKeyName(0, "calendar.png")
        Me.imgXetDuyet.Images.SetKeyName(1, "canary.png")
        Me.imgXetDuyet.Images.SetKeyName(2, "desktop.png")
        Me.imgXetDuyet.Images.SetKeyName(3, "drive.png")
        '
        'imgHeThong
        '
        Me.imgHeThong.ImageStream = CType(resources.GetObject("imgHeThong.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgHeThong.TransparentColor = System.Drawing.Color.Transparent
        Me.imgHeThong.Images.SetKeyName(0, "applications_system (1).png")
        Me.imgHeThong.Images.SetKeyName(1, "key_yellow.png")
        Me.imgHeThong.Images.SetKeyName(2, "report.png")
        Me.imgHeThong.Images.SetKeyName(3, "checkmark (1).png")
        '
        'imgTimKiemThongKe
        '
        Me.imgTimKiemThongKe.ImageStream = CType(resources.GetObject("imgTimKiemThongKe.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgTimKiemThongKe.TransparentColor = System.Drawing.Color.Transparent
        Me.imgTimKiemThongKe.Images.SetKeyName(0, "search (1).png")
        Me.imgTimKiemThongKe.Images.SetKeyName(1, "binoculars.png")
        Me.imgTimKiemThongKe.Images.SetKeyName(2, "music.png")
        Me.imgTimKiemThongKe.Images.SetKeyName(3, "calculator (1).png")
        Me.imgTimKiemThongKe.Images.SetKeyName(4, "flipchart.png")
        Me.imgTimKiemThongKe.Images.SetKeyName(5, "tunein.png")
        Me.imgTimKiemThongKe.Images.SetKeyName(6, "paint (1).png")
        Me.imgTimKiemThongKe.Images.SetKeyName(7, "tasks (2).png")
        Me.imgTimKiemThongKe.Images.SetKeyName(8, "forms.png")
        Me.imgTimKiemThongKe.Images.SetKeyName(9, "mail.png")
        Me.imgTimKiemThongKe.Images.SetKeyName(10, "vlc.png")
        Me.imgTimKiemThongKe.Images.SetKeyName(11, "checkmark.png")
        '
        'imgDanh_muc
        '
        Me.imgDanh_muc.ImageStream = CType(resources.GetObject("imgDanh_muc.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgDanh_muc.TransparentColor = System.Drawing.Color.Transparent
        Me.imgDanh_muc.Images.SetKeyName(0, "drive.png")
        Me.imgDanh_muc.Images.SetKeyName(1, "chrome.png")
        Me.imgDanh_muc.Images.SetKeyName(2, "onenote.png")
        Me.imgDanh_muc.Images.SetKeyName(3, "thunderbird.png")
        Me.imgDanh_muc.Images.SetKeyName(4, "favorites.png")
        Me.imgDanh_muc.Images.SetKeyName(5, "steam.png")
        Me.imgDanh_muc.Images.SetKeyName(6, "antivirus.png")
        Me.imgDanh_muc.Images.SetKeyName(7, "notepad.png")
        Me.imgDanh_muc.Images.SetKeyName(8, "vlc.png")
        Me.imgDanh_muc.Images.SetKeyName(9, "rss.png")
        Me.imgDanh_muc.Images.SetKeyName(10, "wmm.png")
        Me.imgDanh_muc.Images.SetKeyName(11, "music.png")
        Me.imgDanh_muc.Images.SetKeyName(12, "winamp.png")
        Me.imgDanh_muc.Images.SetKeyName(13, "paint.png")
        Me.imgDanh_muc.Images.SetKeyName(14, "desktop.png")
        Me.imgDanh_muc.Images.SetKeyName(15, "excel.png")
        Me.imgDanh_muc.Images.SetKeyName(16, "inkscape.png")
        Me.imgDanh_muc.Images.SetKeyName(17, "skype.png")
        Me.imgDanh_muc.Images.SetKeyName(18, "canary.png")
        Me.imgDanh_muc.Images.SetKeyName(19, "google_calendar.png")
        Me.imgDanh_muc.Images.SetKeyName(20, "foobar.png")
        Me.imgDanh_muc.Images.SetKeyName(21, "recycling_bin_full.png")
        Me.imgDanh_muc.Images.SetKeyName(22, "tasks.png")
        Me.imgDanh_muc.Images.SetKeyName(23, "outlook.png")
        Me.imgDanh_muc.Images.SetKeyName(24, "billing.png")
        Me.imgDanh_muc.Images.SetKeyName(25, "report_check.png")
        Me.imgDanh_muc.Images.SetKeyName(26, "category_small.png")
        Me.imgDanh_muc.Images.SetKeyName(27, "report.png")
        '
        'uiPanel0
        '
        resources.ApplyResources(Me.uiPanel0, "uiPanel0")
        Me.uiPanel0.Name = "uiPanel0"
        '
        'imgTuyenSinh
        '
        Me.imgTuyenSinh.ImageStream = CType(resources.GetObject("imgTuyenSinh.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgTuyenSinh.TransparentColor = System.Drawing.Color.Transparent
        Me.imgTuyenSinh.Images.SetKeyName(0, "checklist.png")
        Me.imgTuyenSinh.Images.SetKeyName(1, "documents.png")
        Me.imgTuyenSinh.Images.SetKeyName(2, "drive.png")
        Me.imgTuyenSinh.Images.SetKeyName(3, "folder.png")
        Me.imgTuyenSinh.Images.SetKeyName(4, "forms.png")
        Me.imgTuyenSinh.Images.SetKeyName(5, "mail.png")
        Me.imgTuyenSinh.Images.SetKeyName(6, "msn.png")
        Me.imgTuyenSinh.Images.SetKeyName(7, "paint.png")
        Me.imgTuyenSinh.Images.SetKeyName(8, "pictures.png")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "applications_system.png")
        Me.ImageList1.Images.SetKeyName(1, "category.png")
        Me.ImageList1.Images.SetKeyName(2, "emblem_library.png")
        Me.ImageList1.Images.SetKeyName(3, "forms.png")
        Me.ImageList1.Images.SetKeyName(4, "no_avatar.png")
        Me.ImageList1.Images.SetKeyName(5, "offers.png")
        Me.ImageList1.Images.SetKeyName(6, "search_pointer.png")
        Me.ImageList1.Images.SetKeyName(7, "sign_up.png")
        Me.ImageList1.Images.SetKeyName(8, "student_id.ico")
        Me.ImageList1.Images.SetKeyName(9, "currency_dollar_red.ico")
        Me.ImageList1.Images.SetKeyName(10, "database_firebird.png")
        Me.ImageList1.Images.SetKeyName(11, "calendar (4).png")
        Me.ImageList1.Images.SetKeyName(12, "quicktime.png")
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.White
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.ListView1, "ListView1")
        Me.ListView1.ForeColor = System.Drawing.Color.ForestGreen
        Me.ListView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {CType(resources.GetObject("ListView1.Items"), System.Windows.Forms.ListViewItem), CType(resources.GetObject("ListView1.Items1"), System.Windows.Forms.ListViewItem), CType(resources.GetObject("ListView1.Items2"), System.Windows.Forms.ListViewItem), CType(resources.GetObject("ListView1.Items3"), System.Windows.Forms.ListViewItem), CType(resources.GetObject("ListView1.Items4"), System.Windows.Forms.ListViewItem), CType(resources.GetObject("ListView1.Items5"), System.Windows.Forms.ListViewItem), CType(resources.GetObject("ListView1.Items6"), System.Windows.Forms.ListViewItem), CType(resources.GetObject("ListView1.Items7"), System.Windows.Forms.ListViewItem), CType(resources.GetObject("ListView1.Items8"), System.Windows.Forms.ListViewItem)})
        Me.ListView1.LargeImageList = Me.ImageList1
        Me.ListView1.Name = "ListView1"
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.StateImageList = Me.ImageList1
        Me.ListView1.TileSize = New System.Drawing.Size(400, 42)
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Tile
        '
        'frmMainEvreNia
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.staInfo)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMainEvreNia"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.staInfo.ResumeLayout(False)
        Me.staInfo.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiUniStudent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiUniStudent.ResumeLayout(False)
        CType(Me.uiTuyenSinh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiNhapTruong, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiNhapTruong.ResumeLayout(False)
        Me.uiNhapTruongContainer.ResumeLayout(False)
        CType(Me.uiHoSo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiHoSo.ResumeLayout(False)
        Me.uiHoSoContainer.ResumeLayout(False)
        CType(Me.uiDiemRenLuyen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiDiemRenLuyen.ResumeLayout(False)
        Me.uiPanel0Container.ResumeLayout(False)
        CType(Me.uiXetDuyet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiXetDuyet.ResumeLayout(False)
        Me.uiTimKiemContainer.ResumeLayout(False)
        CType(Me.uiTimKiemThongKe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiTimKiemThongKe.ResumeLayout(False)
        Me.uiThongKeContainer.ResumeLayout(False)
        CType(Me.uiHeThong, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiHeThong.ResumeLayout(False)
        Me.uiBaoCaoContainer.ResumeLayout(False)
        CType(Me.uiDanhMuc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiDanhMuc.ResumeLayout(False)
        Me.uiDanhMucContainer.ResumeLayout(False)
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents staInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiUniStudent As Janus.Windows.UI.Dock.UIPanelGroup
    Friend WithEvents uiPanel1 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiNhapTruongContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiPanel2 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiHoSoContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiPanel3 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiTimKiemContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiPanel4 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiThongKeContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiPanel5 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiBaoCaoContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents tvNhapTruong As System.Windows.Forms.TreeView
    Friend WithEvents tvHoSo As System.Windows.Forms.TreeView
    Friend WithEvents tvXetDuyet As System.Windows.Forms.TreeView
    Friend WithEvents tvTimKiemThongKe As System.Windows.Forms.TreeView
    Friend WithEvents tvHeThong As System.Windows.Forms.TreeView
    Friend WithEvents imgSV_nhaptruong As System.Windows.Forms.ImageList
    Friend WithEvents uiNhapTruong As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiHoSo As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiXetDuyet As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiTimKiemThongKe As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiHeThong As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents staInfo1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents staInfo2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents uiDanhMuc As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiDanhMucContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents trvDanhMuc As System.Windows.Forms.TreeView
    Friend WithEvents mnuEvreNia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents tvDanhGiaGiangVien As System.Windows.Forms.TreeView
    Friend WithEvents uiDiemRenLuyen As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents tvDiemRenLuyen As System.Windows.Forms.TreeView
    Friend WithEvents imgDiemRenLuyen As System.Windows.Forms.ImageList
    Friend WithEvents imgHoSo As System.Windows.Forms.ImageList
    Friend WithEvents imgXetDuyet As System.Windows.Forms.ImageList
    Friend WithEvents imgHeThong As System.Windows.Forms.ImageList
    Friend WithEvents imgTimKiemThongKe As System.Windows.Forms.ImageList
    Friend WithEvents imgDanh_muc As System.Windows.Forms.ImageList
    Friend WithEvents mnuTuyenSinh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uiPanel0 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiTuyenSinh As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents imgTuyenSinh As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
End Class
