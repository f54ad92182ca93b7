' Imports an XML report definition under a name typed on the form. The open-file button only fills
' the path box. The add button reads that file, test-loads it into a report object by the typed
' name, and only if that succeeds hands the raw XML text to the business layer, then closes the
' form. The paint handler draws a gradient background from two shared colours. ReportHolder wraps
' a report so that list controls show its name.
Imports C1.C1Report
Imports System.Xml

Public Class ReportHolder
    Public ReadOnly Report As C1.C1Report.C1Report

    Public Sub New(ByVal report As C1.C1Report.C1Report)
        Me.Report = report
    End Sub
    ''' <summary>
    ''' List controls call this for display text, and an empty report name is replaced by a fixed
    ''' label.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim name As String = Report.ReportName
        If name.Length = 0 Then
            name = "Unnamed Report"
        End If
        Return name
    End Function
End Class
Public Class frmReportImport

    Private Sub frmReportImport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub frmReportImport_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        ' The 90-degree angle runs the gradient from gBgColor1 at the top to gBgColor2 at the
        ' bottom, and Using disposes the brush after each repaint.
        Using Mybrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(Mybrush, 0, 0, Me.Width, Me.Height)
        End Using

    End Sub

    Private Sub cmdOpenFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOpenFile.Click
        With OpenFile
            .Filter = "Tệp file XML|*.xml"
            .FilterIndex = 1
            ' Clearing FileName stops the previous choice from being preselected.
            .FileName = ""
        End With

        If OpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            Cursor = Cursors.WaitCursor
            Me.txtFile_bao_cao.Text = OpenFile.FileName
            Cursor = Cursors.Default
        End If
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try

            Dim sContents As String = My.Computer.FileSystem.ReadAllText(txtFile_bao_cao.Text)
            Dim xmlDoc As New XmlDocument()
            ' With no resolver, parsing does not fetch external DTDs or entities.
            xmlDoc.XmlResolver = Nothing
            xmlDoc.LoadXml(sContents)
            Dim report As New C1.C1Report.C1Report
            ' This load acts as validation: if the XML holds no report with the typed name or
            ' cannot be read as a report, the user is told and nothing is stored.
            Try
                report.Load(xmlDoc, txtTen_cao_cao.Text)
            Catch ex As Exception
                Thongbao("ReportName trong báo cáo không trùng tên với báo cáo hoặc file báo cáo bị lỗi, bạn hãy kiểm tra lại nội dung file xml", vbInformation + vbOKOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End Try
            Dim ReportView As New GarviLin.BLL.Business.ReportView_BLL
            ' The file's original text is stored, not a re-serialized document.
            ReportView.ImportReportNote(txtTen_cao_cao.Text, sContents)
            Thongbao("Đã cập nhật báo cáo thành công !", vbInformation + vbOKOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation + vbOKOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdReportLib_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReportLib.Click
        Try
            Dim rptShare As New frmReportShare
            Dim rptTable As New DataTable
            ' The flag is set before the modal call so it is in effect when the dialog opens with
            ' the typed name and an empty table.
            rptShare.mInsert = True
            rptShare.ShowDialog(txtTen_cao_cao.Text, rptTable, "", "", "", "")
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation + vbOKOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()

    End Sub
End Class
