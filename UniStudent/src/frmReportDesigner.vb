Imports System.Xml
Imports GarviLin.BLL.Business

''' <summary>
''' Report designer opened from frmReportView: it gets the report name, its data and the four
''' title lines, loads the stored layout (ReportView_BLL) into report and lists its fields, one row
''' each (section, name, text, place and size in twips, calculated, shown). Save writes the edited
''' layout back under the report's name; the viewer then previews report.
''' </summary>
Public Class frmReportDesigner
    Public mdtData As Object
    ''' <summary>
    ''' The layout being edited; Load_report replaces its contents both when the form opens and
    ''' after each save, so once the dialog closes it holds the last loaded or saved layout with
    ''' data and titles bound.
    ''' </summary>
    Public report As New C1.C1Report.C1Report
    Private mTen_bao_cao As String = ""
    Private mReportName As String = ""
    ''' <summary>
    ''' Set only by ShowDialog; while it is Nothing, Gan_du_lieu binds mdtData instead.
    ''' </summary>
    Private mRecordset As Object
    ''' <summary>
    ''' Rebuilt from scratch by every Load_report; Report_xml and Save_report read the edited rows,
    ''' including rows the user added in the grid, through its DefaultView.
    ''' </summary>
    Private dtTruong As DataTable
    ''' <summary>The loaded layout's fields; a grid row keeps the index of its field in STT (-1 for a new field).</summary>
    Private mFields As New List(Of C1.C1Report.Field)

    ''' <summary>
    ''' The arguments are stored before the base ShowDialog because the Load event, and so
    ''' Load_report, runs inside that call and reads them; the titles are kept only in the text
    ''' boxes, where Gan_du_lieu reads them.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal Ten_bao_cao As String, ByVal Recordset As Object, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tieu_de4 As String, ByVal ReportName As String) As DialogResult
        mTen_bao_cao = Ten_bao_cao
        mRecordset = Recordset
        mReportName = ReportName
        ' Load_report overwrites this with Ten_mau, which prefers ReportName when one is given.
        txtTen_bao_cao.Text = Ten_bao_cao
        txtTieu_de1.Text = Tieu_de1
        txtTieu_de2.Text = Tieu_de2
        txtTieu_de3.Text = Tieu_de3
        txtTieu_de4.Text = Tieu_de4
        Return MyBase.ShowDialog()
    End Function

    Private Sub frmReportDesigner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' A failure here, such as stored text that is not well-formed XML, is shown as a
            ' message and the form stays open with whatever state the load had reached.
            Load_report()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>The name the layout is stored under: the viewer's report name, else the document's name.</summary>
    Private ReadOnly Property Ten_mau() As String
        Get
            ' With ReportName "A" and Ten_bao_cao "B" the result is "A"; with ReportName Nothing
            ' or empty it is "B"; with both missing it is empty, which Load_report treats as a
            ' fresh layout and Save_report refuses.
            If mReportName IsNot Nothing AndAlso mReportName <> "" Then Return mReportName
            Return If(mTen_bao_cao, "")
        End Get
    End Property

    Private Sub Load_report()
        txtTen_bao_cao.Text = Ten_mau
        Dim rpReportView As New ReportView_BLL
        Dim strXml As String = ""
        ' The stored layout is looked up only when there is a name; if the name is empty or the
        ' stored text comes back empty, the Else branch starts a fresh layout.
        If Ten_mau <> "" Then strXml = rpReportView.LoadReportNote(Ten_mau)
        If strXml <> "" Then
            Dim doc As New XmlDocument
            ' With no resolver, LoadXml does not fetch external DTDs or entities referenced by the
            ' stored text.
            doc.XmlResolver = Nothing
            doc.LoadXml(strXml)
            ' Loads the Report element named Ten_mau from the Reports document.
            report.Load(doc, Ten_mau)
        Else
            report.Clear()
            report.ReportName = Ten_mau
        End If
        ' Runs after Load or Clear, because those replace the fields whose text Gan_du_lieu sets.
        Gan_du_lieu()

        dtTruong = New DataTable
        ' The defaults describe a row added in the grid: STT -1 (no loaded field behind it),
        ' Detail section, zero place and size, not calculated, shown; Save_report refuses zero
        ' width or height, so a new row needs its size typed.
        dtTruong.Columns.Add("STT", GetType(Integer)).DefaultValue = -1
        dtTruong.Columns.Add("Phan", GetType(String)).DefaultValue = C1.C1Report.SectionTypeEnum.Detail.ToString
        dtTruong.Columns.Add("Ten_truong", GetType(String)).DefaultValue = ""
        dtTruong.Columns.Add("Noi_dung", GetType(String)).DefaultValue = ""
        For Each c As String In New String() {"Trai", "Tren", "Rong", "Cao"}
            dtTruong.Columns.Add(c, GetType(Double)).DefaultValue = 0
        Next
        dtTruong.Columns.Add("Tinh_toan", GetType(Boolean)).DefaultValue = False
        dtTruong.Columns.Add("Hien_thi", GetType(Boolean)).DefaultValue = True
        ' Cleared and refilled in the same loop as the rows, so each row's STT is its field's
        ' index in mFields: the first field of the first section gets 0, the next 1, and so on.
        mFields.Clear()
        For Each sec As C1.C1Report.Section In Cac_phan()
            For i As Integer = 0 To sec.Fields.Count - 1
                Dim f As C1.C1Report.Field = sec.Fields(i)
                dtTruong.Rows.Add(mFields.Count, sec.Type.ToString, f.Name, f.Text, f.Left, f.Top, f.Width, f.Height, f.Calculated, f.Visible)
                mFields.Add(f)
            Next
        Next
        dtTruong.AcceptChanges()

        ' Columns are built only once; Load_report runs again after each save, and with
        ' AutoGenerateColumns off, rebinding to the new view keeps these columns.
        If grdViewTruong.Columns.Count = 0 Then
            grdViewTruong.AutoGenerateColumns = False
            grdViewTruong.AllowUserToAddRows = True
            Dim colPhan As New DataGridViewComboBoxColumn With {.Name = "Phan", .DataPropertyName = "Phan", .HeaderText = "Phần", .Width = 95}
            colPhan.Items.AddRange([Enum].GetNames(GetType(C1.C1Report.SectionTypeEnum)))
            grdViewTruong.Columns.Add(colPhan)
            grdViewTruong.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Ten_truong", .DataPropertyName = "Ten_truong", .HeaderText = "Tên trường", .Width = 110})
            grdViewTruong.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Noi_dung", .DataPropertyName = "Noi_dung", .HeaderText = "Nội dung / biểu thức", .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill})
            For Each c As String() In New String()() {New String() {"Trai", "Trái"}, New String() {"Tren", "Trên"}, New String() {"Rong", "Rộng"}, New String() {"Cao", "Cao"}}
                grdViewTruong.Columns.Add(New DataGridViewTextBoxColumn With {.Name = c(0), .DataPropertyName = c(0), .HeaderText = c(1), .Width = 55})
            Next
            grdViewTruong.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "Tinh_toan", .DataPropertyName = "Tinh_toan", .HeaderText = "Tính toán", .Width = 60})
            grdViewTruong.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "Hien_thi", .DataPropertyName = "Hien_thi", .HeaderText = "Hiển thị", .Width = 55})
        End If
        grdViewTruong.DataSource = dtTruong.DefaultView
    End Sub

    Private Function Cac_phan() As List(Of C1.C1Report.Section)
        Dim ds As New List(Of C1.C1Report.Section)
        ' The fixed order Header, PageHeader, Detail, PageFooter, Footer sets both the order of
        ' rows in the grid (and so the STT numbering) and the order in which Report_xml writes
        ' sections.
        For Each t As C1.C1Report.SectionTypeEnum In New C1.C1Report.SectionTypeEnum() {C1.C1Report.SectionTypeEnum.Header, C1.C1Report.SectionTypeEnum.PageHeader, C1.C1Report.SectionTypeEnum.Detail, C1.C1Report.SectionTypeEnum.PageFooter, C1.C1Report.SectionTypeEnum.Footer}
            ds.Add(report.Sections(t))
        Next
        Return ds
    End Function

    ''' <summary>Binds the viewer's data and puts the titles into the layout's title fields.</summary>
    Private Sub Gan_du_lieu()
        ' The viewer's recordset wins; mdtData is bound only when ShowDialog received Nothing or
        ' was never called.
        report.DataSource.Recordset = If(mRecordset, mdtData)
        Dim tieu_de() As String = {txtTieu_de1.Text, txtTieu_de2.Text, txtTieu_de3.Text, txtTieu_de4.Text}
        For i As Integer = 0 To 3
            ' Title i fills the field named "Tieu_de" plus i + 1 (i = 0 gives "Tieu_de1") only
            ' when the title is not empty and the layout has that field; otherwise the layout
            ' keeps its own text.
            If tieu_de(i) <> "" AndAlso report.Fields.Contains("Tieu_de" & (i + 1).ToString) Then
                report.Fields("Tieu_de" & (i + 1).ToString).Text = tieu_de(i)
            End If
        Next
        ' The titles and signers of the report titles screen (263), as the viewer puts them in.
        Dim obj As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
        ' With no stored record for the user's unit and user, the layout keeps its own text in all
        ' these fields.
        If obj.Count = 0 Then Exit Sub
        For Each ten As String In New String() {"Tieu_de_ten_bo", "Tieu_de_Ten_truong", "Tieu_de_chuc_danh1", "Tieu_de_chuc_danh2", "Tieu_de_chuc_danh3", "Tieu_de_chuc_danh4", _
                                                "Tieu_de_nguoi_ky1", "Tieu_de_nguoi_ky2", "Tieu_de_nguoi_ky3", "Tieu_de_nguoi_ky4"}
            ' CallByName reads the property of the first record whose name equals the field name,
            ' so each name in this list must match a property of that record.
            If report.Fields.Contains(ten) Then report.Fields(ten).Text = CallByName(obj.BaoCaoTieuDe(0), ten, CallType.Get).ToString
        Next
        If report.Fields.Contains("Tieu_de_noi_ky") Then
            ' The place name is followed by today's day, month and year as unpadded numbers, e.g.
            ' ", ngày 5 tháng 3 năm" then the year.
            report.Fields("Tieu_de_noi_ky").Text = obj.BaoCaoTieuDe(0).Tieu_de_noi_ky & ", ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString
        End If
    End Sub

    Private Shared Function So(ByVal d As Double) As String
        ' Invariant culture writes decimals with a dot whatever the machine's culture, e.g. 1440.5
        ' stays "1440.5" and not "1440,5", so the XML reads back the same everywhere.
        Return d.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>The edited layout as a report definition (the XML that C1Report.Load reads).</summary>
    Private Function Report_xml() As String
        ' The saved layout holds exactly what is written here: one Report named Ten_mau, its
        ' orientation and paper size, and for each of the five sections its height, visibility and
        ' fields.
        Dim doc As New XmlDocument
        Dim root As XmlElement = doc.CreateElement("Reports")
        doc.AppendChild(root)
        Dim elReport As XmlElement = doc.CreateElement("Report")
        elReport.SetAttribute("Name", Ten_mau)
        elReport.SetAttribute("Orientation", report.Layout.Orientation.ToString)
        elReport.SetAttribute("PaperSize", report.Layout.PaperSize.ToString)
        root.AppendChild(elReport)
        For Each sec As C1.C1Report.Section In Cac_phan()
            Dim elSec As XmlElement = doc.CreateElement("Section")
            elSec.SetAttribute("Type", sec.Type.ToString)
            ' Section height and visibility come from the loaded report, not from the grid.
            elSec.SetAttribute("Height", So(sec.Height))
            If Not sec.Visible Then elSec.SetAttribute("Visible", "False")
            elReport.AppendChild(elSec)
            For Each drv As DataRowView In dtTruong.DefaultView
                ' Rows are matched to sections by their Phan text, ignoring case, so changing a
                ' row's section in the grid moves its field there.
                If Not String.Equals(drv("Phan").ToString, sec.Type.ToString, StringComparison.OrdinalIgnoreCase) Then Continue For
                Dim idx As Integer = If(IsDBNull(drv("STT")), -1, CInt(drv("STT")))
                ' A loaded field supplies the settings the grid does not show (font, alignment,
                ' border, lines, direction, format); a new row takes those from a freshly
                ' constructed Field.
                Dim f As C1.C1Report.Field = If(idx >= 0 AndAlso idx < mFields.Count, mFields(idx), New C1.C1Report.Field)
                Dim el As XmlElement = doc.CreateElement("Field")
                el.SetAttribute("Name", drv("Ten_truong").ToString)
                el.SetAttribute("Text", drv("Noi_dung").ToString)
                el.SetAttribute("Left", So(CDbl(drv("Trai"))))
                el.SetAttribute("Top", So(CDbl(drv("Tren"))))
                el.SetAttribute("Width", So(CDbl(drv("Rong"))))
                el.SetAttribute("Height", So(CDbl(drv("Cao"))))
                el.SetAttribute("Calculated", CBool(drv("Tinh_toan")).ToString)
                el.SetAttribute("CanGrow", f.CanGrow.ToString)
                el.SetAttribute("FontName", f.Font.Name)
                el.SetAttribute("FontSize", So(f.Font.Size))
                el.SetAttribute("FontBold", f.Font.Bold.ToString)
                el.SetAttribute("FontItalic", f.Font.Italic.ToString)
                el.SetAttribute("Align", f.Align.ToString)
                el.SetAttribute("BorderStyle", f.BorderStyle.ToString)
                el.SetAttribute("LineSlant", f.LineSlant.ToString)
                el.SetAttribute("LineWidth", So(f.LineWidth))
                el.SetAttribute("TextDirection", f.TextDirection.ToString)
                el.SetAttribute("Visible", CBool(drv("Hien_thi")).ToString)
                ' Format is written only when the field has one.
                If f.Format <> "" Then el.SetAttribute("Format", f.Format)
                elSec.AppendChild(el)
            Next
        Next
        Return doc.OuterXml
    End Function

    Private Sub Save_report()
        ' EndEdit commits the cell being edited and EndCurrentEdit pushes the row into dtTruong,
        ' so a value typed just before clicking Save is included.
        grdViewTruong.EndEdit()
        Me.BindingContext(grdViewTruong.DataSource).EndCurrentEdit()
        If Ten_mau = "" Then
            Thongbao("Báo cáo chưa có tên, không ghi được mẫu báo cáo !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        ' Every row is checked before anything is written: the first bad row shows a message and
        ' nothing is saved. Phan must be an exact enum name, and a row left at the default width
        ' or height of 0 is refused.
        For Each drv As DataRowView In dtTruong.DefaultView
            If Not [Enum].IsDefined(GetType(C1.C1Report.SectionTypeEnum), drv("Phan").ToString) Then
                Thongbao("Bạn hãy chọn phần báo cáo cho trường " & drv("Ten_truong").ToString & " !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If CDbl(drv("Rong")) <= 0 OrElse CDbl(drv("Cao")) <= 0 Then
                Thongbao("Độ rộng và chiều cao của trường " & drv("Ten_truong").ToString & " phải lớn hơn 0 !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
        Next
        Dim strXml As String = Report_xml()
        Dim rpReportView As New ReportView_BLL
        rpReportView.ImportReportNote(Ten_mau, strXml)
        ' The viewer previews report after the designer closes: reload it from what was saved.
        Load_report()
        Thongbao("Đã ghi mẫu báo cáo " & Ten_mau & " thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
    End Sub

    Private Sub grdViewTruong_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdViewTruong.DataError
        Thongbao("Giá trị không hợp lệ: " & e.Exception.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        ' Cancelling stops the grid from raising the conversion error itself, e.g. when text is
        ' typed into one of the Double columns.
        e.Cancel = True
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Errors from building or storing the layout are shown and the form stays open with
            ' its edits.
            Save_report()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
