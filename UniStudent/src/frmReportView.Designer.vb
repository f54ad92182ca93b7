<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportView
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportView))
        Me.C1Prev = New C1.Win.C1Preview.C1PrintPreviewControl()
        Me.C1Report1 = New C1.C1Report.C1Report()
        Me.btnDesignReport = New System.Windows.Forms.Button()
        CType(Me.C1Prev, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Prev.PreviewPane, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Prev.SuspendLayout()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1Prev
        '
        resources.ApplyResources(Me.C1Prev, "C1Prev")
        Me.C1Prev.Name = "C1Prev"
        resources.ApplyResources(Me.C1Prev.PreviewOutlineView, "C1Prev.OutlineView")
        Me.C1Prev.PreviewOutlineView.Name = "OutlineView"
        Me.C1Prev.PreviewPane.Document = Me.C1Report1
        Me.C1Prev.PreviewPane.IntegrateExternalTools = True
        resources.ApplyResources(Me.C1Prev.PreviewPane, "C1Prev.PreviewPane")
        resources.ApplyResources(Me.C1Prev.PreviewTextSearchPanel, "C1Prev.PreviewTextSearchPanel")
        Me.C1Prev.PreviewTextSearchPanel.Name = "PreviewTextSearchPanel"
        resources.ApplyResources(Me.C1Prev.PreviewThumbnailView, "C1Prev.ThumbnailView")
        Me.C1Prev.PreviewThumbnailView.Name = "ThumbnailView"
        Me.C1Prev.PreviewThumbnailView.UseImageAsThumbnail = False
        '
        '
        '
        Me.C1Prev.ToolBars.File.Open.Name = "btnFileOpen"
        Me.C1Prev.ToolBars.File.Open.Size = CType(resources.GetObject("C1Prev.ToolBars.File.Open.Size"), System.Drawing.Size)
        '
        '
        '
        Me.C1Prev.ToolBars.File.PageSetup.Name = "btnPageSetup"
        Me.C1Prev.ToolBars.File.PageSetup.Size = CType(resources.GetObject("C1Prev.ToolBars.File.PageSetup.Size"), System.Drawing.Size)
        '
        '
        '
        Me.C1Prev.ToolBars.File.Print.Name = "btnPrint"
        Me.C1Prev.ToolBars.File.Print.Size = CType(resources.GetObject("C1Prev.ToolBars.File.Print.Size"), System.Drawing.Size)
        '
        '
        '
        Me.C1Prev.ToolBars.File.Reflow.Name = "btnReflow"
        Me.C1Prev.ToolBars.File.Reflow.Size = CType(resources.GetObject("C1Prev.ToolBars.File.Reflow.Size"), System.Drawing.Size)
        '
        '
        '
        Me.C1Prev.ToolBars.File.Save.Name = "btnFileSave"
        Me.C1Prev.ToolBars.File.Save.Size = CType(resources.GetObject("C1Prev.ToolBars.File.Save.Size"), System.Drawing.Size)
        Me.C1Prev.ToolBars.File.ToolTipFileOpen = ""
        Me.C1Prev.ToolBars.File.ToolTipFileSave = ""
        Me.C1Prev.ToolBars.File.ToolTipPageSetup = ""
        Me.C1Prev.ToolBars.File.ToolTipPrint = ""
        Me.C1Prev.ToolBars.File.ToolTipReflow = ""

        '
        '
        '
        Me.C1Prev.ToolBars.Navigation.GoFirst.Name = "btnGoFirst"
        Me.C1Prev.ToolBars.Navigation.GoFirst.Size = CType(resources.GetObject("C1Prev.ToolBars.Navigation.GoFirst.Size"), System.Drawing.Size)
        '
        '
        '
        Me.C1Prev.ToolBars.Navigation.GoLast.Name = "btnGoLast"
        Me.C1Prev.ToolBars.Navigation.GoLast.Size = CType(resources.GetObject("C1Prev.ToolBars.Navigation.GoLast.Size"), System.Drawing.Size)
        '
        '
        '
        Me.C1Prev.ToolBars.Navigation.GoNext.Name = "btnGoNext"
        Me.C1Prev.ToolBars.Navigation.GoNext.Size = CType(resources.GetObject("C1Prev.ToolBars.Navigation.GoNext.Size"), System.Drawing.Size)
        '
        '
        '
        Me.C1Prev.ToolBars.Navigation.GoPrev.Name = "btnGoPrev"
        Me.C1Prev.ToolBars.Navigation.GoPrev.Size = CType(resources.GetObject("C1Prev.ToolBars.Navigation.GoPrev.Size"), System.Drawing.Size)
        '
        '
        '
        Me.C1Prev.ToolBars.Navigation.HistoryNext.Name = "btnHistoryNext"
        Me.C1Prev.ToolBars.Navigation.HistoryNext.Size = CType(resources.GetObject("C1Prev.ToolBars.Navigation.HistoryNext.Size"), System.Drawing.Size)
        '
        '
        '
        Me.C1Prev.ToolBars.Navigation.HistoryPrev.Name = "btnHistoryPrev"
        Me.C1Prev.ToolBars.Navigation.HistoryPrev.Size = CType(resources.GetObject("C1Prev.ToolBars.Navigation.HistoryPrev.Size"), System.Drawing.Size)
        '
        '
        '
        Me.C1Prev.ToolBars.Navigation.LblOfPages.Name = "lblOfPages"
        Me.C1Prev.ToolBars.Navigation.LblOfPages.Size = CType(resources.GetObject("C1Prev.ToolBars.Navigation.LblOfPages.Size"), System.Drawing.Size)
        '
        '
        '
        Me.C1Prev.ToolBars.Navigation.LblPage.Name = "lblPage"
        Me.C1Prev.ToolBars.Navigation.LblPage.Size = CType(resources.GetObject("C1Prev.ToolBars.Navigation.LblPage.Size"), System.Drawing.Size)
        Me.C1Prev.ToolBars.Navigation.ToolTipGoToFirstPage = ""
        Me.C1Prev.ToolBars.Navigation.ToolTipGoToLastPage = ""
        Me.C1Prev.ToolBars.Navigation.ToolTipGoToNextPage = ""
        Me.C1Prev.ToolBars.Navigation.ToolTipGoToPrevPage = ""
        Me.C1Prev.ToolBars.Navigation.ToolTipHistoryNext = ""
        Me.C1Prev.ToolBars.Navigation.ToolTipHistoryPrev = ""
        Me.C1Prev.ToolBars.Navigation.ToolTipPageNo = Nothing

        '
        '
        '
        Me.C1Prev.ToolBars.Page.Continuous.Name = "btnPageContinuous"
        Me.C1Prev.ToolBars.Page.Continuous.Size = CType(resources.GetObject("C1Prev.ToolBars.Page.Continuous.Size"), System.Drawing.Size)
        '
        '
        '
        Me.C1Prev.ToolBars.Page.Facing.Name = "btnPageFacing"
        Me.C1Prev.ToolBars.Page.Facing.Size = CType(resources.GetObject("C1Prev.ToolBars.Page.Facing.Size"), System.Drawing.Size)
        '
        '
        '
        Me.C1Prev.ToolBars.Page.FacingContinuous.Name = "btnPageFacingContinuous"
        Me.C1Prev.ToolBars.Page.FacingContinuous.Size = CType(resources.GetObject("C1Prev.ToolBars.Page.FacingContinuous.Size"), System.Drawing.Size)
        '
        '
        '
        Me.C1Prev.ToolBars.Page.Single.Name = "btnPageSingle"
        Me.C1Prev.ToolBars.Page.Single.Size = CType(resources.GetObject("C1Prev.ToolBars.Page.Single.Size"), System.Drawing.Size)
        Me.C1Prev.ToolBars.Page.ToolTipViewContinuous = ""
        Me.C1Prev.ToolBars.Page.ToolTipViewFacing = ""
        Me.C1Prev.ToolBars.Page.ToolTipViewFacingContinuous = ""
        Me.C1Prev.ToolBars.Page.ToolTipViewSinglePage = ""

        '
        '
        '
        Me.C1Prev.ToolBars.Text.Find.Name = "btnFind"
        Me.C1Prev.ToolBars.Text.Find.Size = CType(resources.GetObject("C1Prev.ToolBars.Text.Find.Size"), System.Drawing.Size)
        '
        '
        '
        Me.C1Prev.ToolBars.Text.Hand.Name = "btnHandTool"
        Me.C1Prev.ToolBars.Text.Hand.Size = CType(resources.GetObject("C1Prev.ToolBars.Text.Hand.Size"), System.Drawing.Size)
        '
        '
        '
        Me.C1Prev.ToolBars.Text.SelectText.Name = "btnSelectTextTool"
        Me.C1Prev.ToolBars.Text.SelectText.Size = CType(resources.GetObject("C1Prev.ToolBars.Text.SelectText.Size"), System.Drawing.Size)
        Me.C1Prev.ToolBars.Text.ToolTipFind = ""
        Me.C1Prev.ToolBars.Text.ToolTipToolHand = ""
        Me.C1Prev.ToolBars.Text.ToolTipToolTextSelect = ""

        Me.C1Prev.ToolBars.Zoom.ToolTipToolZoomIn = Nothing
        Me.C1Prev.ToolBars.Zoom.ToolTipToolZoomOut = Nothing
        Me.C1Prev.ToolBars.Zoom.ToolTipZoomFactor = Nothing
        Me.C1Prev.ToolBars.Zoom.ToolTipZoomIn = ""
        Me.C1Prev.ToolBars.Zoom.ToolTipZoomOut = ""
        Me.C1Prev.ToolBars.Zoom.ToolTipZoomTool = ""
        Me.C1Prev.ToolBars.Zoom.ZoomIn.Name = "btnZoomIn"
        Me.C1Prev.ToolBars.Zoom.ZoomIn.Size = CType(resources.GetObject("C1Prev.ToolBars.Zoom.ZoomIn.Size"), System.Drawing.Size)
        Me.C1Prev.ToolBars.Zoom.ZoomInTool.Name = "itemZoomInTool"
        Me.C1Prev.ToolBars.Zoom.ZoomInTool.Size = CType(resources.GetObject("C1Prev.ToolBars.Zoom.ZoomInTool.Size"), System.Drawing.Size)
        Me.C1Prev.ToolBars.Zoom.ZoomOut.Name = "btnZoomOut"
        Me.C1Prev.ToolBars.Zoom.ZoomOut.Size = CType(resources.GetObject("C1Prev.ToolBars.Zoom.ZoomOut.Size"), System.Drawing.Size)
        Me.C1Prev.ToolBars.Zoom.ZoomOutTool.Name = "itemZoomOutTool"
        Me.C1Prev.ToolBars.Zoom.ZoomOutTool.Size = CType(resources.GetObject("C1Prev.ToolBars.Zoom.ZoomOutTool.Size"), System.Drawing.Size)
        Me.C1Prev.ToolBars.Zoom.ZoomTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.C1Prev.ToolBars.Zoom.ZoomInTool, Me.C1Prev.ToolBars.Zoom.ZoomOutTool})
        Me.C1Prev.ToolBars.Zoom.ZoomTool.Name = "btnZoomTool"
        Me.C1Prev.ToolBars.Zoom.ZoomTool.Size = CType(resources.GetObject("C1Prev.ToolBars.Zoom.ZoomTool.Size"), System.Drawing.Size)

        '
        'C1Report1
        '
        Me.C1Report1.ReportDefinition = resources.GetString("C1Report1.ReportDefinition")
        Me.C1Report1.ReportName = "C1Report1"
        '
        'btnDesignReport
        '
        resources.ApplyResources(Me.btnDesignReport, "btnDesignReport")
        Me.btnDesignReport.Image = Global.UniStudent.My.Resources.Resources.Edit
        Me.btnDesignReport.Name = "btnDesignReport"
        Me.btnDesignReport.UseVisualStyleBackColor = True
        '
        'frmReportView
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnDesignReport)
        Me.Controls.Add(Me.C1Prev)
        Me.Name = "frmReportView"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.C1Prev.PreviewPane, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Prev, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Prev.ResumeLayout(False)
        Me.C1Prev.PerformLayout()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1Prev As C1.Win.C1Preview.C1PrintPreviewControl
    Friend WithEvents C1Report1 As C1.C1Report.C1Report
    Friend WithEvents btnDesignReport As System.Windows.Forms.Button
End Class
