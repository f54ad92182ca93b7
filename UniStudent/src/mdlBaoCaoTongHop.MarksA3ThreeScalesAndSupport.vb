' Builds wide summary reports on a C1Report in two stages: TaoBaoCaoMau lays out the base report,
' then each routine adds more fields to the page header, detail and footer sections. Two routines
' add one column group per subject. The third adds one column per month. Each routine moves left
' to right with running x positions, adding for each column a header label, a calculated detail
' cell and thin vertical line fields as dividers. The header and detail positions must advance by
' the same amounts, or cells drift away from their headings. Fields already in the report, found
' by name through c1r.Fields, supply fonts and geometry when present; otherwise fixed values are
' used.
Option Strict Off
Option Explicit On
Imports C1.C1Report

Imports System.Drawing
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms

Imports C1.Win.C1FlexGrid
Imports GarviLin.MarkCore.Business
Imports GarviLin.BLL.CommonBLL
Imports GarviLin.MarkCore.Common
Imports GarviLin.MarkCore.Entity
Imports GarviLin.Client.Business
Imports GarviLin.Client.Common
Imports GarviLin.Catalogue.Business
Imports GarviLin.Machine.Business
Imports GarviLin.BLL
Partial Module mdlBaoCaoTongHop
    ''' <summary>
    ''' Adds a three-column group for each subject whose mark column exists and holds at least one
    ''' non-empty value. The header stacks the name or symbol, the credits, and the sub-headings for
    ''' 10-point, 4-point and letter marks. Detail cells use the subject key and its _4 and _C
    ''' variants. When Hien_thi_TBCHT_thang_diem is 0 (the default), the overall average and
    ''' classification fields are pointed at the 10-point columns; any other value points them at
    ''' the 4-point columns.
    ''' </summary>
    Public Sub TaoBaoCaoTongHopDiem_Toan_Khoa_A3_3ThangDiem(ByVal c1r As C1Report, ByVal ReportName As String, ByVal DataReport As DataView, ByVal dtMonHoc As DataTable, ByVal Hien_thi_ten_hp As Boolean, ByVal PhanLoaiKetQuaHocTap As String, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, Optional ByVal Hien_thi_TBCHT_thang_diem As Integer = 0)
        Dim dt As DataTable
        ' The RowFilter set below works on this copy's own default view, so the view passed in as
        ' DataReport and handed to TaoBaoCaoMau is not filtered.
        dt = DataReport.Table.Copy()

        ' Runs before any lookup below, because every later check searches c1r.Fields for existing
        ' fields such as TBCHT, Ten_mon, Ma_sv and 2LHo_ten.
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, "")

        ' In the default mode, the Text of TBCHT, TBCHTTK and Xep_loai is replaced with the
        ' 10-point column names; a field missing from the report is simply left out.
        If c1r.Fields.Contains("TBCHT") And Hien_thi_TBCHT_thang_diem = 0 Then c1r.Fields("TBCHT").Text = "TBCHT10"
        If c1r.Fields.Contains("TBCHTTK") And Hien_thi_TBCHT_thang_diem = 0 Then c1r.Fields("TBCHTTK").Text = "TBCHTTK"
        If c1r.Fields.Contains("Xep_loai") And Hien_thi_TBCHT_thang_diem = 0 Then c1r.Fields("Xep_loai").Text = "Xep_loai10"

        ' In the non-zero mode only TBCHT and Xep_loai switch to 4-point names; TBCHTTK keeps
        ' whatever text it already had.
        If c1r.Fields.Contains("TBCHT") And Hien_thi_TBCHT_thang_diem <> 0 Then c1r.Fields("TBCHT").Text = "TBCHT4"
        If c1r.Fields.Contains("Xep_loai") And Hien_thi_TBCHT_thang_diem <> 0 Then c1r.Fields("Xep_loai").Text = "Xep_loai4"

        ' Xep_loai_tich_luy is rewritten only in the non-zero mode; in the default mode it stays
        ' as it was.
        If c1r.Fields.Contains("Xep_loai_tich_luy") And Hien_thi_TBCHT_thang_diem <> 0 Then c1r.Fields("Xep_loai_tich_luy").Text = "Xep_loai_tich_luy"

        If dtMonHoc.Rows.Count > 0 Then
            Dim Left As Double
            Dim Width As Double
            ' Height of the subject-name row, 885 unless the report has a 2LHo_ten field; the
            ' credits row and the sub-heading row are placed relative to it.
            Dim Height_Name As Double = 885
            If c1r.Fields.Contains("2LHo_ten") Then Height_Name = c1r.Fields("2LHo_ten").Height
            ' The loop draws only subjects whose column exists and has a non-empty value. The
            ' groups therefore fill the full 14895 width only when this count matches the number
            ' actually drawn.
            Dim So_mon As Integer = SoMonCoDiem(dtMonHoc, DataReport.Table)
            ' The fixed width is split over the subjects drawn below. For example, 5 subjects
            ' give 2979 per group and 993 per sub-column.
            Width = 14895 / So_mon
            ' Groups start at x 6034 and each one moves Left right by Width.
            Left = 6034
            Dim Left2 As Double
            ' Left2 steps through the three sub-columns of a group. In the header it starts at
            ' Left. It is reset to Left before the detail cells and ends at Left + Width, which is
            ' the next group's Left, so the next subject's header also starts in the right place.
            Left2 = Left
            Dim Width2 As Double = Width / 3
            Dim GhiChu2 As String = ""
            ' Legend text for the footer. Entries are joined by tabs and used only when symbols
            ' are shown instead of names.
            GhiChu2 = "Ghi chú tên học phần: " & vbNewLine
            For i As Integer = 0 To dtMonHoc.Rows.Count - 1
                ' Subject key: "M" + ID_mon + "_" + So_hoc_trinh with commas turned into
                ' underscores. For example, ID_mon 12 with 2,5 credits gives M12_2_5. The same key
                ' names the header fields and the detail bindings.
                If DataReport.Table.Columns.Contains("M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & dtMonHoc.Rows(i)("So_hoc_trinh").ToString.Replace(",", "_")) Then
                    ' Keeps only rows where this subject's column is not an empty string. A
                    ' subject with no such row gets no group and does not advance Left.
                    dt.DefaultView.RowFilter = "[M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & dtMonHoc.Rows(i)("So_hoc_trinh").ToString.Replace(",", "_") & "]<>''"
                    If dt.DefaultView.Count > 0 Then
                        GhiChu2 += dtMonHoc.Rows(i)("Ky_hieu") & ": " & dtMonHoc.Rows(i)("Ten_mon") & vbTab
                        With c1r.Sections(SectionTypeEnum.PageHeader)
                            Dim f01 As Field
                            ' Shows the full subject name when Hien_thi_ten_hp is set, and
                            ' otherwise the symbol, whose meaning then goes into the footer
                            ' legend.
                            If Hien_thi_ten_hp Then
                                f01 = .Fields.Add("2M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & dtMonHoc.Rows(i)("So_hoc_trinh").ToString.Replace(",", "_"), dtMonHoc.Rows(i)("Ten_mon"), Left, 0, Width, Height_Name)
                                f01.Align = FieldAlignEnum.CenterCenter
                            Else
                                f01 = .Fields.Add("2M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & dtMonHoc.Rows(i)("So_hoc_trinh").ToString.Replace(",", "_"), dtMonHoc.Rows(i)("Ky_hieu"), Left, 0, Width, Height_Name)
                                f01.Align = FieldAlignEnum.CenterCenter
                            End If
                            ' Copies font and text direction from an existing Ten_mon field so
                            ' added headings match it; otherwise falls back to Times New Roman 11
                            ' bold.
                            If c1r.Fields.Contains("Ten_mon") Then
                                f01.Font.Name = c1r.Fields("Ten_mon").Font.Name
                                f01.Font.Size = c1r.Fields("Ten_mon").Font.Size
                                f01.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                                f01.TextDirection = c1r.Fields("Ten_mon").TextDirection
                            Else
                                f01.Font.Name = "Times New Roman"
                                f01.Font.Size = 11
                                f01.Font.Bold = True
                            End If
                            ' The credits row sits directly under the name row at y Height_Name,
                            ' spans the whole group and is 360 high.
                            f01 = .Fields.Add("3M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & dtMonHoc.Rows(i)("So_hoc_trinh").ToString.Replace(",", "_"), dtMonHoc.Rows(i)("So_hoc_trinh"), Left, Height_Name, Width, 360)
                            f01.Align = FieldAlignEnum.CenterCenter
                            If c1r.Fields.Contains("Ten_mon") Then
                                f01.Font.Name = c1r.Fields("Ten_mon").Font.Name
                                f01.Font.Size = c1r.Fields("Ten_mon").Font.Size
                                f01.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                                f01.TextDirection = c1r.Fields("Ten_mon").TextDirection
                            Else
                                f01.Font.Name = "Times New Roman"
                                f01.Font.Size = 11
                                f01.Font.Bold = True
                            End If

                            ' The three sub-headings sit at y Height_Name + 465, each Width2 wide.
                            ' A 15-wide vertical line field is drawn at each Left2 step between
                            ' them.
                            f01 = .Fields.Add("3Thang10", "Thang 10", Left2, Height_Name + 465, Width2, 465)
                            f01.Align = FieldAlignEnum.CenterCenter
                            f01.Font.Name = "Times New Roman"
                            f01.Font.Size = 9.5
                            f01.Font.Bold = True
                            Left2 += Width2
                            f01 = .Fields.Add("M", "", Left2, Height_Name + 465, 15, 465)
                            f01.LineSlant = LineSlantEnum.Vertical
                            f01.LineWidth = 15
                            f01.BorderStyle = BorderStyleEnum.Solid
                            f01.BorderColor = Color.Black
                            f01 = .Fields.Add("3Thang4", "Thang 4", Left2, Height_Name + 465, Width2, 465)
                            f01.Align = FieldAlignEnum.CenterCenter
                            f01.Font.Name = "Times New Roman"
                            f01.Font.Size = 9.5
                            f01.Font.Bold = True
                            Left2 += Width2
                            f01 = .Fields.Add("M", "", Left2, Height_Name + 465, 15, 465)
                            f01.LineSlant = LineSlantEnum.Vertical
                            f01.LineWidth = 15
                            f01.BorderStyle = BorderStyleEnum.Solid
                            f01.BorderColor = Color.Black
                            f01 = .Fields.Add("3Thangchu", "Điểm chữ", Left2, Height_Name + 465, Width2, 465)
                            f01.Align = FieldAlignEnum.CenterCenter
                            f01.Font.Name = "Times New Roman"
                            f01.Font.Size = 9.5
                            f01.Font.Bold = True
                            Left2 += Width2
                            ' Right border of the whole group, drawn at Left + Width over the full
                            ' page header height.
                            f01 = .Fields.Add("M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & dtMonHoc.Rows(i)("So_hoc_trinh").ToString.Replace(",", "_"), "", Left + Width, 0, 15, .Height)
                            f01.LineSlant = LineSlantEnum.Vertical
                            f01.LineWidth = 15
                            f01.BorderStyle = BorderStyleEnum.Solid
                            f01.BorderColor = Color.Black
                        End With
                        ' Detail cells repeat the header's Left2 stepping, so each value sits
                        ' under its sub-heading.
                        With c1r.Sections(SectionTypeEnum.Detail)
                            Dim f01 As Field
                            Left2 = Left
                            ' The cell's text is the subject key and it is calculated, so it shows
                            ' that column's value for each row. The next two cells use the key
                            ' with _4 and with _C.
                            f01 = .Fields.Add("1M", "M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & dtMonHoc.Rows(i)("So_hoc_trinh").ToString.Replace(",", "_"), Left2, 0, Width2, 340)
                            f01.Calculated = True
                            f01.Align = FieldAlignEnum.CenterCenter
                            ' Detail font follows an existing Ma_sv field if the report has one,
                            ' otherwise Times New Roman 10.
                            If c1r.Fields.Contains("Ma_sv") Then
                                f01.Font.Name = c1r.Fields("Ma_sv").Font.Name
                                f01.Font.Size = c1r.Fields("Ma_sv").Font.Size
                            Else
                                f01.Font.Name = "Times New Roman"
                                f01.Font.Size = 10
                            End If
                            Left2 += Width2
                            f01 = .Fields.Add(dtMonHoc.Rows(i)("Ten_mon"), "", Left2, 0, 15, 340)
                            f01.LineSlant = LineSlantEnum.Vertical
                            f01.BorderStyle = BorderStyleEnum.Solid
                            f01.LineWidth = 15
                            f01.BorderColor = Color.Black
                            f01 = .Fields.Add("1M", "M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & dtMonHoc.Rows(i)("So_hoc_trinh").ToString.Replace(",", "_") & "_4", Left2, 0, Width2, 340)
                            f01.Calculated = True
                            f01.Align = FieldAlignEnum.CenterCenter
                            If c1r.Fields.Contains("Ma_sv") Then
                                f01.Font.Name = c1r.Fields("Ma_sv").Font.Name
                                f01.Font.Size = c1r.Fields("Ma_sv").Font.Size
                            Else
                                f01.Font.Name = "Times New Roman"
                                f01.Font.Size = 10
                            End If
                            Left2 += Width2
                            f01 = .Fields.Add(dtMonHoc.Rows(i)("Ten_mon"), "", Left2, 0, 15, 340)
                            f01.LineSlant = LineSlantEnum.Vertical
                            f01.BorderStyle = BorderStyleEnum.Solid
                            f01.LineWidth = 15
                            f01.BorderColor = Color.Black
                            f01 = .Fields.Add("1M", "M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & dtMonHoc.Rows(i)("So_hoc_trinh").ToString.Replace(",", "_") & "_C", Left2, 0, Width2, 340)
                            f01.Calculated = True
                            f01.Align = FieldAlignEnum.CenterCenter
                            If c1r.Fields.Contains("Ma_sv") Then
                                f01.Font.Name = c1r.Fields("Ma_sv").Font.Name
                                f01.Font.Size = c1r.Fields("Ma_sv").Font.Size
                            Else
                                f01.Font.Name = "Times New Roman"
                                f01.Font.Size = 10
                            End If
                            Left2 += Width2
                            f01 = .Fields.Add(dtMonHoc.Rows(i)("Ten_mon"), "", Left2, 0, 15, 340)
                            f01.LineSlant = LineSlantEnum.Vertical
                            f01.BorderStyle = BorderStyleEnum.Solid
                            f01.LineWidth = 15
                            f01.BorderColor = Color.Black
                        End With
                        ' Only drawn subjects advance Left, so skipped subjects leave no gap.
                        Left += Width
                    End If
                End If
            Next
            ' The footer is filled once, after all groups. The legend goes in only when symbols
            ' replaced names.
            With c1r.Sections(SectionTypeEnum.Footer)
                If .Fields.Contains("PhanLoaiKetQuaHocTap") Then .Fields("PhanLoaiKetQuaHocTap").Text = PhanLoaiKetQuaHocTap
                If Hien_thi_ten_hp = False Then
                    If .Fields.Contains("GhiChuTenHocPhan") Then .Fields("GhiChuTenHocPhan").Text = GhiChu2
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Adds groups for subjects Tu_mon + 1 through So_mon - 1 of
    ''' clsDiem.MonHoc.ChuongTrinhDaoTaoChiTiet, so So_mon acts as an exclusive end index. dtDiemTH
    ''' decides which columns appear: a subject needs an M{ID_mon} column. Its group has one column
    ''' per grading component that has a T_{ID_mon}_{ID_thanh_phan} column, followed by TBKT, THI
    ''' and TBMH.
    ''' </summary>
    Public Sub TaoBaoCaoTongHopDiem_Hoc_Ky_HienThiDiem_QuaTrinh_A3_Ngang_DayDu_To2(ByVal c1r As C1Report, ByVal ReportName As String, ByVal DataReport As DataView, ByVal Hien_thi_ten_hp As Boolean, ByVal PhanLoaiKetQuaHocTap As String, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Hien_thi_TBCHT_thang_diem As Integer, ByVal clsDiem As DiemTongHop, ByVal So_mon As Integer, ByVal Tu_mon As Integer, ByVal dtDiemTH As DataTable)
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, "")

        Dim So_dau_diem As Double = 0
        Dim So_mon_thi_ket_thuc As Integer = 0 'vi du tieng Anh khong thi ket thuc mon
        Dim So_dau_diem_mon As Integer = 0
        ' First pass: counts slots to size the columns. It must use the same range and the same
        ' column tests as the drawing loop, or the groups will not add up to 15765.
        For i As Integer = Tu_mon + 1 To So_mon - 1
            With clsDiem.MonHoc.ChuongTrinhDaoTaoChiTiet(i)
                For j As Integer = 0 To clsDiem.ThanhPhanDiem.Count - 1
                    ' A component is counted only when the subject also has an M column, matching
                    ' the drawing loop, which skips subjects without one.
                    If dtDiemTH.Columns.Contains("M" & .ID_mon.ToString) AndAlso dtDiemTH.Columns.Contains("T_" & .ID_mon.ToString & "_" & clsDiem.ThanhPhanDiem.ThanhPhanDiem(j).ID_thanh_phan.ToString) Then
                        So_dau_diem += 1
                    End If
                Next
                If dtDiemTH.Columns.Contains("M" & .ID_mon.ToString) Then
                    So_mon_thi_ket_thuc += 1
                End If
            End With
        Next
        ' Each subject with an M column gets three slots (TBKT, THI and TBMH) on top of its
        ' component columns. Subjects without an M column get no slots, as they get no columns.
        So_dau_diem_mon = So_dau_diem + (So_mon_thi_ket_thuc * 3)
        If clsDiem.MonHoc.Count > 0 Then
            ' When no subject in the range has an M column, the slot count is zero and the widths
            ' stay 0, as no columns are drawn. For example, four subjects with
            ' final exams and two component columns each give 8 + 4 * 3 = 20 slots, so each slot
            ' is CInt(15765 / 20) = 788 wide.
            Dim Width As Integer = If(So_dau_diem_mon > 0, CInt(15765 / So_dau_diem_mon), 0)
            ' Three cursors start at 7178, the sum 1380 + 885 + 2880 + 2033. Left tracks subject
            ' headings and credits, Left2 the header cells, and Left3 the detail cells. Each
            ' advances by the group width per subject, so the three stay aligned.
            Dim Left As Integer = 1380 + 885 + 2880 + 2033
            Dim Left2 As Integer = 1380 + 885 + 2880 + 2033
            ' Width2 equals Width. The header steps by Width2 and the detail by Width.
            Dim Width2 As Integer = If(So_dau_diem_mon > 0, CInt(15765 / So_dau_diem_mon), 0)
            Dim Left3 As Integer = 1380 + 885 + 2880 + 2033
            Dim GhiChu2 As String = ""
            ' Legend for the footer, one line per drawn subject.
            GhiChu2 = "Ghi chú tên học phần: " & vbNewLine
            For i As Integer = Tu_mon + 1 To So_mon - 1
                With clsDiem.MonHoc.ChuongTrinhDaoTaoChiTiet(i)
                    If dtDiemTH.Columns.Contains("M" & .ID_mon.ToString) Then
                        ' W grows to the group width, (components + 3) × Width2. For example, two
                        ' components at 788 give W = 3940, so the next subject starts at 7178 +
                        ' 3940 = 11118.
                        Dim W As Integer = 0
                        GhiChu2 += .Ky_hieu & ": " & .Ten_mon & vbNewLine
                        Dim ID_mon As Integer = .ID_mon
                        Dim Ten_mon As String = .Ten_mon.ToString
                        Dim So_hoc_trinh As Double = .So_hoc_trinh
                        With c1r.Sections(SectionTypeEnum.PageHeader)
                            Dim f01 As Field
                            For j As Integer = 0 To clsDiem.ThanhPhanDiem.Count - 1
                                If dtDiemTH.Columns.Contains("T_" & ID_mon.ToString & "_" & clsDiem.ThanhPhanDiem.ThanhPhanDiem(j).ID_thanh_phan.ToString) Then
                                    ' Each present component gets a header cell at y 1155, 525
                                    ' high, labelled with the component's Ky_hieu, and a divider
                                    ' at its right edge.
                                    f01 = .Fields.Add("2T_" & ID_mon.ToString, clsDiem.ThanhPhanDiem.ThanhPhanDiem(j).Ky_hieu, Left2, 1155, Width2, 525)
                                    f01.Align = FieldAlignEnum.CenterCenter
                                    f01.Font.Name = "Times New Roman"
                                    f01.Font.Size = 8
                                    f01.Font.Bold = False
                                    W += Width2
                                    f01 = .Fields.Add("M" & ID_mon.ToString, "", Left2 + Width2, 1155, 15, 525)
                                    f01.LineSlant = LineSlantEnum.Vertical
                                    f01.LineWidth = 15
                                    f01.BorderStyle = BorderStyleEnum.Solid
                                    f01.BorderColor = Color.Black
                                    Left2 += Width2
                                End If
                            Next
                            ' The fixed TBKT, THI and TBMH headings follow the components in that
                            ' order.
                            f01 = .Fields.Add("2T" & ID_mon.ToString, "TBKT", Left2, 1155, Width2, 525)
                            f01.Align = FieldAlignEnum.CenterCenter
                            f01.Font.Name = "Times New Roman"
                            f01.Font.Size = 8
                            f01.Font.Bold = False
                            W += Width2
                            f01 = .Fields.Add("M" & ID_mon.ToString, "", Left2 + Width2, 1155, 15, 525)
                            f01.LineSlant = LineSlantEnum.Vertical
                            f01.LineWidth = 15
                            f01.BorderStyle = BorderStyleEnum.Solid
                            f01.BorderColor = Color.Black
                            Left2 += Width2
                            f01 = .Fields.Add("2M" & ID_mon.ToString, "THI", Left2, 1155, Width2, 525)
                            f01.Align = FieldAlignEnum.CenterCenter
                            f01.Font.Name = "Times New Roman"
                            f01.Font.Size = 8
                            f01.Font.Bold = False
                            W += Width2
                            f01 = .Fields.Add("M" & ID_mon.ToString, "", Left2 + Width2, 1155, 15, 525)
                            f01.LineSlant = LineSlantEnum.Vertical
                            f01.LineWidth = 15
                            f01.BorderStyle = BorderStyleEnum.Solid
                            f01.BorderColor = Color.Black
                            Left2 += Width2
                            f01 = .Fields.Add("2M" & ID_mon.ToString, "TBMH", Left2, 1155, Width2, 525)
                            f01.Align = FieldAlignEnum.CenterCenter
                            f01.Font.Name = "Times New Roman"
                            f01.Font.Size = 8
                            f01.Font.Bold = False
                            W += Width2

                            ' The subject name spans the whole group width from Left in the top
                            ' 1170 band. CanGrow lets a long name take more height.
                            f01 = .Fields.Add("2M" & ID_mon.ToString, Ten_mon, Left, 0, W, 1170)
                            f01.Align = FieldAlignEnum.CenterCenter
                            f01.Font.Name = "Times New Roman"
                            f01.Font.Size = 9
                            f01.Font.Bold = True
                            f01.CanGrow = True
                            ' Left2 still points at the start of TBMH here, so Left2 + Width2 is
                            ' the group's right edge. This divider is 2100 high, covering the
                            ' name, sub-heading and credits rows.
                            f01 = .Fields.Add("M" & ID_mon.ToString, "", Left2 + Width2, 0, 15, 2100)
                            f01.LineSlant = LineSlantEnum.Vertical
                            f01.LineWidth = 15
                            f01.BorderStyle = BorderStyleEnum.Solid
                            f01.BorderColor = Color.Black

                            ' The credits row sits at y 1665, 435 high, spanning the group width.
                            f01 = .Fields.Add("3M" & ID_mon.ToString, So_hoc_trinh, Left, 1665, W, 435)
                            f01.Align = FieldAlignEnum.CenterCenter
                            f01.Font.Name = "Times New Roman"
                            f01.Font.Size = 9
                            f01.Font.Bold = True
                            f01 = .Fields.Add("M" & ID_mon.ToString, "", Left2 + Width2, 0, 15, 1170)
                            f01.LineSlant = LineSlantEnum.Vertical
                            f01.LineWidth = 15
                            f01.BorderStyle = BorderStyleEnum.Solid
                            f01.BorderColor = Color.Black
                            ' This last step moves Left2 past TBMH to the group's end, the same x
                            ' that Left reaches on the next line.
                            Left2 += Width2
                            Left += W
                        End With
                        With c1r.Sections(SectionTypeEnum.Detail)
                            Dim f01 As Field
                            ' Detail cells repeat the header's component test, so each value lands
                            ' under its heading. Each cell starts 30 to the right of the cursor,
                            ' and dividers sit on the cursor steps.
                            For j As Integer = 0 To clsDiem.ThanhPhanDiem.Count - 1
                                If dtDiemTH.Columns.Contains("T_" & ID_mon.ToString & "_" & clsDiem.ThanhPhanDiem.ThanhPhanDiem(j).ID_thanh_phan.ToString) Then
                                    f01 = .Fields.Add("1T_" & ID_mon.ToString & "_" & clsDiem.ThanhPhanDiem.ThanhPhanDiem(j).ID_thanh_phan.ToString, "T_" & ID_mon.ToString & "_" & clsDiem.ThanhPhanDiem.ThanhPhanDiem(j).ID_thanh_phan.ToString, Left3 + 30, 0, Width, 340)
                                    f01.Calculated = True
                                    f01.Align = FieldAlignEnum.CenterCenter
                                    f01.Font.Name = "Times New Roman"
                                    f01.Font.Size = 8
                                    Left3 += Width
                                    f01 = .Fields.Add(Ten_mon, "", Left3, 0, 15, 340)
                                    f01.LineSlant = LineSlantEnum.Vertical
                                    f01.BorderStyle = BorderStyleEnum.Solid
                                    f01.LineWidth = 15
                                    f01.BorderColor = Color.Black
                                End If
                            Next
                            ' The TBKT cell shows T{ID}_TBCBP, the THI cell T{ID}Thi, and the TBMH
                            ' cell M{ID}.
                            f01 = .Fields.Add("1M" & ID_mon.ToString, "T" & ID_mon.ToString & "_TBCBP", Left3 + 30, 0, Width, 340)
                            f01.Calculated = True
                            f01.Align = FieldAlignEnum.CenterCenter
                            f01.Font.Name = "Times New Roman"
                            f01.Font.Size = 8
                            Left3 += Width
                            f01 = .Fields.Add(Ten_mon, "", Left3, 0, 15, 340)
                            f01.LineSlant = LineSlantEnum.Vertical
                            f01.BorderStyle = BorderStyleEnum.Solid
                            f01.LineWidth = 15
                            f01.BorderColor = Color.Black
                            f01 = .Fields.Add("1M" & ID_mon.ToString, "T" & ID_mon.ToString & "Thi", Left3 + 30, 0, Width, 340)
                            f01.Calculated = True
                            f01.Align = FieldAlignEnum.CenterCenter
                            f01.Font.Name = "Times New Roman"
                            f01.Font.Size = 8
                            Left3 += Width
                            f01 = .Fields.Add(Ten_mon, "", Left3, 0, 15, 340)
                            f01.LineSlant = LineSlantEnum.Vertical
                            f01.BorderStyle = BorderStyleEnum.Solid
                            f01.LineWidth = 15
                            f01.BorderColor = Color.Black
                            f01 = .Fields.Add("1M" & ID_mon.ToString, "M" & ID_mon.ToString, Left3 + 30, 0, Width, 340)
                            f01.Calculated = True
                            f01.Align = FieldAlignEnum.CenterCenter
                            f01.Font.Name = "Times New Roman"
                            f01.Font.Size = 8
                            f01.Font.Bold = False
                            ' The last divider is drawn at Left3 + Width before the cursor moves,
                            ' instead of after; the cursor still ends at the group's right edge.
                            f01 = .Fields.Add(Ten_mon, "", Left3 + Width, 0, 15, 340)
                            f01.LineSlant = LineSlantEnum.Vertical
                            f01.BorderStyle = BorderStyleEnum.Solid
                            f01.LineWidth = 15
                            f01.BorderColor = Color.Black
                            Left3 += Width
                        End With
                    End If
                    ' The footer is written on every pass, including passes for subjects without
                    ' an M column. The legend's final text therefore lists every drawn subject.
                    ' When the range is empty, the footer is not touched.
                    With c1r.Sections(SectionTypeEnum.Footer)
                        If .Fields.Contains("PhanLoaiKetQuaHocTap") Then .Fields("PhanLoaiKetQuaHocTap").Text = PhanLoaiKetQuaHocTap
                        If Hien_thi_ten_hp = False Then
                            .Fields("GhiChuTenHocPhan").Text = GhiChu2
                        End If
                    End With
                End With
            Next
        End If
    End Sub
    ''' <summary>
    ''' Adds one column per month from Tu_thang to Den_thang. Each column has a "Tháng i" heading, a
    ''' detail cell that shows x when the row's Thang{i} value is true, and a footer cell counting
    ''' such rows. Geometry comes from Le_trai and Do_rong fields when the report has them,
    ''' otherwise from the arguments.
    ''' </summary>
    Public Sub TaoBaoCaoDanhSachDuyetHoTroSinhHoatPhi(ByVal c1r As C1Report, ByVal FieldWidth As Double, ByVal FieldLeft As Integer, ByVal FieldTop As Integer, ByVal FieldHeight As Integer, ByVal ReportName As String, ByVal DataReport As Object, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tu_thang As Integer, ByVal Den_thang As Integer)
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, "")

        ' Inclusive range: months 3 to 8 give 6 columns. When Den_thang is before Tu_thang the
        ' count is zero or negative and nothing is added.
        Dim So_thang As Integer = Den_thang - Tu_thang + 1
        If So_thang > 0 Then
            ' Le_trai's left edge replaces FieldLeft as the x of the first month.
            If c1r.Fields.Contains("Le_trai") Then FieldLeft = c1r.Fields("Le_trai").Left
            If c1r.Fields.Contains("Do_rong") Then
                ' Do_rong's width is shared among the months; 6000 over 6 months gives 1000 each.
                ' Headings start at Do_rong's top and run down to the bottom of Le_trai, given as
                ' Le_trai's height minus that top.
                FieldWidth = c1r.Fields("Do_rong").Width / So_thang
                FieldTop = c1r.Fields("Do_rong").Top
                If c1r.Fields.Contains("Le_trai") Then
                    FieldHeight = c1r.Fields("Le_trai").Height - c1r.Fields("Do_rong").Top
                Else
                    ' Without Le_trai, the heading height falls back to Do_rong's top value.
                    FieldHeight = c1r.Fields("Do_rong").Top
                End If
            Else
                ' Without Do_rong, the FieldWidth argument is taken as the total width for all
                ' months.
                FieldWidth = FieldWidth / So_thang
            End If
            For i As Integer = Tu_thang To Den_thang
                With c1r.Sections(SectionTypeEnum.PageHeader)
                    ' The label starts 15 past the column's left edge. A 5-wide divider goes at
                    ' the column's right edge.
                    Dim f01 As Field = .Fields.Add("2Thang" & i.ToString, "Tháng " & i.ToString, FieldLeft + 15, FieldTop, FieldWidth, FieldHeight)
                    f01.Align = FieldAlignEnum.CenterCenter
                    f01.Font.Name = "Times New Roman"
                    f01.Font.Size = 10
                    f01.Font.Bold = True
                    f01 = .Fields.Add("LineThang" & i.ToString, "", FieldLeft + FieldWidth, FieldTop, 5, FieldHeight)
                    f01.LineSlant = LineSlantEnum.Vertical
                    f01.LineWidth = 5
                    f01.BorderStyle = BorderStyleEnum.Solid
                    f01.BorderColor = Color.Black
                End With
                With c1r.Sections(SectionTypeEnum.Detail)
                    ' The report expression gives "x" when Thang{i} is true and an empty string
                    ' otherwise. The month number in the field name keeps each name distinct.
                    Dim f01 As Field = .Fields.Add("1Thang" & i.ToString, "=IIF(Thang" & i.ToString & ",""x"","""")", FieldLeft + 15, 0, FieldWidth, .Height)
                    f01.Calculated = True
                    f01.Align = FieldAlignEnum.CenterCenter
                    f01.Font.Name = "Times New Roman"
                    f01.Font.Size = 10
                    f01 = .Fields.Add("LineThang1" & i.ToString, "", FieldLeft + FieldWidth, 0, 5, .Height)
                    f01.LineSlant = LineSlantEnum.Vertical
                    f01.BorderStyle = BorderStyleEnum.Solid
                    f01.BorderColor = Color.Black
                End With
                With c1r.Sections(SectionTypeEnum.Footer)
                    Dim H As Integer
                    ' Footer cell height comes from Le_trai1 if present, then from Le_trai, and
                    ' otherwise from the heading height.
                    If c1r.Fields.Contains("Le_trai1") Then
                        H = c1r.Fields("Le_trai1").Height
                    ElseIf c1r.Fields.Contains("Le_trai") Then
                        H = c1r.Fields("Le_trai").Height
                    Else
                        H = FieldHeight
                    End If
                    ' Adds 1 for each detail row whose Thang{i} is true, giving the number of rows
                    ' ticked for that month.
                    Dim f01 As Field = .Fields.Add("4Thang" & i.ToString, "=SUM(IIF(Thang" & i.ToString & ",1,0))", FieldLeft + 15, 0, FieldWidth, H)
                    f01.Calculated = True
                    f01.Align = FieldAlignEnum.CenterCenter
                    f01.Font.Name = "Times New Roman"
                    f01.Font.Size = 10
                    f01 = .Fields.Add("LineThang2" & i.ToString, "", FieldLeft + FieldWidth, 0, 5, H)
                    f01.LineSlant = LineSlantEnum.Vertical
                    f01.BorderStyle = BorderStyleEnum.Solid
                    f01.BorderColor = Color.Black
                End With
                ' FieldLeft is an Integer, so with Option Strict Off the Double sum is rounded to
                ' the nearest even whole number each month. For example, 1000 + 812.5 becomes
                ' 1812.
                FieldLeft = FieldLeft + FieldWidth
            Next
        End If
    End Sub

End Module
