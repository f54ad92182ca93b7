Imports System.IO
Imports GarviLin.BLL.Business
Imports GarviLin.Machine
Imports OfficeOpenXml
Imports UniStudent
Imports Xunit

''' <summary>Helpers of the report tests: typing into a grid cell as a user does, acting on a modal dialog once it shows.</summary>
Public Module ReportTestHelpers
    ''' <summary>Types text into a cell (edit mode, editing control, end of edit) and leaves the row.</summary>
    Public Sub Go_o(ByVal grd As DataGridView, ByVal row As Integer, ByVal col As String, ByVal text As String)
        grd.Focus()
        ' BeginEdit acts on CurrentCell, and EditingControl is Nothing until edit mode starts, so
        ' the cell must be made current first. Otherwise the assignment on the next lines would
        ' fail. Passing True to BeginEdit selects the cell's text, so the assignment replaces the
        ' old value.
        grd.CurrentCell = grd.Rows(row).Cells(col)
        grd.BeginEdit(True)
        grd.EditingControl.Text = text
        grd.EndEdit()
        ' Moving to another row ends the edit of this row, so a data-bound grid commits the value
        ' into its row. Row 0 goes to row 1 and any other row goes to row 0, so the grid needs at
        ' least two rows. DoEvents then runs the queued grid events before the caller clicks a
        ' button.
        grd.CurrentCell = grd.Rows(If(row = 0, 1, 0)).Cells(col)
        Application.DoEvents()
    End Sub

    ''' <summary>Runs action on the first visible form of type T (a modal dialog the code under test opens), once.</summary>
    Public Function Khi_hien(Of T As Form)(ByVal action As Action(Of T)) As Timer
        ' A forms timer ticks on the UI thread inside whatever message loop is running. That
        ' includes the loop of a modal ShowDialog, so the action runs while the caller is still
        ' blocked in ShowDialog.
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                If f Is Nothing Then Return
                                ' Stopping comes before the action so that a tick arriving while
                                ' the action pumps messages (a message box, a nested dialog)
                                ' cannot run it a second time. If no visible form of type T ever
                                ' appears, the timer keeps polling.
                                tm.Stop()
                                action(f)
                            End Sub
        tm.Start()
        Return tm
    End Function

    ''' <summary>
    ''' String.Format fills {0} with the report name. There must be no other braces, or
    ''' String.Format throws. Tests compare stored layouts against String.Format(Mau_xml, name), so
    ''' any change here changes what those assertions expect. The header holds the Tieu_de_ten_bo
    ''' and Tieu_de1 fields, and the Detail section holds one calculated Ho_ten field.
    ''' </summary>
    Public Const Mau_xml As String =
        "<Reports><Report Name=""{0}"" Orientation=""Portrait"" PaperSize=""A4"">" &
        "<Section Type=""Header"" Height=""900""><Field Name=""Tieu_de_ten_bo"" Text=""bo"" Left=""0"" Top=""0"" Width=""5000"" Height=""300"" />" &
        "<Field Name=""Tieu_de1"" Text=""DANH SACH"" Left=""0"" Top=""400"" Width=""9000"" Height=""400"" FontBold=""True"" Align=""CenterMiddle"" /></Section>" &
        "<Section Type=""Detail"" Height=""300""><Field Name=""Ho_ten"" Text=""Ho_ten"" Calculated=""True"" Left=""0"" Top=""0"" Width=""4000"" Height=""300"" BorderStyle=""Solid"" /></Section>" &
        "</Report></Reports>"

    ''' <summary>
    ''' The columns match the template's calculated Ho_ten field and the calculated Ma_sv field that
    ''' the designer test adds.
    ''' </summary>
    Public Function Ds_sinh_vien() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("Ma_sv") : dt.Columns.Add("Ho_ten")
        dt.Rows.Add("SV01", "Nguyễn Văn An")
        dt.Rows.Add("SV02", "Trần Thị Bình")
        Return dt
    End Function
End Module

''' <summary>
''' The UI collection makes xUnit run these tests one after another with the other classes in that
''' collection. They share the open-form list, the database tables and module globals such as
''' mdlCommon.gFunctionID.
''' </summary>
<Collection("UI")>
Public Class ReportTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so MainWindow.Main runs before every test in this
    ''' class.
    ''' </summary>
    Public Sub New()
        MainWindow.Main()
    End Sub

    <Fact>
    Public Sub Report_view_shows_the_stored_layout_with_its_rows_and_titles_and_prints()
        ' The titles table is emptied and given a single row, so the ministry line the viewer
        ' prints can only come from this row.
        UDB.ExecuteSQL("DELETE FROM BaoCaoTieuDe")
        UDB.ExecuteSQL("INSERT INTO BaoCaoTieuDe (ID_dv, UserID, Tieu_de_ten_bo, Tieu_de_ten_truong) VALUES ('', 0, 'Bộ Giáo dục', 'Trường A')")
        Dim ten As String = "rptTest_View"
        ' The layout is stored under the same name that ShowDialog asks for, so the viewer finds
        ' it and shows it instead of offering an import.
        Call New ReportView_BLL().ImportReportNote(ten, String.Format(Mau_xml, ten))
        Dim dt As DataTable = Ds_sinh_vien()
        Dim frm As New frmReportView
        ' Messages records the texts shown and, for the named form, whether it closed. The first
        ' dialog is expected to close normally.
        Using m As New Messages("frmReportView")
            frm.ShowDialog(ten, dt, "DANH SÁCH LỚP K1", "", "", "")
            Assert.Contains("frmReportView", m.Closed)
        End Using
        ' The form object stays readable after the dialog returns. The title argument lands in
        ' Tieu_de1 and the stored row lands in Tieu_de_ten_bo. The very same DataTable instance,
        ' not a copy, is the recordset, and the preview shows the report's own Document.
        Assert.Equal("DANH SÁCH LỚP K1", frm.C1Report1.Fields("Tieu_de1").Text)
        Assert.Equal("Bộ Giáo dục", frm.C1Report1.Fields("Tieu_de_ten_bo").Text)
        Assert.Same(dt, frm.C1Report1.DataSource.Recordset)
        Assert.Same(frm.C1Report1.Document, frm.C1Prev.Document)
        ' Printing with no printer installed: the viewer tells the user and does not open.
        Dim frm2 As New frmReportView
        Using m As New Messages("frmReportView")
            ' The trailing True asks for printing. With no printer, exactly one message is shown
            ' and the form is never displayed, so Closed stays empty.
            frm2.ShowDialog(ten, dt, "DANH SÁCH", "", "", "", True)
            Assert.Equal(1, m.Texts.Count)
            Assert.Empty(m.Closed)
        End Using
    End Sub

    <Fact>
    Public Sub Report_view_without_a_layout_offers_the_import_and_the_import_stores_a_file()
        Dim ten As String = "rptTest_Import"
        ' Removing any stored layout of this name forces the viewer onto its no-layout path.
        UDB.ExecuteSQL("DELETE FROM ReportView WHERE ReportName=@n", "@n", ten)
        ' The temporary file holds the template with its Report Name set to ten, which the import
        ' form compares with the name in its text box.
        Dim tep As String = Path.Combine(Path.GetTempPath(), "p1_mau.xml")
        File.WriteAllText(tep, String.Format(Mau_xml, ten))
        Using m As New Messages()
            ' Yes answers the question whether to add the report, which makes the viewer open
            ' frmReportImport modally. Khi_hien is armed before ShowDialog because ShowDialog
            ' blocks until both dialogs close.
            m.Answer = MsgBoxResult.Yes
            Khi_hien(Of frmReportImport)(Sub(f)
                                             ' The import form arrives with the missing report's
                                             ' name already filled in.
                                             Assert.Equal(ten, f.txtTen_cao_cao.Text)
                                             f.txtFile_bao_cao.Text = tep
                                             f.cmdAdd.PerformClick()
                                         End Sub)
            Call New frmReportView().ShowDialog(ten, Ds_sinh_vien(), "", "", "", "")
            ' ToArray keeps the order: the no-content notice, the question answered Yes above,
            ' then the import's success message.
            Assert.Equal({"Không có nội dung báo cáo " & ten, "Bạn có bổ sung báo cáo vào không?", "Đã cập nhật báo cáo thành công !"}, m.Texts.ToArray())
        End Using
        ' The stored layout equals the file's text exactly.
        Assert.Equal(String.Format(Mau_xml, ten), New ReportView_BLL().LoadReportNote(ten))
        ' A file whose report has another name is refused and nothing is stored.
        Dim imp As New frmReportImport
        ' The file's Report Name is rptTest_Import, which differs from this name, so the import is
        ' refused.
        imp.txtTen_cao_cao.Text = "rptTest_Khac"
        imp.txtFile_bao_cao.Text = tep
        Using m As New Messages()
            imp.cmdAdd.PerformClick()
            Assert.StartsWith("ReportName trong báo cáo không trùng tên", m.Last)
        End Using
        ' LoadReportNote returns an empty string for a name that has no stored layout.
        Assert.Equal("", New ReportView_BLL().LoadReportNote("rptTest_Khac"))
    End Sub

    <Fact>
    Public Sub Designer_saves_the_edited_layout_and_the_viewer_shows_it()
        Dim ten As String = "rptTest_Design"
        ' The last assertions expect the ministry line "Bộ Lao động" in the preview, which this
        ' call must leave in the titles table.
        Tieu_de_263()
        Call New ReportView_BLL().ImportReportNote(ten, String.Format(Mau_xml, ten))
        ' The dialog object is kept so that its report can be read after it closes.
        Dim dlg As New frmReportDesigner
        Using m As New Messages()
            Khi_hien(Of frmReportDesigner)(Sub(f)
                                               ' The field grid has one row per template field: the
                                               ' ministry title, Tieu_de1 and Ho_ten, in that
                                               ' order. Index 2 is therefore Ho_ten, as the refusal
                                               ' message at the end confirms.
                                               Dim dv As DataView = CType(f.grdViewTruong.DataSource, DataView)
                                               Assert.Equal(3, dv.Count)
                                               ' A field with no width is refused.
                                               dv(2)("Rong") = 0
                                               f.cmdSave.PerformClick()
                                               dv(2)("Rong") = 6000
                                               ' AddNew followed by EndEdit commits a new grid row.
                                               ' That row becomes a calculated Detail field named
                                               ' Ma_sv with a width of 1500.
                                               Dim r As DataRowView = dv.AddNew()
                                               r("Phan") = "Detail" : r("Ten_truong") = "Ma_sv" : r("Noi_dung") = "Ma_sv" : r("Tinh_toan") = True
                                               r("Trai") = 6000 : r("Rong") = 1500 : r("Cao") = 300
                                               r.EndEdit()
                                               f.cmdSave.PerformClick()
                                               ' Closing the designer ends ShowDialog, so the test
                                               ' resumes with both messages recorded.
                                               f.cmdClose.PerformClick()
                                           End Sub)
            ' The last argument names the stored layout the designer edits.
            dlg.ShowDialog(ten, Ds_sinh_vien(), "TIÊU ĐỀ", "", "", "", ten)
            Assert.Equal({"Độ rộng và chiều cao của trường Ho_ten phải lớn hơn 0 !", "Đã ghi mẫu báo cáo " & ten & " thành công !"}, m.Texts.ToArray())
        End Using
        ' The stored XML is reloaded into a fresh report object. This checks what was saved, apart
        ' from anything the dialog still holds.
        Dim c1r As New C1.C1Report.C1Report
        Dim doc As New Xml.XmlDocument
        doc.LoadXml(New ReportView_BLL().LoadReportNote(ten))
        c1r.Load(doc, ten)
        Assert.Equal(6000, c1r.Fields("Ho_ten").Width)
        Assert.True(c1r.Fields("Ma_sv").Calculated)
        ' dlg.report is the report previewed after the designer closes. It carries the title
        ' passed to ShowDialog, the stored ministry line and the added field.
        Assert.Equal("TIÊU ĐỀ", dlg.report.Fields("Tieu_de1").Text)
        ' The preview shows the designer's report after it closes: with the titles of 263 too.
        Assert.Equal("Bộ Lao động", dlg.report.Fields("Tieu_de_ten_bo").Text)
        Assert.True(dlg.report.Fields.Contains("Ma_sv"))
    End Sub

    <Fact>
    Public Sub Report_library_copies_a_stored_layout_under_the_new_name()
        Dim mau As String = "rptTest_Lib"
        ' This stored layout is the source that the library copies under another name.
        Call New ReportView_BLL().ImportReportNote(mau, String.Format(Mau_xml, mau))
        Dim imp As New frmReportImport
        imp.txtTen_cao_cao.Text = "rptTest_LibCopy"
        Using m As New Messages()
            ' The first Save has an empty name and is refused. The name is then filled in and the
            ' source row is made current by setting CurrentCell, which is how the share form knows
            ' which layout to copy.
            Khi_hien(Of frmReportShare)(Sub(f)
                                            f.txtTen_bao_cao.Text = ""
                                            f.cmdSave.PerformClick()
                                            f.txtTen_bao_cao.Text = "rptTest_LibCopy"
                                            For Each r As DataGridViewRow In f.grdViewBaoCao.Rows
                                                If r.Cells("ReportName").Value.ToString = mau Then f.grdViewBaoCao.CurrentCell = r.Cells(0)
                                            Next
                                            f.cmdSave.PerformClick()
                                        End Sub)
            ' PerformClick blocks while the library dialog is shown, so all the work on that
            ' dialog happens in the timer's action.
            imp.cmdReportLib.PerformClick()
            Assert.Equal({"Bạn hãy nhập tên báo cáo cần bổ sung !", "Đã cập nhật báo cáo thành công !"}, m.Texts.ToArray())
        End Using
        Dim doc As New Xml.XmlDocument
        doc.LoadXml(New ReportView_BLL().LoadReportNote("rptTest_LibCopy"))
        Dim c1r As New C1.C1Report.C1Report
        c1r.Load(doc, "rptTest_LibCopy")
        ' The copy carries the template's Ho_ten field under the new name.
        Assert.True(c1r.Fields.Contains("Ho_ten"))
    End Sub

    <Fact>
    Public Sub Report_layouts_fill_the_stored_layout_and_build_the_document_table()
        UDB.ExecuteSQL("DELETE FROM BaoCaoTieuDe")
        ' This title row also fills the signer title, signer name and place, which the statistics
        ' report reads back below.
        UDB.ExecuteSQL("INSERT INTO BaoCaoTieuDe (ID_dv, UserID, Tieu_de_ten_bo, Tieu_de_ten_truong, Tieu_de_chuc_danh1, Tieu_de_nguoi_ky1, Tieu_de_noi_ky) VALUES ('', 0, 'Bộ X', 'Trường Y', 'HIỆU TRƯỞNG', 'Lê Văn C', 'Hà Nội')")
        Dim ten As String = "rptTest_Mau"
        Call New ReportView_BLL().ImportReportNote(ten, String.Format(Mau_xml, ten))
        Dim c1r As New C1.C1Report.C1Report
        ' The stored layout is filled with the view and the title "DS 1". The ministry line comes
        ' from the title row inserted above.
        mdlBaoCaoTongHop.TaoBaoCaoMau(c1r, ten, Ds_sinh_vien().DefaultView, "DS 1", "", "", "")
        Assert.Equal("DS 1", c1r.Fields("Tieu_de1").Text)
        Assert.Equal("Bộ X", c1r.Fields("Tieu_de_ten_bo").Text)
        ' The document-submission table: fixed student columns, one column per paper, the note column.
        Dim dtGT As New DataTable
        ' Each paper row becomes one column heading. Its name is the heading text, placed between
        ' the fixed student columns and the note column.
        dtGT.Columns.Add("ID_giay_to", GetType(Integer)) : dtGT.Columns.Add("Ten_giay_to")
        dtGT.Rows.Add(1, "Học bạ") : dtGT.Rows.Add(2, "Giấy khai sinh")
        Dim c2 As New C1.C1Report.C1Report
        mdlBaoCaoTongHop.TaoBaoCao_ThongKe_NopGiayTo(c2, System.Drawing.Printing.PaperKind.A4, C1.C1Report.OrientationEnum.Landscape, "THỐNG KÊ NỘP GIẤY TỜ", "", "", "", dtGT)
        Dim tieu_de_cot As New List(Of String)
        ' Every PageHeader field's text is collected, so the Contains checks do not depend on
        ' column order.
        For Each f As C1.C1Report.Field In c2.Sections(C1.C1Report.SectionTypeEnum.PageHeader).Fields
            tieu_de_cot.Add(f.Text)
        Next
        Assert.Contains("Học bạ", tieu_de_cot)
        Assert.Contains("Giấy khai sinh", tieu_de_cot)
        Assert.Contains("GHI CHÚ", tieu_de_cot)
        Assert.Equal("Trường Y", c2.Fields("Tieu_de_ten_truong").Text)
        Assert.Equal("Lê Văn C", c2.Fields("Tieu_de_nguoi_ky1").Text)
        Assert.Equal(C1.C1Report.OrientationEnum.Landscape, c2.Layout.Orientation)
    End Sub

    <Fact>
    Public Sub Export_to_excel_writes_the_grid_with_its_titles()
        ' With AllowUserToAddRows off, the grid has no empty new row that would be exported as a
        ' third data row. The grid's name becomes the worksheet name, as the lookup below shows.
        Dim grd As New DataGridView With {.Name = "grdDanhSach", .AllowUserToAddRows = False}
        Dim frm As New Form
        frm.Controls.Add(grd)
        grd.Columns.Add("Ma_sv", "Mã SV")
        grd.Columns.Add("Ho_ten", "Họ tên")
        grd.Columns.Add("Chon", "Chọn")
        grd.Rows.Add("SV01", "Nguyễn Văn An", "x")
        grd.Rows.Add("SV02", "Trần Thị Bình", "x")
        Dim tep As String = Path.Combine(Path.GetTempPath(), "p1_export.xlsx")
        Dim titles As New ArrayList
        ' Each title gives a start cell and an end cell, content, font and colour. This text title
        ' spans A1 to A1 and is still merged, as the Merge assertion checks.
        titles.Add(New GarviLin.UniLibrary.Xls_title("A1", "A1", "DANH SÁCH SINH VIÊN", New System.Drawing.Font("Times New Roman", 14, System.Drawing.FontStyle.Bold), System.Drawing.Color.Black))
        ' The content here is a resource bitmap rather than text. It is exported as a drawing, not
        ' as cell text.
        titles.Add(New GarviLin.UniLibrary.Xls_title("A2", "A2", Global.UniStudent.My.Resources.Resources.key_yellow, New System.Drawing.Font("Times New Roman", 14), System.Drawing.Color.Black))
        Dim ex As New GarviLin.UniLibrary.ExportToExcel With {.Hien_thi_tien_trinh = False}
        ' With these arguments the header row lands at row 3 starting in column A, and the two
        ' data rows land in rows 4 and 5, as the cell checks below show.
        ex.ExportFromDataGridViewToExcel(grd, titles, 3, 1, FileName1:=tep)
        Using p As New ExcelPackage(New FileInfo(tep))
            Dim ws As ExcelWorksheet = p.Workbook.Worksheets("grdDanhSach")
            Assert.Equal("DANH SÁCH SINH VIÊN", ws.Cells("A1").Text)
            Assert.True(ws.Cells("A1").Merge)
            Assert.Equal("Mã SV", ws.Cells("A3").Text)
            Assert.Equal("Họ tên", ws.Cells("B3").Text)
            Assert.Equal("Nguyễn Văn An", ws.Cells("B4").Text)
            Assert.Equal("SV02", ws.Cells("A5").Text)
            ' The "Chon" column is left out.
            Assert.Equal("", ws.Cells("C3").Text)
            ' The bitmap title is a picture at its start cell.
            Assert.Equal(1, ws.Drawings.Count)
            ' EPPlus counts a drawing's From.Row from zero, so 1 means row 2: the picture starts
            ' at A2, the start cell of the bitmap title.
            Assert.Equal(1, ws.Drawings(0).From.Row)
        End Using
    End Sub

    <Fact>
    Public Sub Regulation_parameters_are_changed_and_read_by_the_regulation()
        ' The regulation system row is created only if missing, so the test can run again against
        ' the same database.
        If CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svHe WHERE Ma_he='P1QC'")) = 0 Then
            UDB.ExecuteSQL("INSERT INTO svHe (Ma_he, Ten_he, Quy_che) VALUES ('P1QC', 'Cao đẳng P1', 43)")
        End If
        ' The row's ID is read back so that QuyCheDaoTao can load the saved parameters at the end.
        Dim ID_he As Integer = CInt(UDB.ExecuteScalar("SELECT ID_he FROM svHe WHERE Ma_he='P1QC'"))
        Dim frm As frmThamSoQuyChe = CType(MainWindow.OpenScreen(261), frmThamSoQuyChe)
        ' The regulation and group combos filter the grid, so the row search below only sees
        ' parameters of regulation 43 in that group.
        frm.cmbQuy_che.SelectedIndex = frm.cmbQuy_che.FindStringExact("43")
        frm.cmbNhom.SelectedIndex = frm.cmbNhom.FindStringExact("Học bổng")
        Dim dv As DataView = CType(frm.grdThamSoQC.DataSource, DataView)
        ' hang stays -1 if the parameter is not listed, and Go_o would then fail on the row index.
        Dim hang As Integer = -1
        For i As Integer = 0 To dv.Count - 1
            If dv(i)("Ma_tham_so").ToString = "ThangDiem_XetHocBong" Then hang = i
        Next
        Using m As New Messages()
            ' A save before any edit reports that nothing changed.
            frm.cmdSave.PerformClick()
            Assert.Equal("Không có tham số quy chế nào được thay đổi !", m.Last)
            Go_o(frm.grdThamSoQC, hang, "Gia_tri", "10")
            ' The second edit goes to row 0, or to row 1 when the target parameter is row 0, so
            ' two distinct rows change and the save counts 2.
            Go_o(frm.grdThamSoQC, If(hang = 0, 1, 0), "Gia_tri", "6,5")
            frm.cmdSave.PerformClick()
            Assert.Equal("Đã thay đổi 2 tham số quy chế thành công ", m.Last)
        End Using
        ' The saved value is read back through the regulation object, and the editing user is
        ' stored beside it.
        Dim qc As New QuyCheDaoTao(ID_he)
        Assert.Equal(43, qc.Quy_che)
        Assert.Equal(10, qc.ThangDiem_XetHocBong)
        Assert.Equal("admin", UDB.ExecuteScalar("SELECT UserName FROM svThamSoQuyChe WHERE Quy_che=43 AND Ma_tham_so='ThangDiem_XetHocBong'").ToString)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Regulation_parameters_edited_under_another_group_and_on_the_current_row_are_saved()
        If CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svHe WHERE Ma_he='P1QC'")) = 0 Then
            UDB.ExecuteSQL("INSERT INTO svHe (Ma_he, Ten_he, Quy_che) VALUES ('P1QC', 'Cao đẳng P1', 43)")
        End If
        Dim frm As frmThamSoQuyChe = CType(MainWindow.OpenScreen(261), frmThamSoQuyChe)
        frm.cmbQuy_che.SelectedIndex = frm.cmbQuy_che.FindStringExact("43")
        ' Hang searches the grid's current DataView each time it is called. Indexes change when
        ' the group filter changes, so it must be called after each switch. It returns -1 when the
        ' code is not shown.
        Dim Hang = Function(ma As String) CType(frm.grdThamSoQC.DataSource, DataView).Cast(Of DataRowView).ToList.FindIndex(Function(r) r("Ma_tham_so").ToString = ma)
        Try
            Using m As New Messages()
                frm.cmbNhom.SelectedIndex = frm.cmbNhom.FindStringExact("Rèn luyện")
                ' This edit is committed under the Rèn luyện group, then hidden by the group
                ' switch below.
                Go_o(frm.grdThamSoQC, Hang("TBCRL_lam_tron"), "Gia_tri", "2")
                ' Another group hides that edit; there a cell is typed on the current row, which the save button then takes.
                frm.cmbNhom.SelectedIndex = frm.cmbNhom.FindStringExact("Học bổng")
                frm.grdThamSoQC.Focus()
                frm.grdThamSoQC.CurrentCell = frm.grdThamSoQC.Rows(Hang("Diem_thi_dat_xethocbong")).Cells("Gia_tri")
                frm.grdThamSoQC.BeginEdit(True)
                frm.grdThamSoQC.EditingControl.Text = "5"
                ' The cell is still in edit mode when Save is clicked, so the save has to pick up
                ' the pending edit itself. Both values are checked afterwards.
                frm.cmdSave.PerformClick()
                Assert.StartsWith("Đã thay đổi ", m.Last)
            End Using
        Finally
            ' Closing in Finally keeps a failed run from leaving this form among the open forms,
            ' where later tests could find it.
            frm.Close()
        End Try
        Assert.Equal(2, CDbl(UDB.ExecuteScalar("SELECT Gia_tri FROM svThamSoQuyChe WHERE Quy_che=43 AND Ma_tham_so='TBCRL_lam_tron'")))
        Assert.Equal(5, CDbl(UDB.ExecuteScalar("SELECT Gia_tri FROM svThamSoQuyChe WHERE Quy_che=43 AND Ma_tham_so='Diem_thi_dat_xethocbong'")))
        ' Both parameters are set back to 0 so a later run starts from the same values.
        UDB.ExecuteSQL("UPDATE svThamSoQuyChe SET Gia_tri=0 WHERE Quy_che=43 AND Ma_tham_so IN ('TBCRL_lam_tron', 'Diem_thi_dat_xethocbong')")
    End Sub

    <Fact>
    Public Sub Report_titles_are_saved_and_printed_on_the_reports_of_every_unit()
        ' The table is emptied so that the final count shows whether the second save updated the
        ' existing row or added one.
        UDB.ExecuteSQL("DELETE FROM BaoCaoTieuDe")
        Dim frm As frmTieuDeBaoCao = CType(MainWindow.OpenScreen(263), frmTieuDeBaoCao)
        Dim grd As DataGridView = frm.grdTieuDe
        ' The grid lists 11 title lines. Row 0 is the ministry, row 1 the school, rows 2 and 3 the
        ' signer's title and name, and row 10 the place, as the reads at the end show.
        Assert.Equal(11, grd.Rows.Count)
        Using m As New Messages()
            Go_o(grd, 0, "Noi_dung", "Bộ Lao động - Thương binh và Xã hội")
            ' An empty school line makes the save refuse with a message, and nothing is stored
            ' yet.
            Go_o(grd, 1, "Noi_dung", "")
            frm.cmdSave.PerformClick()
            Assert.Equal("Bạn phải nhập tên trường !", m.Last)
            Go_o(grd, 1, "Noi_dung", "Trường Cao đẳng Kỹ thuật")
            Go_o(grd, 2, "Noi_dung", "HIỆU TRƯỞNG")
            Go_o(grd, 3, "Noi_dung", "Nguyễn Văn A")
            frm.cmdSave.PerformClick()
            Assert.Equal("Đã cập nhật tiêu đề báo cáo thành công !", m.Last)
            ' A second save changes the same row.
            Go_o(grd, 10, "Noi_dung", "Hà Nội")
            frm.cmdSave.PerformClick()
        End Using
        frm.Close()
        Assert.Equal(1, CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM BaoCaoTieuDe")))
        ' The reports of unit "P1" print the common titles.
        Dim obj As New BaoCaoTieuDe_BLL("P1", 1)
        Assert.Equal("Bộ Lao động - Thương binh và Xã hội", obj.BaoCaoTieuDe(0).Tieu_de_ten_bo)
        Assert.Equal("Trường Cao đẳng Kỹ thuật", obj.BaoCaoTieuDe(0).Tieu_de_Ten_truong)
        Assert.Equal("Nguyễn Văn A", obj.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1)
        Assert.Equal("Hà Nội", obj.BaoCaoTieuDe(0).Tieu_de_noi_ky)
    End Sub

    <Fact>
    Public Sub Report_entries_are_renamed_or_hidden_and_the_screens_show_them_so()
        ' Only the settings of function 251 are cleared, so the first call below records them
        ' anew.
        UDB.ExecuteSQL("DELETE FROM BaoCaoThietLap WHERE ID_chuc_nang=251")
        Dim nhom1 As New ToolStripDropDownButton("In")
        nhom1.DropDownItems.Add("Danh sách sinh viên")
        nhom1.DropDownItems.Add("Thống kê theo lớp")
        Dim nhom2 As New ToolStripDropDownButton("Xuất")
        nhom2.DropDownItems.Add("Xuất Excel")
        nhom2.DropDownItems.Add("Xuất Excel theo lớp")
        nhom2.DropDownItems.Add("Xuất Excel theo khoa")
        ' gFunctionID is a module-level global that names which function's entries
        ' ThietLapHienThiBaoCao records and applies.
        mdlCommon.gFunctionID = 251
        ' The first time a screen shows its report entries they are recorded with their captions.
        mdlCommon.ThietLapHienThiBaoCao(nhom1, nhom2)
        Assert.Equal(5, CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM BaoCaoThietLap WHERE ID_chuc_nang=251")))
        Assert.Equal("Xuất Excel theo khoa", UDB.ExecuteScalar("SELECT Nhan_cu FROM BaoCaoThietLap WHERE ID_chuc_nang=251 AND Nhom=2 AND STT=3").ToString)

        Dim frm As frmThietLapHienThiBaoCao = CType(MainWindow.OpenScreen(264), frmThietLapHienThiBaoCao)
        Dim dv As DataView = CType(frm.grdMauBaoCaoThietLap.DataSource, DataView)
        Dim grd As DataGridView = frm.grdMauBaoCaoThietLap
        Using m As New Messages()
            ' A save with no changed label refuses with a message.
            frm.cmdSave.PerformClick()
            Assert.Equal("Không có thiết lập báo cáo nào được thay đổi, bạn hãy thay đổi nhãn để lưu !", m.Last)
            For i As Integer = 0 To dv.Count - 1
                ' Rows are matched by function, group and position, because the grid order is not
                ' assumed.
                If CInt(dv(i)("ID_chuc_nang")) = 251 AndAlso CInt(dv(i)("Nhom")) = 1 AndAlso CInt(dv(i)("STT")) = 1 Then Go_o(grd, i, "Nhan_moi", "Danh sách lớp")
            Next
            For i As Integer = 0 To dv.Count - 1
                If CInt(dv(i)("ID_chuc_nang")) = 251 AndAlso CInt(dv(i)("Nhom")) = 2 AndAlso CInt(dv(i)("STT")) = 2 Then
                    ' A click on the check box.
                    grd.CurrentCell = grd.Rows(i).Cells("Hide")
                    grd.BeginEdit(True)
                    ' Setting the editing cell's formatted value and then NotifyCurrentCellDirty
                    ' marks the check box dirty the way a click does. EndEdit then commits True
                    ' into the row.
                    CType(grd.CurrentCell, IDataGridViewEditingCell).EditingCellFormattedValue = True
                    grd.NotifyCurrentCellDirty(True)
                    grd.EndEdit()
                End If
            Next
            ' Moving the current cell commits the row that holds the check-box edit before the
            ' save.
            grd.CurrentCell = grd.Rows(0).Cells("Nhan_moi")
            frm.cmdSave.PerformClick()
            Assert.StartsWith("Đã thay đổi thiết lập ", m.Last)
        End Using
        frm.Close()
        Dim n1 As New ToolStripDropDownButton("In")
        n1.DropDownItems.Add("Danh sách sinh viên") : n1.DropDownItems.Add("Thống kê theo lớp")
        Dim n2 As New ToolStripDropDownButton("Xuất")
        n2.DropDownItems.Add("Xuất Excel") : n2.DropDownItems.Add("Xuất Excel theo lớp") : n2.DropDownItems.Add("Xuất Excel theo khoa")
        mdlCommon.gFunctionID = 251
        ' A second call with fresh drop-downs applies the stored settings. Group 1's first item is
        ' renamed, and group 2's second item is hidden through Available while its third stays.
        mdlCommon.ThietLapHienThiBaoCao(n1, n2)
        Assert.Equal("Danh sách lớp", n1.DropDownItems(0).Text)
        Assert.Equal("Thống kê theo lớp", n1.DropDownItems(1).Text)
        Assert.False(n2.DropDownItems(1).Available)
        Assert.True(n2.DropDownItems(2).Available)
    End Sub

    <Fact>
    Public Sub Report_entries_renamed_then_filtered_out_are_saved_once()
        UDB.ExecuteSQL("DELETE FROM BaoCaoThietLap WHERE ID_chuc_nang=251")
        Dim n1 As New ToolStripDropDownButton("In")
        n1.DropDownItems.Add("Danh sách sinh viên") : n1.DropDownItems.Add("Thống kê theo lớp")
        mdlCommon.gFunctionID = 251
        ' The export button is empty, so only the two print items are recorded for function 251.
        mdlCommon.ThietLapHienThiBaoCao(n1, New ToolStripDropDownButton("Xuất"))
        Dim id = CInt(UDB.ExecuteScalar("SELECT ID_bao_cao_thiet_lap FROM BaoCaoThietLap WHERE ID_chuc_nang=251 AND Nhom=1 AND STT=1"))
        Dim frm As frmThietLapHienThiBaoCao = CType(MainWindow.OpenScreen(264), frmThietLapHienThiBaoCao)
        Try
            Using m As New Messages()
                Dim dv As DataView = CType(frm.grdMauBaoCaoThietLap.DataSource, DataView)
                ' The row is found by its ID, since its position in the grid depends on the grid's
                ' order.
                Go_o(frm.grdMauBaoCaoThietLap, dv.Cast(Of DataRowView).ToList.FindIndex(Function(r) CInt(r("ID_bao_cao_thiet_lap")) = id), "Nhan_moi", "Danh sách lớp")
                ' A name that no function has hides the renamed entry before the save.
                frm.txtTen_chuc_nang.Text = "Không có chức năng này"
                frm.cmdSave.PerformClick()
                Assert.Equal("Đã thay đổi thiết lập 1 báo cáo !", m.Last)
                frm.cmdSave.PerformClick()
                Assert.Equal("Không có thiết lập báo cáo nào được thay đổi, bạn hãy thay đổi nhãn để lưu !", m.Last)
            End Using
        Finally
            frm.Close()
        End Try
        ' The stored new label is read straight from the table by the entry's ID.
        Assert.Equal("Danh sách lớp", UDB.ExecuteScalar("SELECT Nhan_moi FROM BaoCaoThietLap WHERE ID_bao_cao_thiet_lap=@i", "@i", id).ToString)
    End Sub

    <Fact>
    Public Sub System_parameters_are_changed_and_read_after_sign_in()
        Dim frm As frmThamSoHeThong = CType(MainWindow.OpenScreen(265), frmThamSoHeThong)
        Dim dv As DataView = CType(frm.grdThamSoHeThong.DataSource, DataView)
        Using m As New Messages()
            frm.cmdSave.PerformClick()
            ' A save before any edit is refused with a message.
            Assert.Equal("Bạn hãy sửa giá trị tham số để cập nhật !", m.Last)
            For i As Integer = 0 To dv.Count - 1
                If dv(i)("ID_tham_so").ToString = "Ten_truong" Then Go_o(frm.grdThamSoHeThong, i, "gia_tri", "Trường Cao đẳng Công nghệ")
            Next
            frm.cmdSave.PerformClick()
            Assert.Equal("Đã cập nhật 1 tham số hệ thống thành công !", m.Last)
        End Using
        frm.Close()
        Dim ts As New ThamSoHeThong_BLL
        ' The stored value is read back through the business layer. The last line then puts the
        ' school name back for later runs.
        Assert.Equal("Trường Cao đẳng Công nghệ", ts.Doc_tham_so(ts.Load_ThamSoHeThong(2).DefaultView, "Ten_truong"))
        ts.Update_ThamSoHeThong("Ten_truong", "Trường Cao đẳng", "admin")
    End Sub

    <Fact>
    Public Sub System_parameters_edited_in_another_group_are_saved_too_and_the_group_stays()
        Dim frm As frmThamSoHeThong = CType(MainWindow.OpenScreen(265), frmThamSoHeThong)
        ' Sua reads the grid's DataSource afresh on each call, so it edits whatever rows the
        ' current group shows.
        Dim Sua = Sub(ten As String, gia_tri As String)
                      Dim dv As DataView = CType(frm.grdThamSoHeThong.DataSource, DataView)
                      For i As Integer = 0 To dv.Count - 1
                          If dv(i)("ID_tham_so").ToString = ten Then Go_o(frm.grdThamSoHeThong, i, "gia_tri", gia_tri)
                      Next
                  End Sub
        Using m As New Messages()
            frm.cmbNhomThamso.SelectedValue = "Thông tin chung"
            Sua("Ten_truong", "Trường Cao đẳng Nhóm")
            ' Another group is picked: the edit above is hidden, and one more is made there.
            frm.cmbNhomThamso.SelectedValue = "Hỗ trợ học phí"
            Sua("So_nguyen_vong_dang_ky_ho_tro_hoc_phi", "3")
            frm.cmdSave.PerformClick()
            ' The save counts 2, including the edit hidden by the group switch.
            Assert.Equal("Đã cập nhật 2 tham số hệ thống thành công !", m.Last)
            Dim dv As DataView = CType(frm.grdThamSoHeThong.DataSource, DataView)
            ' After the save, the grid still shows only the group picked last.
            Assert.True(dv.Cast(Of DataRowView).All(Function(r) r("Nhom_tham_so").ToString = "Hỗ trợ học phí"))
        End Using
        frm.Close()
        Dim ts As New ThamSoHeThong_BLL
        Assert.Equal("Trường Cao đẳng Nhóm", ts.Doc_tham_so(ts.Load_ThamSoHeThong(2).DefaultView, "Ten_truong"))
        Assert.Equal("3", ts.Doc_tham_so(ts.Load_ThamSoHeThong(2).DefaultView, "So_nguyen_vong_dang_ky_ho_tro_hoc_phi"))
        ' Both parameters are restored so that later tests and reruns see the former values.
        ts.Update_ThamSoHeThong("Ten_truong", "Trường Cao đẳng", "admin")
        ts.Update_ThamSoHeThong("So_nguyen_vong_dang_ky_ho_tro_hoc_phi", "1", "admin")
    End Sub

    ''' <summary>A long value of a column that the seeded layouts print: by the column's type in the database, or by its name where a
    ''' print's query makes it (codes, phone numbers and given names as long as real ones; text longer than a line).</summary>
    Private Shared Function Gia_tri_dai(ByVal cot As String, ByVal kieu As String) As Object
        ' The checks run in order and the first match wins. Names are lower-cased, and types come
        ' as lower-case schema type names. An empty type means the column is not in the schema.
        ' For example, Tien_hoc returns 12500000.0 even if its type is int, because the money
        ' check comes before the type checks. Diem_TB with no type returns 53.85, Ma_sv returns
        ' "SV23TH0001", and any other text column falls through to the long text.
        Dim c = cot.ToLowerInvariant()
        If kieu = "datetime" OrElse (kieu = "" AndAlso c.StartsWith("ngay")) Then Return New Date(2007, 8, 20, 18, 40, 49)
        ' The order-number check comes before the numeric checks, so such columns get a small 3
        ' whatever their type.
        If c.StartsWith("thu_tu") Then Return 3
        If c.Contains("tien") Then Return 12500000.0
        If kieu = "double" OrElse (kieu = "" AndAlso (c.StartsWith("diem") OrElse c.StartsWith("tb") OrElse c.Contains("ty_le") OrElse c.Contains("_pt"))) Then Return 53.85
        If kieu = "int" OrElse kieu = "tinyint" OrElse (kieu = "" AndAlso (c.StartsWith("so_") OrElse c.StartsWith("tong") OrElse c.StartsWith("sl"))) Then Return 2026
        ' The exact code names are tested before the general ma_ prefix, or they would all get the
        ' student code.
        If c = "sbd" Then Return "26000103"
        If c = "ma_ho_so" Then Return "12345"
        If c = "ma_truong_thpt" Then Return "46015"
        If c = "khoi_thi" Then Return "A00"
        If c.StartsWith("ma_") Then Return "SV23TH0001"
        If c.StartsWith("dien_thoai") Then Return "09123456789"
        If c = "ten" Then Return "Nguyên"
        If c = "gioi_tinh" Then Return "Nữ"
        If c = "ten_lop" Then Return "CD24MMT1 Kế toán doanh nghiệp chất lượng cao 01, khóa 2024-2027, hệ cao đẳng chính quy, khoa Kế toán - Tài chính - Ngân hàng"
        Return "Công Tằng Tôn Nữ Thị Phương Thảo, lớp CĐ24 Kế toán doanh nghiệp chất lượng cao 01, thôn Đông, xã Cẩm Giàng, huyện Cẩm Giàng, tỉnh Hải Dương"
    End Function

    <Fact>
    Public Sub Seeded_layouts_print_long_values_whole()
        ' The dictionary ignores case because field expressions may write a column name
        ' differently from the schema. MAX(DATA_TYPE) keeps one type when tables disagree about
        ' the same column name.
        Dim kieu As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each r As DataRow In UDB.SelectTable("SELECT COLUMN_NAME, MAX(DATA_TYPE) FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE() GROUP BY COLUMN_NAME").Rows
            kieu(r(0).ToString) = r(1).ToString
        Next
        ' What the screens put in the titles, the ministry, school and signer lines and the notes under a table.
        Dim tieu_de = "TỔNG HỢP HỒ SƠ SINH VIÊN HỆ: CAO ĐẲNG CHÍNH QUY - KHOA: KẾ TOÁN - TÀI CHÍNH - NGÂN HÀNG - LỚP: CĐ24 KẾ TOÁN DOANH NGHIỆP CHẤT LƯỢNG CAO 01 TRƯỜNG CAO ĐẲNG KỸ THUẬT THỪA THIÊN HUẾ"
        Dim kq As String = ""
        ' Every stored layout is checked except those the tests create under the rptTest prefix.
        For Each bc As DataRow In UDB.SelectTable("SELECT ReportName, ReportNote FROM ReportView WHERE ReportName NOT LIKE 'rptTest%' ORDER BY ReportName").Rows
            Dim doc As New Xml.XmlDocument()
            doc.LoadXml(bc("ReportNote").ToString)
            Dim rp As New C1.C1Report.C1Report
            rp.Load(doc, bc("ReportName").ToString)
            Dim dt As New DataTable
            For Each f As C1.C1Report.Field In rp.Fields
                ' Every field whose name starts with Tieu_de gets the long title. The listed note
                ' fields, when not calculated, get four copies of it joined by spaces.
                If f.Name.StartsWith("Tieu_de") Then f.Text = tieu_de
                If Not f.Calculated AndAlso {"GhiChuTenHocPhan", "GhiChuTenRenLuyen", "PhanLoaiKetQuaHocTap", "PhanLoaiKetQuaRenLuyen"}.Contains(f.Name) Then f.Text = String.Join(" ", Enumerable.Repeat(tieu_de, 4))
                ' Only calculated fields hold expressions that name data columns.
                If Not f.Calculated Then Continue For
                ' Quoted literals are removed first, then identifiers not followed by an opening
                ' parenthesis are taken, so function names are skipped. For example, Ho_ten & " ("
                ' & Ma_sv & ")" becomes Ho_ten &  & Ma_sv & , which yields Ho_ten and Ma_sv.
                For Each m As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(Text.RegularExpressions.Regex.Replace(f.Text, """[^""]*""", ""), "\b[A-Za-z_]\w*\b(?!\s*\()")
                    If Not dt.Columns.Contains(m.Value) AndAlso Not {"page", "pages"}.Contains(m.Value.ToLowerInvariant()) Then
                        Dim v = Gia_tri_dai(m.Value, If(kieu.ContainsKey(m.Value), kieu(m.Value), ""))
                        ' The page and pages words are never added as columns. Each column's
                        ' DefaultValue is its long value, so the single new row below carries
                        ' every value without any per-cell assignment.
                        dt.Columns.Add(m.Value, v.GetType()).DefaultValue = v
                    End If
                Next
            Next
            dt.Rows.Add(dt.NewRow())
            rp.DataSource.Recordset = dt
            ' The report with its one long row goes to SearchStatsTests.Cat, limited to fields
            ' without a subreport and without a slanted line. A non-empty result is kept with the
            ' report's name.
            Dim loi = SearchStatsTests.Cat(rp, Function(f) f.Subreport Is Nothing AndAlso f.LineSlant = C1.C1Report.LineSlantEnum.NoSlant)
            If loi <> "" Then kq &= bc("ReportName").ToString & ": " & loi & vbLf
        Next
        ' Results are gathered over all layouts first, so a single run lists every offending
        ' report in the failure message.
        Assert.True(kq = "", kq)
    End Sub
End Class
