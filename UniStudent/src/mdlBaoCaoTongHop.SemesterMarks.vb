' Builds semester summary mark sheets by adding subject columns to a C1Report after TaoBaoCaoMau
' has prepared the template. The first report splits a template width evenly among the subjects
' that have a mark. It reads positions from the template fields Le_trai and Do_rong when they
' exist. The second report gives each subject one narrow column per mark component plus three
' fixed columns, and splits a fixed total width among them. In both reports a running left
' coordinate moves across the page: header labels and rule fields go into the page header,
' calculated cells bound to data column names go into the detail section, and the footer gets the
' classification text and, when names are hidden, a legend of subject codes.
Imports System.Data.OleDb
Imports System.Drawing.Image
Imports System.Drawing.Drawing2D
Imports System.Reflection
Imports C1.C1Report
Imports System.String
Imports System.Drawing
Partial Module mdlBaoCaoTongHop

    ''' <summary>
    ''' Counts the subjects of dtMonHoc that the reports draw: those whose column (M, ID_mon, "_",
    ''' then the credits with commas as underscores) is in dt and holds a mark on at least one row.
    ''' </summary>
    Private Function SoMonCoDiem(ByVal dtMonHoc As DataTable, ByVal dt As DataTable) As Integer
        Dim n As Integer = 0
        For i As Integer = 0 To dtMonHoc.Rows.Count - 1
            Dim Ma_cot As String = "M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & dtMonHoc.Rows(i)("So_hoc_trinh").ToString.Replace(",", "_")
            ' The filter keeps rows whose cell differs from the empty string; a filter comparison
            ' against a DBNull cell is not true, so rows without a value are not counted either.
            ' One matching row is enough for the subject to count once.
            If dt.Columns.Contains(Ma_cot) AndAlso New DataView(dt, "[" & Ma_cot & "]<>''", "", DataViewRowState.CurrentRows).Count > 0 Then n = n + 1
        Next
        Return n
    End Function

    Public Sub TaoBaoCaoTongHopDiem_Hoc_Ky(ByVal c1r As C1.C1Report.C1Report, ByVal ReportName As String, ByVal DataReport As DataView, ByVal dtMonHoc As DataTable, ByVal Hien_thi_ten_hp As Boolean, ByVal PhanLoaiKetQuaHocTap As String, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tieu_de4 As String, ByVal Hien_thi_TBCHT_thang_diem As Integer)
        ' The copy lets the loop below set RowFilter on its own DefaultView, leaving the default
        ' view of the caller's table unfiltered.
        Dim dtTemp As DataTable = DataReport.Table.Copy()
        ' Every field looked up or added below comes after this call, so whatever it prepares on
        ' c1r is in place first.
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, Tieu_de4)
        Dim mytextfield As C1.C1Report.Field
        ' Both fields must exist for either to change. A value of 0 selects the names ending in
        ' 10; any other value selects the names ending in 4.
        If c1r.Fields.Contains("TBCHT") And c1r.Fields.Contains("Xep_loai") And Hien_thi_TBCHT_thang_diem = 0 Then
            c1r.Fields("TBCHT").Text = "TBCHT10"
            c1r.Fields("Xep_loai").Text = "Xep_loai10"
        ElseIf c1r.Fields.Contains("TBCHT") And c1r.Fields.Contains("Xep_loai") And Hien_thi_TBCHT_thang_diem <> 0 Then
            c1r.Fields("TBCHT").Text = "TBCHT4"
            c1r.Fields("Xep_loai").Text = "Xep_loai4"
        End If
        Dim s1, s2 As C1.C1Report.Section
        ' Vao cac chi tiet mon hoc
        Dim i, l, h As Integer
        Dim width, x, x1 As Double
        Dim y, y1, height As Double
        Dim Ten_mon As String
        ' With no subjects, nothing is added and the footer keeps whatever the template holds.
        If dtMonHoc.Rows.Count > 0 Then
            ' l uses the same column test and non-empty check as the loop below, so exactly l
            ' columns are drawn and their widths add up to the full Do_rong width. When l is 0 no
            ' column is drawn and the quotient is never used.
            l = SoMonCoDiem(dtMonHoc, DataReport.Table)

            ' x is the left edge of the first subject column and y the height of the header rules;
            ' without a Le_trai field, fixed defaults are used.
            If c1r.Fields.Contains("Le_trai") Then
                x = c1r.Fields("Le_trai").Left
                y = c1r.Fields("Le_trai").Height
            Else
                x = 6034.0
                y = 1335.0
            End If
            If c1r.Fields.Contains("Do_rong") Then
                ' The width is split over the subjects drawn below. For example, 7800 over 4
                ' subjects gives 1950 per column.
                width = c1r.Fields("Do_rong").Width / l
                ' y1 is the top of the credits cell just under the name cell. x1 is a height, not
                ' a position: the name cell runs from the top of the header down to the top of
                ' Do_rong.
                y1 = c1r.Fields("Do_rong").Top + 5
                x1 = c1r.Fields("Do_rong").Top
                ' The credits cell fills what is left of the header below Do_rong. The defaults
                ' agree with this: 1335 minus 885 gives the fixed 450.
                If c1r.Fields.Contains("Le_trai") Then
                    height = c1r.Fields("Le_trai").Height - c1r.Fields("Do_rong").Top
                Else
                    height = c1r.Fields("Do_rong").Top
                End If
            Else
                y1 = 915
                width = 7800 / l
                x1 = 885
                height = 450
            End If
            Ten_mon = ""
            Ten_mon = "Ghi chú tên học phần: " & vbNewLine
            For i = 0 To dtMonHoc.Rows.Count - 1
                ' Column names are built as in SoMonCoDiem, so ID_mon 7 with credits 2,5 gives
                ' M7_2_5. A subject without such a column, or whose column is empty on every row,
                ' is skipped entirely.
                If DataReport.Table.Columns.Contains("M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & dtMonHoc.Rows(i)("So_hoc_trinh").ToString.Replace(",", "_")) Then
                    dtTemp.DefaultView.RowFilter = "[M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & dtMonHoc.Rows(i)("So_hoc_trinh").ToString.Replace(",", "_") & "]<>''"
                    If dtTemp.DefaultView.Count > 0 Then
                        ' Each drawn subject adds one line of the form Ky_hieu: Ten_mon to the
                        ' legend later written into the footer.
                        Ten_mon += dtMonHoc.Rows(i)("Ky_hieu") & ": " & dtMonHoc.Rows(i)("Ten_mon") & vbNewLine
                        s1 = c1r.Sections(C1.C1Report.SectionTypeEnum.PageHeader)
                        ' The name cell shows the full subject name when Hien_thi_ten_hp is set,
                        ' and only the Ky_hieu code otherwise, which the footer legend then
                        ' explains. The cell starts 15 past x to clear the 15-wide rule at the
                        ' previous column's edge. The prefixes 2M, 3M, M and 1M keep the field
                        ' names of one subject's cells apart.
                        If Hien_thi_ten_hp Then
                            mytextfield = s1.Fields.Add("2M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & dtMonHoc.Rows(i)("So_hoc_trinh").ToString.Replace(",", "_"), dtMonHoc.Rows(i)("Ten_mon"), x + 15, 0, width, x1)
                            mytextfield.Align = CType(7, FieldAlignEnum)
                        Else
                            mytextfield = s1.Fields.Add("2M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & dtMonHoc.Rows(i)("So_hoc_trinh").ToString.Replace(",", "_"), dtMonHoc.Rows(i)("Ky_hieu"), x + 15, 0, width, x1)
                            mytextfield.Align = CType(7, FieldAlignEnum)
                        End If

                        ' Font and text direction come from the template's Ten_mon field when it
                        ' exists, otherwise Times New Roman 11 bold. The credits cell below copies
                        ' the font but not the direction.
                        If c1r.Fields.Contains("Ten_mon") Then
                            mytextfield.Font.Name = c1r.Fields("Ten_mon").Font.Name
                            mytextfield.Font.Size = c1r.Fields("Ten_mon").Font.Size
                            mytextfield.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                            mytextfield.TextDirection = c1r.Fields("Ten_mon").TextDirection
                        Else
                            mytextfield.Font.Name = "Times New Roman"
                            mytextfield.Font.Size = 11
                            mytextfield.Font.Bold = True
                        End If
                        mytextfield = s1.Fields.Add("3M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & dtMonHoc.Rows(i)("So_hoc_trinh").ToString.Replace(",", "_"), dtMonHoc.Rows(i)("So_hoc_trinh"), x + 15, y1, width, height)
                        mytextfield.Align = CType(7, FieldAlignEnum)
                        If c1r.Fields.Contains("Ten_mon") Then
                            mytextfield.Font.Name = c1r.Fields("Ten_mon").Font.Name
                            mytextfield.Font.Size = c1r.Fields("Ten_mon").Font.Size
                            mytextfield.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                        Else
                            mytextfield.Font.Name = "Times New Roman"
                            mytextfield.Font.Size = 11
                            mytextfield.Font.Bold = True
                        End If
                        ' This is the subject's right-hand rule: a 15-wide field at x + width with
                        ' a 15-wide solid line, as tall as y so it crosses both header rows.
                        mytextfield = s1.Fields.Add("M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & dtMonHoc.Rows(i)("So_hoc_trinh").ToString.Replace(",", "_"), "", x + width, 0, 15, y)
                        mytextfield.LineSlant = C1.C1Report.LineSlantEnum.Forward
                        mytextfield.LineWidth = 15
                        mytextfield.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                        mytextfield.BorderColor = Color.Black
                        s1 = Nothing

                        s2 = c1r.Sections(C1.C1Report.SectionTypeEnum.Detail)
                        ' The text is the data column name, and Calculated makes the report
                        ' evaluate it for each record, so each row shows that subject's mark. The
                        ' cell spans the full detail height.
                        mytextfield = s2.Fields.Add("1M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & dtMonHoc.Rows(i)("So_hoc_trinh").ToString.Replace(",", "_"), "M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & dtMonHoc.Rows(i)("So_hoc_trinh").ToString.Replace(",", "_"), x + 15, 0, width, s2.Height)
                        mytextfield.Calculated = True
                        mytextfield.Align = CType(7, FieldAlignEnum)

                        ' Mark cells take the font of the template's Ma_sv field when present,
                        ' otherwise Times New Roman 12.
                        If c1r.Fields.Contains("Ma_sv") Then
                            mytextfield.Font.Name = c1r.Fields("Ma_sv").Font.Name
                            mytextfield.Font.Size = c1r.Fields("Ma_sv").Font.Size
                        Else
                            mytextfield.Font.Name = "Times New Roman"
                            mytextfield.Font.Size = 12
                        End If
                        ' The detail rule sits at the same x + width as the header rule, so the
                        ' column line continues down through the rows.
                        mytextfield = s2.Fields.Add(dtMonHoc.Rows(i)("Ten_mon"), "", x + width, 0, 15, s2.Height)
                        mytextfield.LineSlant = C1.C1Report.LineSlantEnum.Forward
                        mytextfield.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                        mytextfield.LineWidth = 15
                        mytextfield.BorderColor = Color.Black
                        s2 = Nothing
                        ' x moves on only after a subject is drawn, so skipped subjects leave no
                        ' gap.
                        x = x + width
                        ' The footer is rewritten after every drawn subject, so after the loop it
                        ' holds the legend with all of them. When Hien_thi_ten_hp is False the
                        ' footer must contain a GhiChuTenHocPhan field, because it is read without
                        ' a Contains check.
                        Dim s As C1.C1Report.Section
                        s = c1r.Sections(C1.C1Report.SectionTypeEnum.Footer)

                        If s.Fields.Contains("PhanLoaiKetQuaHocTap") Then
                            s.Fields("PhanLoaiKetQuaHocTap").Text = PhanLoaiKetQuaHocTap
                        End If

                        If Not Hien_thi_ten_hp Then
                            s.Fields("GhiChuTenHocPhan").Text = Ten_mon
                        End If
                        s = Nothing
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Báo cáo tổng hợp theo học kỳ, hiển thị Thành phần điểm trung bình môn học quá trình A3 ngang
    ''' </summary>
    Public Sub TaoBaoCaoTongHopDiem_Hoc_Ky_HienThiDiem_QuaTrinh_A3_Ngang_DayDu_To1(ByVal c1r As C1.C1Report.C1Report, ByVal ReportName As String, ByVal DataReport As DataView, ByVal Hien_thi_ten_hp As Boolean, ByVal PhanLoaiKetQuaHocTap As String, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Hien_thi_TBCHT_thang_diem As Integer, ByVal clsDiem As GarviLin.MarkCore.Business.DiemTongHop, ByVal So_mon As Integer, ByVal Tu_mon As Integer, ByVal dtDiemTH As DataTable)
        ' Phần điểm thành phần
        '==========================================================================================
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, "")
        '==============================================
        Dim j As Integer
        ' demDiem counts component columns and j counts subjects with a mark column, over the
        ' inclusive range Tu_mon to So_mon. So_mon is used as the last index, not as a count.
        Dim k, n As Integer
        Dim demDiem As Double = 0
        j = 0
        n = 0
        For i As Integer = Tu_mon To So_mon
            Dim mh As GarviLin.MarkCore.Entity.ChuongTrinhDaoTaoChiTiet = clsDiem.MonHoc.ChuongTrinhDaoTaoChiTiet(i)
            For u As Integer = 0 To clsDiem.ThanhPhanDiem.Count - 1
                ' A component counts only when both the subject's M<id> column and its
                ' T_<id>_<component id> column are in dtDiemTH, the same test the drawing loop
                ' below uses.
                If dtDiemTH.Columns.Contains("M" & mh.ID_mon.ToString) = True AndAlso dtDiemTH.Columns.Contains("T_" & mh.ID_mon.ToString & "_" & clsDiem.ThanhPhanDiem.ThanhPhanDiem(u).ID_thanh_phan.ToString) = True Then
                    demDiem += 1
                End If
            Next
            If dtDiemTH.Columns.Contains("M" & mh.ID_mon.ToString) = True Then
                j = j + 1
            End If
            mh = Nothing
        Next

        ' n is the total number of narrow columns: one per component plus three per subject for
        ' TBKT, THI and TBMH. Two subjects with two components each give 4 + 6 = 10.
        n = n + (demDiem + (j * 3))
        Dim mytextfield As C1.C1Report.Field
        Dim h, x, y, w As Integer
        Dim ten_mon As String
        If clsDiem.MonHoc.Count > 0 Then
            ' If no column is found, n is 0 and the widths stay 0, since no subject is drawn.
            If n > 0 Then w = CInt(15765 / n)
            ' h moves across the narrow header label cells, x across each subject's wide name cell
            ' and z across the detail cells. All three start at the same left edge, 7178.
            h = 7178
            x = 7178
            ' y has the same value as w and is the width of the detail cells. CInt rounds half to
            ' even, so n = 10 gives 15765 / 10 = 1576.5, which becomes 1576.
            If n > 0 Then y = CInt(15765 / n)
            Dim z As Integer = 7178
            ten_mon = ""
            ten_mon = "Ghi chú tên học phần: " & vbNewLine
            Dim tempMon As Integer
            For k = Tu_mon To So_mon
                Dim mh As GarviLin.MarkCore.Entity.ChuongTrinhDaoTaoChiTiet = clsDiem.MonHoc.ChuongTrinhDaoTaoChiTiet(k)
                ' A subject without an M<id> column draws nothing, but the footer below is still
                ' updated for it.
                If dtDiemTH.Columns.Contains("M" & mh.ID_mon.ToString) = True Then
                    ' demDiem_mon sums the widths of this subject's label cells and so sets the
                    ' width of its name and credits cells. With two components and w of 1576 it
                    ' reaches 4 × 1576 = 6304.
                    Dim demDiem_mon As Integer = 0
                    ten_mon += mh.Ky_hieu & ": " & mh.Ten_mon & vbNewLine
                    tempMon = mh.ID_mon
                    Dim ten_mon_temp As String = mh.Ten_mon.ToString
                    Dim ts As Double = mh.So_hoc_trinh
                    Dim s1 As C1.C1Report.Section
                    s1 = c1r.Sections(C1.C1Report.SectionTypeEnum.PageHeader)
                    ' thành phần điểm
                    For u As Integer = 0 To clsDiem.ThanhPhanDiem.Count - 1
                        If dtDiemTH.Columns.Contains("T_" & tempMon.ToString & "_" & clsDiem.ThanhPhanDiem.ThanhPhanDiem(u).ID_thanh_phan.ToString) = True Then
                            mytextfield = s1.Fields.Add("2T_" & tempMon.ToString, clsDiem.ThanhPhanDiem.ThanhPhanDiem(u).Ky_hieu, h, 1155, w, 525)
                            mytextfield.Align = CType(7, FieldAlignEnum)
                            mytextfield.Font.Name = "Times New Roman"
                            mytextfield.Font.Size = 8
                            mytextfield.Font.Bold = False
                            demDiem_mon += w
                            mytextfield = s1.Fields.Add("M" & tempMon.ToString, "", h + w, 1155, 15, 525)
                            mytextfield.LineSlant = C1.C1Report.LineSlantEnum.Forward
                            mytextfield.LineWidth = 15
                            mytextfield.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                            mytextfield.BorderColor = Color.Black
                            h += w
                        End If

                    Next
                    ' Three fixed labels follow the components: TBKT, THI and TBMH.
                    mytextfield = s1.Fields.Add("2T" & tempMon.ToString, "TBKT", h, 1155, w, 525)
                    mytextfield.Align = CType(7, FieldAlignEnum)
                    mytextfield.Font.Name = "Times New Roman"
                    mytextfield.Font.Size = 8
                    mytextfield.Font.Bold = False
                    demDiem_mon += w
                    mytextfield = s1.Fields.Add("M" & tempMon.ToString, "", h + w, 1155, 15, 525)
                    mytextfield.LineSlant = C1.C1Report.LineSlantEnum.Forward
                    mytextfield.LineWidth = 15
                    mytextfield.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    mytextfield.BorderColor = Color.Black
                    h += w
                    mytextfield = s1.Fields.Add("2M" & tempMon.ToString, "THI", h, 1155, w, 525)
                    mytextfield.Align = CType(7, FieldAlignEnum)
                    mytextfield.Font.Name = "Times New Roman"
                    mytextfield.Font.Size = 8
                    mytextfield.Font.Bold = False
                    demDiem_mon += w
                    mytextfield = s1.Fields.Add("M" & tempMon.ToString, "", h + w, 1155, 15, 525)
                    mytextfield.LineSlant = C1.C1Report.LineSlantEnum.Forward
                    mytextfield.LineWidth = 15
                    mytextfield.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    mytextfield.BorderColor = Color.Black
                    h += w
                    mytextfield = s1.Fields.Add("2M" & tempMon.ToString, "TBMH", h, 1155, w, 525)
                    mytextfield.Align = CType(7, FieldAlignEnum)
                    mytextfield.Font.Name = "Times New Roman"
                    mytextfield.Font.Size = 8
                    mytextfield.Font.Bold = False
                    demDiem_mon += w
                    ' The name cell spans the whole subject from x across the top 1170 units and
                    ' can grow to fit long names.
                    mytextfield = s1.Fields.Add("2M" & tempMon.ToString, ten_mon_temp, x, 0, demDiem_mon, 1170)
                    mytextfield.Align = CType(7, FieldAlignEnum)
                    mytextfield.Font.Name = "Times New Roman"
                    mytextfield.Font.Size = 9
                    mytextfield.Font.Bold = True
                    mytextfield.CanGrow = True
                    ' h has not yet moved past the TBMH cell, so h + w is the subject's right
                    ' edge. This rule runs the full 2100 header height; the rule added after the
                    ' credits cell overlaps its top part.
                    mytextfield = s1.Fields.Add("M" & tempMon.ToString, "", h + w, 0, 15, 2100)
                    mytextfield.LineSlant = C1.C1Report.LineSlantEnum.Forward
                    mytextfield.LineWidth = 15
                    mytextfield.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    mytextfield.BorderColor = Color.Black
                    ' The credits cell sits below the label row and has the same span as the name
                    ' cell.
                    mytextfield = s1.Fields.Add("3M" & tempMon.ToString, ts, x, 1665, demDiem_mon, 435)
                    mytextfield.Align = CType(7, FieldAlignEnum)
                    mytextfield.Font.Name = "Times New Roman"
                    mytextfield.Font.Size = 9
                    mytextfield.Font.Bold = True

                    mytextfield = s1.Fields.Add("M" & tempMon.ToString, "", h + w, 0, 15, 1170)
                    mytextfield.LineSlant = C1.C1Report.LineSlantEnum.Forward
                    mytextfield.LineWidth = 15
                    mytextfield.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    mytextfield.BorderColor = Color.Black

                    ' After this step h and x have both moved by demDiem_mon, so they are equal
                    ' again at the start of each subject.
                    h += w
                    x += demDiem_mon
                    s1 = Nothing
                    Dim s2 As C1.C1Report.Section
                    s2 = c1r.Sections(C1.C1Report.SectionTypeEnum.Detail)

                    ' Detail cells follow the same order as the header labels. Each sits at z + 30
                    ' with width y and has a rule at its right edge, so it lines up under its
                    ' header column.
                    For u As Integer = 0 To clsDiem.ThanhPhanDiem.Count - 1

                        If dtDiemTH.Columns.Contains("T_" & tempMon.ToString() & "_" & clsDiem.ThanhPhanDiem.ThanhPhanDiem(u).ID_thanh_phan.ToString) = True Then
                            ' The text is the data column name, evaluated for each record because
                            ' Calculated is set. For subject 7 and component 2 the cell shows
                            ' column T_7_2.
                            mytextfield = s2.Fields.Add("1T_" & tempMon.ToString & "_" & clsDiem.ThanhPhanDiem.ThanhPhanDiem(u).ID_thanh_phan.ToString, "T_" & tempMon.ToString & "_" & clsDiem.ThanhPhanDiem.ThanhPhanDiem(u).ID_thanh_phan.ToString, z + 30, 0, y, 340)
                            mytextfield.Calculated = True
                            mytextfield.Align = CType(7, FieldAlignEnum)
                            mytextfield.Font.Name = "Times New Roman"
                            mytextfield.Font.Size = 8
                            z += y
                            mytextfield = s2.Fields.Add(ten_mon_temp, "", z, 0, 15, 340)
                            mytextfield.LineSlant = C1.C1Report.LineSlantEnum.Forward
                            mytextfield.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                            mytextfield.LineWidth = 15
                            mytextfield.BorderColor = Color.Black
                        End If

                    Next

                    ' The TBKT cell shows T<id>_TBCBP, THI shows T<id>Thi and TBMH shows M<id>. Of
                    ' these, only M<id> is checked against dtDiemTH.
                    mytextfield = s2.Fields.Add("1M" & tempMon.ToString, "T" & tempMon.ToString & "_TBCBP", z + 30, 0, y, 340)
                    mytextfield.Calculated = True
                    mytextfield.Align = CType(7, FieldAlignEnum)
                    mytextfield.Font.Name = "Times New Roman"
                    mytextfield.Font.Size = 8
                    z += y
                    mytextfield = s2.Fields.Add(ten_mon_temp, "", z, 0, 15, 340)
                    mytextfield.LineSlant = C1.C1Report.LineSlantEnum.Forward
                    mytextfield.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    mytextfield.LineWidth = 15
                    mytextfield.BorderColor = Color.Black

                    mytextfield = s2.Fields.Add("1M" & tempMon.ToString, "T" & tempMon.ToString & "Thi", z + 30, 0, y, 340)
                    mytextfield.Calculated = True
                    mytextfield.Align = CType(7, FieldAlignEnum)
                    mytextfield.Font.Name = "Times New Roman"
                    mytextfield.Font.Size = 8
                    z += y
                    mytextfield = s2.Fields.Add(ten_mon_temp, "", z, 0, 15, 340)
                    mytextfield.LineSlant = C1.C1Report.LineSlantEnum.Forward
                    mytextfield.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    mytextfield.LineWidth = 15
                    mytextfield.BorderColor = Color.Black
                    mytextfield = s2.Fields.Add("1M" & tempMon.ToString, "M" & tempMon.ToString, z + 30, 0, y, 340)
                    mytextfield.Calculated = True
                    mytextfield.Align = CType(7, FieldAlignEnum)
                    mytextfield.Font.Name = "Times New Roman"
                    mytextfield.Font.Size = 8
                    mytextfield.Font.Bold = False
                    ' This rule is placed at z + y before z moves, which lands in the same spot as
                    ' the rules of the earlier cells.
                    mytextfield = s2.Fields.Add(ten_mon_temp, "", z + y, 0, 15, 340)
                    mytextfield.LineSlant = C1.C1Report.LineSlantEnum.Forward
                    mytextfield.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    mytextfield.LineWidth = 15
                    mytextfield.BorderColor = Color.Black
                    z += y
                    s2 = Nothing
                End If
                ' The footer is written for every index in the range, drawn or not, and ends with
                ' the full legend. GhiChuTenHocPhan must exist in the footer when Hien_thi_ten_hp
                ' is False.
                Dim s As C1.C1Report.Section
                s = c1r.Sections(C1.C1Report.SectionTypeEnum.Footer)

                If s.Fields.Contains("PhanLoaiKetQuaHocTap") Then
                    s.Fields("PhanLoaiKetQuaHocTap").Text = PhanLoaiKetQuaHocTap
                End If

                If Not Hien_thi_ten_hp Then
                    s.Fields("GhiChuTenHocPhan").Text = ten_mon
                End If
                s = Nothing
                mh = Nothing
            Next
        End If
    End Sub

End Module
