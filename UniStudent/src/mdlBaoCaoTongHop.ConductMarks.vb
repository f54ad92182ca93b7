' Lays out three student score reports on a C1Report by filling a BaoCao object and then handing
' it to one of BaoCao's render methods. Each sub follows the same path. It picks a usable page
' width from the paper kind and orientation, sets fixed band heights and title texts, and adds
' five fixed student columns. It then spreads the remaining width evenly across columns derived
' from a DataTable and appends trailing score columns; the per-term layouts also add group header
' cells that span runs of columns. FieldSize values are kept as multiples of gDonvi_do and are
' multiplied back into report units only for the running edge and width sums. From the caller's
' DataTable only the Columns collection is read, never its rows.
Imports GarviLin.BLL.Business.Common
Imports GarviLin.BLL.Business
Imports GarviLin.BLL
Imports GarviLin.Entity
Imports C1.C1Report

Partial Module mdlBaoCaoTongHop

    ''' <summary>
    ''' Builds the per-term layout. Every column of dtThang except one named NX becomes a month
    ''' column under a shared CÁC THÁNG header cell. After the months come a teacher-comment column,
    ''' three columns grouped under an ĐIỂM header cell, and a grading column, in that order. The
    ''' three statistics strings are passed unchanged to BaoCao.TaoBaoCao_DiemRenLuyenKy.
    ''' </summary>
    Public Sub TaoBaoCao_DiemRenLuyen_Ky(ByVal c1r As C1Report, ByVal mPaperSize As System.Drawing.Printing.PaperKind, ByVal mOrientation As OrientationEnum, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tieu_de4 As String, ByVal dtThang As DataTable, ByVal So_lieu_thong_ke_ten As String, ByVal So_lieu_thong_ke_SL As String, ByVal So_lieu_thong_ke_PT As String)
        Dim bc As New BaoCao
        Dim bctheodoichitiet As BaoCaoChiTietTruong
        ' gobjUser must already be set before this sub runs, because its ID_dv and UserID are read
        ' unconditionally to load the title records.
        Dim obj_tieu_de As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
        Dim i As Integer, j As Integer
        Dim PageWidth, do_rong_mon_hoc, do_rong_gop, page_left, so_mon_hoc As Double
        ' Only A4 and A3 are matched. A4 landscape and A3 portrait both use 29.7 * gDonvi_do,
        ' while the other two cases use module-level constants. Any other paper kind leaves
        ' PageWidth at its default 0 before the subtraction below.
        Select Case mPaperSize
            Case Printing.PaperKind.A4
                If mOrientation = OrientationEnum.Portrait Then
                    PageWidth = PageWidthA4
                Else
                    PageWidth = 29.7 * gDonvi_do
                End If
            Case Printing.PaperKind.A3
                If mOrientation = OrientationEnum.Portrait Then
                    PageWidth = 29.7 * gDonvi_do
                Else
                    PageWidth = PageHeightA3
                End If
        End Select
        ' A fixed 1134 report units is taken off the page width here, and every later column-width
        ' computation starts from this reduced value.
        PageWidth = PageWidth - 1134

        bc.c1r = c1r
        'bao cao co dinh
        bc.HeaderHeight = 3 * gDonvi_do
        ' The page header is 1.5 * gDonvi_do tall, the same as the 3 * gDonvi_do / 2 height given
        ' to full-height columns. That leaves room for a two-row heading of 0.5 plus 1 unit where
        ' header cells span columns.
        bc.PageHeaderHeight = 1.5 * gDonvi_do
        bc.PageHeaderHeight1 = 0
        bc.DetailHeight = 0.5 * gDonvi_do
        bc.PageFooterHeight = 0.5 * gDonvi_do
        bc.FooterHeight = 3 * gDonvi_do
        'bao cao tham so thay doi
        bc.Orientation = mOrientation
        bc.PaperSize = mPaperSize
        bc.Tieu_de1 = Tieu_de1
        bc.Tieu_de2 = Tieu_de2
        bc.Tieu_de3 = Tieu_de3
        bc.Tieu_de4 = Tieu_de4
        ' Title and signature texts are copied from the first BaoCaoTieuDe record only; any
        ' further records are ignored.
        If obj_tieu_de.Count > 0 Then
            bc.Tieu_de_ten_bo = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_ten_bo
            bc.Tieu_de_ten_truong = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_Ten_truong
            bc.Tieu_de_chuc_danh1 = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
            bc.Tieu_de_chuc_danh2 = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
            bc.Tieu_de_chuc_danh3 = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
            bc.Tieu_de_chuc_danh4 = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
            bc.Tieu_de_nguoi_ky1 = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
            bc.Tieu_de_nguoi_ky2 = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
            bc.Tieu_de_nguoi_ky3 = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
            bc.Tieu_de_nguoi_ky4 = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
            bc.Tieu_de_noi_ky = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_noi_ky
        Else
            ' With no record, only seven fields are blanked. The third and fourth chuc_danh and
            ' nguoi_ky fields keep whatever BaoCao holds on construction.
            bc.Tieu_de_ten_bo = ""
            bc.Tieu_de_ten_truong = ""
            bc.Tieu_de_chuc_danh1 = ""
            bc.Tieu_de_chuc_danh2 = ""
            bc.Tieu_de_nguoi_ky1 = ""
            bc.Tieu_de_nguoi_ky2 = ""
            bc.Tieu_de_noi_ky = ""
        End If
        'Bao cao chi tiet
        'stt
        bctheodoichitiet = New BaoCaoChiTietTruong
        ' Fixed columns get FieldHeight 3 * gDonvi_do / 2, the full page-header height, so they
        ' span both heading rows. A FieldSize of 0.7 means 0.7 * gDonvi_do wide.
        bctheodoichitiet.STT = 1
        bctheodoichitiet.FieldID = "STT"
        bctheodoichitiet.FieldName = "STT"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldAlign = 2
        ' The five fixed columns add up to 0.7 + 2.5 + 4 + 1.5 + 2 = 10.7 gDonvi_do multiples,
        ' which the loop below measures.
        bctheodoichitiet.FieldSize = 7 / 10
        bctheodoichitiet.FieldHeight = 3 * gDonvi_do / 2
        bctheodoichitiet.FieldObject = 1
        bc.BaoCaoChiTiet.Add(bctheodoichitiet)
        '2 ma sinh vien
        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 2
        bctheodoichitiet.FieldID = "Ma_sv"
        bctheodoichitiet.FieldName = "MÃ SINH VIÊN"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldAlign = 2
        bctheodoichitiet.FieldSize = 2.5
        bctheodoichitiet.FieldHeight = 3 * gDonvi_do / 2
        bctheodoichitiet.FieldObject = 1
        bc.BaoCaoChiTiet.Add(bctheodoichitiet)
        '3 ho dem
        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 3
        bctheodoichitiet.FieldID = "Ho"
        bctheodoichitiet.FieldName = "HỌ ĐỆM"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldSize = 4
        bctheodoichitiet.FieldAlign = 1
        bctheodoichitiet.FieldHeight = 3 * gDonvi_do / 2
        bctheodoichitiet.FieldObject = 1
        bc.BaoCaoChiTiet.Add(bctheodoichitiet)
        '4 ten
        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 4
        bctheodoichitiet.FieldID = "Ten"
        bctheodoichitiet.FieldName = "TÊN"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldSize = 1.5
        bctheodoichitiet.FieldHeight = 3 * gDonvi_do / 2
        bctheodoichitiet.FieldAlign = 1
        bctheodoichitiet.FieldObject = 1
        bc.BaoCaoChiTiet.Add(bctheodoichitiet)
        '5 ngay sinh
        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 4
        bctheodoichitiet.FieldID = "Ngay_sinh"
        bctheodoichitiet.FieldName = "NGÀY SINH"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldSize = 2
        bctheodoichitiet.FieldHeight = 3 * gDonvi_do / 2
        bctheodoichitiet.FieldAlign = 2
        bctheodoichitiet.FieldObject = 1
        bc.BaoCaoChiTiet.Add(bctheodoichitiet)

        ' At this point BaoCaoChiTiet holds only the five fixed columns, so the sum is 10.7. The
        ' loop must run before any month column is added, or the month widths would be counted in
        ' the left margin.
        For i = 0 To bc.BaoCaoChiTiet.Count - 1
            page_left = page_left + bc.BaoCaoChiTiet.BaoCaoChiTietTruong(i).FieldSize
        Next
        ' do_rong_mon_hoc starts as the left edge of the first month column, 10.7 * gDonvi_do, and
        ' is then advanced by each month's width to become the run's right edge.
        do_rong_mon_hoc = page_left * gDonvi_do
        ' Reserves 7.5 units for the columns appended after the months. NX 2, Tong_diem 1, Khoa 1,
        ' HD 1 and Xep_loai 2 total 7, plus another 0.5, giving page_left = 18.2.
        page_left = page_left + 7 + 1 / 2

        'cac thang
        If dtThang.Columns.Count > 0 Then
            ' The leftover width is divided by Count - 1, which expects exactly one NX column
            ' among dtThang's columns. For example, six columns (five months plus NX) give each
            ' month (PageWidth - 18.2 * gDonvi_do) / 5. A single-column table makes the divisor 0,
            ' and Double division then yields a non-finite width instead of raising an exception.
            do_rong_gop = (PageWidth - page_left * gDonvi_do) / (dtThang.Columns.Count - 1)
            For j = 0 To dtThang.Columns.Count - 1
                ' The name is compared after ToUpper, so nx or Nx are excluded as well. NX is
                ' added later as a fixed column of width 2 rather than sharing the even split.
                If dtThang.Columns(j).ColumnName.ToUpper <> "NX" Then
                    bctheodoichitiet = New BaoCaoChiTietTruong
                    bctheodoichitiet.STT = j + 4
                    bctheodoichitiet.FieldID = dtThang.Columns(j).ColumnName.ToUpper
                    bctheodoichitiet.FieldName = dtThang.Columns(j).ColumnName.ToUpper
                    bctheodoichitiet.FieldType = 1
                    bctheodoichitiet.FieldSize = do_rong_gop / gDonvi_do
                    ' A month column fills only the lower gDonvi_do of the 1.5-unit heading,
                    ' starting at FieldTop gDonvi_do / 2. The top half-unit stays free for the CÁC
                    ' THÁNG cell.
                    bctheodoichitiet.FieldHeight = gDonvi_do
                    bctheodoichitiet.FieldTop = gDonvi_do / 2
                    bctheodoichitiet.FieldAlign = 2
                    bctheodoichitiet.FieldObject = 1
                    bctheodoichitiet.ColFix = False
                    bc.BaoCaoChiTiet.Add(bctheodoichitiet)

                    ' Both running totals cover the same month run. do_rong_mon_hoc advances the
                    ' right edge in report units, while so_mon_hoc accumulates the run's width in
                    ' gDonvi_do multiples; the header cells below use both.
                    do_rong_mon_hoc = do_rong_mon_hoc + do_rong_gop
                    so_mon_hoc = so_mon_hoc + do_rong_gop / gDonvi_do
                End If
            Next
        End If
        ' This header cell spans every month column. FieldSize is their combined width, and
        ' FieldLeft is the right edge minus that width, which resolves to 10.7 * gDonvi_do. With
        ' no month columns its width is 0.
        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 11
        bctheodoichitiet.FieldID = "Thang"
        bctheodoichitiet.FieldName = "CÁC THÁNG"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldSize = so_mon_hoc
        bctheodoichitiet.FieldHeight = gDonvi_do / 2
        bctheodoichitiet.FieldLeft = do_rong_mon_hoc - so_mon_hoc * gDonvi_do
        bctheodoichitiet.FieldAlign = 2
        bctheodoichitiet.FieldObject = 1
        bctheodoichitiet.ColFix = False
        bctheodoichitiet.LineTop = False
        ' It is added to BaoCaoGroup rather than BaoCaoChiTiet, so it is kept apart from the
        ' column list. Its gDonvi_do / 2 height fills the top row left free above the month
        ' columns.
        bc.BaoCaoGroup.Add(bctheodoichitiet)

        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 11
        bctheodoichitiet.FieldID = "NX"
        ' The teacher-comment column follows straight after the last month. Its width of 2 is what
        ' the ĐIỂM header offset further down assumes.
        bctheodoichitiet.FieldName = "NHẬN XÉT CỦA GIÁO VIÊN"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldSize = 2
        bctheodoichitiet.FieldHeight = 3 * gDonvi_do / 2
        bctheodoichitiet.FieldAlign = 2
        bctheodoichitiet.FieldObject = 1
        bc.BaoCaoChiTiet.Add(bctheodoichitiet)

        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 12
        ' FieldID Tong_diem carries the caption LỚP. This column and the next two sit on the lower
        ' heading row (top gDonvi_do / 2, height gDonvi_do), beneath the ĐIỂM cell.
        bctheodoichitiet.FieldID = "Tong_diem"
        bctheodoichitiet.FieldName = "LỚP"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldSize = 1
        bctheodoichitiet.FieldHeight = gDonvi_do
        bctheodoichitiet.FieldTop = gDonvi_do / 2
        bctheodoichitiet.FieldAlign = 2
        bctheodoichitiet.FieldObject = 1
        bctheodoichitiet.ColFix = False
        bc.BaoCaoChiTiet.Add(bctheodoichitiet)

        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 13
        bctheodoichitiet.FieldID = "Khoa"
        bctheodoichitiet.FieldName = "KHOA"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldSize = 1
        bctheodoichitiet.FieldHeight = gDonvi_do
        bctheodoichitiet.FieldTop = gDonvi_do / 2
        bctheodoichitiet.FieldAlign = 2
        bctheodoichitiet.FieldObject = 1
        bc.BaoCaoChiTiet.Add(bctheodoichitiet)

        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 13
        bctheodoichitiet.FieldID = "HD"
        bctheodoichitiet.FieldName = "HĐ"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldSize = 1
        bctheodoichitiet.FieldHeight = gDonvi_do
        bctheodoichitiet.FieldTop = gDonvi_do / 2
        bctheodoichitiet.FieldAlign = 2
        bctheodoichitiet.FieldObject = 1
        bc.BaoCaoChiTiet.Add(bctheodoichitiet)

        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 11
        bctheodoichitiet.FieldID = "D"
        bctheodoichitiet.FieldName = "ĐIỂM"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldSize = 3
        bctheodoichitiet.FieldHeight = gDonvi_do / 2
        ' FieldLeft is the month run's right edge plus 2 * gDonvi_do, skipping the NX column to
        ' land on LỚP. FieldSize 3 covers the three 1-unit columns LỚP, KHOA and HĐ. If NX or any
        ' of those three widths change, both numbers must change with them.
        bctheodoichitiet.FieldLeft = do_rong_mon_hoc + 2 * gDonvi_do
        bctheodoichitiet.FieldAlign = 2
        bctheodoichitiet.FieldObject = 1
        bctheodoichitiet.ColFix = False
        bctheodoichitiet.LineTop = False
        bc.BaoCaoGroup.Add(bctheodoichitiet)

        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 11
        bctheodoichitiet.FieldID = "Xep_loai"
        bctheodoichitiet.FieldName = "XẾP LOẠI"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldSize = 2
        ' XẾP LOẠI spans the full heading height like the fixed columns and closes the row. Its
        ' width of 2 is part of the 7.5 units reserved earlier.
        bctheodoichitiet.FieldHeight = 3 * gDonvi_do / 2
        bctheodoichitiet.FieldAlign = 2
        bctheodoichitiet.FieldObject = 1
        bc.BaoCaoChiTiet.Add(bctheodoichitiet)

        ' Rendering starts only after every column and header cell has been added, so nothing may
        ' be appended to bc after this call.
        bc.TaoBaoCao_DiemRenLuyenKy(So_lieu_thong_ke_ten, So_lieu_thong_ke_SL, So_lieu_thong_ke_PT)
    End Sub

    ''' <summary>
    ''' Builds the same per-term layout as TaoBaoCao_DiemRenLuyen_Ky, column for column. Only the
    ''' final call differs: it forwards 21 strings as seven Ten_/SL_/PT_ triples, ordered XS, Tot,
    ''' Kha, TBK, TB, Yeu, Kem, to BaoCao.TaoBaoCao_DiemRenLuyenKy_new.
    ''' </summary>
    Public Sub TaoBaoCao_DiemRenLuyen_Ky_new(ByVal c1r As C1Report, ByVal mPaperSize As System.Drawing.Printing.PaperKind, ByVal mOrientation As OrientationEnum, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tieu_de4 As String, ByVal dtThang As DataTable, ByVal Ten_XS As String, ByVal SL_XS As String, ByVal PT_XS As String, ByVal Ten_Tot As String, ByVal SL_Tot As String, ByVal PT_Tot As String, ByVal Ten_Kha As String, ByVal SL_Kha As String, ByVal PT_Kha As String, ByVal Ten_TBK As String, ByVal SL_TBK As String, ByVal PT_TBK As String, ByVal Ten_TB As String, ByVal SL_TB As String, ByVal PT_TB As String, ByVal Ten_Yeu As String, ByVal SL_Yeu As String, ByVal PT_Yeu As String, ByVal Ten_Kem As String, ByVal SL_Kem As String, ByVal PT_Kem As String)
        Dim bc As New BaoCao
        Dim bctheodoichitiet As BaoCaoChiTietTruong
        Dim obj_tieu_de As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
        Dim i As Integer, j As Integer
        Dim PageWidth, do_rong_mon_hoc, do_rong_gop, page_left, so_mon_hoc As Double
        ' Same width choice as the first sub. A4 landscape and A3 portrait share 29.7 * gDonvi_do,
        ' and an unmatched paper kind keeps 0, so it becomes -1134 after the next step.
        Select Case mPaperSize
            Case Printing.PaperKind.A4
                If mOrientation = OrientationEnum.Portrait Then
                    PageWidth = PageWidthA4
                Else
                    PageWidth = 29.7 * gDonvi_do
                End If
            Case Printing.PaperKind.A3
                If mOrientation = OrientationEnum.Portrait Then
                    PageWidth = 29.7 * gDonvi_do
                Else
                    PageWidth = PageHeightA3
                End If
        End Select
        ' Every column width below derives from this reduced value, so changing the 1134 reshapes
        ' the month columns in both per-term layouts only if it is changed in each sub.
        PageWidth = PageWidth - 1134

        bc.c1r = c1r
        'bao cao co dinh
        bc.HeaderHeight = 3 * gDonvi_do
        bc.PageHeaderHeight = 1.5 * gDonvi_do
        bc.PageHeaderHeight1 = 0
        bc.DetailHeight = 0.5 * gDonvi_do
        bc.PageFooterHeight = 0.5 * gDonvi_do
        bc.FooterHeight = 3 * gDonvi_do
        'bao cao tham so thay doi
        bc.Orientation = mOrientation
        bc.PaperSize = mPaperSize
        bc.Tieu_de1 = Tieu_de1
        bc.Tieu_de2 = Tieu_de2
        bc.Tieu_de3 = Tieu_de3
        bc.Tieu_de4 = Tieu_de4
        If obj_tieu_de.Count > 0 Then
            bc.Tieu_de_ten_bo = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_ten_bo
            bc.Tieu_de_ten_truong = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_Ten_truong
            bc.Tieu_de_chuc_danh1 = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
            bc.Tieu_de_chuc_danh2 = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
            bc.Tieu_de_chuc_danh3 = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
            bc.Tieu_de_chuc_danh4 = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
            bc.Tieu_de_nguoi_ky1 = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
            bc.Tieu_de_nguoi_ky2 = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
            bc.Tieu_de_nguoi_ky3 = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
            bc.Tieu_de_nguoi_ky4 = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
            bc.Tieu_de_noi_ky = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_noi_ky
        Else
            ' As in the first sub, the fallback resets only seven fields and leaves the third and
            ' fourth titles and signers untouched.
            bc.Tieu_de_ten_bo = ""
            bc.Tieu_de_ten_truong = ""
            bc.Tieu_de_chuc_danh1 = ""
            bc.Tieu_de_chuc_danh2 = ""
            bc.Tieu_de_nguoi_ky1 = ""
            bc.Tieu_de_nguoi_ky2 = ""
            bc.Tieu_de_noi_ky = ""
        End If
        'Bao cao chi tiet
        'stt
        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 1
        bctheodoichitiet.FieldID = "STT"
        bctheodoichitiet.FieldName = "STT"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldAlign = 2
        bctheodoichitiet.FieldSize = 7 / 10
        bctheodoichitiet.FieldHeight = 3 * gDonvi_do / 2
        bctheodoichitiet.FieldObject = 1
        bc.BaoCaoChiTiet.Add(bctheodoichitiet)
        '2 ma sinh vien
        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 2
        bctheodoichitiet.FieldID = "Ma_sv"
        bctheodoichitiet.FieldName = "MÃ SINH VIÊN"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldAlign = 2
        bctheodoichitiet.FieldSize = 2.5
        bctheodoichitiet.FieldHeight = 3 * gDonvi_do / 2
        bctheodoichitiet.FieldObject = 1
        bc.BaoCaoChiTiet.Add(bctheodoichitiet)
        '3 ho dem
        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 3
        bctheodoichitiet.FieldID = "Ho"
        bctheodoichitiet.FieldName = "HỌ ĐỆM"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldSize = 4
        bctheodoichitiet.FieldAlign = 1
        bctheodoichitiet.FieldHeight = 3 * gDonvi_do / 2
        bctheodoichitiet.FieldObject = 1
        bc.BaoCaoChiTiet.Add(bctheodoichitiet)
        '4 ten
        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 4
        bctheodoichitiet.FieldID = "Ten"
        bctheodoichitiet.FieldName = "TÊN"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldSize = 1.5
        bctheodoichitiet.FieldHeight = 3 * gDonvi_do / 2
        bctheodoichitiet.FieldAlign = 1
        bctheodoichitiet.FieldObject = 1
        bc.BaoCaoChiTiet.Add(bctheodoichitiet)
        '5 ngay sinh
        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 4
        bctheodoichitiet.FieldID = "Ngay_sinh"
        bctheodoichitiet.FieldName = "NGÀY SINH"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldSize = 2
        bctheodoichitiet.FieldHeight = 3 * gDonvi_do / 2
        bctheodoichitiet.FieldAlign = 2
        bctheodoichitiet.FieldObject = 1
        bc.BaoCaoChiTiet.Add(bctheodoichitiet)

        ' Again totals the five fixed columns to 10.7. It runs before the month loop so that month
        ' widths are kept out of the left margin.
        For i = 0 To bc.BaoCaoChiTiet.Count - 1
            page_left = page_left + bc.BaoCaoChiTiet.BaoCaoChiTietTruong(i).FieldSize
        Next
        do_rong_mon_hoc = page_left * gDonvi_do
        ' 18.2 = 10.7 fixed plus 7.5 reserved for NX, LỚP, KHOA, HĐ and XẾP LOẠI (7 units) and the
        ' extra 0.5.
        page_left = page_left + 7 + 1 / 2

        'cac thang
        If dtThang.Columns.Count > 0 Then
            ' The Count - 1 divisor expects one NX column in dtThang. Every other column receives
            ' the same width, so four months plus NX split the leftover width into quarters.
            do_rong_gop = (PageWidth - page_left * gDonvi_do) / (dtThang.Columns.Count - 1)
            For j = 0 To dtThang.Columns.Count - 1
                If dtThang.Columns(j).ColumnName.ToUpper <> "NX" Then
                    bctheodoichitiet = New BaoCaoChiTietTruong
                    bctheodoichitiet.STT = j + 4
                    bctheodoichitiet.FieldID = dtThang.Columns(j).ColumnName.ToUpper
                    bctheodoichitiet.FieldName = dtThang.Columns(j).ColumnName.ToUpper
                    bctheodoichitiet.FieldType = 1
                    bctheodoichitiet.FieldSize = do_rong_gop / gDonvi_do
                    bctheodoichitiet.FieldHeight = gDonvi_do
                    bctheodoichitiet.FieldTop = gDonvi_do / 2
                    bctheodoichitiet.FieldAlign = 2
                    bctheodoichitiet.FieldObject = 1
                    bctheodoichitiet.ColFix = False
                    bc.BaoCaoChiTiet.Add(bctheodoichitiet)

                    ' These totals are not reset per call because they are locals starting at 0.
                    ' They depend only on the month columns added in this loop.
                    do_rong_mon_hoc = do_rong_mon_hoc + do_rong_gop
                    so_mon_hoc = so_mon_hoc + do_rong_gop / gDonvi_do
                End If
            Next
        End If
        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 11
        bctheodoichitiet.FieldID = "Thang"
        bctheodoichitiet.FieldName = "CÁC THÁNG"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldSize = so_mon_hoc
        bctheodoichitiet.FieldHeight = gDonvi_do / 2
        ' This resolves to the start of the first month column, 10.7 * gDonvi_do, because
        ' so_mon_hoc * gDonvi_do equals the total distance do_rong_mon_hoc advanced in the loop.
        bctheodoichitiet.FieldLeft = do_rong_mon_hoc - so_mon_hoc * gDonvi_do
        bctheodoichitiet.FieldAlign = 2
        bctheodoichitiet.FieldObject = 1
        bctheodoichitiet.ColFix = False
        bctheodoichitiet.LineTop = False
        bc.BaoCaoGroup.Add(bctheodoichitiet)

        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 11
        bctheodoichitiet.FieldID = "NX"
        bctheodoichitiet.FieldName = "NHẬN XÉT CỦA GIÁO VIÊN"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldSize = 2
        bctheodoichitiet.FieldHeight = 3 * gDonvi_do / 2
        bctheodoichitiet.FieldAlign = 2
        bctheodoichitiet.FieldObject = 1
        bc.BaoCaoChiTiet.Add(bctheodoichitiet)

        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 12
        bctheodoichitiet.FieldID = "Tong_diem"
        bctheodoichitiet.FieldName = "LỚP"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldSize = 1
        bctheodoichitiet.FieldHeight = gDonvi_do
        bctheodoichitiet.FieldTop = gDonvi_do / 2
        bctheodoichitiet.FieldAlign = 2
        bctheodoichitiet.FieldObject = 1
        bctheodoichitiet.ColFix = False
        bc.BaoCaoChiTiet.Add(bctheodoichitiet)

        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 13
        bctheodoichitiet.FieldID = "Khoa"
        bctheodoichitiet.FieldName = "KHOA"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldSize = 1
        bctheodoichitiet.FieldHeight = gDonvi_do
        bctheodoichitiet.FieldTop = gDonvi_do / 2
        bctheodoichitiet.FieldAlign = 2
        bctheodoichitiet.FieldObject = 1
        bc.BaoCaoChiTiet.Add(bctheodoichitiet)

        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 13
        bctheodoichitiet.FieldID = "HD"
        bctheodoichitiet.FieldName = "HĐ"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldSize = 1
        bctheodoichitiet.FieldHeight = gDonvi_do
        bctheodoichitiet.FieldTop = gDonvi_do / 2
        bctheodoichitiet.FieldAlign = 2
        bctheodoichitiet.FieldObject = 1
        bc.BaoCaoChiTiet.Add(bctheodoichitiet)

        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 11
        bctheodoichitiet.FieldID = "D"
        bctheodoichitiet.FieldName = "ĐIỂM"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldSize = 3
        bctheodoichitiet.FieldHeight = gDonvi_do / 2
        ' The 2 * gDonvi_do offset is the NX width. ĐIỂM therefore begins over LỚP and spans the 3
        ' units of LỚP, KHOA and HĐ.
        bctheodoichitiet.FieldLeft = do_rong_mon_hoc + 2 * gDonvi_do
        bctheodoichitiet.FieldAlign = 2
        bctheodoichitiet.FieldObject = 1
        bctheodoichitiet.ColFix = False
        bctheodoichitiet.LineTop = False
        bc.BaoCaoGroup.Add(bctheodoichitiet)

        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 11
        bctheodoichitiet.FieldID = "Xep_loai"
        bctheodoichitiet.FieldName = "XẾP LOẠI"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldSize = 2
        bctheodoichitiet.FieldHeight = 3 * gDonvi_do / 2
        bctheodoichitiet.FieldAlign = 2
        bctheodoichitiet.FieldObject = 1
        bc.BaoCaoChiTiet.Add(bctheodoichitiet)

        ' The seven triples are forwarded strictly in parameter order, so the caller must pass
        ' them in the XS-to-Kem sequence the signature declares.
        bc.TaoBaoCao_DiemRenLuyenKy_new(Ten_XS, SL_XS, PT_XS, Ten_Tot, SL_Tot, PT_Tot, Ten_Kha, SL_Kha, PT_Kha, Ten_TBK, SL_TBK, PT_TBK, Ten_TB, SL_TB, PT_TB, Ten_Yeu, SL_Yeu, PT_Yeu, Ten_Kem, SL_Kem, PT_Kem)
    End Sub

    ''' <summary>
    ''' Builds a whole-course layout. After the five fixed columns it adds one full-height column
    ''' per dtNam column, captioned Năm thứ1, Năm thứ2 and so on, then Điểm toàn khóa and XẾP LOẠI.
    ''' No group header cells are added. It renders through the same BaoCao.TaoBaoCao_DiemRenLuyenKy
    ''' call as the first sub.
    ''' </summary>
    Public Sub TaoBaoCao_DiemRenLuyen_ToanKhoa(ByVal c1r As C1Report, ByVal mPaperSize As System.Drawing.Printing.PaperKind, ByVal mOrientation As OrientationEnum, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tieu_de4 As String, ByVal dtNam As DataTable, ByVal So_lieu_thong_ke_ten As String, ByVal So_lieu_thong_ke_SL As String, ByVal So_lieu_thong_ke_PT As String)
        Dim bc As New BaoCao
        Dim bctheodoichitiet As BaoCaoChiTietTruong
        ' Title records are loaded for the current gobjUser exactly as in the per-term layouts, so
        ' the same precondition on gobjUser applies.
        Dim obj_tieu_de As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
        Dim i As Integer, j As Integer
        Dim PageWidth, do_rong_mon_hoc, do_rong_gop, page_left, so_mon_hoc As Double
        Select Case mPaperSize
            Case Printing.PaperKind.A4
                If mOrientation = OrientationEnum.Portrait Then
                    PageWidth = PageWidthA4
                Else
                    PageWidth = 29.7 * gDonvi_do
                End If
            Case Printing.PaperKind.A3
                If mOrientation = OrientationEnum.Portrait Then
                    PageWidth = 29.7 * gDonvi_do
                Else
                    PageWidth = PageHeightA3
                End If
        End Select
        ' The same reduced page width feeds the per-year split below.
        PageWidth = PageWidth - 1134

        bc.c1r = c1r
        'bao cao co dinh
        bc.HeaderHeight = 3 * gDonvi_do
        bc.PageHeaderHeight = 1.5 * gDonvi_do
        bc.PageHeaderHeight1 = 0
        bc.DetailHeight = 0.5 * gDonvi_do
        bc.PageFooterHeight = 0.5 * gDonvi_do
        bc.FooterHeight = 3 * gDonvi_do
        'bao cao tham so thay doi
        bc.Orientation = mOrientation
        bc.PaperSize = mPaperSize
        bc.Tieu_de1 = Tieu_de1
        bc.Tieu_de2 = Tieu_de2
        bc.Tieu_de3 = Tieu_de3
        bc.Tieu_de4 = Tieu_de4
        If obj_tieu_de.Count > 0 Then
            bc.Tieu_de_ten_bo = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_ten_bo
            bc.Tieu_de_ten_truong = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_Ten_truong
            bc.Tieu_de_chuc_danh1 = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
            bc.Tieu_de_chuc_danh2 = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
            bc.Tieu_de_chuc_danh3 = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
            bc.Tieu_de_chuc_danh4 = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
            bc.Tieu_de_nguoi_ky1 = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
            bc.Tieu_de_nguoi_ky2 = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
            bc.Tieu_de_nguoi_ky3 = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
            bc.Tieu_de_nguoi_ky4 = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
            bc.Tieu_de_noi_ky = obj_tieu_de.BaoCaoTieuDe(0).Tieu_de_noi_ky
        Else
            ' Only seven title fields are blanked when no record is found, matching the other two
            ' subs.
            bc.Tieu_de_ten_bo = ""
            bc.Tieu_de_ten_truong = ""
            bc.Tieu_de_chuc_danh1 = ""
            bc.Tieu_de_chuc_danh2 = ""
            bc.Tieu_de_nguoi_ky1 = ""
            bc.Tieu_de_nguoi_ky2 = ""
            bc.Tieu_de_noi_ky = ""
        End If
        'Bao cao chi tiet
        'stt
        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 1
        bctheodoichitiet.FieldID = "STT"
        bctheodoichitiet.FieldName = "STT"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldAlign = 2
        bctheodoichitiet.FieldSize = 7 / 10
        bctheodoichitiet.FieldHeight = 3 * gDonvi_do / 2
        bctheodoichitiet.FieldObject = 1
        bc.BaoCaoChiTiet.Add(bctheodoichitiet)
        '2 ma sinh vien
        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 2
        bctheodoichitiet.FieldID = "Ma_sv"
        bctheodoichitiet.FieldName = "MÃ SINH VIÊN"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldAlign = 2
        bctheodoichitiet.FieldSize = 2.5
        bctheodoichitiet.FieldHeight = 3 * gDonvi_do / 2
        bctheodoichitiet.FieldObject = 1
        bc.BaoCaoChiTiet.Add(bctheodoichitiet)
        '3 ho dem
        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 3
        bctheodoichitiet.FieldID = "Ho"
        bctheodoichitiet.FieldName = "HỌ ĐỆM"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldSize = 4
        bctheodoichitiet.FieldAlign = 1
        bctheodoichitiet.FieldHeight = 3 * gDonvi_do / 2
        bctheodoichitiet.FieldObject = 1
        bc.BaoCaoChiTiet.Add(bctheodoichitiet)
        '4 ten
        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 4
        bctheodoichitiet.FieldID = "Ten"
        bctheodoichitiet.FieldName = "TÊN"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldSize = 1.5
        bctheodoichitiet.FieldHeight = 3 * gDonvi_do / 2
        bctheodoichitiet.FieldAlign = 1
        bctheodoichitiet.FieldObject = 1
        bc.BaoCaoChiTiet.Add(bctheodoichitiet)
        '5 ngay sinh
        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 4
        bctheodoichitiet.FieldID = "Ngay_sinh"
        bctheodoichitiet.FieldName = "NGÀY SINH"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldSize = 2
        bctheodoichitiet.FieldHeight = 3 * gDonvi_do / 2
        bctheodoichitiet.FieldAlign = 2
        bctheodoichitiet.FieldObject = 1
        bc.BaoCaoChiTiet.Add(bctheodoichitiet)

        ' Sums the five fixed columns, 10.7 units, before any year column exists.
        For i = 0 To bc.BaoCaoChiTiet.Count - 1
            page_left = page_left + bc.BaoCaoChiTiet.BaoCaoChiTietTruong(i).FieldSize
        Next
        do_rong_mon_hoc = page_left * gDonvi_do
        ' Reserves 3.5 units, exactly Tong_diem 1.5 plus Xep_loai 2, so page_left = 14.2 and the
        ' year columns fill everything else.
        page_left = page_left + 3 + 1 / 2

        'cac nam
        If dtNam.Columns.Count > 0 Then
            ' Unlike the per-term subs, every column counts here, so the divisor is Count rather
            ' than Count - 1. For example, three columns give each year (PageWidth - 14.2 *
            ' gDonvi_do) / 3. With zero columns the branch is skipped and only the two trailing
            ' columns follow the fixed ones.
            do_rong_gop = (PageWidth - page_left * gDonvi_do) / (dtNam.Columns.Count)
            For j = 0 To dtNam.Columns.Count - 1
                bctheodoichitiet = New BaoCaoChiTietTruong
                bctheodoichitiet.STT = j + 4
                ' IDs are generated by position, Tong_diem_nam1 for j = 0 and so on. Only the
                ' number of dtNam columns matters, not their names.
                bctheodoichitiet.FieldID = "Tong_diem_nam" & (j + 1).ToString
                bctheodoichitiet.FieldName = "Năm thứ" & (j + 1).ToString
                bctheodoichitiet.FieldType = 1
                bctheodoichitiet.FieldSize = do_rong_gop / gDonvi_do
                ' Year columns take the full 1.5-unit heading height because no header cell spans
                ' above them.
                bctheodoichitiet.FieldHeight = 3 * gDonvi_do / 2
                bctheodoichitiet.FieldAlign = 2
                bctheodoichitiet.FieldObject = 1
                bctheodoichitiet.ColFix = False
                bc.BaoCaoChiTiet.Add(bctheodoichitiet)

                do_rong_mon_hoc = do_rong_mon_hoc + do_rong_gop
                so_mon_hoc = so_mon_hoc + do_rong_gop / gDonvi_do
            Next
        End If

        ' Điểm toàn khóa uses FieldID Tong_diem, the same ID the per-term layouts give to their
        ' LỚP column.
        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 10
        bctheodoichitiet.FieldID = "Tong_diem"
        bctheodoichitiet.FieldName = "Điểm toàn khóa"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldSize = 1.5
        bctheodoichitiet.FieldHeight = 3 * gDonvi_do / 2
        bctheodoichitiet.FieldAlign = 2
        bctheodoichitiet.FieldObject = 1
        bc.BaoCaoChiTiet.Add(bctheodoichitiet)

        bctheodoichitiet = New BaoCaoChiTietTruong
        bctheodoichitiet.STT = 11
        ' XẾP LOẠI keeps the width of 2 counted in the 3.5-unit reservation; changing either
        ' trailing width means changing that reservation too.
        bctheodoichitiet.FieldID = "Xep_loai"
        bctheodoichitiet.FieldName = "XẾP LOẠI"
        bctheodoichitiet.FieldType = 1
        bctheodoichitiet.FieldSize = 2
        bctheodoichitiet.FieldHeight = 3 * gDonvi_do / 2
        bctheodoichitiet.FieldAlign = 2
        bctheodoichitiet.FieldObject = 1
        bc.BaoCaoChiTiet.Add(bctheodoichitiet)

        ' Rendering uses the same three-string call as TaoBaoCao_DiemRenLuyen_Ky, passing the
        ' statistics strings as given.
        bc.TaoBaoCao_DiemRenLuyenKy(So_lieu_thong_ke_ten, So_lieu_thong_ke_SL, So_lieu_thong_ke_PT)
    End Sub

End Module
