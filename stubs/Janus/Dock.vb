' Stand-in for Janus.Windows.UI.Dock (Janus Systems' docking panels), as the designers of frmMain,
' frmMainEvreNia, frmDanhSachLop, frmTimKiemDonGian and frmTimKiemNangCao use it:
' - UIPanelManager: a component of the form (ContainerControl) that holds the panels and the
'   layout the designer saved (BeginPanelInfo, AddDockPanelInfo, AddFloatingPanelInfo,
'   EndPanelInfo). On EndInit it docks each panel into the form (Left/Right/Top, with the saved
'   width or height and visibility, a splitter beside it to resize it), and in an MDI parent it
'   keeps the MDI area in the space left over.
' - UIPanel: a panel with a caption bar; its UIPanelInnerContainer fills the rest.
' - UIPanelGroup: a group of UIPanels of which one shows at a time; the others are picked by
'   clicking their bars (OutlookNavigator: stacked bars at the bottom; Tabbed: a row of tabs at
'   the bottom). A disabled panel's bar is greyed and cannot be picked.
' The drawing follows the manager's VisualStyle (Office2003, Office2007, Office2010 colours).
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace Janus.Windows.UI.Dock

    Public Enum PanelVisualStyle
        Office2003
        Office2007
        Office2010
    End Enum

    Public Enum PanelGroupStyle
        OutlookNavigator
        Tabbed
    End Enum

    Public Enum PanelDockStyle
        Left
        Right
        Top
    End Enum

    ' Space, in pixels, between a panel's edges and what it holds (UIPanelManager.PanelPadding).
    Public Class PanelPaddingInfo
        Friend Changed As Action

        Private m_Left, m_Right, m_Top, m_Bottom As Integer

        Public Property Left() As Integer
            Get
                Return m_Left
            End Get
            Set(ByVal value As Integer)
                m_Left = value : OnChanged()
            End Set
        End Property

        Public Property Right() As Integer
            Get
                Return m_Right
            End Get
            Set(ByVal value As Integer)
                m_Right = value : OnChanged()
            End Set
        End Property

        Public Property Top() As Integer
            Get
                Return m_Top
            End Get
            Set(ByVal value As Integer)
                m_Top = value : OnChanged()
            End Set
        End Property

        Public Property Bottom() As Integer
            Get
                Return m_Bottom
            End Get
            Set(ByVal value As Integer)
                m_Bottom = value : OnChanged()
            End Set
        End Property

        Private Sub OnChanged()
            If Changed IsNot Nothing Then Changed()
        End Sub
    End Class

    ' The panels of a manager or of a group, by position or by Name.
    Public Class UIPanelCollection
        Private ReadOnly m_List As New List(Of UIPanelBase)
        Private ReadOnly m_Added As Action(Of UIPanelBase)

        Friend Sub New(ByVal added As Action(Of UIPanelBase))
            m_Added = added
        End Sub

        Public Sub Add(ByVal panel As UIPanelBase)
            If panel Is Nothing OrElse m_List.Contains(panel) Then Exit Sub
            m_List.Add(panel)
            m_Added(panel)
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return m_List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UIPanelBase
            Get
                Return m_List(index)
            End Get
        End Property

        ' Nothing when no panel has that name.
        Default Public ReadOnly Property Item(ByVal name As String) As UIPanelBase
            Get
                For Each p As UIPanelBase In m_List
                    If String.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase) Then Return p
                Next
                Return Nothing
            End Get
        End Property

        Friend ReadOnly Property List() As List(Of UIPanelBase)
            Get
                Return m_List
            End Get
        End Property
    End Class

    ' What UIPanel and UIPanelGroup share: the Id the saved layout names, and the drawing of bars.
    <DesignerCategory("Code")>
    Public MustInherit Class UIPanelBase
        Inherits System.Windows.Forms.Panel
        Implements ISupportInitialize

        Friend Const CaptionHeight As Integer = 24
        Friend Manager As UIPanelManager
        Friend Splitter As System.Windows.Forms.Splitter

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property Id() As Guid

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            SuspendLayout()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ResumeLayout(False)
            UpdatePadding()
        End Sub

        Friend Overridable ReadOnly Property StyleManager() As UIPanelManager
            Get
                Return Manager
            End Get
        End Property

        ' Sets Padding so that docked contents keep clear of the bars and the manager's padding.
        Friend MustOverride Sub UpdatePadding()

        Friend Function PanelPadding() As PanelPaddingInfo
            If StyleManager Is Nothing Then Return New PanelPaddingInfo()
            Return StyleManager.PanelPadding
        End Function

        ' Draws one bar (caption, navigator button or tab) in the manager's visual style.
        Friend Sub DrawBar(ByVal g As Graphics, ByVal r As Rectangle, ByVal text As String, ByVal selected As Boolean, ByVal enabled As Boolean, ByVal bold As Boolean)
            If r.Width <= 0 OrElse r.Height <= 0 Then Exit Sub
            Dim style As PanelVisualStyle = If(StyleManager Is Nothing, PanelVisualStyle.Office2007, StyleManager.VisualStyle)
            Dim c1, c2, fore, border As Color
            Select Case style
                Case PanelVisualStyle.Office2003
                    c1 = Color.FromArgb(227, 239, 255) : c2 = Color.FromArgb(135, 173, 228)
                    fore = Color.Black : border = Color.FromArgb(0, 45, 150)
                    If selected Then c1 = Color.FromArgb(255, 223, 154) : c2 = Color.FromArgb(255, 166, 76)
                Case PanelVisualStyle.Office2010
                    c1 = Color.FromArgb(255, 255, 255) : c2 = Color.FromArgb(214, 219, 229)
                    fore = Color.FromArgb(30, 57, 91) : border = Color.FromArgb(167, 171, 176)
                    If selected Then c1 = Color.FromArgb(253, 236, 170) : c2 = Color.FromArgb(252, 216, 106)
                Case Else
                    c1 = Color.FromArgb(227, 239, 255) : c2 = Color.FromArgb(175, 210, 255)
                    fore = Color.FromArgb(21, 66, 139) : border = Color.FromArgb(101, 147, 207)
                    If selected Then c1 = Color.FromArgb(255, 231, 162) : c2 = Color.FromArgb(255, 209, 93)
            End Select
            If Not enabled Then fore = SystemColors.GrayText
            Using br As New LinearGradientBrush(r, c1, c2, LinearGradientMode.Vertical)
                g.FillRectangle(br, r)
            End Using
            Using pen As New Pen(border)
                g.DrawRectangle(pen, r.X, r.Y, r.Width - 1, r.Height - 1)
            End Using
            Dim textRect As New Rectangle(r.X + 6, r.Y, r.Width - 12, r.Height)
            Using f As New Font(Font, If(bold, FontStyle.Bold, FontStyle.Regular))
                TextRenderer.DrawText(g, text, f, textRect, fore, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis Or TextFormatFlags.SingleLine)
            End Using
        End Sub
    End Class

    ' The area of a UIPanel that holds its controls (a TreeView, a list ...).
    <DesignerCategory("Code")>
    Public Class UIPanelInnerContainer
        Inherits System.Windows.Forms.Panel
    End Class

    ' A dockable panel: a caption bar with its Text, and its InnerContainer below. Inside a
    ' UIPanelGroup the group draws the bars instead.
    <DesignerCategory("Code")>
    Public Class UIPanel
        Inherits UIPanelBase

        Friend Group As UIPanelGroup
        Friend ShownInGroup As Boolean = True
        Private m_Inner As UIPanelInnerContainer

        Public Property InnerContainer() As UIPanelInnerContainer
            Get
                Return m_Inner
            End Get
            Set(ByVal value As UIPanelInnerContainer)
                If m_Inner IsNot Nothing Then Controls.Remove(m_Inner)
                m_Inner = value
                If value IsNot Nothing Then
                    value.Dock = DockStyle.Fill
                    Controls.Add(value)
                End If
            End Set
        End Property

        ' The bars of these panels carry no auto-hide or close buttons: the panels stay docked.
        Public Property AutoHideButtonVisible() As Janus.Windows.UI.InheritableBoolean
        Public Property CloseButtonVisible() As Janus.Windows.UI.InheritableBoolean

        Friend Overrides ReadOnly Property StyleManager() As UIPanelManager
            Get
                If Manager Is Nothing AndAlso Group IsNot Nothing Then Return Group.StyleManager
                Return Manager
            End Get
        End Property

        Friend Overrides Sub UpdatePadding()
            Dim pp As PanelPaddingInfo = PanelPadding()
            Dim top As Integer = If(Group Is Nothing, CaptionHeight, 0)
            Padding = New Padding(pp.Left, top + pp.Top, pp.Right, pp.Bottom)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Group Is Nothing Then DrawBar(e.Graphics, New Rectangle(0, 0, Width, CaptionHeight), Text, False, Enabled, True)
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
            If Group IsNot Nothing Then Group.Invalidate()
        End Sub

        Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
            MyBase.OnEnabledChanged(e)
            Invalidate()
            If Group IsNot Nothing Then Group.Invalidate()
        End Sub
    End Class

    ' Panels sharing one place: the selected one shows, the others are picked from their bars.
    <DesignerCategory("Code")>
    Public Class UIPanelGroup
        Inherits UIPanelBase

        Private Const NavigatorButtonHeight As Integer = 30
        Private Const TabHeight As Integer = 24
        Private ReadOnly m_Panels As UIPanelCollection
        Private m_Selected As UIPanel
        Private m_GroupStyle As PanelGroupStyle

        Public Sub New()
            m_Panels = New UIPanelCollection(AddressOf PanelAdded)
            UpdatePadding()
        End Sub

        Public ReadOnly Property Panels() As UIPanelCollection
            Get
                Return m_Panels
            End Get
        End Property

        Public Property GroupStyle() As PanelGroupStyle
            Get
                Return m_GroupStyle
            End Get
            Set(ByVal value As PanelGroupStyle)
                m_GroupStyle = value
                UpdatePadding()
                Invalidate()
            End Set
        End Property

        ' The panels stay in this group (no panel is dragged out of it here).
        Public Property StaticGroup() As Boolean

        Public Property SelectedPanel() As UIPanel
            Get
                Return m_Selected
            End Get
            Set(ByVal value As UIPanel)
                m_Selected = value
                For Each p As UIPanelBase In m_Panels.List
                    p.Visible = (p Is value)
                Next
                Invalidate()
            End Set
        End Property

        Private Sub PanelAdded(ByVal panel As UIPanelBase)
            Dim p As UIPanel = DirectCast(panel, UIPanel)
            p.Group = Me
            p.Dock = DockStyle.Fill
            p.Visible = False
            p.UpdatePadding()
            Controls.Add(p)
            If m_Selected Is Nothing Then SelectedPanel = p
            UpdatePadding()
            Invalidate()
        End Sub

        ' Panels whose bar shows (the saved layout can hide a panel of the group).
        Private Function BarPanels() As List(Of UIPanel)
            Dim list As New List(Of UIPanel)
            For Each p As UIPanelBase In m_Panels.List
                If DirectCast(p, UIPanel).ShownInGroup Then list.Add(DirectCast(p, UIPanel))
            Next
            Return list
        End Function

        Private Function BarsHeight() As Integer
            Dim n As Integer = BarPanels().Count
            If n = 0 Then Return 0
            If m_GroupStyle = PanelGroupStyle.Tabbed Then Return TabHeight
            Return n * NavigatorButtonHeight
        End Function

        ' Where each panel's bar lies: stacked buttons, or tabs side by side, at the bottom.
        Private Function BarRectangles() As List(Of KeyValuePair(Of UIPanel, Rectangle))
            Dim result As New List(Of KeyValuePair(Of UIPanel, Rectangle))
            Dim bars As List(Of UIPanel) = BarPanels()
            If bars.Count = 0 Then Return result
            Dim y As Integer = Height - BarsHeight()
            If m_GroupStyle = PanelGroupStyle.Tabbed Then
                Dim w As Integer = Width \ bars.Count
                For i As Integer = 0 To bars.Count - 1
                    Dim width As Integer = If(i = bars.Count - 1, Me.Width - i * w, w)
                    result.Add(New KeyValuePair(Of UIPanel, Rectangle)(bars(i), New Rectangle(i * w, y, width, TabHeight)))
                Next
            Else
                For i As Integer = 0 To bars.Count - 1
                    result.Add(New KeyValuePair(Of UIPanel, Rectangle)(bars(i), New Rectangle(0, y + i * NavigatorButtonHeight, Width, NavigatorButtonHeight)))
                Next
            End If
            Return result
        End Function

        Friend Overrides Sub UpdatePadding()
            Dim pp As PanelPaddingInfo = PanelPadding()
            Padding = New Padding(pp.Left, CaptionHeight + pp.Top, pp.Right, BarsHeight() + pp.Bottom)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim caption As String = If(m_Selected Is Nothing, Text, m_Selected.Text)
            DrawBar(e.Graphics, New Rectangle(0, 0, Width, CaptionHeight), caption, False, Enabled, True)
            For Each bar As KeyValuePair(Of UIPanel, Rectangle) In BarRectangles()
                DrawBar(e.Graphics, bar.Value, bar.Key.Text, bar.Key Is m_Selected, Enabled AndAlso bar.Key.Enabled, m_GroupStyle = PanelGroupStyle.OutlookNavigator)
            Next
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            For Each bar As KeyValuePair(Of UIPanel, Rectangle) In BarRectangles()
                If bar.Value.Contains(e.Location) AndAlso bar.Key.Enabled Then
                    SelectedPanel = bar.Key
                    Exit For
                End If
            Next
        End Sub
    End Class

    ' Holds the panels of a form and docks them there as the designer's saved layout says.
    <DesignerCategory("Code")>
    Public Class UIPanelManager
        Inherits Component
        Implements ISupportInitialize

        Private Class DockInfo
            Public DockStyle As PanelDockStyle
            Public Size As Size
            Public Visible As Boolean
        End Class

        Private Class FloatInfo
            Public Location As Point
            Public Size As Size
            Public Visible As Boolean
        End Class

        Private ReadOnly m_Panels As UIPanelCollection
        Private ReadOnly m_PanelPadding As New PanelPaddingInfo()
        Private ReadOnly m_Dock As New Dictionary(Of Guid, DockInfo)
        Private ReadOnly m_Float As New Dictionary(Of Guid, FloatInfo)
        Private ReadOnly m_InGroup As New Dictionary(Of Guid, Boolean)
        Private m_Container As ContainerControl
        Private m_VisualStyle As PanelVisualStyle = PanelVisualStyle.Office2007
        Private m_Initializing As Boolean

        Public Sub New(ByVal container As IContainer)
            m_Panels = New UIPanelCollection(AddressOf PanelAdded)
            m_PanelPadding.Changed = AddressOf RefreshPanels
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        ' The form the panels dock into.
        Public Property ContainerControl() As ContainerControl
            Get
                Return m_Container
            End Get
            Set(ByVal value As ContainerControl)
                If TypeOf m_Container Is Form Then RemoveHandler DirectCast(m_Container, Form).Load, AddressOf Container_Load
                m_Container = value
                If TypeOf value Is Form Then AddHandler DirectCast(value, Form).Load, AddressOf Container_Load
            End Set
        End Property

        Public ReadOnly Property PanelPadding() As PanelPaddingInfo
            Get
                Return m_PanelPadding
            End Get
        End Property

        Public Property VisualStyle() As PanelVisualStyle
            Get
                Return m_VisualStyle
            End Get
            Set(ByVal value As PanelVisualStyle)
                m_VisualStyle = value
                RefreshPanels()
            End Set
        End Property

        Public ReadOnly Property Panels() As UIPanelCollection
            Get
                Return m_Panels
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_Initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_Initializing = False
            ApplyLayout()
        End Sub

        ' Starts a fresh saved layout.
        Public Sub BeginPanelInfo()
            m_Dock.Clear()
            m_Float.Clear()
            m_InGroup.Clear()
        End Sub

        ' A group docked to a side of the form.
        Public Sub AddDockPanelInfo(ByVal id As Guid, ByVal groupStyle As PanelGroupStyle, ByVal dockStyle As PanelDockStyle, ByVal staticGroup As Boolean, ByVal size As Size, ByVal visible As Boolean)
            m_Dock(id) = New DockInfo With {.DockStyle = dockStyle, .Size = size, .Visible = visible}
        End Sub

        ' A panel inside a docked group (index -1: in the order it was added).
        Public Sub AddDockPanelInfo(ByVal id As Guid, ByVal parentId As Guid, ByVal index As Integer, ByVal visible As Boolean)
            m_InGroup(id) = visible
        End Sub

        ' A single panel docked to a side of the form.
        Public Sub AddDockPanelInfo(ByVal id As Guid, ByVal dockStyle As PanelDockStyle, ByVal size As Size, ByVal visible As Boolean)
            m_Dock(id) = New DockInfo With {.DockStyle = dockStyle, .Size = size, .Visible = visible}
        End Sub

        ' Where a group stands when it floats in its own window (-1: not set).
        Public Sub AddFloatingPanelInfo(ByVal id As Guid, ByVal groupStyle As PanelGroupStyle, ByVal staticGroup As Boolean, ByVal location As Point, ByVal size As Size, ByVal visible As Boolean)
            m_Float(id) = New FloatInfo With {.Location = location, .Size = size, .Visible = visible}
        End Sub

        ' Where a panel stands when it floats in its own window (-1: not set).
        Public Sub AddFloatingPanelInfo(ByVal id As Guid, ByVal location As Point, ByVal size As Size, ByVal visible As Boolean)
            m_Float(id) = New FloatInfo With {.Location = location, .Size = size, .Visible = visible}
        End Sub

        Public Sub EndPanelInfo()
            If Not m_Initializing Then ApplyLayout()
        End Sub

        Private Sub PanelAdded(ByVal panel As UIPanelBase)
            panel.Manager = Me
            panel.UpdatePadding()
            If Not m_Initializing Then ApplyLayout()
        End Sub

        Private Sub RefreshPanels()
            For Each p As UIPanelBase In m_Panels.List
                p.UpdatePadding()
                p.Invalidate()
                If TypeOf p Is UIPanelGroup Then
                    For Each child As UIPanelBase In DirectCast(p, UIPanelGroup).Panels.List
                        child.UpdatePadding()
                        child.Invalidate()
                    Next
                End If
            Next
        End Sub

        ' Puts every panel where the saved layout says: docked to a side, or floating.
        Private Sub ApplyLayout()
            If m_Container Is Nothing Then Exit Sub
            For Each p As UIPanelBase In m_Panels.List
                If TypeOf p Is UIPanelGroup Then
                    Dim group As UIPanelGroup = DirectCast(p, UIPanelGroup)
                    For Each child As UIPanelBase In group.Panels.List
                        Dim shown As Boolean
                        If m_InGroup.TryGetValue(child.Id, shown) Then DirectCast(child, UIPanel).ShownInGroup = shown
                    Next
                    group.UpdatePadding()
                    group.Invalidate()
                End If
                Dim di As DockInfo = Nothing
                Dim fi As FloatInfo = Nothing
                If m_Dock.TryGetValue(p.Id, di) Then
                    DockPanel(p, di)
                ElseIf m_Float.TryGetValue(p.Id, fi) AndAlso fi.Visible Then
                    FloatPanel(p, fi)
                End If
            Next
            KeepMdiAreaLast()
        End Sub

        Private Sub DockPanel(ByVal p As UIPanelBase, ByVal di As DockInfo)
            Select Case di.DockStyle
                Case PanelDockStyle.Left : p.Dock = DockStyle.Left
                Case PanelDockStyle.Right : p.Dock = DockStyle.Right
                Case Else : p.Dock = DockStyle.Top
            End Select
            If p.Dock = DockStyle.Top Then
                If di.Size.Height > 0 Then p.Height = di.Size.Height
            ElseIf di.Size.Width > 0 Then
                p.Width = di.Size.Width
            End If
            If p.Parent IsNot m_Container Then m_Container.Controls.Add(p)
            p.Visible = di.Visible
            ' A splitter docked just inside the panel lets the user resize it.
            If p.Splitter Is Nothing Then
                p.Splitter = New System.Windows.Forms.Splitter()
                m_Container.Controls.Add(p.Splitter)
            End If
            p.Splitter.Dock = p.Dock
            p.Splitter.Visible = di.Visible
            m_Container.Controls.SetChildIndex(p.Splitter, m_Container.Controls.GetChildIndex(p))
        End Sub

        Private Sub FloatPanel(ByVal p As UIPanelBase, ByVal fi As FloatInfo)
            Dim owner As Form = m_Container.FindForm()
            If owner Is Nothing OrElse TypeOf p.Parent Is Form AndAlso p.Parent IsNot owner Then Exit Sub
            Dim window As New Form With {.FormBorderStyle = FormBorderStyle.SizableToolWindow, .ShowInTaskbar = False, .Text = p.Text, .StartPosition = FormStartPosition.Manual}
            If fi.Size.Width > 0 AndAlso fi.Size.Height > 0 Then window.ClientSize = fi.Size
            If fi.Location.X >= 0 AndAlso fi.Location.Y >= 0 Then window.Location = fi.Location
            p.Dock = DockStyle.Fill
            window.Controls.Add(p)
            AddHandler owner.Shown, Sub() window.Show(owner)
        End Sub

        ' In an MDI parent the MDI area is docked last, so it takes what the panels leave.
        Private Sub KeepMdiAreaLast()
            For Each c As Control In m_Container.Controls
                If TypeOf c Is MdiClient Then
                    c.BringToFront()
                    Exit For
                End If
            Next
        End Sub

        Private Sub Container_Load(ByVal sender As Object, ByVal e As EventArgs)
            KeepMdiAreaLast()
        End Sub
    End Class

End Namespace
