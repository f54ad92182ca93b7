' Stand-in for the ComponentOne print preview (C1.Win.C1Preview): a control that shows a
' PrintDocument (for example C1Report.Document) in the WinForms PrintPreviewControl, with a tool
' bar to print, page through and zoom. The tool bar items the form designer names are kept.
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

    <DesignerCategory("Code")> _
    Public Class C1PrintPreviewControl
        Inherits UserControl
        Implements ISupportInitialize

        Private ReadOnly _preview As New PrintPreviewControl
        Private ReadOnly _strip As New ToolStrip
        Private ReadOnly _pane As C1PreviewPane
        Private ReadOnly _toolBars As New PreviewToolBars

        Public Sub New()
            _pane = New C1PreviewPane(Me)
            _preview.Dock = DockStyle.Fill
            _preview.UseAntiAlias = True
            _preview.AutoZoom = True
            _strip.Dock = DockStyle.Top
            With _toolBars
                _strip.Items.AddRange(New ToolStripItem() {.File.Print, .File.PageSetup, New ToolStripSeparator(), _
                    .Navigation.GoFirst, .Navigation.GoPrev, .Navigation.LblPage, .Navigation.LblOfPages, .Navigation.GoNext, .Navigation.GoLast, _
                    New ToolStripSeparator(), .Zoom.ZoomOut, .Zoom.ZoomIn, .Zoom.ZoomTool})
                AddHandler .File.Print.Click, AddressOf Print_Click
                AddHandler .File.PageSetup.Click, AddressOf PageSetup_Click
                AddHandler .Navigation.GoFirst.Click, Sub(s, e) GoToPage(0)
                AddHandler .Navigation.GoPrev.Click, Sub(s, e) GoToPage(_preview.StartPage - 1)
                AddHandler .Navigation.GoNext.Click, Sub(s, e) GoToPage(_preview.StartPage + 1)
                AddHandler .Navigation.GoLast.Click, Sub(s, e) GoToPage(Integer.MaxValue)
                AddHandler .Zoom.ZoomIn.Click, Sub(s, e) SetZoom(_preview.Zoom * 1.25)
                AddHandler .Zoom.ZoomOut.Click, Sub(s, e) SetZoom(_preview.Zoom / 1.25)
                AddHandler .Zoom.ZoomInTool.Click, Sub(s, e) SetZoom(_preview.Zoom * 1.25)
                AddHandler .Zoom.ZoomOutTool.Click, Sub(s, e) SetZoom(_preview.Zoom / 1.25)
            End With
            Controls.Add(_preview)
            Controls.Add(_strip)
        End Sub

        ''' <summary>The document shown; Print() on it prints straight to the printer.</summary>
        Public Property Document() As PrintDocument
            Get
                Return _preview.Document
            End Get
            Set(ByVal value As PrintDocument)
                _preview.Document = value
                GoToPage(0)
                _preview.InvalidatePreview()
            End Set
        End Property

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
            ' The preview control keeps the page within the document's pages.
            _preview.StartPage = Math.Max(0, page)
            _toolBars.Navigation.LblPage.Text = "Trang " & (_preview.StartPage + 1).ToString()
        End Sub

        Private Sub SetZoom(ByVal z As Double)
            _preview.AutoZoom = False
            _preview.Zoom = Math.Max(0.1, Math.Min(5.0, z))
        End Sub

        Private Sub Print_Click(ByVal sender As Object, ByVal e As EventArgs)
            Dim doc As PrintDocument = _preview.Document
            If doc Is Nothing Then Return
            Using dlg As New PrintDialog()
                dlg.Document = doc
                dlg.UseEXDialog = True
                If dlg.ShowDialog(Me) = DialogResult.OK Then doc.Print()
            End Using
        End Sub

        Private Sub PageSetup_Click(ByVal sender As Object, ByVal e As EventArgs)
            Dim doc As PrintDocument = _preview.Document
            If doc Is Nothing Then Return
            Using dlg As New PageSetupDialog()
                dlg.Document = doc
                If dlg.ShowDialog(Me) = DialogResult.OK Then _preview.InvalidatePreview()
            End Using
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
