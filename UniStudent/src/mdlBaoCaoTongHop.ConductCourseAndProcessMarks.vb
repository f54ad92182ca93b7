' Builds two C1Report mark-report layouts. The first fills a BaoCao builder with page width, band
' heights, headings from the first BaoCaoTieuDe entry and an ordered list of detail column
' descriptors, with one equally sized column per dtNam column, then calls
' TaoBaoCao_DiemRenLuyenKy_new last. The second runs TaoBaoCaoMau on c1r, then adds fields
' directly to its PageHeader and Detail sections for each subject whose base column exists in
' dtDiemTH. Positions come from the template fields Le_trai, Do_rong and Do_rong1, or from fixed
' fallbacks. A header cursor and a detail cursor move left to right through each subject in the
' same order, so each value lands under its heading.
Imports C1.C1Report
Imports GarviLin.BLL.Business
Imports GarviLin.MarkCore.Entity


Partial Module mdlBaoCaoTongHop
    ''' <summary>
    ''' Sets up a BaoCao builder for a whole-course conduct-mark listing: printable width from paper
    ''' and orientation, fixed band heights, headings, then detail columns in display order. Only
    ''' dtNam's column count is used; its column names are never read. The name, count and
    ''' percentage strings for each classification are passed unchanged to
    ''' TaoBaoCao_DiemRenLuyenKy_new, which runs after every column has been added.
    ''' </summary>
    Public Sub TaoBaoCao_DiemRenLuyen_ToanKhoa_new(ByVal c1r As C1Report, ByVal mPaperSize As System.Drawing.Printing.PaperKind, ByVal mOrientation As C1.C1Report.OrientationEnum, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tieu_de4 As String, ByVal dtNam As DataTable _
                                            , ByVal Ten_XS As String, ByVal SL_XS As String, ByVal PT_XS As String _
                                            , ByVal Ten_Tot As String, ByVal SL_Tot As String, ByVal PT_Tot As String _
                                            , ByVal Ten_Kha As String, ByVal SL_Kha As String, ByVal PT_Kha As String _
                                            , ByVal Ten_TBK As String, ByVal SL_TBK As String, ByVal PT_TBK As String _
                                            , ByVal Ten_TB As String, ByVal SL_TB As String, ByVal PT_TB As String _
                                            , ByVal Ten_Yeu As String, ByVal SL_Yeu As String, ByVal PT_Yeu As String _
                                            , ByVal Ten_Kem As String, ByVal SL_Kem As String, ByVal PT_Kem As String)
        Dim clsBCDiemRL As New GarviLin.BLL.Business.BaoCao
        Dim BCChiTiet As GarviLin.BLL.Business.BaoCaoChiTietTruong
        ' Heading texts are looked up for the current user's unit and user ID, gobjUser.ID_dv and
        ' gobjUser.UserID.
        Dim clsBCTieuDe As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)

        Dim grW As Double
        Dim i, j As Integer

        ' Landscape uses the page height as the printable width. Only A4 and A3 are matched; any
        ' other paper kind leaves grW at 0 before the subtraction below.
        Select Case mPaperSize
            Case Printing.PaperKind.A4
                If mOrientation = OrientationEnum.Portrait Then
                    grW = PageWidthA4
                Else
                    ' loai kho giay nay:16839.9
                    grW = PageHeightA4
                End If
            Case Printing.PaperKind.A3
                If mOrientation = OrientationEnum.Portrait Then
                    grW = PageWidthA3
                Else
                    grW = PageHeightA3
                End If
        End Select
        ' 1134 is taken off the page width before it is shared among columns, and every width
        ' computed below comes from this reduced grW.
        grW = grW - 1134
        clsBCDiemRL.c1r = c1r
        ' Band heights are fixed values that do not depend on paper size or orientation.
        clsBCDiemRL.HeaderHeight = 1701
        clsBCDiemRL.PageHeaderHeight = 850
        clsBCDiemRL.PageHeaderHeight1 = 0
        clsBCDiemRL.DetailHeight = 284
        clsBCDiemRL.PageFooterHeight = 284
        clsBCDiemRL.FooterHeight = 1701

        ' Table
        clsBCDiemRL.Orientation = mOrientation
        clsBCDiemRL.PaperSize = mPaperSize

        clsBCDiemRL.Tieu_de1 = Tieu_de1
        clsBCDiemRL.Tieu_de2 = Tieu_de2
        clsBCDiemRL.Tieu_de3 = Tieu_de3
        clsBCDiemRL.Tieu_de4 = Tieu_de4
        ' When several heading entries exist, only the first is used. With none, the heading
        ' fields named in the Else branch are set to empty strings.
        If clsBCTieuDe.Count > 0 Then
            clsBCDiemRL.Tieu_de_ten_bo = clsBCTieuDe.BaoCaoTieuDe(0).Tieu_de_ten_bo
            clsBCDiemRL.Tieu_de_ten_truong = clsBCTieuDe.BaoCaoTieuDe(0).Tieu_de_Ten_truong
            clsBCDiemRL.Tieu_de_chuc_danh1 = clsBCTieuDe.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
            clsBCDiemRL.Tieu_de_chuc_danh2 = clsBCTieuDe.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
            clsBCDiemRL.Tieu_de_chuc_danh3 = clsBCTieuDe.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
            clsBCDiemRL.Tieu_de_chuc_danh4 = clsBCTieuDe.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
            clsBCDiemRL.Tieu_de_nguoi_ky1 = clsBCTieuDe.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
            clsBCDiemRL.Tieu_de_nguoi_ky2 = clsBCTieuDe.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
            clsBCDiemRL.Tieu_de_nguoi_ky3 = clsBCTieuDe.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
            clsBCDiemRL.Tieu_de_nguoi_ky4 = clsBCTieuDe.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
            clsBCDiemRL.Tieu_de_noi_ky = clsBCTieuDe.BaoCaoTieuDe(0).Tieu_de_noi_ky
        Else
            clsBCDiemRL.Tieu_de_ten_bo = ""
            clsBCDiemRL.Tieu_de_ten_truong = ""
            clsBCDiemRL.Tieu_de_chuc_danh1 = ""
            clsBCDiemRL.Tieu_de_chuc_danh2 = ""
            clsBCDiemRL.Tieu_de_nguoi_ky1 = ""
            clsBCDiemRL.Tieu_de_nguoi_ky2 = ""
            clsBCDiemRL.Tieu_de_noi_ky = ""
        End If

        Dim ch_rong_31 As Double
        Dim ch_rong_hocky As Double

        'Bo sung de tao bao cao
        ' Detail
        BCChiTiet = New BaoCaoChiTietTruong

        ' The fixed columns come first. FieldSize is counted in units of gDonvi_do, as the
        ' conversions for chieudaiReport and the year columns below show.
        BCChiTiet.STT = 1
        BCChiTiet.FieldID = "STT"
        BCChiTiet.FieldName = "STT"
        BCChiTiet.FieldType = 1
        BCChiTiet.FieldAlign = 2
        BCChiTiet.FieldSize = 0.7
        BCChiTiet.FieldHeight = gDonvi_do * 1.5
        BCChiTiet.FieldObject = 1
        clsBCDiemRL.BaoCaoChiTiet.Add(BCChiTiet)

        BCChiTiet = New BaoCaoChiTietTruong
        BCChiTiet.STT = 2
        BCChiTiet.FieldID = "Ma_sv"
        BCChiTiet.FieldName = "MÃ SINH VIÊN"
        BCChiTiet.FieldType = 1
        BCChiTiet.FieldAlign = 2
        BCChiTiet.FieldSize = 2.5
        BCChiTiet.FieldHeight = gDonvi_do * 1.5
        BCChiTiet.FieldObject = 1
        clsBCDiemRL.BaoCaoChiTiet.Add(BCChiTiet)


        BCChiTiet = New BaoCaoChiTietTruong
        BCChiTiet.STT = 3
        BCChiTiet.FieldID = "Ho"
        BCChiTiet.FieldName = "HỌ ĐỆM"
        BCChiTiet.FieldType = 1
        BCChiTiet.FieldSize = 4
        BCChiTiet.FieldAlign = 1
        BCChiTiet.FieldHeight = gDonvi_do * 1.5
        BCChiTiet.FieldObject = 1
        clsBCDiemRL.BaoCaoChiTiet.Add(BCChiTiet)

        BCChiTiet = New BaoCaoChiTietTruong
        BCChiTiet.STT = 4
        BCChiTiet.FieldID = "Ten"
        BCChiTiet.FieldName = "TÊN"
        BCChiTiet.FieldType = 1
        BCChiTiet.FieldSize = 1.5
        BCChiTiet.FieldHeight = gDonvi_do * 1.5
        BCChiTiet.FieldAlign = 1
        BCChiTiet.FieldObject = 1
        clsBCDiemRL.BaoCaoChiTiet.Add(BCChiTiet)

        BCChiTiet = New BaoCaoChiTietTruong
        BCChiTiet.STT = 4
        BCChiTiet.FieldID = "Ngay_sinh"
        BCChiTiet.FieldName = "NGÀY SINH"
        BCChiTiet.FieldType = 1
        BCChiTiet.FieldSize = 2
        BCChiTiet.FieldHeight = gDonvi_do * 1.5
        BCChiTiet.FieldAlign = 2
        BCChiTiet.FieldObject = 1
        clsBCDiemRL.BaoCaoChiTiet.Add(BCChiTiet)
        Dim tongren As Double = 0
        Dim chieudaiReport As Double = 0
        ' Sums the sizes of the five fixed columns added so far: 0.7 + 2.5 + 4 + 1.5 + 2 = 10.7.
        For i = 0 To clsBCDiemRL.BaoCaoChiTiet.Count - 1
            tongren = tongren + clsBCDiemRL.BaoCaoChiTiet(i).FieldSize
        Next
        chieudaiReport = tongren * gDonvi_do
        ' The extra 3.5 reserves room for the two trailing columns added after the loop, Tong_diem
        ' (1.5) and Xep_loai (2), so tongren becomes 14.2 and the year columns share whatever
        ' width is left.
        tongren = tongren + 3.5
        ' When dtNam has no columns, no year columns are added and the report holds only the seven
        ' fixed ones.
        If dtNam.Columns.Count > 0 Then
            ' Each year column gets an equal share of the remaining width. For example, if grW
            ' were 15000 and gDonvi_do 500, the fixed columns take 14.2 * 500 = 7100, and three
            ' years share 7900, which is 2633.33 each, stored as FieldSize 5.27.
            ch_rong_31 = (grW - tongren * gDonvi_do) / dtNam.Columns.Count
            For j = 0 To dtNam.Columns.Count - 1
                BCChiTiet = New BaoCaoChiTietTruong
                BCChiTiet.STT = j + 4
                ' The FieldID comes from a 1-based index, not from dtNam's column names, so the
                ' first column becomes Tong_diem_nam1 and its caption reads Năm thứ1, with no
                ' space.
                BCChiTiet.FieldID = "Tong_diem_nam" & (j + 1).ToString
                BCChiTiet.FieldName = "Năm thứ" & (j + 1).ToString
                BCChiTiet.FieldType = 1
                BCChiTiet.FieldSize = ch_rong_31 / gDonvi_do
                BCChiTiet.FieldHeight = gDonvi_do * 1.5
                BCChiTiet.FieldAlign = 2
                BCChiTiet.FieldObject = 1
                BCChiTiet.ColFix = False
                clsBCDiemRL.BaoCaoChiTiet.Add(BCChiTiet)
                chieudaiReport += ch_rong_31
                ch_rong_hocky += ch_rong_31 / gDonvi_do
            Next
        End If

        ' The two trailing columns keep fixed sizes. Their 3.5 was already reserved above, so with
        ' at least one year column the sizes times gDonvi_do add up to grW.
        BCChiTiet = New BaoCaoChiTietTruong
        BCChiTiet.STT = 10
        BCChiTiet.FieldID = "Tong_diem"
        BCChiTiet.FieldName = "Điểm toàn khóa"
        BCChiTiet.FieldType = 1
        BCChiTiet.FieldSize = 1.5
        BCChiTiet.FieldHeight = gDonvi_do * 1.5
        BCChiTiet.FieldAlign = 2
        BCChiTiet.FieldObject = 1
        clsBCDiemRL.BaoCaoChiTiet.Add(BCChiTiet)

        BCChiTiet = New BaoCaoChiTietTruong
        BCChiTiet.STT = 11
        BCChiTiet.FieldID = "Xep_loai"
        BCChiTiet.FieldName = "XẾP LOẠI"
        BCChiTiet.FieldType = 1
        BCChiTiet.FieldSize = 2
        BCChiTiet.FieldHeight = gDonvi_do * 1.5
        BCChiTiet.FieldAlign = 2
        BCChiTiet.FieldObject = 1
        clsBCDiemRL.BaoCaoChiTiet.Add(BCChiTiet)
        ' Called only after every column descriptor is in BaoCaoChiTiet. The classification
        ' strings are passed in the same order they were received.
        clsBCDiemRL.TaoBaoCao_DiemRenLuyenKy_new(Ten_XS, SL_XS, PT_XS, Ten_Tot, SL_Tot, PT_Tot, Ten_Kha, SL_Kha, PT_Kha, Ten_TBK, SL_TBK, PT_TBK, Ten_TB, SL_TB, PT_TB, Ten_Yeu, SL_Yeu, PT_Yeu, Ten_Kem, SL_Kem, PT_Kem)
    End Sub
    ''' <summary>
    ''' Adds subject score columns to the report that TaoBaoCaoMau lays out. Each subject in
    ''' clsDiem.MonHoc whose base column is in dtDiemTH gets several page-header cells: one for each
    ''' checked component, exam, practical exam and TBC, plus a name cell and a credit cell spanning
    ''' them. It also gets detail fields bound to the matching dtDiemTH column names. A subject
    ''' without its base column gets nothing, even if it has component columns.
    ''' </summary>
    Public Sub TaoBaoCaoTongHopDiem_Hoc_Ky_HienThiDiem_QuaTrinh(ByVal c1r As C1Report, ByVal ReportName As String, ByVal DataReport As DataView, ByVal Hien_thi_ten_hp As Boolean, ByVal PhanLoaiKetQuaHocTap As String, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Hien_thi_TBCHT_thang_diem As Integer, _
                                                         ByVal clsDiem As GarviLin.MarkCore.Business.DiemTongHop, ByVal dtDiemTH As DataTable)
        ' Runs first, because the template fields read below (Le_trai, Do_rong, Do_rong1, Ten_mon,
        ' Ma_sv) and the sections fields are added to are taken from c1r after this call.
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, "")

        ' Counts every score column of the subjects that have a base column: the base column,
        ' the exam and practical-exam columns, and each checked component. Sub-columns fill the
        ' Do_rong width exactly only when this count equals the number of header cells drawn below.
        Dim NumCols As Double = 0
        For i1 = 0 To clsDiem.MonHoc.Count - 1
            Dim ct_dao_tao As GarviLin.MarkCore.Entity.ChuongTrinhDaoTaoChiTiet = clsDiem.MonHoc(i1)
            ' The key joins ID_mon and So_hoc_trinh as text, so a subject with ID 12 and 3 credits
            ' is M12_3. Component, exam and practical columns append _{ID_thanh_phan}, _thi and
            ' _thi_TH to it.
            Dim ibtn As String = "M" & ct_dao_tao.ID_mon.ToString & "_" & ct_dao_tao.So_hoc_trinh.ToString
            If dtDiemTH.Columns.Contains(ibtn) Then
                NumCols = NumCols + 1
            End If
            If dtDiemTH.Columns.Contains(ibtn) AndAlso dtDiemTH.Columns.Contains(ibtn & "_thi") Then
                NumCols = NumCols + 1
            End If
            If dtDiemTH.Columns.Contains(ibtn) AndAlso dtDiemTH.Columns.Contains(ibtn & "_thi_TH") Then
                NumCols = NumCols + 1
            End If
            For j1 = 0 To clsDiem.ThanhPhanDiem.Count - 1
                If clsDiem.ThanhPhanDiem(j1).Checked Then
                    If dtDiemTH.Columns.Contains(ibtn) AndAlso dtDiemTH.Columns.Contains(ibtn & "_" & clsDiem.ThanhPhanDiem(j1).ID_thanh_phan.ToString) Then
                        NumCols = NumCols + 1
                    End If
                End If
            Next
        Next

        ' With no subjects or no score columns, nothing is added and c1r stays as it was.
        If clsDiem.MonHoc.Count > 0 AndAlso NumCols > 0 Then
            Dim ch_rong As Double
            Dim ch_cao As Double
            Dim ch_cao0 As Double
            Dim ch_cao1 As Double
            Dim ch_TBC As Double
            Dim ch_le_trai As Integer
            Dim ch_rong_MH As Double
            Dim f As Field
            Dim itop_MH As Double

            ' Le_trai sets the horizontal start of both cursors: ch_TBC for the header as a
            ' Double, and ch_le_trai for the detail as a rounded Integer. Its Height, ch_cao1, is
            ' the full header height, used for each subject's right border and to place the credit
            ' row.
            If c1r.Fields.Contains("Le_trai") Then ch_TBC = c1r.Fields("Le_trai").Left : ch_le_trai = CInt(c1r.Fields("Le_trai").Left) : ch_cao1 = c1r.Fields("Le_trai").Height Else ch_TBC = 8659.279411764706 : ch_le_trai = 8659 : ch_cao1 = 2100
            ' Each score sub-column gets an equal share of the Do_rong width. With 8 columns and
            ' the 7440 fallback, that is 930 twips. NumCols is never 0 here, since the block is
            ' skipped when no column matched.
            If c1r.Fields.Contains("Do_rong") Then ch_rong_MH = c1r.Fields("Do_rong").Width / NumCols : itop_MH = c1r.Fields("Do_rong").Top + 5 : ch_cao0 = c1r.Fields("Do_rong").Top Else itop_MH = 1155 : ch_rong_MH = 7440 / NumCols : ch_cao0 = 885
            ' ch_cao is the height of the sub-column header row, the gap between the tops of
            ' Do_rong and Do_rong1. It is 450 when either field is missing.
            If c1r.Fields.Contains("Do_rong") And c1r.Fields.Contains("Do_rong1") Then ch_cao = c1r.Fields("Do_rong1").Top - c1r.Fields("Do_rong").Top Else ch_cao = 450
            ' ch_rong is the credit row's height, from Do_rong1's top to the bottom of Le_trai.
            ' With all fallbacks the rows run: name 0 to 885, sub-columns from 1155 for 450,
            ' credit 1650 to 2100.
            If c1r.Fields.Contains("Do_rong1") And c1r.Fields.Contains("Le_trai") Then ch_rong = c1r.Fields("Le_trai").Height - c1r.Fields("Do_rong1").Top Else ch_rong = 450

            Dim idong As Integer
            Dim col_left As Integer
            Dim col_left_sv As Integer
            Dim ibtn As String
            Dim ibtn_sv As String
            Dim ten_phan As String
            Dim ID_mon As Integer
            Dim So_hoc_trinh As Double
            Dim Ten_mon As String

            ' Detail cells use the sub-column width rounded to a whole number, while the header
            ' cursor moves by the exact width. With 7 columns on the 7440 fallback, that is 1063
            ' against 1062.857, so detail positions shift by a fraction per column.
            col_left_sv = CInt(ch_rong_MH)
            ' col_left marks where the current subject's name and credit cells start. It moves by
            ' the subject's total width idong only after that subject's header is built.
            col_left = CInt(ch_TBC)
            ten_phan = ""
            ten_phan = "Ghi chú tên học phần: " & vbCrLf
            For j = 0 To clsDiem.MonHoc.Count - 1
                Dim ct_dao_tao As GarviLin.MarkCore.Entity.ChuongTrinhDaoTaoChiTiet = clsDiem.MonHoc(j)
                Dim ibtn_ As String = "M" & ct_dao_tao.ID_mon.ToString & "_" & ct_dao_tao.So_hoc_trinh.ToString
                ' Only subjects with a base column get cells, which matches what NumCols counted.
                If dtDiemTH.Columns.Contains(ibtn_) Then
                    ' idong sums the widths of this subject's header sub-cells. It is an Integer,
                    ' so each added ch_rong_MH is rounded.
                    idong = 0
                    ten_phan = ten_phan & ct_dao_tao.Ky_hieu & ": " & ct_dao_tao.Ten_mon & vbCrLf
                    ID_mon = ct_dao_tao.ID_mon
                    Ten_mon = ct_dao_tao.Ten_mon.ToString
                    So_hoc_trinh = ct_dao_tao.So_hoc_trinh
                    ' All header cells go into the PageHeader section, so they repeat on each
                    ' page.
                    Dim sc1 As Section = c1r.Sections(SectionTypeEnum.PageHeader)
                    ' Component headers come first, in ThanhPhanDiem order. The detail loop below
                    ' uses the same order, so each value sits under its label.
                    For k = 0 To clsDiem.ThanhPhanDiem.Count - 1
                        If clsDiem.ThanhPhanDiem(k).Checked Then
                            ibtn = ibtn_ & "_" & clsDiem.ThanhPhanDiem(k).ID_thanh_phan.ToString
                            If dtDiemTH.Columns.Contains(ibtn_ & "_" & clsDiem.ThanhPhanDiem(k).ID_thanh_phan.ToString) Then
                                ' Each sub-cell starts at the header cursor ch_TBC, with the
                                ' component's Ky_hieu as its caption.
                                f = sc1.Fields.Add(ibtn, clsDiem.ThanhPhanDiem(k).Ky_hieu, ch_TBC, itop_MH, ch_rong_MH, ch_cao)
                                f.Align = FieldAlignEnum.RightMiddle
                                f.Font.Name = "Times New Roman"
                                f.Font.Size = 7
                                f.Font.Bold = True
                                ' Times New Roman 7 bold is the default. A Ten_mon template field,
                                ' when present, overrides the font name, size and boldness.
                                If c1r.Fields.Contains("Ten_mon") Then
                                    f.Font.Name = c1r.Fields("Ten_mon").Font.Name
                                    f.Font.Size = c1r.Fields("Ten_mon").Font.Size
                                    f.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                                End If
                                ch_TBC = ch_TBC + ch_rong_MH
                                idong = idong + ch_rong_MH

                                ' A 15-wide field with a forward LineSlant draws a near-vertical
                                ' rule at the cell's right edge, which is ch_TBC after the advance
                                ' above.
                                f = sc1.Fields.Add("M" & ID_mon.ToString, "", ch_TBC, itop_MH, 15, ch_cao)
                                f.LineSlant = LineSlantEnum.Forward
                                f.LineWidth = 15
                                f.BorderStyle = BorderStyleEnum.Solid
                                f.BorderColor = Color.Black

                            End If
                        End If
                    Next

                    ' Here the separator goes at ch_TBC + ch_rong_MH before the cursor moves. That
                    ' gives the same right-edge position as in the component loop.
                    If dtDiemTH.Columns.Contains(ibtn_ & "_thi") Then
                        f = sc1.Fields.Add("2M" & ID_mon.ToString & "_thi", "Đ.thi", ch_TBC, itop_MH, ch_rong_MH, ch_cao)
                        f.Align = FieldAlignEnum.RightMiddle
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = 7
                        f.Font.Bold = True
                        If c1r.Fields.Contains("Ten_mon") Then
                            f.Font.Name = c1r.Fields("Ten_mon").Font.Name
                            f.Font.Size = c1r.Fields("Ten_mon").Font.Size
                            f.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                        End If
                        idong = idong + ch_rong_MH
                        f = sc1.Fields.Add("M" & ID_mon.ToString & "_thi", "", ch_TBC + ch_rong_MH, itop_MH, 15, ch_cao)
                        f.LineSlant = LineSlantEnum.Forward
                        f.LineWidth = 15
                        f.BorderStyle = BorderStyleEnum.Solid
                        f.BorderColor = Color.Black
                        ch_TBC = ch_TBC + ch_rong_MH
                    End If

                    ' The practical-exam column follows the exam column with the same layout, and
                    ' either one may be absent on its own.
                    If dtDiemTH.Columns.Contains(ibtn_ & "_thi_TH") Then
                        f = sc1.Fields.Add("2M" & ID_mon.ToString & "_thi_TH", "Đ.TH", ch_TBC, itop_MH, ch_rong_MH, ch_cao)
                        f.Align = FieldAlignEnum.RightMiddle
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = 7
                        f.Font.Bold = True
                        If c1r.Fields.Contains("Ten_mon") Then
                            f.Font.Name = c1r.Fields("Ten_mon").Font.Name
                            f.Font.Size = c1r.Fields("Ten_mon").Font.Size
                            f.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                        End If
                        idong = idong + ch_rong_MH
                        f = sc1.Fields.Add("M" & ID_mon.ToString & "_thi_TH", "", ch_TBC + ch_rong_MH, itop_MH, 15, ch_cao)
                        f.LineSlant = LineSlantEnum.Forward
                        f.LineWidth = 15
                        f.BorderStyle = BorderStyleEnum.Solid
                        f.BorderColor = Color.Black
                        ch_TBC = ch_TBC + ch_rong_MH
                    End If

                    ' The TBC cell always closes the subject, so every included subject has at
                    ' least one sub-column and idong is at least one rounded ch_rong_MH.
                    f = sc1.Fields.Add("2M" & ID_mon.ToString, "TBC", ch_TBC, itop_MH, ch_rong_MH, ch_cao)
                    f.Align = FieldAlignEnum.RightMiddle
                    f.Font.Name = "Times New Roman"
                    f.Font.Size = 7
                    f.Font.Bold = True
                    If c1r.Fields.Contains("Ten_mon") Then
                        f.Font.Name = c1r.Fields("Ten_mon").Font.Name
                        f.Font.Size = c1r.Fields("Ten_mon").Font.Size
                        f.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                    End If
                    idong = idong + ch_rong_MH
                    ' The subject name spans all of its sub-cells: it starts at col_left, is idong
                    ' wide and runs from the top of the section down to ch_cao0. With the 930
                    ' width, two checked components plus an exam column and TBC give idong = 4 *
                    ' 930 = 3720.
                    f = sc1.Fields.Add("2M" & ID_mon.ToString, Ten_mon, col_left, 0, idong, ch_cao0)
                    f.Align = FieldAlignEnum.RightMiddle
                    f.Font.Name = "Times New Roman"
                    f.Font.Size = 7
                    f.Font.Bold = True
                    f.CanGrow = True
                    If c1r.Fields.Contains("Ten_mon") Then
                        f.Font.Name = c1r.Fields("Ten_mon").Font.Name
                        f.Font.Size = c1r.Fields("Ten_mon").Font.Size
                        f.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                        ' TextDirection is copied only from a Ten_mon template field; otherwise it
                        ' stays as Fields.Add created it.
                        f.TextDirection = c1r.Fields("Ten_mon").TextDirection
                    End If
                    ' The subject's right border runs the full header height ch_cao1 from the top,
                    ' at the right edge of the TBC cell.
                    f = sc1.Fields.Add("M" & ID_mon.ToString, "", ch_TBC + ch_rong_MH, 0, 15, ch_cao1)
                    f.LineSlant = LineSlantEnum.Forward
                    f.LineWidth = 15
                    f.BorderStyle = BorderStyleEnum.Solid
                    f.BorderColor = Color.Black

                    ' The credit cell sits at ch_cao1 - ch_rong, which is 2100 - 450 = 1650 with
                    ' the fallbacks. It has the same width as the name.
                    f = sc1.Fields.Add("3M" & ID_mon.ToString, So_hoc_trinh, col_left, ch_cao1 - ch_rong, idong, ch_rong)
                    f.Align = FieldAlignEnum.RightMiddle
                    f.Font.Name = "Times New Roman"
                    f.Font.Size = 7
                    f.Font.Bold = True
                    If c1r.Fields.Contains("Ten_mon") Then
                        f.Font.Name = c1r.Fields("Ten_mon").Font.Name
                        f.Font.Size = c1r.Fields("Ten_mon").Font.Size
                        f.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                    End If
                    f = sc1.Fields.Add("M" & ID_mon.ToString, "", ch_TBC + ch_rong_MH, 0, 15, ch_rong)
                    f.LineSlant = LineSlantEnum.Forward
                    f.LineWidth = 15
                    f.BorderStyle = BorderStyleEnum.Solid
                    f.BorderColor = Color.Black
                    ' Both cursors move past the subject only after all its header fields are
                    ' placed: ch_TBC past the TBC cell, and col_left by the subject's total width.
                    ch_TBC = ch_TBC + ch_rong_MH
                    col_left = col_left + idong

                    ' Detail fields repeat for each record. Each one is Calculated, so its Text, a
                    ' dtDiemTH column name, is evaluated as an expression and shows that column's
                    ' value for the row.
                    Dim sc0 As Section = c1r.Sections(SectionTypeEnum.Detail)
                    For k1 = 0 To clsDiem.ThanhPhanDiem.Count - 1
                        If clsDiem.ThanhPhanDiem(k1).Checked Then
                            ibtn_sv = ibtn_ & "_" & clsDiem.ThanhPhanDiem(k1).ID_thanh_phan.ToString
                            If dtDiemTH.Columns.Contains(ibtn_sv) Then
                                ' The value starts 30 to the right of the cursor, clear of the
                                ' separator line. Its width is the rounded sub-column width and
                                ' its height is the Detail section height.
                                f = sc0.Fields.Add(ibtn_sv, ibtn_sv, ch_le_trai + 30, 0, col_left_sv, sc0.Height)
                                f.Align = FieldAlignEnum.RightMiddle
                                f.Font.Name = "Times New Roman"
                                f.Font.Size = 7
                                f.Calculated = True
                                ' Detail fonts copy the Ma_sv template field when present;
                                ' otherwise they stay Times New Roman 7.
                                If c1r.Fields.Contains("Ma_sv") Then
                                    f.Font.Name = c1r.Fields("Ma_sv").Font.Name
                                    f.Font.Size = c1r.Fields("Ma_sv").Font.Size
                                    f.Font.Bold = c1r.Fields("Ma_sv").Font.Bold
                                End If
                                ' The detail cursor is an Integer and moves by the rounded width
                                ' col_left_sv.
                                ch_le_trai = ch_le_trai + col_left_sv
                                f = sc0.Fields.Add("M" & ID_mon.ToString, "", ch_le_trai, 0, 15, sc0.Height)
                                f.LineSlant = LineSlantEnum.Forward
                                f.LineWidth = 15
                                f.BorderStyle = BorderStyleEnum.Solid
                                f.BorderColor = Color.Black
                            End If
                        End If
                    Next

                    ' The exam and practical detail cells follow the components, in the same order
                    ' as their headers.
                    If dtDiemTH.Columns.Contains(ibtn_ & "_thi") Then
                        f = sc0.Fields.Add("1" & ibtn_, ibtn_ & "_thi", ch_le_trai + 30, 0, col_left_sv, sc0.Height)
                        f.Calculated = True
                        f.Align = FieldAlignEnum.RightMiddle
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = 7
                        If c1r.Fields.Contains("Ma_sv") Then
                            f.Font.Name = c1r.Fields("Ma_sv").Font.Name
                            f.Font.Size = c1r.Fields("Ma_sv").Font.Size
                            f.Font.Bold = c1r.Fields("Ma_sv").Font.Bold
                        End If
                        ch_le_trai = ch_le_trai + col_left_sv
                        f = sc0.Fields.Add(ibtn_ & "_thi", "", ch_le_trai, 0, 15, sc0.Height)
                        f.LineSlant = LineSlantEnum.Forward
                        f.BorderStyle = BorderStyleEnum.Solid
                        f.LineWidth = 15
                        f.BorderColor = Color.Black
                    End If

                    If dtDiemTH.Columns.Contains(ibtn_ & "_thi_TH") Then
                        f = sc0.Fields.Add("1" & ibtn_, ibtn_ & "_thi_TH", ch_le_trai + 30, 0, col_left_sv, sc0.Height)
                        f.Calculated = True
                        f.Align = FieldAlignEnum.RightMiddle
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = 7
                        If c1r.Fields.Contains("Ma_sv") Then
                            f.Font.Name = c1r.Fields("Ma_sv").Font.Name
                            f.Font.Size = c1r.Fields("Ma_sv").Font.Size
                            f.Font.Bold = c1r.Fields("Ma_sv").Font.Bold
                        End If
                        ch_le_trai = ch_le_trai + col_left_sv
                        f = sc0.Fields.Add(ibtn_ & "_thi_TH", "", ch_le_trai, 0, 15, sc0.Height)
                        f.LineSlant = LineSlantEnum.Forward
                        f.BorderStyle = BorderStyleEnum.Solid
                        f.LineWidth = 15
                        f.BorderColor = Color.Black
                    End If

                    ' The base column is the subject's last detail cell, under the TBC header. It
                    ' is drawn not bold unless the Ma_sv field says otherwise.
                    f = sc0.Fields.Add("1" & ibtn_, ibtn_, ch_le_trai + 30, 0, col_left_sv, sc0.Height)
                    f.Calculated = True
                    f.Align = FieldAlignEnum.RightMiddle
                    f.Font.Name = "Times New Roman"
                    f.Font.Size = 7
                    f.Font.Bold = False
                    If c1r.Fields.Contains("Ma_sv") Then
                        f.Font.Name = c1r.Fields("Ma_sv").Font.Name
                        f.Font.Size = c1r.Fields("Ma_sv").Font.Size
                        f.Font.Bold = c1r.Fields("Ma_sv").Font.Bold
                    End If
                    ' The separator after the subject's last detail cell is named after Ten_mon.
                    ' It sits at the cursor plus one width, and the cursor then moves to that
                    ' position for the next subject.
                    f = sc0.Fields.Add(Ten_mon, "", ch_le_trai + col_left_sv, 0, 15, sc0.Height)
                    f.LineSlant = LineSlantEnum.Forward
                    f.BorderStyle = BorderStyleEnum.Solid
                    f.LineWidth = 15
                    f.BorderColor = Color.Black
                    ch_le_trai = ch_le_trai + col_left_sv
                End If
            Next
        End If
    End Sub
End Module
