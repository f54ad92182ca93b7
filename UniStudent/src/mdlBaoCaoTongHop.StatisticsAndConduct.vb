' Builds report layouts for fee, conduct-score, discipline and commendation statistics, adding a
' column for each row of a category table. The fee report fills a BaoCao object with an ordered
' list of BaoCaoChiTietTruong column definitions and passes it to TaoBaoCao_ThongKe_NopGiayTo,
' sizing the fee columns from the width the fixed columns leave over. The other methods first pass
' the C1Report to TaoBaoCaoMau, then lay out one column per category row from left to right,
' starting at a fixed offset. Each column gets a label in Header and a calculated cell in Detail
' (plus a sum in Footer for one report), each followed by a 5-wide slanted-line field that draws
' its right-hand rule. Column width is a fixed span divided by the row count, the running left
' edge moves on by that width after each column, and footer fields set by name must already be in
' the report.
Option Strict Off
Option Explicit On
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Report
Imports GarviLin.Library.New_Report
Imports GarviLin.Entity.Entity
Imports GarviLin.BLL.Business
Imports C1.C1Report


Partial Module mdlBaoCaoTongHop
    ''' <summary>
    ''' Widths here are counted in gDonvi_do units: the fixed columns use FieldSize multiples of
    ''' gDonvi_do, and the fee columns share what the printable width leaves after them. The title
    ''' block comes from the first BaoCaoTieuDe_BLL record for ID_dv and the current user.
    ''' </summary>
    Public Sub TaoBaoCao_ThongKe_ThuPhiNhapHoc(ByVal c1r As C1Report, ByVal mPaperSize As System.Drawing.Printing.PaperKind, ByVal mOrientation As C1.C1Report.OrientationEnum, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tieu_de4 As String, ByVal dtThuChi As DataTable)
        Dim cBaoCao As New BaoCao
        Dim cBaoCaoChiTietTruong As BaoCaoChiTietTruong

        Dim cBaoCaoTieuDe As New BaoCaoTieuDe_BLL(ID_dv, gobjUser.UserID)
        Dim i As Integer, tong As Double
        Dim srpW As Double
        Dim do_rong_trung_binh As Double

        ' Only A4 and A3 set a width. A3 portrait reuses the A4 landscape width (A4 × 1.414), and
        ' A3 landscape uses PageHeightA3. Any other paper kind leaves srpW at 0 before the margin
        ' is taken off.
        Select Case mPaperSize
            Case Printing.PaperKind.A4
                If mOrientation = C1.C1Report.OrientationEnum.Portrait Then
                    srpW = PageWidthA4
                Else
                    srpW = PageWidthA4 * 1.414
                End If

            Case Printing.PaperKind.A3
                If mOrientation = C1.C1Report.OrientationEnum.Portrait Then
                    srpW = PageWidthA4 * 1.414
                Else
                    srpW = PageHeightA3
                End If
        End Select
        ' Takes one gDonvi_do margin off each side, so every later width is measured against the
        ' printable span.
        srpW = srpW - 2 * gDonvi_do
        cBaoCao.c1r = c1r
        cBaoCao.HeaderHeight = gDonvi_do * 3
        cBaoCao.PageHeaderHeight = gDonvi_do * 2.5
        cBaoCao.PageHeaderHeight1 = 0
        cBaoCao.DetailHeight = gDonvi_do * 0.5
        cBaoCao.PageFooterHeight = gDonvi_do * 0.5
        cBaoCao.FooterHeight = gDonvi_do * 3
        cBaoCao.Orientation = mOrientation
        cBaoCao.PaperSize = mPaperSize

        cBaoCao.Tieu_de1 = Tieu_de1
        cBaoCao.Tieu_de2 = Tieu_de2
        cBaoCao.Tieu_de3 = Tieu_de3
        cBaoCao.Tieu_de4 = Tieu_de4

        ' Only the first title record is used. With no record, only the ministry, school, first
        ' two titles, first two signers and place are blanked; the other title properties keep
        ' whatever BaoCao holds.
        If cBaoCaoTieuDe.Count > 0 Then
            cBaoCao.Tieu_de_ten_bo = cBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_ten_bo
            cBaoCao.Tieu_de_ten_truong = cBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_Ten_truong
            cBaoCao.Tieu_de_chuc_danh1 = cBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
            cBaoCao.Tieu_de_chuc_danh2 = cBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
            cBaoCao.Tieu_de_chuc_danh3 = cBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
            cBaoCao.Tieu_de_chuc_danh4 = cBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
            cBaoCao.Tieu_de_nguoi_ky1 = cBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
            cBaoCao.Tieu_de_nguoi_ky2 = cBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
            cBaoCao.Tieu_de_nguoi_ky3 = cBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
            cBaoCao.Tieu_de_nguoi_ky4 = cBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
            cBaoCao.Tieu_de_noi_ky = cBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_noi_ky
        Else
            cBaoCao.Tieu_de_ten_bo = ""
            cBaoCao.Tieu_de_ten_truong = ""
            cBaoCao.Tieu_de_chuc_danh1 = ""
            cBaoCao.Tieu_de_chuc_danh2 = ""
            cBaoCao.Tieu_de_nguoi_ky1 = ""
            cBaoCao.Tieu_de_nguoi_ky2 = ""
            cBaoCao.Tieu_de_noi_ky = ""
        End If

        'STT
        cBaoCaoChiTietTruong = New BaoCaoChiTietTruong
        ' FieldSize is a count of gDonvi_do units. The fixed sizes are summed below to find the
        ' space left for the fee columns.
        cBaoCaoChiTietTruong.STT = 1
        cBaoCaoChiTietTruong.FieldID = "STT"
        cBaoCaoChiTietTruong.FieldName = "TT"
        cBaoCaoChiTietTruong.FieldType = 1
        cBaoCaoChiTietTruong.FieldAlign = C1.C1Report.AlignHorzEnum.Center
        cBaoCaoChiTietTruong.FieldSize = 0.7
        cBaoCaoChiTietTruong.FieldHeight = gDonvi_do * 2.5
        cBaoCaoChiTietTruong.FieldObject = 1
        cBaoCao.BaoCaoChiTiet.Add(cBaoCaoChiTietTruong)
        'Sô báo danh
        cBaoCaoChiTietTruong = New BaoCaoChiTietTruong
        cBaoCaoChiTietTruong.STT = 2
        cBaoCaoChiTietTruong.FieldID = "SBD"
        cBaoCaoChiTietTruong.FieldName = "SỐ BÁO DANH"
        cBaoCaoChiTietTruong.FieldType = 1
        cBaoCaoChiTietTruong.FieldAlign = AlignHorzEnum.Center
        cBaoCaoChiTietTruong.FieldSize = 1.5
        cBaoCaoChiTietTruong.FieldHeight = gDonvi_do * 2.5
        cBaoCaoChiTietTruong.FieldObject = 1
        cBaoCao.BaoCaoChiTiet.Add(cBaoCaoChiTietTruong)
        'Ho và đệm   
        cBaoCaoChiTietTruong = New BaoCaoChiTietTruong
        cBaoCaoChiTietTruong.STT = 3
        cBaoCaoChiTietTruong.FieldID = "Ho"
        cBaoCaoChiTietTruong.FieldName = "HỌ ĐÊM"
        cBaoCaoChiTietTruong.FieldType = 1
        cBaoCaoChiTietTruong.FieldSize = 3.5
        cBaoCaoChiTietTruong.FieldAlign = AlignHorzEnum.Near

        cBaoCaoChiTietTruong.FieldHeight = gDonvi_do * 2.5
        cBaoCaoChiTietTruong.FieldObject = 1
        cBaoCao.BaoCaoChiTiet.Add(cBaoCaoChiTietTruong)

        'Tên
        cBaoCaoChiTietTruong = New BaoCaoChiTietTruong
        cBaoCaoChiTietTruong.STT = 3
        cBaoCaoChiTietTruong.FieldID = "Ten"
        cBaoCaoChiTietTruong.FieldName = "TÊN"
        cBaoCaoChiTietTruong.FieldType = 1
        cBaoCaoChiTietTruong.FieldSize = 1.5
        cBaoCaoChiTietTruong.FieldAlign = AlignHorzEnum.Near

        cBaoCaoChiTietTruong.FieldHeight = gDonvi_do * 2.5
        cBaoCaoChiTietTruong.FieldObject = 1
        cBaoCao.BaoCaoChiTiet.Add(cBaoCaoChiTietTruong)


        'Ngay_sinh
        cBaoCaoChiTietTruong = New BaoCaoChiTietTruong
        cBaoCaoChiTietTruong.STT = 4
        cBaoCaoChiTietTruong.FieldID = "Ngay_sinh"
        cBaoCaoChiTietTruong.FieldName = "NGÀY SINH"
        cBaoCaoChiTietTruong.FieldType = 1
        cBaoCaoChiTietTruong.FieldSize = 2
        cBaoCaoChiTietTruong.FieldHeight = gDonvi_do * 2.5
        cBaoCaoChiTietTruong.FieldAlign = AlignHorzEnum.Center
        cBaoCaoChiTietTruong.FieldObject = 1
        cBaoCao.BaoCaoChiTiet.Add(cBaoCaoChiTietTruong)


        'So_phieu
        cBaoCaoChiTietTruong = New BaoCaoChiTietTruong
        cBaoCaoChiTietTruong.STT = 4
        cBaoCaoChiTietTruong.FieldID = "So_phieu"
        cBaoCaoChiTietTruong.FieldName = "Số phiếu"
        cBaoCaoChiTietTruong.FieldType = 1
        cBaoCaoChiTietTruong.FieldSize = 2
        cBaoCaoChiTietTruong.FieldHeight = gDonvi_do * 2.5
        cBaoCaoChiTietTruong.FieldAlign = C1.C1Report.AlignHorzEnum.Center
        cBaoCaoChiTietTruong.FieldObject = 1
        cBaoCao.BaoCaoChiTiet.Add(cBaoCaoChiTietTruong)

        'Thu chi
        For i = 0 To cBaoCao.BaoCaoChiTiet.Count - 1
            ' Sums the fixed columns added so far: 0.7 + 1.5 + 3.5 + 1.5 + 2 + 2 = 11.2 units.
            tong = tong + cBaoCao.BaoCaoChiTiet.BaoCaoChiTietTruong(i).FieldSize
        Next
        ' Reserves the 4 units of the total column that is added after the fee columns, giving
        ' 15.2 units in all.
        tong += 4

        If dtThuChi.Rows.Count > 0 Then
            ' Splits the remainder evenly in report units. For example, with srpW equal to 25 ×
            ' gDonvi_do and 3 fee rows, (25 − 15.2) × gDonvi_do / 3 gives 3.2667 × gDonvi_do per
            ' column. With an empty fee table no division happens, and only the fixed columns and
            ' the total are built.
            do_rong_trung_binh = (srpW - tong * gDonvi_do) / dtThuChi.Rows.Count
            '-Thu chi
            For i = 0 To dtThuChi.Rows.Count - 1

                cBaoCaoChiTietTruong = New BaoCaoChiTietTruong
                cBaoCaoChiTietTruong.STT = i + 4
                ' The field ID is "TC_" followed by the fee row's ID_thu_chi, so ID 7 gives
                ' "TC_7". The header text is the fee's Ten_thu_chi.
                cBaoCaoChiTietTruong.FieldID = "TC_" & dtThuChi.Rows(i).Item("ID_thu_chi").ToString()
                cBaoCaoChiTietTruong.FieldName = dtThuChi.Rows(i).Item("Ten_thu_chi").ToString
                cBaoCaoChiTietTruong.FieldType = 1
                ' Dividing back by gDonvi_do puts FieldSize in the same units as the fixed
                ' columns, which is 3.2667 in the example above.
                cBaoCaoChiTietTruong.FieldSize = do_rong_trung_binh / gDonvi_do
                cBaoCaoChiTietTruong.FieldHeight = gDonvi_do * 2.5
                cBaoCaoChiTietTruong.FieldAlign = C1.C1Report.AlignHorzEnum.Far
                cBaoCaoChiTietTruong.FieldObject = 1

                ' ColFix is set to False only on these per-fee columns.
                cBaoCaoChiTietTruong.ColFix = False
                cBaoCao.BaoCaoChiTiet.Add(cBaoCaoChiTietTruong)

            Next
        End If

        'Tong tien
        cBaoCaoChiTietTruong = New BaoCaoChiTietTruong
        cBaoCaoChiTietTruong.STT = 4
        cBaoCaoChiTietTruong.FieldID = "Tong_tien_da_nop"
        cBaoCaoChiTietTruong.FieldName = "TỔNG TIỀN"
        cBaoCaoChiTietTruong.FieldType = 1
        ' The 4 units of this total column were already counted in tong, so it fits beside the fee
        ' columns within the printable width.
        cBaoCaoChiTietTruong.FieldSize = 4
        cBaoCaoChiTietTruong.FieldHeight = gDonvi_do * 2.5
        cBaoCaoChiTietTruong.FieldAlign = C1.C1Report.AlignHorzEnum.Far
        cBaoCaoChiTietTruong.FieldObject = 1
        cBaoCao.BaoCaoChiTiet.Add(cBaoCaoChiTietTruong)

        ' The column list, heights, titles and page settings must all be filled in before this
        ' call, which builds the layout from them.
        cBaoCao.TaoBaoCao_ThongKe_NopGiayTo()


    End Sub
    ''' <summary>
    ''' Column layout for entering semester conduct scores: one narrow column per criterion in
    ''' dtTieuChi, sharing 1950 twips from a left edge of 6000.
    ''' </summary>
    Public Sub TaoBaoCaoNhapDiemRenLuyen_HocKy(ByVal c1r As C1Report, ByVal ReportName As String, ByVal DataReport As DataView, ByVal dtTieuChi As DataTable, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tieu_de4 As String, Optional ByVal Co_diem As Boolean = False)
        ' The template call comes first. The fields below are added to the sections it leaves in
        ' c1r, and the footer field set later must already exist by then.
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, Tieu_de4)

        Dim cField As Field
        Dim ViTriLeTrai_TC, DoRongCotTieuChi As Integer
        Dim ggt As String
        Dim j As Integer
        If dtTieuChi.Rows.Count > 0 Then
            '-----Doan dinh nghia mac dinh------------------------------------
            DoRongCotTieuChi = 1950 / (dtTieuChi.Rows.Count)
            ViTriLeTrai_TC = 6000
            ggt = ""
            ggt = "Ghi chú tiêu chí đánh giá: " & vbCrLf
            For j = 0 To dtTieuChi.Rows.Count - 1
                ' Each criterion adds a legend line "Ky_hieu: Ten_Loai", and the lines build up
                ' across the loop.
                ggt += dtTieuChi.Rows(j).Item("Ky_hieu") & ": " & dtTieuChi.Rows(j).Item("Ten_Loai") & vbCrLf
                With c1r.Sections(C1.C1Report.SectionTypeEnum.Header)
                    ' Header label named "2" plus the criterion ID and showing the criterion
                    ' symbol. It is shifted 30 right of the column edge and is 645 high.
                    cField = .Fields.Add("2" & dtTieuChi.Rows(j).Item("ID_loai_RL").ToString, dtTieuChi.Rows(j).Item("Ky_hieu"), ViTriLeTrai_TC + 30, 0, DoRongCotTieuChi, 645)
                    cField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    cField.Font.Name = "Times New Roman"
                    cField.Font.Size = 12
                    cField.Font.Bold = False

                    ' This 5-wide field, with a back slant and a solid border at the column's
                    ' right edge, draws the vertical rule. It is named by the bare criterion ID,
                    ' which keeps it apart from the fields prefixed "2" and "1".
                    cField = .Fields.Add(dtTieuChi.Rows(j).Item("ID_loai_RL").ToString, "", ViTriLeTrai_TC + DoRongCotTieuChi, 0, 5, 645)
                    cField.LineSlant = C1.C1Report.LineSlantEnum.Back
                    cField.LineWidth = 5
                    cField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    cField.BorderColor = Color.Black
                End With
                With c1r.Sections(C1.C1Report.SectionTypeEnum.Detail)

                    ' Without Co_diem the detail band gets only the rules and the criterion cells
                    ' stay empty. With it, the caller passes the one chosen criterion, whose
                    ' mark is the grid's Diem column.
                    If Co_diem Then
                        cField = .Fields.Add("1" & dtTieuChi.Rows(j).Item("ID_loai_RL").ToString, "Diem", ViTriLeTrai_TC + 30, 0, DoRongCotTieuChi, 340)
                        cField.Calculated = True

                        cField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                        cField.Font.Name = "Times New Roman"
                        cField.Font.Size = 12

                    End If


                    ' The matching 340-high rule in the detail band. Every such rule field is
                    ' added with an empty name.
                    cField = .Fields.Add("", "", ViTriLeTrai_TC + DoRongCotTieuChi, 0, 5, 340)
                    cField.LineSlant = C1.C1Report.LineSlantEnum.Back
                    cField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    cField.BorderColor = Color.Black
                End With
                ' Moves the left edge so the next criterion starts where this one's rule sits,
                ' e.g. 6000, 6488, 6976, 7464 for four columns.
                ViTriLeTrai_TC = ViTriLeTrai_TC + DoRongCotTieuChi

                '___________________________________Ghi chu tieu chi________________________
                With c1r.Sections(C1.C1Report.SectionTypeEnum.Footer)
                    ' Rewritten on every pass, so after the last criterion the footer note holds
                    ' the whole legend. The footer must already contain a field named
                    ' GhiChuTenRenLuyen.
                    .Fields("GhiChuTenRenLuyen").Text = ggt
                End With
            Next

        End If
    End Sub
    ''' <summary>
    ''' Same layout as the entry report, except the criteria share 3650, the header symbols are
    ''' bold, and every detail cell always gets a calculated value.
    ''' </summary>
    Public Sub TaoBaoCaoDiemRenLuyen_HocKy(ByVal c1r As C1Report, ByVal ReportName As String, ByVal DataReport As DataView, ByVal dtTieuChi As DataTable, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tieu_de4 As String)
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, Tieu_de4)

        Dim cField As Field
        Dim ViTriLeTrai_TC, DoRongCotTieuChi As Integer
        Dim ggt As String
        Dim j As Integer
        If dtTieuChi.Rows.Count > 0 Then
            '-----Doan dinh nghia mac dinh------------------------------------
            DoRongCotTieuChi = 3650 / (dtTieuChi.Rows.Count)
            ViTriLeTrai_TC = 6000
            ggt = ""
            ggt = "Ghi chú tiêu chí đánh giá: " & vbCrLf
            For j = 0 To dtTieuChi.Rows.Count - 1
                ggt += dtTieuChi.Rows(j).Item("Ky_hieu") & ": " & dtTieuChi.Rows(j).Item("Ten_Loai") & vbCrLf
                With c1r.Sections(C1.C1Report.SectionTypeEnum.Header)
                    cField = .Fields.Add("2" & dtTieuChi.Rows(j).Item("ID_loai_RL").ToString, dtTieuChi.Rows(j).Item("Ky_hieu"), ViTriLeTrai_TC + 30, 0, DoRongCotTieuChi, 645)
                    cField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    cField.Font.Name = "Times New Roman"
                    cField.Font.Size = 12
                    cField.Font.Bold = True

                    cField = .Fields.Add(dtTieuChi.Rows(j).Item("ID_loai_RL").ToString, "", ViTriLeTrai_TC + DoRongCotTieuChi, 0, 5, 645)
                    cField.LineSlant = C1.C1Report.LineSlantEnum.Back
                    cField.LineWidth = 5
                    cField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    cField.BorderColor = Color.Black
                End With
                With c1r.Sections(C1.C1Report.SectionTypeEnum.Detail)
                    ' The detail expression is the criterion's ID_loai_RL text itself, evaluated
                    ' for each row.
                    cField = .Fields.Add("1" & dtTieuChi.Rows(j).Item("ID_loai_RL").ToString, dtTieuChi.Rows(j).Item("ID_loai_RL").ToString, ViTriLeTrai_TC + 30, 0, DoRongCotTieuChi, 340)
                    cField.Calculated = True

                    cField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    cField.Font.Name = "Times New Roman"
                    cField.Font.Size = 12


                    cField = .Fields.Add("", "", ViTriLeTrai_TC + DoRongCotTieuChi, 0, 5, 340)
                    cField.LineSlant = C1.C1Report.LineSlantEnum.Back
                    cField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    cField.BorderColor = Color.Black
                End With
                ViTriLeTrai_TC = ViTriLeTrai_TC + DoRongCotTieuChi

                '___________________________________Ghi chu tieu chi________________________
                With c1r.Sections(C1.C1Report.SectionTypeEnum.Footer)
                    .Fields("GhiChuTenRenLuyen").Text = ggt
                End With
            Next

        End If

    End Sub
    ''' <summary>
    ''' Builds two groups of columns: behaviours from dvHanhVi share 2700 starting at 5130, then
    ''' handlings from dtXuLy share 6210 starting at 7860. The detail cells evaluate
    ''' "Hanh_vi_&lt;id&gt;" and "Xu_ly_&lt;id&gt;" for each row.
    ''' </summary>
    Public Sub TaoBaoCao_ThongKe_SinhVien_LienQuan_MaTuy(ByVal c1r As C1Report, ByVal ReportName As String, ByVal DataReport As DataView, ByVal dtXuLy As DataTable, ByVal dvHanhVi As DataView, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tieu_de4 As String)
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, Tieu_de4)
        Dim DoRongCotHanhVi, VTField, VTFieldXuLy As Integer
        Dim DoRongCotXuLy As Integer
        Dim cField As Field
        Dim i, j As Integer

        '-----------------------------------------------------------

        If dtXuLy.Rows.Count > 0 Then
            ' For example, 3 handling rows give 2070 each. The dtXuLy guard only covers this
            ' division.
            DoRongCotXuLy = 6210 / (dtXuLy.Rows.Count)
            ' The handling group starts 30 past the end of the behaviour span (5130 + 2700 =
            ' 7830).
            VTFieldXuLy = 7860
            ' With no behaviours the width stays 0 and no behaviour columns are built. Behaviour
            ' columns only appear when dtXuLy has rows.
            If dvHanhVi.Count > 0 Then
                ' For example, 4 behaviours give 675 each, while 2700 / 7 ≈ 385.71 rounds to 386,
                ' so seven columns end at 7832.
                DoRongCotHanhVi = 2700 / (dvHanhVi.Count)
            End If
            VTField = 5130
            For i = 0 To dvHanhVi.Count - 1
                With c1r.Sections(C1.C1Report.SectionTypeEnum.Header)
                    'SubTitle1
                    cField = .Fields.Add("2" & dvHanhVi.Item(i).Item("ID_hanh_vi").ToString, dvHanhVi.Item(i).Item("Hanh_vi"), VTField + 30, 360, DoRongCotHanhVi, 1080)
                    cField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    cField.Font.Name = "Times New Roman"
                    cField.Font.Size = 12
                    cField.Font.Bold = True

                    cField = .Fields.Add(dvHanhVi.Item(i).Item("ID_hanh_vi").ToString, "", VTField + DoRongCotHanhVi, 360, 5, 1080)
                    cField.LineSlant = C1.C1Report.LineSlantEnum.Back
                    cField.LineWidth = 5
                    cField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    cField.BorderColor = Color.Black
                End With

                With c1r.Sections(C1.C1Report.SectionTypeEnum.Detail)
                    'SubTitle2
                    cField = .Fields.Add("1" & dvHanhVi.Item(i).Item("ID_hanh_vi").ToString, "Hanh_vi_" & dvHanhVi.Item(i).Item("ID_hanh_vi").ToString, VTField + 30, 0, DoRongCotHanhVi, 340)
                    cField.Calculated = True
                    cField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    cField.Font.Name = "Times New Roman"
                    cField.Font.Size = 12

                    cField = .Fields.Add("", "", VTField + DoRongCotHanhVi, 0, 5, 340)
                    cField.LineSlant = C1.C1Report.LineSlantEnum.Back
                    cField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    cField.BorderColor = Color.Black


                End With
                ' The next behaviour starts at this one's rule, e.g. 5130, 5805, 6480, 7155 with
                ' four behaviours.
                VTField = VTField + DoRongCotHanhVi
            Next

            ' Same pattern for handlings, keyed by ID_xu_ly, with its own running edge
            ' VTFieldXuLy.
            For j = 0 To dtXuLy.Rows.Count - 1
                With c1r.Sections(C1.C1Report.SectionTypeEnum.Header)
                    'SubTitle1
                    cField = .Fields.Add("2" & dtXuLy.Rows(j).Item("ID_xu_ly").ToString, dtXuLy.Rows(j).Item("Xu_ly"), VTFieldXuLy + 30, 360, DoRongCotXuLy, 1080)
                    cField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    cField.Font.Name = "Times New Roman"
                    cField.Font.Size = 12
                    cField.Font.Bold = True

                    cField = .Fields.Add(dtXuLy.Rows(j).Item("ID_xu_ly").ToString, "", VTFieldXuLy + DoRongCotXuLy, 360, 5, 1080)
                    cField.LineSlant = C1.C1Report.LineSlantEnum.Back
                    cField.LineWidth = 5
                    cField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    cField.BorderColor = Color.Black
                End With

                With c1r.Sections(C1.C1Report.SectionTypeEnum.Detail)
                    'SubTitle2
                    cField = .Fields.Add("1" & dtXuLy.Rows(j).Item("ID_xu_ly").ToString, "Xu_ly_" & dtXuLy.Rows(j).Item("ID_xu_ly").ToString, VTFieldXuLy + 30, 0, DoRongCotXuLy, 340)
                    cField.Calculated = True
                    cField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    cField.Font.Name = "Times New Roman"
                    cField.Font.Size = 12

                    cField = .Fields.Add("", "", VTFieldXuLy + DoRongCotXuLy, 0, 5, 340)
                    cField.LineSlant = C1.C1Report.LineSlantEnum.Back
                    cField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    cField.BorderColor = Color.Black

                End With
                VTFieldXuLy = VTFieldXuLy + DoRongCotXuLy
            Next

        End If

    End Sub
    ''' <summary>
    ''' Commendation levels for collectives: one column per dtCapKhenThuong row, sharing 10050 from
    ''' a left edge of 6000. The header labels start 667.5 down and are 667.5 high.
    ''' </summary>
    Public Sub TaoBaoCao_ThongKeKhenThuong_TapThe(ByVal c1r As C1Report, ByVal ReportName As String, ByVal DataReport As DataView, ByVal dtCapKhenThuong As DataTable, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tieu_de4 As String)
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, Tieu_de4)

        Dim cField As Field
        Dim DoRongCotCap, VTField As Integer

        Dim i As Integer

        If dtCapKhenThuong.Rows.Count > 0 Then

            ' For example, 3 levels give 3350 each, ending at 6000 + 10050 = 16050. With 4 levels,
            ' 10050 / 4 = 2512.5 rounds to 2512, so the columns span 10048.
            DoRongCotCap = 10050 / (dtCapKhenThuong.Rows.Count)
            VTField = 6000
            For i = 0 To dtCapKhenThuong.Rows.Count - 1
                With c1r.Sections(C1.C1Report.SectionTypeEnum.Header)
                    'SubTitle1
                    cField = .Fields.Add("2" & dtCapKhenThuong.Rows(i).Item("ID_cap").ToString, dtCapKhenThuong.Rows(i).Item("Ten_cap"), VTField + 30, 667.5, DoRongCotCap, 667.5)
                    cField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    cField.Font.Name = "Times New Roman"
                    cField.Font.Size = 12
                    cField.Font.Bold = True

                    cField = .Fields.Add(dtCapKhenThuong.Rows(i).Item("ID_cap").ToString, "", VTField + DoRongCotCap, 667.5, 5, 667.5)
                    cField.LineSlant = C1.C1Report.LineSlantEnum.Back
                    cField.LineWidth = 5
                    cField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    cField.BorderColor = Color.Black
                End With

                With c1r.Sections(C1.C1Report.SectionTypeEnum.Detail)
                    'SubTitle2
                    cField = .Fields.Add("1" & dtCapKhenThuong.Rows(i).Item("ID_cap").ToString, "Cap_" & dtCapKhenThuong.Rows(i).Item("ID_cap").ToString, VTField + 30, 0, DoRongCotCap, 340)
                    cField.Calculated = True
                    cField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    cField.Font.Name = "Times New Roman"
                    cField.Font.Size = 12

                    cField = .Fields.Add("", "", VTField + DoRongCotCap, 0, 5, 340)
                    cField.LineSlant = C1.C1Report.LineSlantEnum.Back
                    cField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    cField.BorderColor = Color.Black

                End With
                VTField = VTField + DoRongCotCap
            Next

        End If


    End Sub

    ''' <summary>
    ''' Per-student commendation counts: one column per level, sharing 4035 from a left edge of
    ''' 6615, with a count for each row in Detail and its total in Footer.
    ''' </summary>
    Public Sub TaoBaoCao_ThongKeKhenThuong_SinhVien(ByVal c1r As C1Report, ByVal ReportName As String, ByVal DataReport As DataView, ByVal dtCapKhenThuong As DataTable, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tieu_de4 As String)
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, Tieu_de4)

        Dim cField As Field
        Dim DoRongCotCap, VTField As Integer

        Dim i As Integer

        If dtCapKhenThuong.Rows.Count > 0 Then

            ' For example, 3 levels give 1345 each, at 6615, 7960 and 9305, ending at 10650.
            DoRongCotCap = 4035 / (dtCapKhenThuong.Rows.Count)
            VTField = 6615
            For i = 0 To dtCapKhenThuong.Rows.Count - 1

                With c1r.Sections(C1.C1Report.SectionTypeEnum.Header)
                    'SubTitle1
                    cField = .Fields.Add("2" & dtCapKhenThuong.Rows(i).Item("ID_cap").ToString, dtCapKhenThuong.Rows(i).Item("Ten_cap"), VTField + 30, 360, DoRongCotCap, 1005)
                    cField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    cField.Font.Name = "Times New Roman"
                    cField.Font.Size = 11
                    cField.Font.Bold = False

                    cField = .Fields.Add(dtCapKhenThuong.Rows(i).Item("ID_cap").ToString, "", VTField + DoRongCotCap, 360, 5, 1005)
                    cField.LineSlant = C1.C1Report.LineSlantEnum.Back
                    cField.LineWidth = 5
                    cField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    cField.BorderColor = Color.Black
                End With

                With c1r.Sections(C1.C1Report.SectionTypeEnum.Detail)
                    'SubTitle2
                    cField = .Fields.Add("1" & dtCapKhenThuong.Rows(i).Item("ID_cap").ToString, "TongSV_KT_" & dtCapKhenThuong.Rows(i).Item("ID_cap").ToString, VTField + 30, 0, DoRongCotCap, 520)
                    cField.Calculated = True
                    cField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    cField.Font.Name = "Times New Roman"
                    cField.Font.Size = 11

                    cField = .Fields.Add("", "", VTField + DoRongCotCap, 0, 5, 520)
                    cField.LineSlant = C1.C1Report.LineSlantEnum.Back
                    cField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    cField.BorderColor = Color.Black

                End With
                With c1r.Sections(C1.C1Report.SectionTypeEnum.Footer)
                    'SubTitle2
                    cField = .Fields.Add("1" & dtCapKhenThuong.Rows(i).Item("ID_cap").ToString, "Sum(TongSV_KT_" & dtCapKhenThuong.Rows(i).Item("ID_cap").ToString & ")", VTField + 30, 0, DoRongCotCap, 250)
                    cField.Calculated = True
                    cField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    cField.Font.Name = "Times New Roman"
                    cField.Font.Size = 11
                    cField.Font.Bold = True

                    cField = .Fields.Add("", "", VTField + DoRongCotCap, 0, 5, 250)
                    cField.LineSlant = C1.C1Report.LineSlantEnum.Back
                    cField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    cField.BorderColor = Color.Black

                End With
                ' Moves the edge on by one column so the next level starts at this level's rule.
                VTField = VTField + DoRongCotCap
            Next

        End If


    End Sub
    '-------------------------------Bao Cao tong hop diem ren luyen Hoc ky_HT-------------------

    Public Sub TaoBaoCaoTongHopDiemRenLuyen_HocKy_HT(ByVal c1r As C1Report, ByVal ReportName As String, ByVal DataReport As DataView, ByVal dtTieuChi As DataTable, ByVal PhanLoaiKetQuaRenLuyen As String, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tieu_de4 As String)
        ' The template call comes first, because the column placement below may read guide fields
        ' that the template leaves in c1r.
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, Tieu_de4)

        Dim cField As Field
        Dim ViTriLeTrai_TC, DoRongCotTieuChi As Integer
        Dim ggt As String
        Dim j As Integer
        If dtTieuChi.Rows.Count > 0 Then
            '-----Doan dinh nghia mac dinh------------------------------------
            If c1r.Fields.Contains("Le_trai") Then
                ' When the report holds a field named "Le_trai", its Left becomes the first column
                ' edge, and the width of the field "Do_rong" is the span the criteria share, so
                ' both guide fields are needed together. For example, a Do_rong 4600 wide with 4
                ' criteria gives 1150 per column.
                ViTriLeTrai_TC = c1r.Fields.Item("Le_trai").Left
                DoRongCotTieuChi = c1r.Fields.Item("Do_rong").Width / dtTieuChi.Rows.Count
            Else
                ' Without the guide fields, the criteria share 4586 from a left edge of 6034. For
                ' example, 4586 / 3 ≈ 1528.67 rounds to 1529.
                ViTriLeTrai_TC = 6034
                DoRongCotTieuChi = 4586 / (dtTieuChi.Rows.Count)
            End If

            ggt = ""
            ggt = "Ghi chú tên học phần: " & vbCrLf
            For j = 0 To dtTieuChi.Rows.Count - 1
                With c1r.Sections(C1.C1Report.SectionTypeEnum.Header)
                    ' The header label shows Ky_hieu in bold and is 1335 high, as is its rule.
                    cField = .Fields.Add("2" & dtTieuChi.Rows(j).Item("ID_loai_RL").ToString, dtTieuChi.Rows(j).Item("Ky_hieu"), ViTriLeTrai_TC + 30, 0, DoRongCotTieuChi, 1335)
                    cField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    cField.Font.Name = "Times New Roman"
                    cField.Font.Size = 12
                    cField.Font.Bold = True

                    cField = .Fields.Add(dtTieuChi.Rows(j).Item("ID_loai_RL").ToString, "", ViTriLeTrai_TC + DoRongCotTieuChi, 0, 5, 1335)
                    cField.LineSlant = C1.C1Report.LineSlantEnum.Back
                    cField.LineWidth = 5
                    cField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    cField.BorderColor = Color.Black
                End With
                With c1r.Sections(C1.C1Report.SectionTypeEnum.Detail)

                    ' The detail expression is "T" plus ID_loai_RL, e.g. "T12".
                    cField = .Fields.Add("1" & dtTieuChi.Rows(j).Item("ID_loai_RL").ToString, "T" & dtTieuChi.Rows(j).Item("ID_loai_RL").ToString, ViTriLeTrai_TC + 30, 0, DoRongCotTieuChi, 340)
                    cField.Calculated = True
                    cField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    cField.Font.Name = "Times New Roman"
                    cField.Font.Size = 12


                    ' Here the detail rule is named by the criterion's Ky_hieu rather than left
                    ' empty.
                    cField = .Fields.Add(dtTieuChi.Rows(j).Item("Ky_hieu"), "", ViTriLeTrai_TC + DoRongCotTieuChi, 0, 5, 340)
                    cField.LineSlant = C1.C1Report.LineSlantEnum.Back
                    cField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    cField.BorderColor = Color.Black


                End With
                ViTriLeTrai_TC = ViTriLeTrai_TC + DoRongCotTieuChi

                '___________________________________Ghi chu tieu chi________________________
                With c1r.Sections(C1.C1Report.SectionTypeEnum.Footer)
                    ' Set on every pass to the same value, so the footer shows
                    ' PhanLoaiKetQuaRenLuyen once any criterion exists. With an empty dtTieuChi
                    ' this footer field is not touched.
                    .Fields("PhanLoaiKetQuaHocTap").Text = PhanLoaiKetQuaRenLuyen
                End With
            Next

        End If
    End Sub
End Module
