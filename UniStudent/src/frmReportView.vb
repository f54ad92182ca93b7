' Loads stored report layouts by name, binds caller data to them and fills caption and signature
' fields. It then either shows the result in a modal preview or sends it straight to the printer.
' Each entry point follows one path: ReportView_BLL.LoadReportNote returns the layout XML,
' C1Report1 loads it, optional subreports are built from further layouts and attached to named
' fields, and C1Prev receives the finished document. A missing layout leads to a message and an
' offer to open frmReportImport. The design button and ShowDialog(c1r) read mReportName, mdtData
' and whatever C1Report1 holds, so they depend on what earlier calls left behind.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Imports GarviLin.BLL

''' <summary>
''' One C1Report1 and one C1Prev are shared by every entry point below. Each call loads a layout
''' into the same C1Report1 and points C1Prev at its document, so the form always shows whatever the
''' most recent call prepared. An instance therefore prepares one report at a time, and a later call
''' on the same instance takes over the preview.
''' </summary>
Public Class frmReportView

    ''' <summary>
    ''' Assigned only by the two-subreport ShowDialog overload, before it checks whether the layout
    ''' exists. ShowDialog(c1r) reads it for its missing-layout message and import prompt, and
    ''' btnDesignReport_Click passes it to the designer. Other entry points leave it unchanged, so
    ''' it can still hold the empty default or a name from an earlier call.
    ''' </summary>
    Public mReportName As String = ""
    ''' <summary>
    ''' Fallback data for the designer, used by btnDesignReport_Click only when C1Report1 has no
    ''' recordset bound. Nothing in this class assigns it, so a caller must set it before the design
    ''' button is pressed for the fallback to carry any data.
    ''' </summary>
    Public mdtData As Object
    ''' createddate: 20131204
    ''' note: In bao cao
    Public Overloads Sub ShowDialog(ByVal ReportName As String, ByVal DataReport As Object, ByVal Hoc_bong As Boolean, Optional ByVal Tieu_de1 As String = "", Optional ByVal Tieu_de2 As String = "", Optional ByVal Tieu_de3 As String = "", Optional ByVal Tieu_de4 As String = "", Optional ByVal Print As Boolean = False)
        ' Loads ReportName's stored layout, binds DataReport, fills caption and header fields,
        ' then prints or opens the preview. Title records are looked up for the unit and user in
        ' gobjUser, unlike most methods further down, which use the ID_dv field. The Boolean in
        ' third position sets this signature apart from the shorter overload that takes caption
        ' strings right after the data. Any exception is caught and shown as a message, so the
        ' caller receives no exception when preparation fails.
        Try
            Dim rpReportView As New ReportView_BLL

            ' Its Count decides below whether the header fields get the values of the first stored
            ' title entry or are blanked. It is built before the layout is known to exist, so the
            ' lookup also runs when the method ends at the missing-layout prompt.
            Dim obj As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            ' An empty result is the only sign that no layout is stored under this name. Any
            ' non-empty text is treated as layout XML.
            Dim strmxml As String = rpReportView.LoadReportNote(ReportName)
            ' Comparing a String with "" in VB is also true for Nothing, so a Nothing result from
            ' LoadReportNote is handled as a missing layout, the same as an empty string.
            If Not strmxml = "" Then
                Dim rptData As New System.Xml.XmlDocument
                ' LoadXml throws on text that is not well-formed XML. The exception goes to the
                ' Catch, which shows its message, so a corrupt stored layout ends the call without
                ' any preview.
                rptData.LoadXml(strmxml)
                ' The layout has to be loaded before any Fields access, because every field name
                ' tested below is looked up in the layout just loaded. The name argument selects
                ' the report definition inside the XML.
                C1Report1.Load(rptData, ReportName)
                ' DataReport is handed to the engine as an Object without any check here, so the
                ' caller decides what recordset type is bound.
                C1Report1.DataSource.Recordset = DataReport

                ' A caption is written only when the argument is non-empty and the layout has a
                ' field of exactly that name. Passing "" keeps the text the layout was designed
                ' with, so these arguments can replace a caption but cannot blank it. Every write
                ' is guarded by Fields.Contains, so a layout lacking some of these fields is not
                ' an error.
                If Not Tieu_de1 = "" And C1Report1.Fields.Contains("Tieu_de1") Then
                    C1Report1.Fields("Tieu_de1").Text = Tieu_de1

                End If
                If Not Tieu_de2 = "" And C1Report1.Fields.Contains("Tieu_de2") Then
                    C1Report1.Fields("Tieu_de2").Text = Tieu_de2
                End If

                If Not Tieu_de3 = "" And C1Report1.Fields.Contains("Tieu_de3") Then
                    C1Report1.Fields("Tieu_de3").Text = Tieu_de3

                End If
                If Not Tieu_de4 = "" And C1Report1.Fields.Contains("Tieu_de4") Then
                    C1Report1.Fields("Tieu_de4").Text = Tieu_de4
                End If
                ' With at least one title record, only entry 0 is used and any further entries are
                ' ignored. Each header field is written only if the layout contains it, so a
                ' layout may include any subset of these names.
                If obj.Count > 0 Then
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then
                        C1Report1.Fields("Tieu_de_ten_bo").Text = obj.BaoCaoTieuDe(0).Tieu_de_ten_bo
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then
                        C1Report1.Fields("Tieu_de_Ten_truong").Text = obj.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then
                        C1Report1.Fields("Tieu_de_chuc_danh1").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then
                        C1Report1.Fields("Tieu_de_chuc_danh2").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then
                        C1Report1.Fields("Tieu_de_chuc_danh3").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then
                        C1Report1.Fields("Tieu_de_chuc_danh4").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky1").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky2").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky3").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky4").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then
                        ' The signing line is the stored place text followed by a date built from
                        ' Now when the report is prepared, not from the data. Integer.ToString
                        ' gives no leading zeros: day 5 of month 3 produces ", ngày 5 tháng 3 năm
                        ' " followed by the four-digit year.
                        C1Report1.Fields("Tieu_de_noi_ky").Text = obj.BaoCaoTieuDe(0).Tieu_de_noi_ky & ", ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString
                    End If
                Else
                    ' Without a title record, every header field present in the layout is set to
                    ' an empty string instead of keeping its designed text, so placeholder text
                    ' from the designer does not appear in the output.
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then
                        C1Report1.Fields("Tieu_de_ten_bo").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then
                        C1Report1.Fields("Tieu_de_Ten_truong").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then
                        C1Report1.Fields("Tieu_de_chuc_danh1").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then
                        C1Report1.Fields("Tieu_de_chuc_danh2").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then
                        C1Report1.Fields("Tieu_de_chuc_danh3").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then
                        C1Report1.Fields("Tieu_de_chuc_danh4").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky1").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky2").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky3").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky4").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then
                        C1Report1.Fields("Tieu_de_noi_ky").Text = ""
                    End If
                End If
                ' Printing sends the document to the printer without ever showing the form.
                ' Otherwise the parameterless ShowDialog inherited from Form opens the preview
                ' modally, and this method returns only after the user closes it.
                If Print Then
                    C1Prev.Document = C1Report1.Document
                    C1Prev.Document.Print()
                Else
                    C1Prev.Document = C1Report1.Document
                    ' This parameterless call is not one of the overloads in this class. It
                    ' reaches the form's own modal ShowDialog, so there is no recursion into the
                    ' method above.
                    Me.ShowDialog()
                End If
            Else
                ' Missing layout: an information message naming the report comes first, then a
                ' yes/no question.
                Thongbao("Không có nội dung báo cáo " & ReportName, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                ' Yes opens frmReportImport with the report name prefilled, and Using disposes it
                ' once it closes. No opens this form anyway, showing whatever document C1Prev
                ' already holds, which may be none.
                If Thongbao("Bạn có bổ sung báo cáo vào không?", vbYesNo, "Thông báo", ContentAlignment.MiddleCenter) = vbYes Then
                    Using frm As New frmReportImport
                        frm.txtTen_cao_cao.Text = ReportName
                        frm.ShowDialog()
                    End Using
                Else
                    Me.ShowDialog()
                End If
            End If
        Catch ex As Exception
            ' Only the exception's message reaches the user. The method then returns normally, so
            ' the caller cannot tell that the report failed.
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' createddate: 20131204
    ''' note: In bao cao
    Public Overloads Sub ShowDialog(ByVal rptName_main As String, ByVal dtRpt_main As Object, _
                                    ByVal rptName_sub1 As String, ByVal dtRpt_sub1 As Object, _
                                    ByVal rptName_sub2 As String, ByVal dtRpt_sub2 As Object, _
                                    ByVal FieldReportSub1 As String, ByVal FieldReportSub2 As String, _
                                    Optional ByVal Tieu_de1 As String = "", Optional ByVal Tieu_de2 As String = "", _
                                    Optional ByVal Tieu_de3 As String = "", Optional ByVal Tieu_de4 As String = "", _
                                    Optional ByVal Print As Boolean = False, Optional ByVal Copy As Integer = 1)
        ' Main report plus up to two subreports. Each subreport is loaded from its own stored
        ' layout and attached to the main-report field named by FieldReportSub1 or
        ' FieldReportSub2. Printing can repeat Copy times. Exceptions are rethrown to the caller
        ' instead of being shown here, so the caller must handle them.
        Try
            Dim rpReportView As New ReportView_BLL()
            ' Like the first overload, and unlike the methods further down, this one looks up
            ' title records for gobjUser's unit rather than the ID_dv field.
            Dim obj As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)

            Dim strmxml As String = rpReportView.LoadReportNote(rptName_main)
            ' The name is recorded before the layout is checked. A missing main layout therefore
            ' still leaves this name in mReportName for ShowDialog(c1r) and the design button.
            Me.mReportName = rptName_main
            If Not strmxml = "" Then
                Dim rptData As New System.Xml.XmlDocument
                rptData.LoadXml(strmxml)
                C1Report1.Load(rptData, rptName_main)
                C1Report1.DataSource.Recordset = dtRpt_main

                If Not Tieu_de1 = "" AndAlso C1Report1.Fields.Contains("Tieu_de1") Then
                    C1Report1.Fields("Tieu_de1").Text = Tieu_de1
                End If

                If Not Tieu_de2 = "" AndAlso C1Report1.Fields.Contains("Tieu_de2") Then
                    C1Report1.Fields("Tieu_de2").Text = Tieu_de2
                End If

                If Not Tieu_de3 = "" AndAlso C1Report1.Fields.Contains("Tieu_de3") Then
                    C1Report1.Fields("Tieu_de3").Text = Tieu_de3
                End If

                If Not Tieu_de4 = "" AndAlso C1Report1.Fields.Contains("Tieu_de4") Then
                    C1Report1.Fields("Tieu_de4").Text = Tieu_de4
                End If
                ' The header rule is the same as in the first overload: entry 0 of the title
                ' records fills the fields the layout has, and with no records those fields are
                ' blanked.
                If obj.Count > 0 Then
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then
                        C1Report1.Fields("Tieu_de_ten_bo").Text = obj.BaoCaoTieuDe(0).Tieu_de_ten_bo
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then
                        C1Report1.Fields("Tieu_de_Ten_truong").Text = obj.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then
                        C1Report1.Fields("Tieu_de_chuc_danh1").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then
                        C1Report1.Fields("Tieu_de_chuc_danh2").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then
                        C1Report1.Fields("Tieu_de_chuc_danh3").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then
                        C1Report1.Fields("Tieu_de_chuc_danh4").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky1").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky2").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky3").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky4").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then
                        C1Report1.Fields("Tieu_de_noi_ky").Text = obj.BaoCaoTieuDe(0).Tieu_de_noi_ky & ", ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString
                    End If
                Else
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then
                        C1Report1.Fields("Tieu_de_ten_bo").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then
                        C1Report1.Fields("Tieu_de_Ten_truong").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then
                        C1Report1.Fields("Tieu_de_chuc_danh1").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then
                        C1Report1.Fields("Tieu_de_chuc_danh2").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then
                        C1Report1.Fields("Tieu_de_chuc_danh3").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then
                        C1Report1.Fields("Tieu_de_chuc_danh4").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky1").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky2").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky3").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky4").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then
                        C1Report1.Fields("Tieu_de_noi_ky").Text = ""
                    End If
                End If

                ' Both subreport objects are created up front. One whose layout is not found is
                ' never loaded and never attached to a field.
                Dim rptData_sub1 As New C1.C1Report.C1Report
                Dim rptData_sub2 As New C1.C1Report.C1Report

                Dim strmxml_Sub1 = """"
                Dim strmxml_Sub2 = """"
                ' Both sub layouts are requested even when a name is empty. The guard below tests
                ' the name and the returned text together, so an empty name never attaches a
                ' subreport, whatever LoadReportNote returns for it.
                strmxml_Sub1 = rpReportView.LoadReportNote(rptName_sub1)
                strmxml_Sub2 = rpReportView.LoadReportNote(rptName_sub2)
                If Not (rptName_sub1 = "") And Not (strmxml_Sub1 = "") Then
                    Dim rpData_sub1 As New System.Xml.XmlDocument
                    rpData_sub1.LoadXml(strmxml_Sub1)
                    ' The subreport's data is bound before it is attached. The field therefore
                    ' already carries dtRpt_sub1 when the main document renders.
                    rptData_sub1.Load(rpData_sub1, rptName_sub1)
                    rptData_sub1.DataSource.Recordset = dtRpt_sub1

                    ' FieldReportSub1 names the placeholder field in the main layout. If the
                    ' layout has no such field, the subreport is built but not attached, and the
                    ' main report renders without it.
                    If C1Report1.Fields.Contains(FieldReportSub1) Then
                        C1Report1.Fields.Item(FieldReportSub1).Subreport = rptData_sub1
                    End If
                    If Not (FieldReportSub1 = "") And C1Report1.Fields.Contains(FieldReportSub1) Then
                        C1Report1.Fields.Item(FieldReportSub1).Subreport = rptData_sub1
                    End If
                End If
                ' This rebinds whatever subreport the field currently holds, including one stored
                ' inside the main layout when the separate sub layout was empty. If the field
                ' holds no subreport, nothing is rebound.
                If Not (rptName_sub1 = "") AndAlso C1Report1.Fields.Contains(FieldReportSub1) AndAlso C1Report1.Fields.Item(FieldReportSub1).Subreport IsNot Nothing Then
                    C1Report1.Fields.Item(FieldReportSub1).Subreport.DataSource.Recordset = dtRpt_sub1
                End If
                ' A second rebinding route: a field whose name equals the sub layout name
                ' rptName_sub1 also receives dtRpt_sub1 when it holds a subreport. This applies to
                ' layouts whose placeholder field is named after the sub layout rather than after
                ' FieldReportSub1.
                If Not (rptName_sub1 = "") AndAlso C1Report1.Fields.Contains(rptName_sub1) AndAlso C1Report1.Fields.Item(rptName_sub1).Subreport IsNot Nothing Then
                    C1Report1.Fields.Item(rptName_sub1).Subreport.DataSource.Recordset = dtRpt_sub1
                End If
                If C1Report1.Fields.Contains(rptName_sub1) Then
                End If
                ' Like the first subreport, this branch is taken only when both the name and its
                ' stored layout are non-empty.
                If Not (rptName_sub2 = "") And Not (strmxml_Sub2 = "") Then
                    Dim rpData_sub2 As New System.Xml.XmlDocument
                    rpData_sub2.LoadXml(strmxml_Sub2)
                    ' The second subreport follows the same load, bind and attach steps but has no
                    ' rebinding pass afterwards. When strmxml_Sub2 is empty, a subreport already
                    ' stored in the main layout under FieldReportSub2 keeps the data source the
                    ' layout gave it.
                    rptData_sub2.Load(rpData_sub2, rptName_sub2)
                    rptData_sub2.DataSource.Recordset = dtRpt_sub2

                    If C1Report1.Fields.Contains(FieldReportSub2) Then
                        C1Report1.Fields.Item(FieldReportSub2).Subreport = rptData_sub2
                    End If
                    If Not (FieldReportSub2 = "") And C1Report1.Fields.Contains(FieldReportSub2) Then
                        C1Report1.Fields.Item(FieldReportSub2).Subreport = rptData_sub2
                    End If
                End If
                ' The document is assigned once, before the branch, so printing and previewing use
                ' the same prepared document.
                C1Prev.Document = C1Report1.Document
                If Print Then
                    ' Copy counts print runs: the default 1 prints once and 3 prints three times.
                    ' 0 or a negative value skips the loop entirely, so nothing is printed and the
                    ' preview is not opened either.
                    For i As Integer = 1 To Copy
                        C1Prev.Document.Print()
                    Next
                Else
                    Me.ShowDialog()
                End If
            Else
                Thongbao("Không có nội dung báo cáo " & rptName_main, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                If Thongbao("Bạn có bổ sung báo cáo vào không?", vbYesNo, "Thông báo", ContentAlignment.MiddleCenter) = vbYes Then
                    Using frm As New frmReportImport
                        frm.txtTen_cao_cao.Text = rptName_main
                        frm.ShowDialog()
                    End Using
                Else
                    Me.ShowDialog()
                End If
            End If
        Catch ex As Exception
            ' The exception goes back to the caller; nothing is shown to the user here.
            Throw ex
        End Try
    End Sub

    ''' createddate: 20131218
    ''' note: In bao cao
    Public Overloads Sub ShowDialog(ByVal rptName_main As String, ByVal dtRpt_main As Object, _
                                    ByVal rptName_sub1 As String, ByVal dtRpt_sub1 As Object, _
                                     ByVal FieldReportSub1 As String, _
                                    Optional ByVal Tieu_de1 As String = "", Optional ByVal Tieu_de2 As String = "", _
                                    Optional ByVal Tieu_de3 As String = "", Optional ByVal Tieu_de4 As String = "", _
                                    Optional ByVal Print As Boolean = False)
        ' Main report with one subreport, with an optional single print run. Title records are
        ' looked up for the unit held in the ID_dv field rather than gobjUser's unit. Once the sub
        ' layout is found, its subreport is written to Fields(FieldReportSub1) without a Contains
        ' check, so callers should pass a field name the main layout actually contains.
        Try
            Dim rpReportView As New ReportView_BLL()
            ' ID_dv is the private field declared further down. Field initializers run when the
            ' form is constructed, so it already holds its value when any method runs.
            Dim obj As New BaoCaoTieuDe_BLL(ID_dv, gobjUser.UserID)

            Dim strmxml As String = rpReportView.LoadReportNote(rptName_main)
            If Not strmxml = "" Then
                Dim rptData As New System.Xml.XmlDocument
                rptData.LoadXml(strmxml)
                C1Report1.Load(rptData, rptName_main)
                C1Report1.DataSource.Recordset = dtRpt_main

                If Not Tieu_de1 = "" And C1Report1.Fields.Contains("Tieu_de1") Then
                    C1Report1.Fields("Tieu_de1").Text = Tieu_de1
                End If

                If Not Tieu_de2 = "" And C1Report1.Fields.Contains("Tieu_de2") Then
                    C1Report1.Fields("Tieu_de2").Text = Tieu_de2
                End If

                If Not Tieu_de3 = "" And C1Report1.Fields.Contains("Tieu_de3") Then
                    C1Report1.Fields("Tieu_de3").Text = Tieu_de3
                End If

                If Not Tieu_de4 = "" And C1Report1.Fields.Contains("Tieu_de4") Then
                    C1Report1.Fields("Tieu_de4").Text = Tieu_de4
                End If
                If obj.Count > 0 Then
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then
                        C1Report1.Fields("Tieu_de_ten_bo").Text = obj.BaoCaoTieuDe(0).Tieu_de_ten_bo
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then
                        C1Report1.Fields("Tieu_de_Ten_truong").Text = obj.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then
                        C1Report1.Fields("Tieu_de_chuc_danh1").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then
                        C1Report1.Fields("Tieu_de_chuc_danh2").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then
                        C1Report1.Fields("Tieu_de_chuc_danh3").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then
                        C1Report1.Fields("Tieu_de_chuc_danh4").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky1").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky2").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky3").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky4").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then
                        C1Report1.Fields("Tieu_de_noi_ky").Text = obj.BaoCaoTieuDe(0).Tieu_de_noi_ky & ", ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString
                    End If
                Else
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then
                        C1Report1.Fields("Tieu_de_ten_bo").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then
                        C1Report1.Fields("Tieu_de_Ten_truong").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then
                        C1Report1.Fields("Tieu_de_chuc_danh1").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then
                        C1Report1.Fields("Tieu_de_chuc_danh2").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then
                        C1Report1.Fields("Tieu_de_chuc_danh3").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then
                        C1Report1.Fields("Tieu_de_chuc_danh4").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky1").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky2").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky3").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky4").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then
                        C1Report1.Fields("Tieu_de_noi_ky").Text = ""
                    End If
                End If

                Dim rptData_sub1 As New C1.C1Report.C1Report
                Dim rptData_sub2 As New C1.C1Report.C1Report

                Dim strmxml_Sub1 = """"
                strmxml_Sub1 = rpReportView.LoadReportNote(rptName_sub1)
                ' Only the returned layout text is tested here, not rptName_sub1. An empty sub
                ' name still reaches LoadReportNote, and a subreport is attached only if that call
                ' returns text.
                If Not strmxml_Sub1 = "" Then
                    Dim rpData_sub1 As New System.Xml.XmlDocument
                    rpData_sub1.LoadXml(strmxml_Sub1)
                    rptData_sub1.Load(rpData_sub1, rptName_sub1)
                    rptData_sub1.DataSource.Recordset = dtRpt_sub1
                    C1Report1.Fields(FieldReportSub1).Subreport = rptData_sub1
                    If Not FieldReportSub1 = "" Then
                        C1Report1.Fields(FieldReportSub1).Subreport = rptData_sub1
                    End If
                End If
                ' Rebinds dtRpt_sub1 to whatever subreport that field holds, including one stored
                ' in the main layout when the separate sub layout was empty. If the field holds no
                ' subreport, nothing is rebound.
                If Not (rptName_sub1 = "") AndAlso C1Report1.Fields.Contains(FieldReportSub1) AndAlso C1Report1.Fields(FieldReportSub1).Subreport IsNot Nothing Then
                    C1Report1.Fields(FieldReportSub1).Subreport.DataSource.Recordset = dtRpt_sub1
                End If
                ' The rebind by a field named after rptName_sub1 mirrors the two-subreport
                ' overload. It matters only when the main layout has a field carrying the sub
                ' layout's name.
                If Not (rptName_sub1 = "") AndAlso C1Report1.Fields.Contains(rptName_sub1) AndAlso C1Report1.Fields(rptName_sub1).Subreport IsNot Nothing Then
                    C1Report1.Fields(rptName_sub1).Subreport.DataSource.Recordset = dtRpt_sub1
                End If
                If C1Report1.Fields.Contains(rptName_sub1) Then
                End If

                ' Printing sends one copy with no repeat count. Otherwise the form opens modally,
                ' and the method returns after it is closed.
                C1Prev.Document = C1Report1.Document
                If Print Then
                    C1Prev.Document.Print()
                Else
                    Me.ShowDialog()
                End If
            Else
                Thongbao("Không có nội dung báo cáo " & rptName_main, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                If Thongbao("Bạn có bổ sung báo cáo vào không?", vbYesNo, "Thông báo", ContentAlignment.MiddleCenter) = vbYes Then
                    Using frm As New frmReportImport
                        frm.txtTen_cao_cao.Text = rptName_main
                        frm.ShowDialog()
                    End Using
                Else
                    Me.ShowDialog()
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Fixed unit id used for title-record lookups by every method that builds title records,
    ''' except the first two ShowDialog overloads, which use gobjUser.ID_dv. Changing this value
    ''' changes which title record those methods put into their header fields.
    ''' </summary>
    Private ID_dv As String = "P1"
    ''' createddate: 20131204
    ''' note: In bao cao
    Public Overloads Sub ShowDialog(ByVal ReportName As String, ByVal DataReport As Object, Optional ByVal Tieu_de1 As String = "", Optional ByVal Tieu_de2 As String = "", Optional ByVal Tieu_de3 As String = "", Optional ByVal Tieu_de4 As String = "", Optional ByVal Print As Boolean = False)
        ' Same steps as the first overload, except that caption strings follow the data directly
        ' and title records come from the ID_dv unit. Errors are shown as a message and not
        ' rethrown.
        Try
            Dim rpReportView As New ReportView_BLL

            Dim obj As New BaoCaoTieuDe_BLL(ID_dv, gobjUser.UserID)
            Dim strmxml As String = rpReportView.LoadReportNote(ReportName)
            If Not strmxml = "" Then
                Dim rptData As New System.Xml.XmlDocument
                rptData.LoadXml(strmxml)
                C1Report1.Load(rptData, ReportName)
                C1Report1.DataSource.Recordset = DataReport

                If Not Tieu_de1 = "" And C1Report1.Fields.Contains("Tieu_de1") Then
                    C1Report1.Fields("Tieu_de1").Text = Tieu_de1

                End If
                If Not Tieu_de2 = "" And C1Report1.Fields.Contains("Tieu_de2") Then
                    C1Report1.Fields("Tieu_de2").Text = Tieu_de2
                End If

                If Not Tieu_de3 = "" And C1Report1.Fields.Contains("Tieu_de3") Then
                    C1Report1.Fields("Tieu_de3").Text = Tieu_de3

                End If
                If Not Tieu_de4 = "" And C1Report1.Fields.Contains("Tieu_de4") Then
                    C1Report1.Fields("Tieu_de4").Text = Tieu_de4
                End If
                If obj.Count > 0 Then
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then
                        C1Report1.Fields("Tieu_de_ten_bo").Text = obj.BaoCaoTieuDe(0).Tieu_de_ten_bo
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then
                        C1Report1.Fields("Tieu_de_Ten_truong").Text = obj.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then
                        C1Report1.Fields("Tieu_de_chuc_danh1").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then
                        C1Report1.Fields("Tieu_de_chuc_danh2").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then
                        C1Report1.Fields("Tieu_de_chuc_danh3").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then
                        C1Report1.Fields("Tieu_de_chuc_danh4").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky1").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky2").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky3").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky4").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then
                        C1Report1.Fields("Tieu_de_noi_ky").Text = obj.BaoCaoTieuDe(0).Tieu_de_noi_ky & ", ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString
                    End If
                Else
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then
                        C1Report1.Fields("Tieu_de_ten_bo").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then
                        C1Report1.Fields("Tieu_de_Ten_truong").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then
                        C1Report1.Fields("Tieu_de_chuc_danh1").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then
                        C1Report1.Fields("Tieu_de_chuc_danh2").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then
                        C1Report1.Fields("Tieu_de_chuc_danh3").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then
                        C1Report1.Fields("Tieu_de_chuc_danh4").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky1").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky2").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky3").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky4").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then
                        C1Report1.Fields("Tieu_de_noi_ky").Text = ""
                    End If
                End If
                ' Printing never opens the form. A caller that wants both a printout and a preview
                ' has to call twice.
                If Print Then
                    C1Prev.Document = C1Report1.Document
                    C1Prev.Document.Print()
                Else
                    C1Prev.Document = C1Report1.Document
                    Me.ShowDialog()
                End If
            Else
                Thongbao("Không có nội dung báo cáo " & ReportName, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                If Thongbao("Bạn có bổ sung báo cáo vào không?", vbYesNo, "Thông báo", ContentAlignment.MiddleCenter) = vbYes Then
                    Using frm As New frmReportImport
                        frm.txtTen_cao_cao.Text = ReportName
                        frm.ShowDialog()
                    End Using
                Else
                    Me.ShowDialog()
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' createddate: 20131204
    ''' note: In bao cao
    Public Overloads Sub ShowDialog_BienLai(ByVal ReportName As String, ByVal DataReport As Object, Optional ByVal Print As Boolean = False)
        ' Outputs one layout and one DataTable twice. The two parts differ only in the Lien column
        ' of row 0, which receives a different fixed text before each output. There are no caption
        ' arguments, so only header fields are filled. DataReport must be a DataTable with at
        ' least one row and a Lien column. Otherwise CType or Rows(0) throws, and the Catch shows
        ' the message.
        Try
            Dim rpReportView As New ReportView_BLL

            Dim obj As New BaoCaoTieuDe_BLL(ID_dv, gobjUser.UserID)
            Dim strmxml As String = rpReportView.LoadReportNote(ReportName)
            If Not strmxml = "" Then
                Dim rptData As New System.Xml.XmlDocument
                rptData.LoadXml(strmxml)
                ' No recordset is bound at load time. Binding waits until the Lien column has been
                ' written, so each output is bound after its own text is in place.
                C1Report1.Load(rptData, ReportName)

                If obj.Count > 0 Then
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then
                        C1Report1.Fields("Tieu_de_ten_bo").Text = obj.BaoCaoTieuDe(0).Tieu_de_ten_bo
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then
                        C1Report1.Fields("Tieu_de_Ten_truong").Text = obj.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then
                        C1Report1.Fields("Tieu_de_chuc_danh1").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then
                        C1Report1.Fields("Tieu_de_chuc_danh2").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then
                        C1Report1.Fields("Tieu_de_chuc_danh3").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then
                        C1Report1.Fields("Tieu_de_chuc_danh4").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky1").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky2").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky3").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky4").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then
                        C1Report1.Fields("Tieu_de_noi_ky").Text = obj.BaoCaoTieuDe(0).Tieu_de_noi_ky & ", ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString
                    End If
                Else
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then
                        C1Report1.Fields("Tieu_de_ten_bo").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then
                        C1Report1.Fields("Tieu_de_Ten_truong").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then
                        C1Report1.Fields("Tieu_de_chuc_danh1").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then
                        C1Report1.Fields("Tieu_de_chuc_danh2").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then
                        C1Report1.Fields("Tieu_de_chuc_danh3").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then
                        C1Report1.Fields("Tieu_de_chuc_danh4").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky1").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky2").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky3").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky4").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then
                        C1Report1.Fields("Tieu_de_noi_ky").Text = ""
                    End If
                End If
                If Print Then
                    ' In the print path the preview document is assigned before any data is bound.
                    ' Both Print calls go through C1Prev.Document, each after the matching Lien
                    ' text and recordset are set.
                    C1Prev.Document = C1Report1.Document
                    ' The write lands in the caller's own table, because CType only changes the
                    ' static type of the same reference. After this method returns, row 0 still
                    ' holds the second text.
                    CType(DataReport, DataTable).Rows(0)("Lien") = "Liên 1 : Lưu tại cơ quan thu"
                    C1Report1.DataSource.Recordset = DataReport
                    C1Prev.Document.Print()
                    CType(DataReport, DataTable).Rows(0)("Lien") = "Liên 2 : Giao cho người nộp tiền"
                    C1Report1.DataSource.Recordset = DataReport
                    C1Prev.Document.Print()
                Else
                    ' The preview path opens the form twice in sequence. The first modal preview
                    ' shows the first part, and only after the user closes it is row 0 changed and
                    ' the form opened again for the second part.
                    CType(DataReport, DataTable).Rows(0)("Lien") = "Liên 1 : Lưu tại cơ quan thu"
                    C1Report1.DataSource.Recordset = DataReport
                    C1Prev.Document = C1Report1.Document
                    Me.ShowDialog()

                    CType(DataReport, DataTable).Rows(0)("Lien") = "Liên 2 : Giao cho người nộp tiền"
                    C1Report1.DataSource.Recordset = DataReport
                    C1Prev.Document = C1Report1.Document
                    Me.ShowDialog()
                End If
            Else
                Thongbao("Không có nội dung báo cáo " & ReportName, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                If Thongbao("Bạn có bổ sung báo cáo vào không?", vbYesNo, "Thông báo", ContentAlignment.MiddleCenter) = vbYes Then
                    Using frm As New frmReportImport
                        frm.txtTen_cao_cao.Text = ReportName
                        frm.ShowDialog()
                    End Using
                Else
                    Me.ShowDialog()
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' createddate: 20131204
    ''' note: In bao cao
    Public Overloads Sub ShowDialog(ByVal c1r As C1.C1Report.C1Report)
        Try
            ' Shows a report the caller has already built, without loading any layout. Comparing a
            ' String with Nothing by = is also true for an empty string, so an empty ReportName
            ' counts as missing too. The one mReportName value tested here is exempt and is always
            ' shown directly. Because mReportName comes only from the two-subreport overload, the
            ' exemption applies only after that overload ran with that name.
            If c1r.ReportName = Nothing AndAlso Not mReportName = "TaoBaoCao_ThongKe_NopGiayTo" Then
                Thongbao("Không có nội dung báo cáo " & mReportName, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                If Thongbao("Bạn có bổ sung báo cáo vào không?", vbYesNo, "Thông báo", ContentAlignment.MiddleCenter) = vbYes Then
                    Using frm As New frmReportImport
                        frm.txtTen_cao_cao.Text = mReportName
                        frm.ShowDialog()
                    End Using
                Else
                    ' Declining the import still previews c1r's document, whatever it contains.
                    C1Prev.Document = c1r.Document
                    Me.ShowDialog()
                End If
            Else
                C1Prev.Document = c1r.Document
                Me.ShowDialog()
            End If
        Catch ex As Exception
            ' Any exception, including one raised while the preview is open, ends with its message
            ' shown. The method then returns normally.
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' createddate: 20131204
    ''' note: In bao cao
    Public Overloads Sub ShowDialog(ByVal rptName_main As String, ByVal dtRpt_main As DataTable, _
                                    ByVal rptName_sub1 As String, ByVal dtRpt_sub1 As DataTable, _
                                    ByVal FieldReportSub1 As String, _
                                    Optional ByVal Tieu_de1 As String = "", Optional ByVal Tieu_de2 As String = "", _
                                    Optional ByVal Tieu_de3 As String = "", Optional ByVal Tieu_de4 As String = "")
        ' DataTable-typed overload for a main report and one subreport, with no print option.
        ' DataTable is more specific than Object, so among the two one-subreport overloads, a call
        ' passing DataTables resolves here unless it also passes Print, which only the Object
        ' overload accepts. Title records use the ID_dv unit. Exceptions are rethrown to the
        ' caller.
        Try
            Dim rpReportView As New ReportView_BLL()
            Dim obj As New BaoCaoTieuDe_BLL(ID_dv, gobjUser.UserID)
            Dim strmxml As String = rpReportView.LoadReportNote(rptName_main)
            If Not strmxml = "" Then
                Dim rptData As New System.Xml.XmlDocument
                rptData.LoadXml(strmxml)
                C1Report1.Load(rptData, rptName_main)
                C1Report1.DataSource.Recordset = dtRpt_main

                If Not Tieu_de1 = "" And C1Report1.Fields.Contains("Tieu_de1") Then
                    C1Report1.Fields("Tieu_de1").Text = Tieu_de1
                End If

                If Not Tieu_de2 = "" And C1Report1.Fields.Contains("Tieu_de2") Then
                    C1Report1.Fields("Tieu_de2").Text = Tieu_de2
                End If

                If Not Tieu_de3 = "" And C1Report1.Fields.Contains("Tieu_de3") Then
                    C1Report1.Fields("Tieu_de3").Text = Tieu_de3
                End If

                If Not Tieu_de4 = "" And C1Report1.Fields.Contains("Tieu_de4") Then
                    C1Report1.Fields("Tieu_de4").Text = Tieu_de4
                End If
                ' Header fields follow the same rule as elsewhere: entry 0 of the title records,
                ' or empty strings when there are none.
                If obj.Count > 0 Then
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then
                        C1Report1.Fields("Tieu_de_ten_bo").Text = obj.BaoCaoTieuDe(0).Tieu_de_ten_bo
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then
                        C1Report1.Fields("Tieu_de_Ten_truong").Text = obj.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then
                        C1Report1.Fields("Tieu_de_chuc_danh1").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then
                        C1Report1.Fields("Tieu_de_chuc_danh2").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then
                        C1Report1.Fields("Tieu_de_chuc_danh3").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then
                        C1Report1.Fields("Tieu_de_chuc_danh4").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky1").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky2").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky3").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky4").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then
                        C1Report1.Fields("Tieu_de_noi_ky").Text = obj.BaoCaoTieuDe(0).Tieu_de_noi_ky & ", ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString
                    End If
                Else
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then
                        C1Report1.Fields("Tieu_de_ten_bo").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then
                        C1Report1.Fields("Tieu_de_Ten_truong").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then
                        C1Report1.Fields("Tieu_de_chuc_danh1").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then
                        C1Report1.Fields("Tieu_de_chuc_danh2").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then
                        C1Report1.Fields("Tieu_de_chuc_danh3").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then
                        C1Report1.Fields("Tieu_de_chuc_danh4").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky1").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky2").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky3").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky4").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then
                        C1Report1.Fields("Tieu_de_noi_ky").Text = ""
                    End If
                End If
                Dim rptData_sub1 As New C1.C1Report.C1Report
                Dim strmxml_Sub1 = """"
                strmxml_Sub1 = rpReportView.LoadReportNote(rptName_sub1)
                ' Once the sub layout text exists, the subreport is attached to
                ' Fields(FieldReportSub1) directly, so the caller's field name must exist in the
                ' main layout.
                If Not strmxml_Sub1 = "" Then
                    Dim rpData_sub1 As New System.Xml.XmlDocument
                    rpData_sub1.LoadXml(strmxml_Sub1)
                    rptData_sub1.Load(rpData_sub1, rptName_sub1)
                    rptData_sub1.DataSource.Recordset = dtRpt_sub1
                    C1Report1.Fields(FieldReportSub1).Subreport = rptData_sub1
                    If Not FieldReportSub1 = "" Then
                        C1Report1.Fields(FieldReportSub1).Subreport = rptData_sub1
                    End If
                End If
                ' Only the preview document is set inside the Try. The method reaches the modal
                ' call after the Try only when preparation completed without the missing-layout
                ' branch.
                C1Prev.Document = C1Report1.Document
            Else
                Thongbao("Không có nội dung báo cáo " & rptName_main, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                If Thongbao("Bạn có bổ sung báo cáo vào không?", vbYesNo, "Thông báo", ContentAlignment.MiddleCenter) = vbYes Then
                    Using frm As New frmReportImport
                        frm.txtTen_cao_cao.Text = rptName_main
                        frm.ShowDialog()
                    End Using
                Else
                    Me.ShowDialog()
                End If
                ' Return keeps the prompt branch from also reaching the modal call after the Try.
                ' Without it, choosing No would open the form twice in a row.
                Return
            End If
        Catch ex As Exception
            Throw ex
        End Try
        ' The dialog opens here, after the Try, once the main layout has been bound. Inside the
        ' Try this method only binds the document.
        Me.ShowDialog()
    End Sub

    ''' createddate: 20131219
    ''' note: In bao cao - hiển thị bảng in gồm 2 báo cáo : 1 ở dưới, 1 ở trên = C1report
    Public Sub ShowDialog_Print_PhieuNhapHoc_Now(ByVal rptName_main As String, ByVal dtRpt_main As DataTable, _
                                            ByVal rptName_sub1 As String, ByVal dtRpt_sub1 As DataTable, _
                                            ByVal rptName_sub2 As String, ByVal dtRpt_sub2 As DataTable, _
                                            ByVal FieldReportSub1 As String, ByVal FieldReportSub2 As String, _
                                            Optional ByVal Tieu_de1 As String = "", Optional ByVal Tieu_de2 As String = "", _
                                            Optional ByVal Tieu_de3 As String = "", Optional ByVal Tieu_de4 As String = "")
        ' Builds a main report with two subreports and sends it to the printer twice, without
        ' opening the preview. Both sub layouts are fetched even if a name is empty. Each is
        ' attached only when its layout text is non-empty, and is then written straight to its
        ' named field. Title records use the ID_dv unit, and exceptions are rethrown.
        Try

            Dim rpReportView As New ReportView_BLL
            Dim obj As New BaoCaoTieuDe_BLL(ID_dv, gobjUser.UserID)

            Dim strmxml As String = rpReportView.LoadReportNote(rptName_main)
            If Not strmxml = "" Then
                Dim rptData As New System.Xml.XmlDocument
                rptData.LoadXml(strmxml)
                C1Report1.Load(rptData, rptName_main)
                C1Report1.DataSource.Recordset = dtRpt_main

                If Not Tieu_de1 = "" And C1Report1.Fields.Contains("Tieu_de1") Then
                    C1Report1.Fields("Tieu_de1").Text = Tieu_de1
                End If

                If Not Tieu_de2 = "" And C1Report1.Fields.Contains("Tieu_de2") Then
                    C1Report1.Fields("Tieu_de2").Text = Tieu_de2
                End If

                If Not Tieu_de3 = "" And C1Report1.Fields.Contains("Tieu_de3") Then
                    C1Report1.Fields("Tieu_de3").Text = Tieu_de3
                End If

                If Not Tieu_de4 = "" And C1Report1.Fields.Contains("Tieu_de4") Then
                    C1Report1.Fields("Tieu_de4").Text = Tieu_de4
                End If
                If obj.Count > 0 Then
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then
                        C1Report1.Fields("Tieu_de_ten_bo").Text = obj.BaoCaoTieuDe(0).Tieu_de_ten_bo
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then
                        C1Report1.Fields("Tieu_de_Ten_truong").Text = obj.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then
                        C1Report1.Fields("Tieu_de_chuc_danh1").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then
                        C1Report1.Fields("Tieu_de_chuc_danh2").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then
                        C1Report1.Fields("Tieu_de_chuc_danh3").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then
                        C1Report1.Fields("Tieu_de_chuc_danh4").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky1").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky2").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky3").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky4").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then
                        C1Report1.Fields("Tieu_de_noi_ky").Text = obj.BaoCaoTieuDe(0).Tieu_de_noi_ky & ", ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString
                    End If
                Else
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then
                        C1Report1.Fields("Tieu_de_ten_bo").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then
                        C1Report1.Fields("Tieu_de_Ten_truong").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then
                        C1Report1.Fields("Tieu_de_chuc_danh1").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then
                        C1Report1.Fields("Tieu_de_chuc_danh2").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then
                        C1Report1.Fields("Tieu_de_chuc_danh3").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then
                        C1Report1.Fields("Tieu_de_chuc_danh4").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky1").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky2").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky3").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky4").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then
                        C1Report1.Fields("Tieu_de_noi_ky").Text = ""
                    End If
                End If
                Dim rptData_sub1 As New C1.C1Report.C1Report
                Dim rptData_sub2 As New C1.C1Report.C1Report
                Dim strmxml_Sub1 = """"
                Dim strmxml_Sub2 = """"
                strmxml_Sub1 = rpReportView.LoadReportNote(rptName_sub1)
                strmxml_Sub2 = rpReportView.LoadReportNote(rptName_sub2)
                ' Unlike the two-subreport ShowDialog, there is no rebinding pass after attaching.
                ' A subreport stored inside the main layout keeps its own data source when the
                ' separate sub layout is missing.
                If Not strmxml_Sub1 = "" Then
                    Dim rpData_sub1 As New System.Xml.XmlDocument
                    rpData_sub1.LoadXml(strmxml_Sub1)
                    rptData_sub1.Load(rpData_sub1, rptName_sub1)
                    rptData_sub1.DataSource.Recordset = dtRpt_sub1

                    C1Report1.Fields(FieldReportSub1).Subreport = rptData_sub1
                    If Not FieldReportSub1 = "" Then
                        C1Report1.Fields(FieldReportSub1).Subreport = rptData_sub1
                    End If

                End If
                If Not strmxml_Sub2 = "" Then
                    Dim rpData_sub2 As New System.Xml.XmlDocument
                    rpData_sub2.LoadXml(strmxml_Sub2)
                    rptData_sub2.Load(rpData_sub2, rptName_sub2)
                    rptData_sub2.DataSource.Recordset = dtRpt_sub2

                    C1Report1.Fields(FieldReportSub2).Subreport = rptData_sub2
                    If Not FieldReportSub2 = "" Then
                        C1Report1.Fields(FieldReportSub2).Subreport = rptData_sub2
                    End If
                End If
                ' Two consecutive Print calls on the same document give two printouts with
                ' identical content. No parameter changes the count.
                C1Prev.Document = C1Report1.Document
                C1Prev.Document.Print()
                C1Prev.Document.Print()
            Else
                Thongbao("Không có nội dung báo cáo " & rptName_main, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                If Thongbao("Bạn có bổ sung báo cáo vào không?", vbYesNo, "Thông báo", ContentAlignment.MiddleCenter) = vbYes Then
                    Using frm As New frmReportImport
                        frm.txtTen_cao_cao.Text = rptName_main
                        frm.ShowDialog()
                    End Using
                Else
                    ' Declining the import still opens the form modally, although this method
                    ' otherwise only prints.
                    Me.ShowDialog()
                End If
            End If


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' createddate: 20131230
    ''' note: In bao cao
    Public Sub PrintBienLai(ByVal rptName_main As String, ByVal dtRpt_main As DataTable, _
                                    ByVal rptName_sub As String, ByVal dtRpt_sub As DataTable, _
                                    ByVal FieldReportSub As String, _
                                    Optional ByVal FieldReportSub1 As String = "", _
                                    Optional ByVal Tieu_de1 As String = "", Optional ByVal Tieu_de2 As String = "", _
                                    Optional ByVal Tieu_de3 As String = "", Optional ByVal Tieu_de4 As String = "")
        ' Prints a main report with one subreport once, without preview. Only the four caption
        ' fields are filled. The title record object is built, but no header field is written from
        ' it, so those fields print with the layout's designed text. Exceptions are rethrown.
        Try
            Dim rpReportView As New ReportView_BLL()
            Dim obj As New BaoCaoTieuDe_BLL(ID_dv, gobjUser.UserID)
            Dim strmxml As String = rpReportView.LoadReportNote(rptName_main)
            If Not strmxml = "" Then
                Dim rptData As New System.Xml.XmlDocument
                rptData.LoadXml(strmxml)
                C1Report1.Load(rptData, rptName_main)
                C1Report1.DataSource.Recordset = dtRpt_main

                If Not Tieu_de1 = "" And C1Report1.Fields.Contains("Tieu_de1") Then
                    C1Report1.Fields("Tieu_de1").Text = Tieu_de1
                End If

                If Not Tieu_de2 = "" And C1Report1.Fields.Contains("Tieu_de2") Then
                    C1Report1.Fields("Tieu_de2").Text = Tieu_de2
                End If

                If Not Tieu_de3 = "" And C1Report1.Fields.Contains("Tieu_de3") Then
                    C1Report1.Fields("Tieu_de3").Text = Tieu_de3
                End If

                If Not Tieu_de4 = "" And C1Report1.Fields.Contains("Tieu_de4") Then
                    C1Report1.Fields("Tieu_de4").Text = Tieu_de4
                End If
                Dim rptData_sub1 As New C1.C1Report.C1Report
                Dim strmxml_Sub1 = """"
                strmxml_Sub1 = rpReportView.LoadReportNote(rptName_sub)
                If Not strmxml_Sub1 = "" Then
                    Dim rpData_sub1 As New System.Xml.XmlDocument
                    rpData_sub1.LoadXml(strmxml_Sub1)
                    rptData_sub1.Load(rpData_sub1, rptName_sub)
                    rptData_sub1.DataSource.Recordset = dtRpt_sub

                    ' When FieldReportSub1 is given, both fields hold one and the same subreport
                    ' instance bound to dtRpt_sub, so both placeholders render the same data.
                    C1Report1.Fields(FieldReportSub).Subreport = rptData_sub1
                    If Not FieldReportSub1 = "" Then
                        C1Report1.Fields(FieldReportSub1).Subreport = rptData_sub1
                    End If

                End If

                C1Prev.Document = C1Report1.Document
                C1Prev.Document.Print()
            Else
                Thongbao("Không có nội dung báo cáo " & rptName_main, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                If Thongbao("Bạn có bổ sung báo cáo vào không?", vbYesNo, "Thông báo", ContentAlignment.MiddleCenter) = vbYes Then
                    Using frm As New frmReportImport
                        frm.txtTen_cao_cao.Text = rptName_main
                        frm.ShowDialog()
                    End Using
                Else
                    Me.ShowDialog()
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' createddate: 20131219
    ''' note: In bao cao - in liền 2 báo cáo chính
    Public Sub ShowDialog_Print_BL_Now(ByVal rptName_main As String, ByVal rptName_main1 As String, ByVal dtRpt_main As DataTable, _
                                       ByVal rptName_sub1 As String, ByVal dtRpt_sub1 As DataTable, _
                                    ByVal FieldReportSub1 As String, _
                                    Optional ByVal Tieu_de1 As String = "", Optional ByVal Tieu_de2 As String = "", _
                                    Optional ByVal Tieu_de3 As String = "", Optional ByVal Tieu_de4 As String = "")
        ' Prints two different main layouts one after the other, rptName_main and then
        ' rptName_main1. Both are bound to the same dtRpt_main and carry the same subreport layout
        ' and data, and each prints once without preview. The first layout has no missing-layout
        ' branch. If it is absent, nothing is printed for it, no message appears, and control goes
        ' straight to the second layout.
        Try

            Dim rpReportView As New ReportView_BLL
            Dim obj As New BaoCaoTieuDe_BLL(ID_dv, gobjUser.UserID)

            Dim strmxml As String = rpReportView.LoadReportNote(rptName_main)
            If Not strmxml = "" Then
                Dim rptData As New System.Xml.XmlDocument
                rptData.LoadXml(strmxml)
                C1Report1.Load(rptData, rptName_main)
                C1Report1.DataSource.Recordset = dtRpt_main

                If Not Tieu_de1 = "" And C1Report1.Fields.Contains("Tieu_de1") Then
                    C1Report1.Fields("Tieu_de1").Text = Tieu_de1
                End If

                If Not Tieu_de2 = "" And C1Report1.Fields.Contains("Tieu_de2") Then
                    C1Report1.Fields("Tieu_de2").Text = Tieu_de2
                End If

                If Not Tieu_de3 = "" And C1Report1.Fields.Contains("Tieu_de3") Then
                    C1Report1.Fields("Tieu_de3").Text = Tieu_de3
                End If

                If Not Tieu_de4 = "" And C1Report1.Fields.Contains("Tieu_de4") Then
                    C1Report1.Fields("Tieu_de4").Text = Tieu_de4
                End If
                If obj.Count > 0 Then
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then
                        C1Report1.Fields("Tieu_de_ten_bo").Text = obj.BaoCaoTieuDe(0).Tieu_de_ten_bo
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then
                        C1Report1.Fields("Tieu_de_Ten_truong").Text = obj.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then
                        C1Report1.Fields("Tieu_de_chuc_danh1").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then
                        C1Report1.Fields("Tieu_de_chuc_danh2").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then
                        C1Report1.Fields("Tieu_de_chuc_danh3").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then
                        C1Report1.Fields("Tieu_de_chuc_danh4").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky1").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky2").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky3").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky4").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then
                        C1Report1.Fields("Tieu_de_noi_ky").Text = obj.BaoCaoTieuDe(0).Tieu_de_noi_ky & ", ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString
                    End If
                Else
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then
                        C1Report1.Fields("Tieu_de_ten_bo").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then
                        C1Report1.Fields("Tieu_de_Ten_truong").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then
                        C1Report1.Fields("Tieu_de_chuc_danh1").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then
                        C1Report1.Fields("Tieu_de_chuc_danh2").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then
                        C1Report1.Fields("Tieu_de_chuc_danh3").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then
                        C1Report1.Fields("Tieu_de_chuc_danh4").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky1").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky2").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky3").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky4").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then
                        C1Report1.Fields("Tieu_de_noi_ky").Text = ""
                    End If
                End If

                Dim rptData_sub1 As New C1.C1Report.C1Report
                Dim rptData_sub2 As New C1.C1Report.C1Report
                Dim strmxml_Sub1 = """"
                strmxml_Sub1 = rpReportView.LoadReportNote(rptName_sub1)
                If Not strmxml_Sub1 = "" Then
                    Dim rpData_sub1 As New System.Xml.XmlDocument
                    rpData_sub1.LoadXml(strmxml_Sub1)
                    rptData_sub1.Load(rpData_sub1, rptName_sub1)
                    rptData_sub1.DataSource.Recordset = dtRpt_sub1

                    C1Report1.Fields(FieldReportSub1).Subreport = rptData_sub1
                    If Not FieldReportSub1 = "" Then
                        C1Report1.Fields(FieldReportSub1).Subreport = rptData_sub1
                    End If

                End If

                C1Prev.Document = C1Report1.Document
                ' The first layout is printed here, before C1Report1 is loaded again below with
                ' the second layout.
                C1Prev.Document.Print()


            End If
            ' strmxml is reused for the second layout. Only this second lookup leads to the
            ' message and import prompt when it comes back empty.
            strmxml = rpReportView.LoadReportNote(rptName_main1)
            If Not strmxml = "" Then
                Dim rptData As New System.Xml.XmlDocument
                rptData.LoadXml(strmxml)
                C1Report1.Load(rptData, rptName_main1)
                C1Report1.DataSource.Recordset = dtRpt_main

                If Not Tieu_de1 = "" And C1Report1.Fields.Contains("Tieu_de1") Then
                    C1Report1.Fields("Tieu_de1").Text = Tieu_de1
                End If

                If Not Tieu_de2 = "" And C1Report1.Fields.Contains("Tieu_de2") Then
                    C1Report1.Fields("Tieu_de2").Text = Tieu_de2
                End If

                If Not Tieu_de3 = "" And C1Report1.Fields.Contains("Tieu_de3") Then
                    C1Report1.Fields("Tieu_de3").Text = Tieu_de3
                End If

                If Not Tieu_de4 = "" And C1Report1.Fields.Contains("Tieu_de4") Then
                    C1Report1.Fields("Tieu_de4").Text = Tieu_de4
                End If
                If obj.Count > 0 Then
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then
                        C1Report1.Fields("Tieu_de_ten_bo").Text = obj.BaoCaoTieuDe(0).Tieu_de_ten_bo
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then
                        C1Report1.Fields("Tieu_de_Ten_truong").Text = obj.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then
                        C1Report1.Fields("Tieu_de_chuc_danh1").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then
                        C1Report1.Fields("Tieu_de_chuc_danh2").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then
                        C1Report1.Fields("Tieu_de_chuc_danh3").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then
                        C1Report1.Fields("Tieu_de_chuc_danh4").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky1").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky2").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky3").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky4").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then
                        C1Report1.Fields("Tieu_de_noi_ky").Text = obj.BaoCaoTieuDe(0).Tieu_de_noi_ky & ", ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString
                    End If
                Else
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then
                        C1Report1.Fields("Tieu_de_ten_bo").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then
                        C1Report1.Fields("Tieu_de_Ten_truong").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then
                        C1Report1.Fields("Tieu_de_chuc_danh1").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then
                        C1Report1.Fields("Tieu_de_chuc_danh2").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then
                        C1Report1.Fields("Tieu_de_chuc_danh3").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then
                        C1Report1.Fields("Tieu_de_chuc_danh4").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky1").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky2").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky3").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky4").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then
                        C1Report1.Fields("Tieu_de_noi_ky").Text = ""
                    End If
                End If

                ' A fresh subreport object is built for the second layout from the same sub layout
                ' and table, so the second document does not reuse the first one's subreport
                ' instance.
                Dim rptData_sub1 As New C1.C1Report.C1Report
                Dim rptData_sub2 As New C1.C1Report.C1Report
                Dim strmxml_Sub1 = """"
                strmxml_Sub1 = rpReportView.LoadReportNote(rptName_sub1)
                If Not strmxml_Sub1 = "" Then
                    Dim rpData_sub1 As New System.Xml.XmlDocument
                    rpData_sub1.LoadXml(strmxml_Sub1)
                    rptData_sub1.Load(rpData_sub1, rptName_sub1)
                    rptData_sub1.DataSource.Recordset = dtRpt_sub1

                    C1Report1.Fields(FieldReportSub1).Subreport = rptData_sub1
                    If Not FieldReportSub1 = "" Then
                        C1Report1.Fields(FieldReportSub1).Subreport = rptData_sub1
                    End If

                End If

                C1Prev.Document = C1Report1.Document
                C1Prev.Document.Print()
            Else
                ' The message and the import form name rptName_main1, the second layout, because
                ' only that lookup is checked for absence.
                Thongbao("Không có nội dung báo cáo " & rptName_main1, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                If Thongbao("Bạn có bổ sung báo cáo vào không?", vbYesNo, "Thông báo", ContentAlignment.MiddleCenter) = vbYes Then
                    Using frm As New frmReportImport
                        frm.txtTen_cao_cao.Text = rptName_main1
                        frm.ShowDialog()
                    End Using
                Else
                    Me.ShowDialog()
                End If
            End If


        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' createddate: 20131219
    ''' note: In bao cao - the sinh vien gom 8 bao cao con
    Public Sub ShowDialog_Print_The_Sinh_Vien(ByVal rptName_main As String, ByVal dtRpt_main As DataTable, _
                                              ByVal rptName_sub As String, ByVal dtRpt_sub1 As DataTable, _
                                              ByVal dtRpt_sub2 As DataTable, ByVal dtRpt_sub3 As DataTable, _
                                              ByVal dtRpt_sub4 As DataTable, ByVal dtRpt_sub5 As DataTable, _
                                              ByVal dtRpt_sub6 As DataTable, ByVal dtRpt_sub7 As DataTable, _
                                              ByVal dtRpt_sub8 As DataTable, ByVal FieldReportSub1 As String, _
                                              ByVal FieldReportSub2 As String, ByVal FieldReportSub3 As String, _
                                              ByVal FieldReportSub4 As String, ByVal FieldReportSub5 As String, _
                                              ByVal FieldReportSub6 As String, ByVal FieldReportSub7 As String, _
                                              ByVal FieldReportSub8 As String, _
                                              Optional ByVal Tieu_de1 As String = "", Optional ByVal Tieu_de2 As String = "", _
                                              Optional ByVal Tieu_de3 As String = "", Optional ByVal Tieu_de4 As String = "")
        ' Builds a main report with eight placeholder fields, each given its own copy of one
        ' subreport layout bound to its own table, then opens the preview. The layout text is
        ' fetched once and parsed eight times, so all eight subreports share a design but not
        ' their data. If the shared sub layout is empty, none of the eight is attached. Errors are
        ' shown as a message and end the method without opening the form.
        Try

            Dim rpReportView As New ReportView_BLL
            Dim obj As New BaoCaoTieuDe_BLL(ID_dv, gobjUser.UserID)

            Dim strmxml As String = rpReportView.LoadReportNote(rptName_main)
            If Not strmxml = "" Then
                Dim rptData As New System.Xml.XmlDocument
                rptData.LoadXml(strmxml)
                C1Report1.Load(rptData, rptName_main)
                C1Report1.DataSource.Recordset = dtRpt_main

                If Not Tieu_de1 = "" And C1Report1.Fields.Contains("Tieu_de1") Then
                    C1Report1.Fields("Tieu_de1").Text = Tieu_de1
                End If

                If Not Tieu_de2 = "" And C1Report1.Fields.Contains("Tieu_de2") Then
                    C1Report1.Fields("Tieu_de2").Text = Tieu_de2
                End If

                If Not Tieu_de3 = "" And C1Report1.Fields.Contains("Tieu_de3") Then
                    C1Report1.Fields("Tieu_de3").Text = Tieu_de3
                End If

                If Not Tieu_de4 = "" And C1Report1.Fields.Contains("Tieu_de4") Then
                    C1Report1.Fields("Tieu_de4").Text = Tieu_de4
                End If
                If obj.Count > 0 Then
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then
                        C1Report1.Fields("Tieu_de_ten_bo").Text = obj.BaoCaoTieuDe(0).Tieu_de_ten_bo
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then
                        C1Report1.Fields("Tieu_de_Ten_truong").Text = obj.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then
                        C1Report1.Fields("Tieu_de_chuc_danh1").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then
                        C1Report1.Fields("Tieu_de_chuc_danh2").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then
                        C1Report1.Fields("Tieu_de_chuc_danh3").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then
                        C1Report1.Fields("Tieu_de_chuc_danh4").Text = obj.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky1").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky2").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky3").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky4").Text = obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then
                        C1Report1.Fields("Tieu_de_noi_ky").Text = obj.BaoCaoTieuDe(0).Tieu_de_noi_ky & ", ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString
                    End If
                Else
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then
                        C1Report1.Fields("Tieu_de_ten_bo").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then
                        C1Report1.Fields("Tieu_de_Ten_truong").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then
                        C1Report1.Fields("Tieu_de_chuc_danh1").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then
                        C1Report1.Fields("Tieu_de_chuc_danh2").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then
                        C1Report1.Fields("Tieu_de_chuc_danh3").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then
                        C1Report1.Fields("Tieu_de_chuc_danh4").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky1").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky2").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky3").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then
                        C1Report1.Fields("Tieu_de_nguoi_ky4").Text = ""
                    End If
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then
                        C1Report1.Fields("Tieu_de_noi_ky").Text = ""
                    End If
                End If

                Dim rptData_sub1 As New C1.C1Report.C1Report
                Dim rptData_sub2 As New C1.C1Report.C1Report

                Dim rptData_sub3 As New C1.C1Report.C1Report

                Dim rptData_sub4 As New C1.C1Report.C1Report
                Dim rptData_sub5 As New C1.C1Report.C1Report
                Dim rptData_sub6 As New C1.C1Report.C1Report
                Dim rptData_sub7 As New C1.C1Report.C1Report
                Dim rptData_sub8 As New C1.C1Report.C1Report

                Dim strmxml_Sub = """"

                ' One lookup serves all eight placeholders. rptName_sub is the single layout name
                ' used for every copy.
                strmxml_Sub = rpReportView.LoadReportNote(rptName_sub)
                If Not strmxml_Sub = "" Then
                    Dim rpData_sub1 As New System.Xml.XmlDocument
                    rpData_sub1.LoadXml(strmxml_Sub)
                    rptData_sub1.Load(rpData_sub1, rptName_sub)
                    rptData_sub1.DataSource.Recordset = dtRpt_sub1

                    ' Each FieldReportSubN must name a field in the main layout. If two of the
                    ' eight names are equal, the later assignment replaces the earlier one, and
                    ' that field shows the later table's data.
                    C1Report1.Fields(FieldReportSub1).Subreport = rptData_sub1
                    If Not FieldReportSub1 = "" Then
                        C1Report1.Fields(FieldReportSub1).Subreport = rptData_sub1
                    End If

                    ' A new XmlDocument and a new C1Report are used for each copy. A single report
                    ' instance has one DataSource, so a shared instance could not show eight
                    ' different tables.
                    Dim rpData_sub2 As New System.Xml.XmlDocument
                    rpData_sub2.LoadXml(strmxml_Sub)
                    rptData_sub2.Load(rpData_sub2, rptName_sub)
                    rptData_sub2.DataSource.Recordset = dtRpt_sub2

                    C1Report1.Fields(FieldReportSub2).Subreport = rptData_sub2
                    If Not FieldReportSub2 = "" Then
                        C1Report1.Fields(FieldReportSub2).Subreport = rptData_sub2
                    End If

                    Dim rpData_sub3 As New System.Xml.XmlDocument
                    rpData_sub3.LoadXml(strmxml_Sub)
                    rptData_sub3.Load(rpData_sub3, rptName_sub)
                    rptData_sub3.DataSource.Recordset = dtRpt_sub3

                    C1Report1.Fields(FieldReportSub3).Subreport = rptData_sub3
                    If Not FieldReportSub3 = "" Then
                        C1Report1.Fields(FieldReportSub3).Subreport = rptData_sub3
                    End If
                    Dim rpData_sub4 As New System.Xml.XmlDocument
                    rpData_sub4.LoadXml(strmxml_Sub)
                    rptData_sub4.Load(rpData_sub4, rptName_sub)
                    rptData_sub4.DataSource.Recordset = dtRpt_sub4

                    C1Report1.Fields(FieldReportSub4).Subreport = rptData_sub4
                    If Not FieldReportSub4 = "" Then
                        C1Report1.Fields(FieldReportSub4).Subreport = rptData_sub4
                    End If

                    Dim rpData_sub5 As New System.Xml.XmlDocument
                    rpData_sub5.LoadXml(strmxml_Sub)
                    rptData_sub5.Load(rpData_sub5, rptName_sub)
                    rptData_sub5.DataSource.Recordset = dtRpt_sub5

                    C1Report1.Fields(FieldReportSub5).Subreport = rptData_sub5
                    If Not FieldReportSub5 = "" Then
                        C1Report1.Fields(FieldReportSub5).Subreport = rptData_sub5
                    End If

                    Dim rpData_sub6 As New System.Xml.XmlDocument
                    rpData_sub6.LoadXml(strmxml_Sub)
                    rptData_sub6.Load(rpData_sub6, rptName_sub)
                    rptData_sub6.DataSource.Recordset = dtRpt_sub6

                    C1Report1.Fields(FieldReportSub6).Subreport = rptData_sub6
                    If Not FieldReportSub6 = "" Then
                        C1Report1.Fields(FieldReportSub6).Subreport = rptData_sub6
                    End If

                    Dim rpData_sub7 As New System.Xml.XmlDocument
                    rpData_sub7.LoadXml(strmxml_Sub)
                    rptData_sub7.Load(rpData_sub7, rptName_sub)
                    rptData_sub7.DataSource.Recordset = dtRpt_sub7


                    C1Report1.Fields(FieldReportSub7).Subreport = rptData_sub7
                    If Not FieldReportSub7 = "" Then
                        C1Report1.Fields(FieldReportSub7).Subreport = rptData_sub7
                    End If

                    Dim rpData_sub8 As New System.Xml.XmlDocument
                    rpData_sub8.LoadXml(strmxml_Sub)
                    rptData_sub8.Load(rpData_sub8, rptName_sub)
                    rptData_sub8.DataSource.Recordset = dtRpt_sub8

                    C1Report1.Fields(FieldReportSub8).Subreport = rptData_sub8

                    If Not FieldReportSub8 = "" Then
                        C1Report1.Fields(FieldReportSub8).Subreport = rptData_sub8
                    End If
                End If

                ' Only the preview document is set here. The modal call is made after the Try.
                C1Prev.Document = C1Report1.Document
            Else
                Thongbao("Không có nội dung báo cáo " & rptName_main, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                If Thongbao("Bạn có bổ sung báo cáo vào không?", vbYesNo, "Thông báo", ContentAlignment.MiddleCenter) = vbYes Then
                    Using frm As New frmReportImport
                        frm.txtTen_cao_cao.Text = rptName_main
                        frm.ShowDialog()
                    End Using
                Else
                    Me.ShowDialog()
                End If
                ' Return keeps the prompt branch, which has already opened the import form or this
                ' form, from reaching the modal call after the Try.
                Return
            End If
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
            Return
        End Try
        ' The Catch above shows the error and returns, so this line is not reached after a
        ' failure.
        Me.ShowDialog()
    End Sub

    ''' createddate: 20140721
    ''' note: In bao cao
    Public Overloads Sub ShowDialog_RFix(ByVal ReportName As String, ByVal DataReport As DataTable)
        ' Loads and binds one layout without touching any caption or header field, then opens the
        ' preview after the Try. Its Catch shows the message but does not return, so after an
        ' error the form still opens with whatever document C1Prev held before.
        Try
            Dim rpReportView As New ReportView_BLL
            Dim strmxml As String = rpReportView.LoadReportNote(ReportName)
            If Not strmxml = "" Then
                Dim rptData As New System.Xml.XmlDocument
                rptData.LoadXml(strmxml)
                ' DataReport must not be Nothing, because Rows.Count is read here before the
                ' layout is loaded. A Nothing table throws at this point, and the Catch handles
                ' it.
                If DataReport.Rows.Count > 0 Then
                    'Khong Lam Gi Ca
                End If
                C1Report1.Load(rptData, ReportName)
                C1Report1.DataSource.Recordset = DataReport
                C1Prev.Document = C1Report1.Document
            Else
                Thongbao("Không có nội dung báo cáo " & ReportName, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                If Thongbao("Bạn có bổ sung báo cáo vào không?", vbYesNo, "Thông báo", ContentAlignment.MiddleCenter) = vbYes Then
                    Using frm As New frmReportImport
                        frm.txtTen_cao_cao.Text = ReportName
                        frm.ShowDialog()
                    End Using
                Else
                    Me.ShowDialog()
                End If
                ' Return keeps the prompt branch from also reaching the modal call after the Try,
                ' so choosing No opens the form only once.
                Return
            End If
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        ' Reached both after successful preparation and after a caught error, so the preview can
        ' open showing a document from an earlier call.
        Me.ShowDialog()
    End Sub


    Private Sub btnDesignReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesignReport.Click
        ' Opens the report designer on the current report with its recordset and caption texts,
        ' then shows the designer's resulting document in the preview. The dlg.mdtData field falls
        ' back to mdtData when no recordset is bound. The positional data argument passed to the
        ' designer is always the bound recordset, which may be Nothing.
        Dim dlg As New frmReportDesigner
        If C1Report1.DataSource.Recordset Is Nothing Then
            dlg.mdtData = mdtData
        Else
            dlg.mdtData = C1Report1.DataSource.Recordset
        End If
        ' Each caption stays Nothing when the loaded layout lacks that field, so the designer
        ' receives Nothing rather than an empty string for it.
        Dim s1, s2, s3, s4 As String
        If C1Report1.Fields.Contains("Tieu_de1") Then
            s1 = C1Report1.Fields("Tieu_de1").Text
        End If
        If C1Report1.Fields.Contains("Tieu_de2") Then
            s2 = C1Report1.Fields("Tieu_de2").Text
        End If
        If C1Report1.Fields.Contains("Tieu_de3") Then
            s3 = C1Report1.Fields("Tieu_de3").Text
        End If
        If C1Report1.Fields.Contains("Tieu_de4") Then
            s4 = C1Report1.Fields("Tieu_de4").Text
        End If
        ' The loaded document's name and mReportName are both passed. mReportName is set only by
        ' the two-subreport overload, so after other entry points it may be empty or belong to an
        ' earlier report.
        dlg.ShowDialog(C1Report1.Document.DocumentName, _
            C1Report1.DataSource.Recordset, s1, s2, s3, s4, mReportName)
        ' Only C1Prev switches to the designer's document. C1Report1 keeps the layout it had, so
        ' the next click on this button starts again from C1Report1, not from the designer's
        ' result.
        C1Prev.Document = dlg.report.Document
    End Sub

    Private Sub frmReportView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The design button is shown to supervisors, to a user named ADMIN in any letter case, or
        ' to a user holding permission entry 27998 with Sua equal to 1. Everyone else has it
        ' hidden.
        Dim b As Boolean = False
        ' ToUpper makes the name check case-insensitive, so "admin" and "Admin" both match.
        If gobjUser.Supervisor Or gobjUser.UserName.ToUpper = "ADMIN" Then
            b = True
        Else
            If gobjUser.Quyen.Count > 0 Then
                ' The scan stops at the first granting entry. An entry with the right id but Sua
                ' other than 1 does not stop it, so a later entry with that id and Sua 1 still
                ' shows the button.
                For i As Integer = 0 To gobjUser.Quyen.Count - 1
                    If gobjUser.Quyen.Quyen(i).ID_quyen = 27998 Then
                        If gobjUser.Quyen.Quyen(i).Sua = 1 Then
                            b = True
                            Exit For
                        End If
                    End If
                Next
            End If
        End If

        ' Visibility is decided once, when the form loads. Permission changes made while the form
        ' is open do not change it.
        btnDesignReport.Visible = b
    End Sub
End Class
