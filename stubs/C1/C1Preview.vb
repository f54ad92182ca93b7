' Stand-in for the ComponentOne print preview (C1.Win.C1Preview): a control that shows a
' PrintDocument (for example C1Report.Document) as page images laid out by the document itself
' (no printer is needed to preview), with a tool bar to print, page through and zoom. The tool
' bar items the form designer names are kept.
Option Strict Off

Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

Namespace Global.C1.Win.C1Preview

    ''' <summary>The page area: takes the report or document to show.</summary>
    Public Class C1PreviewPane
        Implements ISupportInitialize
        Private ReadOnly _owner As C1PrintPreviewControl
        Private _document As Object
        Friend Sub New(ByVal owner As C1PrintPreviewControl)
            _owner = owner
        End Sub
        ''' <summary>A C1Report or a PrintDocument.</summary>
        Public Property Document() As Object
            Get
                Return _document
            End Get
            Set(ByVal value As Object)
                _document = value
                ' Only a C1Report or a PrintDocument is passed on to the control here. Any other
                ' value is kept in this property but nothing is shown for it, whereas the real
                ' pane also displays other C1 document types such as C1PrintDocument.
                If TypeOf value Is C1.C1Report.C1Report Then
                    _owner.Document = CType(value, C1.C1Report.C1Report).Document
                ElseIf TypeOf value Is PrintDocument Then
                    _owner.Document = CType(value, PrintDocument)
                End If
            End Set
        End Property
        Public Property IntegrateExternalTools As Boolean
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Side panels named by the designer (outline, thumbnails, text search); not shown.</summary>
    Public Class C1PreviewPanel
        Public Property Name As String = ""
        Public Property UseImageAsThumbnail As Boolean
    End Class

    Public Class FileToolBar
        Public ReadOnly Property Open As New ToolStripButton("Mở")
        Public ReadOnly Property PageSetup As New ToolStripButton("Trang in")
        Public ReadOnly Property Print As New ToolStripButton("In")
        Public ReadOnly Property Reflow As New ToolStripButton("Làm lại")
        Public ReadOnly Property Save As New ToolStripButton("Lưu")
        ''' <summary>
        ''' In this stub the ToolTip strings here and in the other tool bar classes are only stored
        ''' and never copied to the buttons' ToolTipText. In the real control, setting them changes
        ''' the tool tips the user sees.
        ''' </summary>
        Public Property ToolTipFileOpen As String
        Public Property ToolTipFileSave As String
        Public Property ToolTipPageSetup As String
        Public Property ToolTipPrint As String
        Public Property ToolTipReflow As String
    End Class

    Public Class NavigationToolBar
        Public ReadOnly Property GoFirst As New ToolStripButton("|<")
        Public ReadOnly Property GoPrev As New ToolStripButton("<")
        Public ReadOnly Property GoNext As New ToolStripButton(">")
        Public ReadOnly Property GoLast As New ToolStripButton(">|")
        Public ReadOnly Property HistoryNext As New ToolStripButton("")
        Public ReadOnly Property HistoryPrev As New ToolStripButton("")
        Public ReadOnly Property LblPage As New ToolStripLabel("Trang 1")
        Public ReadOnly Property LblOfPages As New ToolStripLabel("")
        Public Property ToolTipGoToFirstPage As String
        Public Property ToolTipGoToLastPage As String
        Public Property ToolTipGoToNextPage As String
        Public Property ToolTipGoToPrevPage As String
        Public Property ToolTipHistoryNext As String
        Public Property ToolTipHistoryPrev As String
        Public Property ToolTipPageNo As String
    End Class

    Public Class PageToolBar
        Public ReadOnly Property Continuous As New ToolStripButton("")
        Public ReadOnly Property Facing As New ToolStripButton("")
        Public ReadOnly Property FacingContinuous As New ToolStripButton("")
        Public ReadOnly Property [Single] As New ToolStripButton("")
        Public Property ToolTipViewContinuous As String
        Public Property ToolTipViewFacing As String
        Public Property ToolTipViewFacingContinuous As String
        Public Property ToolTipViewSinglePage As String
    End Class

    Public Class TextToolBar
        Public ReadOnly Property Find As New ToolStripButton("")
        Public ReadOnly Property Hand As New ToolStripButton("")
        Public ReadOnly Property SelectText As New ToolStripButton("")
        Public Property ToolTipFind As String
        Public Property ToolTipToolHand As String
        Public Property ToolTipToolTextSelect As String
    End Class

    Public Class ZoomToolBar
        Public ReadOnly Property ZoomIn As New ToolStripButton("+")
        Public ReadOnly Property ZoomOut As New ToolStripButton("-")
        Public ReadOnly Property ZoomInTool As New ToolStripMenuItem("Phóng to")
        Public ReadOnly Property ZoomOutTool As New ToolStripMenuItem("Thu nhỏ")
        Public ReadOnly Property ZoomTool As New ToolStripDropDownButton("Thu phóng")
        Public Property ToolTipToolZoomIn As String
        Public Property ToolTipToolZoomOut As String
        Public Property ToolTipZoomFactor As String
        Public Property ToolTipZoomIn As String
        Public Property ToolTipZoomOut As String
        Public Property ToolTipZoomTool As String
    End Class

    Public Class PreviewToolBars
        Public ReadOnly Property File As New FileToolBar
        Public ReadOnly Property Navigation As New NavigationToolBar
        Public ReadOnly Property Page As New PageToolBar
        Public ReadOnly Property Text As New TextToolBar
        Public ReadOnly Property Zoom As New ZoomToolBar
    End Class

    ''' <summary>Prints a document into page images (no printer needed).</summary>
    Friend Class PageImageController
        Inherits PrintController
        Public ReadOnly Pages As New List(Of Bitmap)
        Private _g As Graphics
        Public Overrides Sub OnStartPrint(ByVal document As PrintDocument, ByVal e As PrintEventArgs)
            Pages.Clear()
        End Sub
        Public Overrides Function OnStartPage(ByVal document As PrintDocument, ByVal e As PrintPageEventArgs) As Graphics
            ' One pixel per hundredth of an inch, the unit of the page bounds.
            Dim b As New Bitmap(Math.Max(1, e.PageBounds.Width), Math.Max(1, e.PageBounds.Height))
            b.SetResolution(100, 100)
            Pages.Add(b)
            _g = Graphics.FromImage(b)
            _g.Clear(Color.White)
            _g.PageUnit = GraphicsUnit.Pixel
            _g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            _g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Return _g
        End Function
        Public Overrides Sub OnEndPage(ByVal document As PrintDocument, ByVal e As PrintPageEventArgs)
            If _g IsNot Nothing Then _g.Dispose() : _g = Nothing
        End Sub
        Public Overrides Sub OnEndPrint(ByVal document As PrintDocument, ByVal e As PrintEventArgs)
        End Sub
    End Class

    ''' <summary>Shows pages one under the other, scaled by Zoom; a page is drawn when it comes into view.</summary>
    Friend Class PagesView
        Inherits ScrollableControl
        Private _count As Integer
        Private _pageSize As Size
        Private _render As Func(Of Integer, Bitmap)
        Private ReadOnly _cache As New Dictionary(Of Integer, Bitmap)
        Private ReadOnly _order As New List(Of Integer)
        Private _zoom As Double = 1.0
        Private Const Gap As Integer = 16
        Private Const CacheSize As Integer = 8
        Public Sub New()
            AutoScroll = True
            BackColor = Color.DimGray
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
        End Sub
        Public ReadOnly Property PageCount() As Integer
            Get
                Return _count
            End Get
        End Property
        Public Sub SetPages(ByVal count As Integer, ByVal pageSize As Size, ByVal render As Func(Of Integer, Bitmap))
            For Each b As Bitmap In _cache.Values : b.Dispose() : Next
            _cache.Clear() : _order.Clear()
            _count = count : _pageSize = pageSize : _render = render
            AutoScrollPosition = Point.Empty
            UpdateSize()
        End Sub
        Private Function GetPage(ByVal i As Integer) As Bitmap
            Dim b As Bitmap = Nothing
            If _cache.TryGetValue(i, b) Then Return b
            b = _render(i)
            _cache(i) = b : _order.Add(i)
            If _order.Count > CacheSize Then
                _cache(_order(0)).Dispose() : _cache.Remove(_order(0)) : _order.RemoveAt(0)
            End If
            Return b
        End Function
        Public Property Zoom() As Double
            Get
                Return _zoom
            End Get
            Set(ByVal value As Double)
                _zoom = Math.Max(0.1, Math.Min(5.0, value))
                UpdateSize()
            End Set
        End Property
        Private Sub UpdateSize()
            AutoScrollMinSize = New Size(CInt(_pageSize.Width * _zoom) + 2 * Gap, Gap + _count * (CInt(_pageSize.Height * _zoom) + Gap))
            Invalidate()
        End Sub
        Public Function PageTop(ByVal index As Integer) As Integer
            Return Gap + Math.Max(0, index) * (CInt(_pageSize.Height * _zoom) + Gap)
        End Function
        Public Function CurrentPage() As Integer
            Dim stepH As Integer = CInt(_pageSize.Height * _zoom) + Gap
            If stepH <= 0 OrElse _count = 0 Then Return 0
            Return Math.Min(_count - 1, Math.Max(0, (-AutoScrollPosition.Y + Gap) \ stepH))
        End Function
        Protected Overrides Sub OnScroll(ByVal se As ScrollEventArgs)
            MyBase.OnScroll(se)
            Invalidate()
        End Sub
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim w As Integer = CInt(_pageSize.Width * _zoom), h As Integer = CInt(_pageSize.Height * _zoom)
            Dim x As Integer = Math.Max(Gap, (ClientSize.Width - w) \ 2) + AutoScrollPosition.X
            For i As Integer = 0 To _count - 1
                Dim y As Integer = PageTop(i) + AutoScrollPosition.Y
                If y + h >= 0 AndAlso y <= ClientSize.Height Then
                    e.Graphics.FillRectangle(Brushes.Black, x + 3, y + 3, w, h)
                    e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                    e.Graphics.DrawImage(GetPage(i), New Rectangle(x, y, w, h))
                End If
            Next
        End Sub
    End Class

    <DesignerCategory("Code")> _
    Public Class C1PrintPreviewControl
        Inherits UserControl
        Implements ISupportInitialize

        Private ReadOnly _view As New PagesView
        Private ReadOnly _strip As New ToolStrip
        Private ReadOnly _pane As C1PreviewPane
        Private ReadOnly _toolBars As New PreviewToolBars
        Private _document As PrintDocument

        Public Sub New()
            _pane = New C1PreviewPane(Me)
            _view.Dock = DockStyle.Fill
            _strip.Dock = DockStyle.Top
            With _toolBars
                .File.Reflow.Text = "Làm mới"
                ' Only Print, Reflow, the four paging buttons with their labels, and the zoom
                ' items are put on the strip and wired. Open, Save, PageSetup, the page layout
                ' buttons and the text tool buttons are created but never shown or handled. The
                ' real control's tool bar shows these buttons and acts on them.
                _strip.Items.AddRange(New ToolStripItem() {.File.Print, .File.Reflow, New ToolStripSeparator(), _
                    .Navigation.GoFirst, .Navigation.GoPrev, .Navigation.LblPage, .Navigation.LblOfPages, .Navigation.GoNext, .Navigation.GoLast, _
                    New ToolStripSeparator(), .Zoom.ZoomOut, .Zoom.ZoomIn, .Zoom.ZoomTool})
                .Zoom.ZoomTool.DropDownItems.AddRange(New ToolStripItem() {.Zoom.ZoomInTool, .Zoom.ZoomOutTool})
                AddHandler .File.Print.Click, AddressOf Print_Click
                AddHandler .File.Reflow.Click, Sub(s, e) RenderPages()
                AddHandler .Navigation.GoFirst.Click, Sub(s, e) GoToPage(0)
                AddHandler .Navigation.GoPrev.Click, Sub(s, e) GoToPage(_view.CurrentPage() - 1)
                AddHandler .Navigation.GoNext.Click, Sub(s, e) GoToPage(_view.CurrentPage() + 1)
                AddHandler .Navigation.GoLast.Click, Sub(s, e) GoToPage(_view.PageCount - 1)
                AddHandler .Zoom.ZoomIn.Click, Sub(s, e) _view.Zoom = _view.Zoom * 1.25
                AddHandler .Zoom.ZoomOut.Click, Sub(s, e) _view.Zoom = _view.Zoom / 1.25
                AddHandler .Zoom.ZoomInTool.Click, Sub(s, e) _view.Zoom = _view.Zoom * 1.25
                AddHandler .Zoom.ZoomOutTool.Click, Sub(s, e) _view.Zoom = _view.Zoom / 1.25
            End With
            Controls.Add(_view)
            Controls.Add(_strip)
        End Sub

        ''' <summary>The document shown; its pages are laid out when it is set. Print() on it prints straight to the printer.</summary>
        Public Property Document() As PrintDocument
            Get
                Return _document
            End Get
            Set(ByVal value As PrintDocument)
                _document = value
                RenderPages()
            End Set
        End Property

        ''' <summary>Lays the document out into page images.</summary>
        Private Sub RenderPages()
            If TypeOf _document Is C1.C1Report.C1Report.ReportDocument Then
                ' A report lays out its own pages, so no printer is needed.
                Dim pp As C1.C1Report.C1Report.PreviewPages = CType(_document, C1.C1Report.C1Report.ReportDocument).Report.PreparePreview()
                _view.SetPages(pp.Count, pp.Size, pp.Render)
            ElseIf _document IsNot Nothing Then
                Dim ctl As New PageImageController()
                Dim old As PrintController = _document.PrintController
                _document.PrintController = ctl
                Try
                    _document.Print()
                Finally
                    _document.PrintController = old
                End Try
                Dim images As List(Of Bitmap) = ctl.Pages
                _view.SetPages(images.Count, If(images.Count > 0, images(0).Size, Size.Empty), Function(i) CType(images(i).Clone(), Bitmap))
            Else
                _view.SetPages(0, Size.Empty, Nothing)
            End If
            GoToPage(0)
        End Sub

        Public ReadOnly Property PreviewPane() As C1PreviewPane
            Get
                Return _pane
            End Get
        End Property
        Public ReadOnly Property PreviewOutlineView As New C1PreviewPanel
        Public ReadOnly Property PreviewTextSearchPanel As New C1PreviewPanel
        Public ReadOnly Property PreviewThumbnailView As New C1PreviewPanel
        Public ReadOnly Property ToolBars() As PreviewToolBars
            Get
                Return _toolBars
            End Get
        End Property

        Private Sub GoToPage(ByVal page As Integer)
            page = Math.Max(0, Math.Min(page, _view.PageCount - 1))
            _view.AutoScrollPosition = New Point(-_view.AutoScrollPosition.X, _view.PageTop(page) - 8)
            _view.Invalidate()
            _toolBars.Navigation.LblPage.Text = "Trang " & (page + 1).ToString()
            _toolBars.Navigation.LblOfPages.Text = "/ " & _view.PageCount.ToString()
        End Sub

        Private Sub Print_Click(ByVal sender As Object, ByVal e As EventArgs)
            If _document Is Nothing Then Return
            Try
                Using dlg As New PrintDialog()
                    dlg.Document = _document
                    dlg.UseEXDialog = True
                    If dlg.ShowDialog(Me) = DialogResult.OK Then _document.Print()
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
