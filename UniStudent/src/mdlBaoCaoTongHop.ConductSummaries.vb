' Builds extra column groups on C1Report summary reports. Each public routine first passes the
' report, data view and four titles to TaoBaoCaoMau, then adds one group for each row (or, in one
' routine, each column) of a second table. Within a group it places bold labels in the page header
' and calculated fields in the detail section, whose text names a data column to show. Thin
' slanted line fields act as vertical separators, and a running PositionField moves right by the
' column width after each group. Widths come from a fixed band split evenly, so the added columns
' fill the same span whatever their count, and three routines also write a footer text field that
' the report must already contain.
Partial Module mdlBaoCaoTongHop

    ''' <summary>
    ''' Adds one column for each row of dtTieuChi, using its ID_loai_RL and Ky_hieu values. When
    ''' hien_thi_xep_lai_cac_tieu_chi is True it adds two columns per row, the second showing the
    ''' Xep_loai_ value beside the T total.
    ''' </summary>
    Public Sub TaoBaoCaoTongHopDiemRenLuyen_HocKy(ByVal c1r As C1.C1Report.C1Report, ByVal ReportName As String, _
                                    ByVal DataReport As DataView, ByVal dtTieuChi As DataTable, _
                                    ByVal PhanLoaiKetQuaRenLuyen As String, _
                                ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, _
                                ByVal Tieu_de3 As String, ByVal Tieu_de4 As String, Optional ByVal hien_thi_xep_lai_cac_tieu_chi As Boolean = False)
        ' The base layout is built even when dtTieuChi is empty, so an empty criteria table gives
        ' the report with no added columns.
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, Tieu_de4)
        ' The row-count guard also stops the width divisions below from running with a zero
        ' divisor.
        If dtTieuChi.Rows.Count > 0 Then
            Dim AddField As C1.C1Report.Field
            Dim PositionField As Integer
            Dim WidthField As Integer
            Dim i As Integer
            Dim Ghi_chu_ten_mon_hoc As String
            ' When the report has Le_trai and Do_rong fields, their left edge and width set the
            ' band the criteria share. Assigning the Double quotient to an Integer rounds it, e.g.
            ' a Do_rong width of 4500 over 4 rows gives 1125.
            If c1r.Fields.Contains("Le_trai") = True Then
                PositionField = c1r.Fields("Le_trai").Left
                WidthField = c1r.Fields("Do_rong").Width / dtTieuChi.Rows.Count

            Else
                ' Without those fields a fixed band is used, starting at 6034 with 4586 to share:
                ' 3 criteria give 4586 / 3 = 1528.67, rounded to 1529 per column.
                PositionField = 6034
                WidthField = 4586 / dtTieuChi.Rows.Count
            End If
            ' With the rating column each criterion needs two slots in the same band, so the
            ' already rounded width is halved. 1529 / 2 = 764.5 becomes 764, because conversion to
            ' Integer rounds halves to even.
            If hien_thi_xep_lai_cac_tieu_chi = True Then
                WidthField = WidthField / 2
            End If

            Ghi_chu_ten_mon_hoc = ""
            Ghi_chu_ten_mon_hoc = "Ghi chú tên học phần: " & vbCrLf

            ' Each pass lays out one criterion at the current PositionField and then moves right,
            ' so columns appear in the row order of dtTieuChi.
            For i = 0 To dtTieuChi.Rows.Count - 1
                'Tạo các field cho vùng header
                With c1r.Sections(C1.C1Report.SectionTypeEnum.PageHeader)
                    ' Header label, offset 30 from the slot's left edge and full header height
                    ' 1335. It is named '2' plus the ID, while the detail cell is '1' plus the ID
                    ' and the separator uses the bare ID.
                    AddField = .Fields.Add("2" & dtTieuChi.Rows(i).Item("ID_loai_RL").ToString, CType(dtTieuChi.Rows(i).Item("Ky_hieu"), String), PositionField + 30, 0, WidthField, 1335)
                    AddField.Align = CType(7, C1.C1Report.FieldAlignEnum)
                    AddField.Font.Name = "Times New Roman"
                    AddField.Font.Size = 12
                    AddField.Font.Bold = True

                    ' A 5-wide field with a forward slant draws a near-vertical line at the slot's
                    ' right edge, acting as the header column separator.
                    AddField = .Fields.Add(dtTieuChi.Rows(i).Item("ID_loai_RL").ToString,
                    "", PositionField + WidthField, 0, 5, 1335)
                    AddField.LineSlant = C1.C1Report.LineSlantEnum.Forward
                    AddField.LineWidth = 5
                    AddField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    AddField.BorderColor = Drawing.Color.Black
                    ' The rating header goes in the next slot, PositionField + WidthField, with
                    ' its own separator at the right end of that second slot.
                    If hien_thi_xep_lai_cac_tieu_chi = True Then
                        AddField = .Fields.Add("2" & dtTieuChi.Rows(i).Item("ID_loai_RL").ToString, "XL " & dtTieuChi.Rows(i).Item("Ky_hieu"), PositionField + 30 + WidthField, 0, WidthField, 1335)
                        AddField.Align = CType(7, C1.C1Report.FieldAlignEnum)
                        AddField.Font.Name = "Times New Roman"
                        AddField.Font.Size = 12
                        AddField.Font.Bold = True

                        AddField = .Fields.Add(dtTieuChi.Rows(i).Item("ID_loai_RL").ToString,
                        "", PositionField + WidthField + WidthField, 0, 5, 1335)
                        AddField.LineSlant = C1.C1Report.LineSlantEnum.Forward
                        AddField.LineWidth = 5
                        AddField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                        AddField.BorderColor = Drawing.Color.Black

                    End If

                End With

                'Tạo các field cho vùng tổng
                With c1r.Sections(C1.C1Report.SectionTypeEnum.Detail)
                    ' Since the field is calculated, its text ('T' plus the ID) is evaluated as an
                    ' expression for each record. The data view must therefore have a column of
                    ' that name, e.g. T5 for ID_loai_RL 5.
                    AddField = .Fields.Add("1" & dtTieuChi.Rows(i).Item("ID_loai_RL").ToString, "T" & dtTieuChi.Rows(i).Item("ID_loai_RL").ToString, PositionField + 30, 0, WidthField, 340)
                    AddField.Calculated = True
                    AddField.Align = CType(7, C1.C1Report.FieldAlignEnum)
                    AddField.Font.Name = "Times New Roman"
                    AddField.Font.Size = 12

                    ' The detail separator sits at the same x as the header one, so the line
                    ' carries on down through every row; height 340 matches the detail cell.
                    AddField = .Fields.Add(CType(dtTieuChi.Rows(i).Item("Ky_hieu"), String),
                    "", PositionField + WidthField, 0, 5, 340)
                    AddField.LineSlant = C1.C1Report.LineSlantEnum.Forward
                    AddField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    AddField.BorderColor = Drawing.Color.Black
                    If hien_thi_xep_lai_cac_tieu_chi = True Then
                        ' Shows each record's Xep_loai_ plus ID column in the second slot, again
                        ' as an expression that needs a matching column in the data.
                        AddField = .Fields.Add("1" & dtTieuChi.Rows(i).Item("ID_loai_RL").ToString, "Xep_loai_" & dtTieuChi.Rows(i).Item("ID_loai_RL").ToString, PositionField + 30 + WidthField, 0, WidthField, 340)
                        AddField.Calculated = True
                        AddField.Align = CType(7, C1.C1Report.FieldAlignEnum)
                        AddField.Font.Name = "Times New Roman"
                        AddField.Font.Size = 12
                        AddField = .Fields.Add(CType(dtTieuChi.Rows(i).Item("Ky_hieu"), String),
                            "", PositionField + WidthField + WidthField, 0, 5, 340)
                        AddField.LineSlant = C1.C1Report.LineSlantEnum.Forward
                        AddField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                        AddField.BorderColor = Drawing.Color.Black
                    End If
                End With
                ' The step must match the slots used in this pass: with 764-wide slots the next
                ' criterion starts 1528 further right, and without the rating column 1529 further.
                If hien_thi_xep_lai_cac_tieu_chi = True Then
                    PositionField = PositionField + (WidthField * 2)
                Else
                    PositionField = PositionField + WidthField
                End If


                ' The footer must contain a field named PhanLoaiKetQuaHocTap; its text is set on
                ' every pass, though the value never changes inside the loop.
                c1r.Sections(C1.C1Report.SectionTypeEnum.Footer).Fields("PhanLoaiKetQuaHocTap").Text = PhanLoaiKetQuaRenLuyen

            Next

        End If
    End Sub

    ''' <summary>
    ''' Same column layout as TaoBaoCaoTongHopDiemRenLuyen_HocKy, but on a fixed band starting at
    ''' 6034 with 1361 to share and a shorter header height of 645. It fills a footer field named
    ''' PhanLoaiKetQuaRenLuyen.
    ''' </summary>
    Public Sub TaoBaoCaoTongHopDiemRenLuyen_HocKy_A4Doc(ByVal c1r As C1.C1Report.C1Report, ByVal ReportName As String, _
                                    ByVal DataReport As DataView, ByVal dtTieuChi As DataTable, _
                                    ByVal PhanLoaiKetQuaRenLuyen As String, _
                                ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, _
                                ByVal Tieu_de3 As String, ByVal Tieu_de4 As String, Optional ByVal Hien_thi_xep_lai_cac_tieu_chi As Boolean = False)
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, Tieu_de4)
        If dtTieuChi.Rows.Count > 0 Then
            Dim AddField As C1.C1Report.Field
            Dim PositionField As Integer
            Dim WidthField As Integer
            Dim i As Integer
            Dim Ghi_chu_ten_mon_hoc As String

            ' Here the slot count is doubled before the division, so rounding happens once. With 3
            ' criteria and the rating column, 1361 / 6 = 226.83 gives 227 per slot; without it,
            ' 1361 / 3 = 453.67 gives 454.
            If Hien_thi_xep_lai_cac_tieu_chi = True Then
                WidthField = 1361 / (dtTieuChi.Rows.Count * 2)
            Else
                WidthField = 1361 / dtTieuChi.Rows.Count
            End If

            ' The start is fixed; this routine never reads Le_trai or Do_rong.
            PositionField = 6034
            Ghi_chu_ten_mon_hoc = ""
            Ghi_chu_ten_mon_hoc = "Ghi chú tên học phần: " & vbCrLf

            For i = 0 To dtTieuChi.Rows.Count - 1
                'Tạo các field cho vùng header
                With c1r.Sections(C1.C1Report.SectionTypeEnum.PageHeader)
                    ' The header height is 645 here, and the header separators below use the same
                    ' height so they span the whole label.
                    AddField = .Fields.Add("2" & dtTieuChi.Rows(i).Item("ID_loai_RL").ToString, CType(dtTieuChi.Rows(i).Item("Ky_hieu"), String), PositionField + 30, 0, WidthField, 645)
                    AddField.Align = CType(7, C1.C1Report.FieldAlignEnum)
                    AddField.Font.Name = "Times New Roman"
                    AddField.Font.Size = 12
                    AddField.Font.Bold = True


                    AddField = .Fields.Add(dtTieuChi.Rows(i).Item("ID_loai_RL").ToString,
                    "", PositionField + WidthField, 0, 5, 645)
                    AddField.LineSlant = C1.C1Report.LineSlantEnum.Forward
                    AddField.LineWidth = 5
                    AddField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    AddField.BorderColor = Drawing.Color.Black
                    If Hien_thi_xep_lai_cac_tieu_chi = True Then
                        AddField = .Fields.Add("2" & dtTieuChi.Rows(i).Item("ID_loai_RL").ToString, "XL " & dtTieuChi.Rows(i).Item("Ky_hieu"), PositionField + 30 + WidthField, 0, WidthField, 645)
                        AddField.Align = CType(7, C1.C1Report.FieldAlignEnum)
                        AddField.Font.Name = "Times New Roman"
                        AddField.Font.Size = 12
                        AddField.Font.Bold = True


                        AddField = .Fields.Add(dtTieuChi.Rows(i).Item("ID_loai_RL").ToString,
                        "", PositionField + WidthField + WidthField, 0, 5, 645)
                        AddField.LineSlant = C1.C1Report.LineSlantEnum.Forward
                        AddField.LineWidth = 5
                        AddField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                        AddField.BorderColor = Drawing.Color.Black
                    End If

                End With

                'Tạo các field cho vùng tổng
                With c1r.Sections(C1.C1Report.SectionTypeEnum.Detail)
                    ' Detail cells match the other semester routine: a calculated T plus ID
                    ' expression in the first slot, and Xep_loai_ plus ID in the second when
                    ' rating columns are shown.
                    AddField = .Fields.Add("1" & dtTieuChi.Rows(i).Item("ID_loai_RL").ToString, "T" & dtTieuChi.Rows(i).Item("ID_loai_RL").ToString, PositionField + 30, 0, WidthField, 340)
                    AddField.Calculated = True
                    AddField.Align = CType(7, C1.C1Report.FieldAlignEnum)
                    AddField.Font.Name = "Times New Roman"
                    AddField.Font.Size = 12


                    AddField = .Fields.Add(CType(dtTieuChi.Rows(i).Item("Ky_hieu"), String),
                    "", PositionField + WidthField, 0, 5, 340)
                    AddField.LineSlant = C1.C1Report.LineSlantEnum.Forward
                    AddField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    AddField.BorderColor = Drawing.Color.Black
                    If Hien_thi_xep_lai_cac_tieu_chi = True Then
                        AddField = .Fields.Add("1" & dtTieuChi.Rows(i).Item("ID_loai_RL").ToString, "Xep_loai_" & dtTieuChi.Rows(i).Item("ID_loai_RL").ToString, PositionField + 30 + WidthField, 0, WidthField, 340)
                        AddField.Calculated = True
                        AddField.Align = CType(7, C1.C1Report.FieldAlignEnum)
                        AddField.Font.Name = "Times New Roman"
                        AddField.Font.Size = 12


                        AddField = .Fields.Add(CType(dtTieuChi.Rows(i).Item("Ky_hieu"), String),
                        "", PositionField + WidthField + WidthField, 0, 5, 340)
                        AddField.LineSlant = C1.C1Report.LineSlantEnum.Forward
                        AddField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                        AddField.BorderColor = Drawing.Color.Black
                    End If
                End With
                ' Advancing two slots when ratings are shown keeps the next criterion clear of the
                ' rating column: 227 * 2 = 454 per criterion.
                If Hien_thi_xep_lai_cac_tieu_chi = True Then
                    PositionField = PositionField + (WidthField * 2)
                Else
                    PositionField = PositionField + WidthField
                End If

                ' The footer field name here differs from the other semester routine, so the
                ' report must contain a field named PhanLoaiKetQuaRenLuyen.
                c1r.Sections(C1.C1Report.SectionTypeEnum.Footer).Fields("PhanLoaiKetQuaRenLuyen").Text = PhanLoaiKetQuaRenLuyen

            Next


        End If
    End Sub

    ''' <summary>
    ''' Adds one column for each column of dtNam, labelled with the period number taken from the
    ''' column name and with the value in dtNam's first row. Ky chooses between 'Kỳ thứ ' with
    ''' Tong_diem_ky and 'Năm thứ ' with Tong_diem_nam.
    ''' </summary>
    Public Sub TaoBaoCaoTongHopDiemRenLuyen_Toan_khoa(ByVal c1r As C1.C1Report.C1Report, ByVal ReportName As String, _
            ByVal DataReport As DataView, ByVal Ky As Boolean, ByVal dtNam As DataTable, _
            ByVal PhanLoaiKetQuaRenLuyen As String, _
        ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, _
        ByVal Tieu_de3 As String, ByVal Tieu_de4 As String)
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, Tieu_de4)
        ' This routine counts columns, not rows: each column of dtNam is one period, and its first
        ' row supplies the second header line.
        If dtNam.Columns.Count > 0 Then
            Dim AddField As C1.C1Report.Field
            Dim PositionField As Integer
            Dim WidthField As Integer
            Dim i As Integer
            Dim Ghi_chu_ten_mon_hoc As String
            Dim Ten_Chuxthu As String
            Dim Ten_Field_DiemTB As String
            Dim Chu_xthu As Integer
            Dim j As Integer
            ' 6656 is shared evenly from a start of 6034, e.g. 4 columns give 1664 each.
            WidthField = 6656 / dtNam.Columns.Count
            PositionField = 6034
            Ghi_chu_ten_mon_hoc = ""
            Ghi_chu_ten_mon_hoc = "Ghi chú tên học phần: " & vbCrLf

            Ten_Chuxthu = ""
            Ten_Field_DiemTB = ""
            ' Ten_Chuxthu prefixes the header label, and Ten_Field_DiemTB names both the fields
            ' and the data column that each detail cell reads.
            If Ky = True Then
                Ten_Chuxthu = "Kỳ thứ "
                Ten_Field_DiemTB = "Tong_diem_ky"
            Else
                Ten_Chuxthu = "Năm thứ "
                Ten_Field_DiemTB = "Tong_diem_nam"

            End If

            For i = 0 To dtNam.Columns.Count - 1
                ' Mid from position 2 drops the first character of the column name and CInt parses
                ' the rest, so a column named K3 gives 3. A remainder that is not numeric makes
                ' CInt throw.
                Chu_xthu = CInt(Mid(CStr(dtNam.Columns(i).ColumnName.ToString), 2))
                'Tạo các field cho vùng header
                With c1r.Sections(C1.C1Report.SectionTypeEnum.PageHeader)
                    ' First header line, height 885: with Ky True and number 3 it reads 'Kỳ thứ 3'
                    ' and is named 2Tong_diem_ky3.
                    AddField = .Fields.Add("2" & Ten_Field_DiemTB & CStr(Chu_xthu), Ten_Chuxthu & CStr(Chu_xthu), PositionField + 30, 0, WidthField, 885)
                    AddField.Align = CType(7, C1.C1Report.FieldAlignEnum)
                    AddField.Font.Name = "Times New Roman"
                    AddField.Font.Size = 12
                    AddField.Font.Bold = True
                    ' The second header line, at y 915, shows dtNam's first-row value for this
                    ' column, so dtNam must have at least one row or Rows(0) fails.
                    AddField = .Fields.Add("3" & Ten_Field_DiemTB & CStr(Chu_xthu), CType(dtNam.Rows(0).Item(i), String), PositionField + 30, 915, WidthField, 360)
                    AddField.Align = CType(7, C1.C1Report.FieldAlignEnum)
                    AddField.Font.Name = "Times New Roman"
                    AddField.Font.Size = 12
                    AddField.Font.Bold = True
                    ' The separator spans the full 1335 height, covering both header lines; the
                    ' second one ends at 915 + 360 = 1275.
                    AddField = .Fields.Add(CType(Ten_Field_DiemTB & CStr(Chu_xthu), String),
                    "", PositionField + WidthField, 0, 5, 1335)
                    AddField.LineSlant = C1.C1Report.LineSlantEnum.Forward
                    AddField.LineWidth = 5
                    AddField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    AddField.BorderColor = Drawing.Color.Black

                End With

                With c1r.Sections(C1.C1Report.SectionTypeEnum.Detail)
                    ' Calculated expression such as Tong_diem_ky3, so the data view needs one such
                    ' column for each column of dtNam.
                    AddField = .Fields.Add("1" & Ten_Field_DiemTB & CStr(Chu_xthu), Ten_Field_DiemTB & CStr(Chu_xthu), PositionField + 30, 0, WidthField, 340)
                    AddField.Calculated = True
                    AddField.Align = CType(7, C1.C1Report.FieldAlignEnum)
                    AddField.Font.Name = "Times New Roman"
                    AddField.Font.Size = 12

                    AddField = .Fields.Add(CType(Ten_Field_DiemTB & CStr(Chu_xthu), String),
                    "", PositionField + WidthField, 0, 5, 340)
                    AddField.LineSlant = C1.C1Report.LineSlantEnum.Forward
                    AddField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    AddField.BorderColor = Drawing.Color.Black

                End With
                ' Each period takes a single slot, so the step is one width.
                PositionField = PositionField + WidthField

                ' The report must contain a footer field named PhanLoaiKetQuaHocTap.
                c1r.Sections(C1.C1Report.SectionTypeEnum.Footer).Fields("PhanLoaiKetQuaHocTap").Text = PhanLoaiKetQuaRenLuyen

            Next

        End If
    End Sub

    ''' <summary>
    ''' Adds one heading for each rating row of dtXepLoai, split into count and percentage halves.
    ''' The detail expressions are keyed by ID_xep_loai.
    ''' </summary>
    Public Sub TaoBaoCaoPhanLoaiRenLuyen(ByVal c1r As C1.C1Report.C1Report, ByVal ReportName As String, _
                                      ByVal DataReport As DataView, ByVal dtXepLoai As DataTable, _
                                ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, _
                                ByVal Tieu_de3 As String, ByVal Tieu_de4 As String)
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, Tieu_de4)
        ' With no rating rows no columns are added and the width is never divided by zero.
        If dtXepLoai.Rows.Count > 0 Then
            Dim AddField As C1.C1Report.Field
            Dim PositionField As Integer
            Dim WidthField As Integer
            Dim WidthFieldSL As Integer
            Dim i As Integer
            Dim Ghi_chu_ten_mon_hoc As String

            ' 12079 is shared from a start of 4005: 5 ratings give 12079 / 5 = 2415.8, rounded to
            ' 2416, so the five headings total 12080.
            WidthField = 12079 / dtXepLoai.Rows.Count
            PositionField = 4005
            ' Each heading splits into SL and % halves: 2416 / 2 = 1208.
            WidthFieldSL = WidthField / 2
            Ghi_chu_ten_mon_hoc = ""
            Ghi_chu_ten_mon_hoc = "Ghi chú tên học phần: " & vbCrLf

            For i = 0 To dtXepLoai.Rows.Count - 1
                'Tạo các field cho vùng header
                With c1r.Sections(C1.C1Report.SectionTypeEnum.PageHeader)
                    AddField = .Fields.Add("2" & dtXepLoai.Rows(i).Item("ID_xep_loai").ToString, CType(dtXepLoai.Rows(i).Item("Xep_loai"), String), PositionField + 30, 0, WidthField, 1335)
                    AddField.Align = CType(7, C1.C1Report.FieldAlignEnum)
                    AddField.Font.Name = "Times New Roman"
                    AddField.Font.Size = 12
                    AddField.Font.Bold = True
                    ' The SL label fills the left half of the sub-header strip, which starts at y
                    ' 915 with height 360.
                    AddField = .Fields.Add("3" & dtXepLoai.Rows(i).Item("ID_xep_loai").ToString, "SL", PositionField + 30, 915, WidthFieldSL, 360)
                    AddField.Align = CType(7, C1.C1Report.FieldAlignEnum)
                    AddField.Font.Name = "Times New Roman"
                    AddField.Font.Size = 12
                    AddField.Font.Bold = True
                    ' A short separator between the SL and % halves starts at y 915 with height
                    ' 450, so it does not cross the rating name above.
                    AddField = .Fields.Add(dtXepLoai.Rows(i).Item("ID_xep_loai").ToString,
                    "", PositionField + WidthFieldSL, 915, 5, 900 / 2)
                    AddField.LineSlant = C1.C1Report.LineSlantEnum.Forward
                    AddField.LineWidth = 5
                    AddField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    AddField.BorderColor = Drawing.Color.Black
                    ' The % label fills the right half, starting at PositionField + 30 +
                    ' WidthFieldSL.
                    AddField = .Fields.Add("4" & dtXepLoai.Rows(i).Item("ID_xep_loai").ToString, "%", PositionField + 30 + WidthFieldSL, 915, WidthFieldSL, 360)
                    AddField.Align = CType(7, C1.C1Report.FieldAlignEnum)
                    AddField.Font.Name = "Times New Roman"
                    AddField.Font.Size = 12
                    AddField.Font.Bold = True
                    ' A full-height separator closes the whole rating heading at PositionField +
                    ' WidthField.
                    AddField = .Fields.Add(dtXepLoai.Rows(i).Item("ID_xep_loai").ToString,
                    "", PositionField + WidthField, 0, 5, 1335)
                    AddField.LineSlant = C1.C1Report.LineSlantEnum.Forward
                    AddField.LineWidth = 5
                    AddField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    AddField.BorderColor = Drawing.Color.Black

                End With

                With c1r.Sections(C1.C1Report.SectionTypeEnum.Detail)
                    ' Count cell: a calculated expression of SL plus the ID, e.g. SL2 for
                    ' ID_xep_loai 2, which must be a column of the data view.
                    AddField = .Fields.Add("1" & "SL" & dtXepLoai.Rows(i).Item("ID_xep_loai").ToString, "SL" & dtXepLoai.Rows(i).Item("ID_xep_loai").ToString, PositionField + 30, 0, WidthFieldSL, 340)
                    AddField.Calculated = True
                    AddField.Align = CType(7, C1.C1Report.FieldAlignEnum)
                    AddField.Font.Name = "Times New Roman"
                    AddField.Font.Size = 12
                    AddField = .Fields.Add(CType(dtXepLoai.Rows(i).Item("ID_xep_loai"), String),
                    "", PositionField + WidthFieldSL, 0, 5, 340)
                    AddField.LineSlant = C1.C1Report.LineSlantEnum.Forward
                    AddField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    AddField.BorderColor = Drawing.Color.Black
                    ' Percentage cell: the expression PT plus the ID in the right half, bounded by
                    ' the separator at the heading's right edge.
                    AddField = .Fields.Add("1" & "PT" & dtXepLoai.Rows(i).Item("ID_xep_loai").ToString, "PT" & dtXepLoai.Rows(i).Item("ID_xep_loai").ToString, PositionField + 30 + WidthFieldSL, 0, WidthFieldSL, 340)
                    AddField.Calculated = True
                    AddField.Align = CType(7, C1.C1Report.FieldAlignEnum)
                    AddField.Font.Name = "Times New Roman"
                    AddField.Font.Size = 12
                    AddField = .Fields.Add(CType(dtXepLoai.Rows(i).Item("ID_xep_loai"), String),
                    "", PositionField + WidthField, 0, 5, 340)
                    AddField.LineSlant = C1.C1Report.LineSlantEnum.Forward
                    AddField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    AddField.BorderColor = Drawing.Color.Black

                End With
                ' Advances by the full heading width, which already covers both halves.
                PositionField = PositionField + WidthField


            Next

        End If
    End Sub
    ''' <summary>
    ''' Same header layout as TaoBaoCaoPhanLoaiRenLuyen, but the detail cells read columns named by
    ''' position rather than by ID. The row order of dtXepLoai must therefore match the numbering of
    ''' those data columns.
    ''' </summary>
    Public Sub TaoBaoCaoPhanLoaiDiemRenLuyen(ByVal c1r As C1.C1Report.C1Report, ByVal ReportName As String, _
                                      ByVal DataReport As DataView, ByVal dtXepLoai As DataTable, _
                                ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, _
                                ByVal Tieu_de3 As String, ByVal Tieu_de4 As String)
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, Tieu_de4)
        If dtXepLoai.Rows.Count > 0 Then
            Dim AddField As C1.C1Report.Field
            Dim PositionField As Integer
            Dim WidthField As Integer
            Dim WidthFieldSL As Integer
            Dim i As Integer
            Dim Ghi_chu_ten_mon_hoc As String

            ' Same band and split as the previous routine: 4 ratings give 12079 / 4 = 3019.75,
            ' rounded to 3020, with halves of 1510.
            WidthField = 12079 / dtXepLoai.Rows.Count
            PositionField = 4005
            WidthFieldSL = WidthField / 2
            Ghi_chu_ten_mon_hoc = ""
            Ghi_chu_ten_mon_hoc = "Ghi chú tên học phần: " & vbCrLf

            For i = 0 To dtXepLoai.Rows.Count - 1
                'Tạo các field cho vùng header
                With c1r.Sections(C1.C1Report.SectionTypeEnum.PageHeader)
                    AddField = .Fields.Add("2" & dtXepLoai.Rows(i).Item("ID_xep_loai").ToString, CType(dtXepLoai.Rows(i).Item("Xep_loai"), String), PositionField + 30, 0, WidthField, 1335)
                    AddField.Align = CType(7, C1.C1Report.FieldAlignEnum)
                    AddField.Font.Name = "Times New Roman"
                    AddField.Font.Size = 12
                    AddField.Font.Bold = True
                    AddField = .Fields.Add("3" & dtXepLoai.Rows(i).Item("ID_xep_loai").ToString, "SL", PositionField + 30, 915, WidthFieldSL, 360)
                    AddField.Align = CType(7, C1.C1Report.FieldAlignEnum)
                    AddField.Font.Name = "Times New Roman"
                    AddField.Font.Size = 12
                    AddField.Font.Bold = True
                    AddField = .Fields.Add(dtXepLoai.Rows(i).Item("ID_xep_loai").ToString,
                    "", PositionField + WidthFieldSL, 915, 5, 900 / 2)
                    AddField.LineSlant = C1.C1Report.LineSlantEnum.Forward
                    AddField.LineWidth = 5
                    AddField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    AddField.BorderColor = Drawing.Color.Black
                    AddField = .Fields.Add("4" & dtXepLoai.Rows(i).Item("ID_xep_loai").ToString, "%", PositionField + 30 + WidthFieldSL, 915, WidthFieldSL, 360)
                    AddField.Align = CType(7, C1.C1Report.FieldAlignEnum)
                    AddField.Font.Name = "Times New Roman"
                    AddField.Font.Size = 12
                    AddField.Font.Bold = True
                    AddField = .Fields.Add(dtXepLoai.Rows(i).Item("ID_xep_loai").ToString,
                    "", PositionField + WidthField, 0, 5, 1335)
                    AddField.LineSlant = C1.C1Report.LineSlantEnum.Forward
                    AddField.LineWidth = 5
                    AddField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    AddField.BorderColor = Drawing.Color.Black

                End With

                With c1r.Sections(C1.C1Report.SectionTypeEnum.Detail)
                    ' The column name is built from i + 1, so the first row of dtXepLoai reads
                    ' Tong_so_sv_XL1 and the third reads Tong_so_sv_XL3, whatever their
                    ' ID_xep_loai values.
                    AddField = .Fields.Add("1" & "Tong_so_sv_XL" & CStr(i + 1).ToString, "Tong_so_sv_XL" & CStr(i + 1).ToString, PositionField + 30, 0, WidthFieldSL, 340)
                    AddField.Calculated = True
                    AddField.Align = CType(7, C1.C1Report.FieldAlignEnum)
                    AddField.Font.Name = "Times New Roman"
                    AddField.Font.Size = 12
                    AddField = .Fields.Add(CType(dtXepLoai.Rows(i).Item("ID_xep_loai"), String),
                    "", PositionField + WidthFieldSL, 0, 5, 340)
                    AddField.LineSlant = C1.C1Report.LineSlantEnum.Forward
                    AddField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    AddField.BorderColor = Drawing.Color.Black
                    ' The percentage cell uses the same position number, Tong_pt_sv_XL plus i + 1,
                    ' placed in the right half.
                    AddField = .Fields.Add("1" & "Tong_pt_sv_XL" & CStr(i + 1).ToString, "Tong_pt_sv_XL" & CStr(i + 1).ToString, PositionField + 30 + WidthFieldSL, 0, WidthFieldSL, 340)
                    AddField.Calculated = True
                    AddField.Align = CType(7, C1.C1Report.FieldAlignEnum)
                    AddField.Font.Name = "Times New Roman"
                    AddField.Font.Size = 12
                    AddField = .Fields.Add(CType(dtXepLoai.Rows(i).Item("ID_xep_loai"), String),
                    "", PositionField + WidthField, 0, 5, 340)
                    AddField.LineSlant = C1.C1Report.LineSlantEnum.Forward
                    AddField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    AddField.BorderColor = Drawing.Color.Black

                End With
                ' The next rating heading starts one full width to the right, e.g. 4005, then
                ' 6421, then 8837 for 2416-wide headings.
                PositionField = PositionField + WidthField


            Next

        End If
    End Sub

End Module
