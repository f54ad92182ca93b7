' Builds C1Report layouts for summary reports. Three routines load a stored template by name
' through TaoBaoCaoMau and then add, for each row of a lookup table, a page-header caption, a
' detail value field and vertical divider lines. A fourth routine builds its report in code
' instead: it hands a fixed set of student columns, plus one column per document type, to a BaoCao
' business object that creates the layout. TaoBaoCaoMau must run before any columns are added,
' because the new fields go into the sections it has just loaded. Detail cells are calculated
' fields whose expressions name data columns (SL<id> or GT_<id>), so the bound DataView needs one
' such column per lookup row.
Imports C1.C1Report
Imports GarviLin.BLL
Imports System.Math
Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary
Imports GarviLin.Entity
Imports System.Drawing.Printing
Imports System.Data
Imports System.Drawing
Imports System.Xml

Partial Module mdlBaoCaoTongHop
    ''' <summary>
    ''' Converts between BaoCaoChiTietTruong.FieldSize units and page-width units.
    ''' TaoBaoCao_ThongKe_NopGiayTo multiplies fixed column sizes by it and divides computed column
    ''' widths by it.
    ''' </summary>
    Private Const gDonvi_do As Double = 567
    Private Const gPointToCm As Double = 28.3
    ''' <summary>
    ''' Page dimensions in report units. Landscape uses the page height as the usable width, so A4
    ''' landscape and A3 portrait share 16839.9.
    ''' </summary>
    Private Const PageWidthA4 As Double = 11907
    Private Const PageHeightA4 As Double = 16839.9
    Private Const PageWidthA3 As Double = 16839.9
    Private Const PageHeightA3 As Double = 23814
    ''' <summary>
    ''' Passed to BaoCaoTieuDe_BLL together with the current user's ID to fetch the heading and
    ''' signature texts.
    ''' </summary>
    Private ID_dv As String = "P1"

    ''' <summary>
    ''' Loads the named template and then adds one column per row of dtDoiTuong, side by side across
    ''' a band 6510 wide that starts at 6960. Each column gets a bold caption and divider in the
    ''' page header, and a value cell and divider in the detail section. If dtDoiTuong has no rows,
    ''' the template is left as loaded.
    ''' </summary>
    Public Sub TaoBaoCaoTongHop_TroCap_XaHoi_TheoLop(ByVal c1r As C1.C1Report.C1Report, ByVal ReportName As String, ByVal DataReport As DataView, ByVal dtDoiTuong As DataTable, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tieu_de4 As String)
        Dim objF As C1.C1Report.Field
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, Tieu_de4)
        Dim fd As C1.C1Report.Field
        Dim n As Integer
        Dim Do_rong_1_cot As Integer
        Dim startX As Integer
        Dim sec As C1.C1Report.Section
        If dtDoiTuong.Rows.Count > 0 Then
            ' The width is split evenly and then rounded with Math.Round's banker's rounding. For
            ' example, 4 rows give 6510 / 4 = 1627.5, which rounds to 1628, so the columns end at
            ' 6960 + 4 × 1628 = 13472, 2 past the band.
            Do_rong_1_cot = Round(6510 / dtDoiTuong.Rows.Count)
            startX = 6960
            For n = 0 To dtDoiTuong.Rows.Count - 1
                sec = c1r.Sections(SectionTypeEnum.PageHeader)
                ' The caption shows the row's Ma_dt_hb and starts 30 in from the column's left
                ' edge, at the top of the page header.
                objF = sec.Fields.Add("2", dtDoiTuong.Rows(n).Item("Ma_dt_hb"), startX + 30, 0, Do_rong_1_cot, 645)
                objF.Align = FieldAlignEnum.CenterMiddle
                objF.Font.Name = "Times New Roman" : objF.Font.Size = 12 : objF.Font.Bold = True

                ' This 5-wide field with a forward slant and a solid black border draws a vertical
                ' divider at the column's right edge, which is also the next column's left edge.
                fd = sec.Fields.Add("2", "", startX + Do_rong_1_cot, 0, 5, 645)
                fd.LineSlant = LineSlantEnum.Forward
                fd.LineWidth = 5 : fd.BorderStyle = BorderStyleEnum.Solid
                fd.BorderColor = Color.Black
                sec = Nothing
                '-------
                sec = c1r.Sections(SectionTypeEnum.Detail)
                ' Because Calculated is set, the text "SL" & ID_dt_hb is an expression, so each
                ' detail row prints the data column SL<ID_dt_hb>. DataReport must contain that
                ' column for every row of dtDoiTuong.
                fd = sec.Fields.Add("1", "SL" & dtDoiTuong.Rows(n)("ID_dt_hb").ToString, startX + 30, 0, Do_rong_1_cot, 340)
                fd.Calculated = True
                fd.Align = FieldAlignEnum.CenterMiddle
                fd.Font.Name = "Times New Roman" : fd.Font.Size = 12
                fd = sec.Fields.Add(dtDoiTuong.Rows(n).Item("Ma_dt_hb"), "", startX + Do_rong_1_cot, 0, 5, 340)
                fd.LineSlant = LineSlantEnum.Forward
                fd.BorderStyle = BorderStyleEnum.Solid
                fd.BorderColor = Color.Black
                sec = Nothing
                ' startX is an Integer, so each step moves exactly one rounded column width.
                startX = startX + Do_rong_1_cot
            Next
        End If
    End Sub

    ''' <summary>
    ''' Uses the same column-building steps as TaoBaoCaoTongHop_TroCap_XaHoi_TheoLop, but over a
    ''' band 6105 wide starting at 3555. For example, 5 rows give 1221 each, so the columns start at
    ''' 3555, 4776, 5997, 7218 and 8439 and end at 9660.
    ''' </summary>
    Public Sub TaoBaoCaoTongHop_HuongTroCap_XaHoi(ByVal c1r As C1.C1Report.C1Report, ByVal ReportName As String, ByVal DataReport As DataView, ByVal dtDoiTuong As DataTable, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tieu_de4 As String)
        Dim objF As C1.C1Report.Field
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, Tieu_de4)
        Dim fd As C1.C1Report.Field
        Dim n As Integer
        Dim Do_rong_1_cot As Integer
        Dim startX As Integer
        Dim sec As C1.C1Report.Section
        If dtDoiTuong.Rows.Count > 0 Then
            ' The result is rounded as above; any shortfall or overshoot against 6105 builds up
            ' over the columns.
            Do_rong_1_cot = Round(6105 / dtDoiTuong.Rows.Count)
            startX = 3555
            For n = 0 To dtDoiTuong.Rows.Count - 1
                sec = c1r.Sections(SectionTypeEnum.PageHeader)
                objF = sec.Fields.Add("2", dtDoiTuong.Rows(n).Item("Ma_dt_hb"), startX + 30, 0, Do_rong_1_cot, 645)
                objF.Align = FieldAlignEnum.CenterMiddle
                objF.Font.Name = "Times New Roman" : objF.Font.Size = 12 : objF.Font.Bold = True

                fd = sec.Fields.Add("2", "", startX + Do_rong_1_cot, 0, 5, 645)
                fd.LineSlant = LineSlantEnum.Forward
                fd.LineWidth = 5 : fd.BorderStyle = BorderStyleEnum.Solid
                fd.BorderColor = Color.Black
                sec = Nothing
                '-------
                sec = c1r.Sections(SectionTypeEnum.Detail)
                ' Prints the data column SL<ID_dt_hb> for each detail row, so DataReport needs one
                ' such column per row of dtDoiTuong.
                fd = sec.Fields.Add("1", "SL" & dtDoiTuong.Rows(n)("ID_dt_hb").ToString, startX + 30, 0, Do_rong_1_cot, 340)
                fd.Calculated = True
                fd.Align = FieldAlignEnum.CenterMiddle
                fd.Font.Name = "Times New Roman" : fd.Font.Size = 12
                fd = sec.Fields.Add(dtDoiTuong.Rows(n).Item("Ma_dt_hb"), "", startX + Do_rong_1_cot, 0, 5, 340)
                fd.LineSlant = LineSlantEnum.Forward
                fd.BorderStyle = BorderStyleEnum.Solid
                fd.BorderColor = Color.Black
                sec = Nothing
                startX = startX + Do_rong_1_cot
            Next
        End If
    End Sub

    ''' <summary>
    ''' Loads the layout stored under ReportName, binds it to DataReport, fills the title fields
    ''' from the caller's arguments, and fills the header and signature fields from the first
    ''' BaoCaoTieuDe record. Each field is written only if the template contains it, so a template
    ''' may leave out any of them.
    ''' </summary>
    Public Sub TaoBaoCaoMau(ByVal c1r As C1Report, ByVal ReportName As String, ByVal DataReport As DataView, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tieu_de4 As String)
        Dim b As New ReportView_BLL
        Dim b_tieu_de As New BaoCaoTieuDe_BLL(ID_dv, gobjUser.UserID)
        ' An empty string means no layout is stored under this name, which leads to the import
        ' prompt in the Else branch.
        Dim strXML As String = b.LoadReportNote(ReportName)
        If strXML <> "" Then
            Dim xml As New XmlDocument
            xml.LoadXml(strXML)
            c1r.Load(xml, ReportName)
            ' Binding happens after Load, so the loaded definition's data source points at
            ' DataReport.
            c1r.DataSource.Recordset = DataReport

            If c1r.Fields.Contains("Tieu_de1") Then
                c1r.Fields("Tieu_de1").Text = Tieu_de1
            End If
            If c1r.Fields.Contains("Tieu_de2") Then
                c1r.Fields("Tieu_de2").Text = Tieu_de2
            End If
            If c1r.Fields.Contains("Tieu_de3") Then
                c1r.Fields("Tieu_de3").Text = Tieu_de3
            End If
            If c1r.Fields.Contains("Tieu_de4") Then
                c1r.Fields("Tieu_de4").Text = Tieu_de4
            End If
            ' Only the first title record is used. When there is none, these template fields are
            ' blanked instead of keeping their design-time text.
            If b_tieu_de.Count > 0 Then
                If c1r.Fields.Contains("Tieu_de_ten_bo") Then
                    c1r.Fields("Tieu_de_ten_bo").Text = b_tieu_de.BaoCaoTieuDe(0).Tieu_de_ten_bo
                End If
                If c1r.Fields.Contains("Tieu_de_Ten_truong") Then
                    c1r.Fields("Tieu_de_Ten_truong").Text = b_tieu_de.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                End If
                If c1r.Fields.Contains("Tieu_de_chuc_danh1") Then
                    c1r.Fields("Tieu_de_chuc_danh1").Text = b_tieu_de.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
                End If
                If c1r.Fields.Contains("Tieu_de_chuc_danh2") Then
                    c1r.Fields("Tieu_de_chuc_danh2").Text = b_tieu_de.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
                End If
                If c1r.Fields.Contains("Tieu_de_chuc_danh3") Then
                    c1r.Fields("Tieu_de_chuc_danh3").Text = b_tieu_de.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
                End If
                If c1r.Fields.Contains("Tieu_de_chuc_danh4") Then
                    c1r.Fields("Tieu_de_chuc_danh4").Text = b_tieu_de.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
                End If
                If c1r.Fields.Contains("Tieu_de_nguoi_ky1") Then
                    c1r.Fields("Tieu_de_nguoi_ky1").Text = b_tieu_de.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
                End If
                If c1r.Fields.Contains("Tieu_de_nguoi_ky2") Then
                    c1r.Fields("Tieu_de_nguoi_ky2").Text = b_tieu_de.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
                End If
                If c1r.Fields.Contains("Tieu_de_nguoi_ky3") Then
                    c1r.Fields("Tieu_de_nguoi_ky3").Text = b_tieu_de.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
                End If
                If c1r.Fields.Contains("Tieu_de_nguoi_ky4") Then
                    c1r.Fields("Tieu_de_nguoi_ky4").Text = b_tieu_de.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
                End If

                If c1r.Fields.Contains("Tieu_de_noi_ky") Then
                    ' Appends today's date as ", Ngày d tháng m năm " followed by the year, with
                    ' no zero padding; for example, 5 March gives "Ngày 5 tháng 3".
                    c1r.Fields("Tieu_de_noi_ky").Text = b_tieu_de.BaoCaoTieuDe(0).Tieu_de_noi_ky & ", Ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString
                End If
            Else
                If c1r.Fields.Contains("Tieu_de_ten_bo") Then
                    c1r.Fields("Tieu_de_ten_bo").Text = ""
                End If
                If c1r.Fields.Contains("Tieu_de_Ten_truong") Then
                    c1r.Fields("Tieu_de_Ten_truong").Text = ""
                End If
                If c1r.Fields.Contains("Tieu_de_chuc_danh1") Then
                    c1r.Fields("Tieu_de_chuc_danh1").Text = ""
                End If
                If c1r.Fields.Contains("Tieu_de_chuc_danh2") Then
                    c1r.Fields("Tieu_de_chuc_danh2").Text = ""
                End If
                If c1r.Fields.Contains("Tieu_de_chuc_danh3") Then
                    c1r.Fields("Tieu_de_chuc_danh3").Text = ""
                End If
                If c1r.Fields.Contains("Tieu_de_chuc_danh4") Then
                    c1r.Fields("Tieu_de_chuc_danh4").Text = ""
                End If
                If c1r.Fields.Contains("Tieu_de_nguoi_ky1") Then
                    c1r.Fields("Tieu_de_nguoi_ky1").Text = ""
                End If
                If c1r.Fields.Contains("Tieu_de_nguoi_ky2") Then
                    c1r.Fields("Tieu_de_nguoi_ky2").Text = ""
                End If
                If c1r.Fields.Contains("Tieu_de_nguoi_ky3") Then
                    c1r.Fields("Tieu_de_nguoi_ky3").Text = ""
                End If
                If c1r.Fields.Contains("Tieu_de_nguoi_ky4") Then
                    c1r.Fields("Tieu_de_nguoi_ky4").Text = ""
                End If

                If c1r.Fields.Contains("Tieu_de_noi_ky") Then
                    c1r.Fields("Tieu_de_noi_ky").Text = ""
                End If
            End If
        Else
            ' Nothing is loaded on this path. The user is told, and on a Yes answer
            ' frmReportImport opens modally with the report name filled in; either way the method
            ' returns to its caller normally.
            Thongbao("Không có nội dung báo cáo " & ReportName, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            If Thongbao("Bạn có bổ sung báo cáo vào không?", MsgBoxStyle.YesNo, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                Using oReportImport As New frmReportImport
                    oReportImport.txtTen_cao_cao.Text = ReportName
                    oReportImport.ShowDialog()
                End Using
            End If
        End If
    End Sub

    ''' <summary>
    ''' Describes the report to a BaoCao object instead of loading a stored template: page geometry,
    ''' section heights, titles and an ordered list of column descriptors. It then calls the
    ''' object's TaoBaoCao_ThongKe_NopGiayTo to lay them out. Eight fixed student columns come
    ''' first, then one column per row of dtGT sharing the leftover width, then a note column.
    ''' </summary>
    Public Sub TaoBaoCao_ThongKe_NopGiayTo(ByVal c1r As C1.C1Report.C1Report, ByVal mPaperSize As System.Drawing.Printing.PaperKind, ByVal mOrientation As OrientationEnum, _
                                                    ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tieu_de4 As String, ByVal dtGT As DataTable, Optional ByVal Chuyen_nganh As Boolean = False)
        Dim b As New GarviLin.BLL.Business.BaoCao
        Dim obj As GarviLin.BLL.Business.BaoCaoChiTietTruong
        Dim b_tieu_de As New BaoCaoTieuDe_BLL(ID_dv, gobjUser.UserID)
        Dim i As Integer
        Dim Do_rong_con_lai As Double
        Dim Do_rong_toan_bo As Double
        Dim Do_rong_cot As Double
        ' Portrait takes the page width and landscape the page height. Paper kinds other than A4
        ' and A3 leave Do_rong_toan_bo at zero before the subtraction below.
        Select Case mPaperSize
            Case PaperKind.A4
                If mOrientation = OrientationEnum.Portrait Then
                    Do_rong_toan_bo = PageWidthA4
                Else
                    Do_rong_toan_bo = PageHeightA4
                End If
            Case PaperKind.A3
                If mOrientation = OrientationEnum.Portrait Then
                    Do_rong_toan_bo = PageWidthA3
                Else
                    Do_rong_toan_bo = PageHeightA3
                End If
        End Select
        ' 1134 units are taken off the total before any column width is worked out.
        Do_rong_toan_bo = Do_rong_toan_bo - 1134

        b.c1r = c1r
        b.HeaderHeight = 1701
        b.PageHeaderHeight = 1418
        b.PageHeaderHeight1 = 0
        b.DetailHeight = 284
        b.PageFooterHeight = 284
        b.FooterHeight = 1701
        b.Orientation = mOrientation
        b.PaperSize = mPaperSize

        b.Tieu_de1 = Tieu_de1
        b.Tieu_de2 = Tieu_de2
        b.Tieu_de3 = Tieu_de3
        b.Tieu_de4 = Tieu_de4

        ' Heading and signature texts come only from the first title record.
        If b_tieu_de.Count > 0 Then
            b.Tieu_de_ten_bo = b_tieu_de.BaoCaoTieuDe(0).Tieu_de_ten_bo
            b.Tieu_de_ten_truong = b_tieu_de.BaoCaoTieuDe(0).Tieu_de_Ten_truong
            b.Tieu_de_chuc_danh1 = b_tieu_de.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
            b.Tieu_de_chuc_danh2 = b_tieu_de.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
            b.Tieu_de_chuc_danh3 = b_tieu_de.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
            b.Tieu_de_chuc_danh4 = b_tieu_de.BaoCaoTieuDe(0).Tieu_de_chuc_danh4

            b.Tieu_de_nguoi_ky1 = b_tieu_de.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
            b.Tieu_de_nguoi_ky2 = b_tieu_de.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
            b.Tieu_de_nguoi_ky3 = b_tieu_de.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
            b.Tieu_de_nguoi_ky4 = b_tieu_de.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4


            b.Tieu_de_noi_ky = b_tieu_de.BaoCaoTieuDe(0).Tieu_de_noi_ky
        Else
            ' This branch assigns only the first two job-title and signer fields and the place;
            ' the third and fourth are not set here.
            b.Tieu_de_ten_bo = ""
            b.Tieu_de_ten_truong = ""
            b.Tieu_de_chuc_danh1 = ""
            b.Tieu_de_chuc_danh2 = ""
            b.Tieu_de_nguoi_ky1 = ""
            b.Tieu_de_nguoi_ky2 = ""
            b.Tieu_de_noi_ky = ""
        End If

        ' In each descriptor, FieldID names the data column, FieldName is the header caption and
        ' FieldSize is the width in the units converted by gDonvi_do.
        obj = New GarviLin.BLL.Business.BaoCaoChiTietTruong
        obj.STT = 1
        obj.FieldID = "STT"
        obj.FieldName = "TT"
        obj.FieldType = 1 'Text
        obj.FieldAlign = 2 'Align center
        obj.FieldSize = 0.7
        obj.FieldHeight = 1417.5 'Chieu cao 1 field detail
        obj.FieldObject = 1
        b.BaoCaoChiTiet.Add(obj)

        obj = New GarviLin.BLL.Business.BaoCaoChiTietTruong
        obj.STT = 4
        obj.FieldID = "SBD"
        obj.FieldName = "SỐ BÁO DANH"
        obj.FieldType = 1
        obj.FieldSize = 1.0
        obj.FieldHeight = 1417.5 'Chieu cao 1 field detail
        obj.FieldAlign = 2
        obj.FieldObject = 1
        b.BaoCaoChiTiet.Add(obj)

        obj = New GarviLin.BLL.Business.BaoCaoChiTietTruong
        obj.STT = 4
        obj.FieldID = "Ma_sv"
        obj.FieldName = "MÃ SINH VIÊN"
        obj.FieldType = 1
        obj.FieldSize = 2.0
        obj.FieldHeight = 1417.5 'Chieu cao 1 field detail
        obj.FieldAlign = 2
        obj.FieldObject = 1
        b.BaoCaoChiTiet.Add(obj)

        obj = New GarviLin.BLL.Business.BaoCaoChiTietTruong
        obj.STT = 3
        obj.FieldID = "Ho"
        obj.FieldName = "HỌ ĐÊM"
        obj.FieldType = 1
        obj.FieldSize = 2.7
        obj.FieldAlign = 1
        obj.FieldHeight = 1417.5 'Chieu cao 1 field detail
        obj.FieldObject = 1
        b.BaoCaoChiTiet.Add(obj)

        obj = New GarviLin.BLL.Business.BaoCaoChiTietTruong
        obj.STT = 3
        obj.FieldID = "Ten"
        obj.FieldName = "TÊN"
        obj.FieldType = 1
        obj.FieldSize = 1.5
        obj.FieldAlign = 1
        obj.FieldHeight = 1417.5 'Chieu cao 1 field detail
        obj.FieldObject = 1
        b.BaoCaoChiTiet.Add(obj)

        obj = New GarviLin.BLL.Business.BaoCaoChiTietTruong
        obj.STT = 4
        obj.FieldID = "Ngay_sinh"
        obj.FieldName = "NGÀY SINH"
        obj.FieldType = 1
        obj.FieldSize = 2.0
        obj.FieldHeight = 1417.5 'Chieu cao 1 field detail
        obj.FieldAlign = 2
        obj.FieldObject = 1
        b.BaoCaoChiTiet.Add(obj)

        obj = New GarviLin.BLL.Business.BaoCaoChiTietTruong
        obj.STT = 5
        obj.FieldID = "Gioi_tinh"
        obj.FieldName = "Giới tính"
        obj.FieldType = 1
        obj.FieldSize = 1.0
        obj.FieldHeight = 1417.5 'Chieu cao 1 field detail
        obj.FieldAlign = 2
        obj.FieldObject = 1
        b.BaoCaoChiTiet.Add(obj)

        obj = New GarviLin.BLL.Business.BaoCaoChiTietTruong
        obj.STT = 2
        obj.FieldID = "Ten_lop"
        obj.FieldName = "Tên lớp"
        obj.FieldType = 1
        obj.FieldAlign = 2
        obj.FieldSize = 2.0
        obj.FieldHeight = 1417.5 'Chieu cao 1 field detail
        obj.FieldObject = 1
        b.BaoCaoChiTiet.Add(obj)

        ' Adds up the eight fixed columns: 0.7 + 1.0 + 2.0 + 2.7 + 1.5 + 2.0 + 1.0 + 2.0 = 12.9,
        ' and the extra 3 makes 15.9. The GHI CHÚ column is added later and is not part of this
        ' sum.
        For i = 0 To b.BaoCaoChiTiet.Count - 1
            Do_rong_con_lai = Do_rong_con_lai + b.BaoCaoChiTiet.BaoCaoChiTietTruong(i).FieldSize
        Next
        Do_rong_con_lai = Do_rong_con_lai + 3
        If dtGT.Rows.Count > 0 Then
            ' For example, on A4 landscape 16839.9 − 1134 = 15705.9, and subtracting 15.9 × 567 =
            ' 9015.3 leaves 6690.6. With three documents each column is 2230.2 wide, stored as
            ' FieldSize 2230.2 / 567 ≈ 3.93. With no rows in dtGT, no document column is created.
            Do_rong_cot = (Do_rong_toan_bo - Do_rong_con_lai * gDonvi_do) / dtGT.Rows.Count
            For i = 0 To dtGT.Rows.Count - 1
                obj = New GarviLin.BLL.Business.BaoCaoChiTietTruong
                ' STT counts up from 4 across the document columns.
                obj.STT = i + 4
                ' Each document column binds to a data column named GT_<ID_giay_to>, and its
                ' caption is the document's name.
                obj.FieldID = "GT_" & dtGT.Rows(i).Item("ID_giay_to").ToString
                obj.FieldName = dtGT.Rows(i).Item("Ten_giay_to").ToString
                obj.FieldType = 1
                obj.FieldSize = Do_rong_cot / gDonvi_do
                obj.FieldHeight = 1417.5 'Chieu cao 1 field detail
                obj.FieldAlign = 2
                obj.FieldObject = 1
                ' Only the document columns have ColFix set to False; the other descriptors leave
                ' it unassigned.
                obj.ColFix = False
                b.BaoCaoChiTiet.Add(obj)
            Next
        End If

        obj = New GarviLin.BLL.Business.BaoCaoChiTietTruong
        obj.STT = 4
        ' The note column has a header caption but an empty FieldID, so it binds to no data
        ' column.
        obj.FieldID = ""
        obj.FieldName = "GHI CHÚ"
        obj.FieldType = 1
        obj.FieldSize = 2.0
        obj.FieldHeight = 1417.5 'Chieu cao 1 field detail
        obj.FieldAlign = 2
        obj.FieldObject = 1
        b.BaoCaoChiTiet.Add(obj)

        ' Called only after every setting and descriptor above is assigned, so the layout is built
        ' from the complete list.
        b.TaoBaoCao_ThongKe_NopGiayTo()
    End Sub

    ''' <summary>
    ''' Loads the named template and takes the column geometry from marker fields in it. Le_trai
    ''' gives the first column's left edge and the divider height. Do_rong gives the total width,
    ''' which is shared equally, and its Top sets the caption height. Fixed values are used when a
    ''' marker is missing. Hien_thi_ten_giay_to chooses whether captions show each document's name
    ''' or its code, and fonts follow the template's Ten_mon field when it exists.
    ''' </summary>
    Public Sub TaoBaoCao_ThongKe_NopGiayTo_NEW(ByVal c1r As C1.C1Report.C1Report, ByVal ReportName As String, ByVal DataReport As DataView, ByVal dtGiayTo As DataTable, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tieu_de4 As String, ByVal Hien_thi_ten_giay_to As Boolean)
        Dim objF As C1.C1Report.Field
        Dim With_detail As Double
        Dim Heigh_detail As Double
        Dim Heigh_Header As Double
        Dim n As Integer
        Dim Do_rong_1_cot As Double
        Dim i As Integer
        Dim startX As Double
        Dim startY As Double
        Dim sec As C1.C1Report.Section
        Dim dtb As DataTable = DataReport.Table.Copy

        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, Tieu_de4)

        If dtGiayTo.Rows.Count > 0 Then
            n = dtGiayTo.Rows.Count
            ' The Le_trai marker's Left and Height set where the first column starts and how tall
            ' the page-header dividers are.
            If c1r.Fields.Contains("Le_trai") Then
                startX = c1r.Fields("Le_trai").Left
                Heigh_detail = c1r.Fields("Le_trai").Height
            Else
                startX = 6034
                Heigh_detail = 1335
            End If
            If c1r.Fields.Contains("Do_rong") Then
                ' For example, a Do_rong marker 7800 wide shared by four documents gives 1950 per
                ' column.
                Do_rong_1_cot = c1r.Fields("Do_rong").Width / n
                startY = c1r.Fields("Do_rong").Top + 5
                Heigh_Header = c1r.Fields("Do_rong").Top
                If c1r.Fields.Contains("Le_trai") Then
                    With_detail = c1r.Fields("Le_trai").Height - c1r.Fields("Do_rong").Top
                Else
                    With_detail = c1r.Fields("Do_rong").Top
                End If
            Else
                startY = 915
                ' Fallback geometry: with four documents, each column is 1950 wide, starting from
                ' 6034, so the columns begin at 6034, 7984, 9934 and 11884 and end at 13834.
                Do_rong_1_cot = 7800 / n
                Heigh_Header = 885
            End If

            For i = 0 To dtGiayTo.Rows.Count - 1
                sec = c1r.Sections(SectionTypeEnum.PageHeader)

                If Hien_thi_ten_giay_to Then
                    ' Caption names use the prefix "2GT_" and detail names "1GT_", so each
                    ' document's caption and value fields have different names built from the same
                    ' ID.
                    objF = sec.Fields.Add("2GT_" & dtGiayTo.Rows(i).Item("ID_giay_to").ToString, dtGiayTo.Rows(i).Item("Ten_giay_to").ToString, startX + 30, 0, Do_rong_1_cot, Heigh_Header)
                    objF.Align = FieldAlignEnum.CenterMiddle
                    If c1r.Fields.Contains("Ten_mon") Then
                        objF.Font.Name = c1r.Fields("Ten_mon").Font.Name
                        objF.Font.Size = c1r.Fields("Ten_mon").Font.Size
                        objF.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                        ' Only the name caption copies TextDirection, which lets a template turn
                        ' long document names sideways.
                        objF.TextDirection = c1r.Fields("Ten_mon").TextDirection
                    Else
                        objF.Font.Name = "Times New Roman" : objF.Font.Size = 12 : objF.Font.Bold = True
                    End If
                Else
                    objF = sec.Fields.Add("2GT_" & dtGiayTo.Rows(i).Item("ID_giay_to").ToString, dtGiayTo.Rows(i).Item("Ma_giay_to"), startX + 30, 0, Do_rong_1_cot, Heigh_Header)
                    objF.Align = FieldAlignEnum.CenterMiddle
                    If c1r.Fields.Contains("Ten_mon") Then
                        objF.Font.Name = c1r.Fields("Ten_mon").Font.Name
                        objF.Font.Size = c1r.Fields("Ten_mon").Font.Size
                        objF.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                    Else
                        objF.Font.Name = "Times New Roman" : objF.Font.Size = 12 : objF.Font.Bold = True
                    End If
                End If

                ' The header divider's height is Heigh_detail (the Le_trai height, or 1335) rather
                ' than the caption height.
                objF = sec.Fields.Add("M" & dtGiayTo.Rows(i).Item("ID_giay_to").ToString, "", startX + Do_rong_1_cot, 0, 15, Heigh_detail)
                objF.LineSlant = LineSlantEnum.Forward
                objF.LineWidth = 15
                objF.BorderStyle = BorderStyleEnum.Solid
                objF.BorderColor = Color.Black
                sec = Nothing

                sec = c1r.Sections(SectionTypeEnum.Detail)
                ' Because Calculated is set, each detail row prints the data column
                ' GT_<ID_giay_to>. The cell's height follows the detail section loaded from the
                ' template, and it starts 15 in from the column edge instead of 30.
                objF = sec.Fields.Add("1GT_" & dtGiayTo.Rows(i).Item("ID_giay_to").ToString, "GT_" & dtGiayTo.Rows(i).Item("ID_giay_to").ToString, startX + 15, 0, Do_rong_1_cot, sec.Height)
                objF.Calculated = True
                objF.Align = FieldAlignEnum.CenterMiddle
                If c1r.Fields.Contains("Ten_mon") Then
                    objF.Font.Name = c1r.Fields("Ten_mon").Font.Name
                    objF.Font.Size = c1r.Fields("Ten_mon").Font.Size
                    objF.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                Else
                    objF.Font.Name = "Times New Roman" : objF.Font.Size = 12 : objF.Font.Bold = True
                End If
                objF = sec.Fields.Add(dtGiayTo.Rows(i).Item("Ten_giay_to"), "", startX + Do_rong_1_cot, 0, 15, sec.Height)
                objF.LineSlant = LineSlantEnum.Forward
                objF.BorderStyle = BorderStyleEnum.Solid
                objF.LineWidth = 15
                objF.BorderColor = Color.Black

                sec = Nothing
                ' Moves to the next column's left edge, which is where the divider just added
                ' sits.
                startX = startX + Do_rong_1_cot
            Next
        End If

    End Sub

End Module
