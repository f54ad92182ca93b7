' Builds the grade columns of two wide (A3) summary-grade layouts at run time, inside a C1Report
' whose base design TaoBaoCaoMau loads first. Each course that passes the sub's data-column check
' gets header cells in the page header, a calculated value cell in the detail section, and thin
' 15-unit slash fields that act as vertical rules. Each sub walks its course list left to right
' and moves a running left coordinate by one column width per cell, so the order of the Fields.Add
' calls sets the column order on the page. Geometry comes from marker fields in the template
' (Le_trai, Do_rong, Do_rong1), with fixed fallbacks when a marker is absent, and fonts are copied
' from the template's Ten_mon and Ma_sv fields. While adding columns, each sub also gathers a
' legend of course symbols and names for the footer; Option Strict Off lets Double widths flow
' into Integer counters and DataRow values go straight into Fields.Add.
Option Strict Off
Option Explicit On
Imports C1.C1Report
Imports GarviLin.MarkCore.Entity

Partial Module mdlBaoCaoTongHop
    ''' <summary>
    ''' Lays out the semester summary with per-component columns. Each course in clsDiem.MonHoc
    ''' whose total column exists in dtDiemTH gets one sub-column per ticked grade component,
    ''' optional exam and practical-exam sub-columns, and a final TBC sub-column, all under a course
    ''' title band and above a credits band. The sub-column width is the template width divided by
    ''' the count from the first loop, so both loops must apply the same existence tests.
    ''' TaoBaoCaoMau must run first so that the sections and marker fields exist before they are
    ''' read.
    ''' </summary>
    Public Sub TaoBaoCaoTongHopDiem_Hoc_Ky_HienThiDiem_QuaTrinh_A3_Ngang(ByVal c1r As C1Report, ByVal ReportName As String, _
                                                               ByVal DataReport As DataView, ByVal Hien_thi_ten_hp As Boolean, _
                                                               ByVal PhanLoaiKetQuaHocTap As String, _
                                                               ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, _
                                                               ByVal Tieu_de3 As String, _
                                                               ByVal Hien_thi_TBCHT_thang_diem As Integer, _
                                                               ByVal clsDiem As GarviLin.MarkCore.Business.DiemTongHop, _
                                                               ByVal dtDiemTH As DataTable)
        '
        ' Gọi đến thủ tục tạo báo cáo mẫu
        '
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, "")
        '
        ' In báo cáo điểm tổng hợp:
        ' Biến kiểm tra horizần page
        Dim numPageHor As Double = 0
        '
        ' Mã sinh viên và Họ tên sinh viên
        '
        ' Hàm lưu trữ mã học phần và tên học phần
        ' In thông tin theo phân trang (specified range)
        ' Xác định chiều rộng của sinh viên trong page
        'Cộng số lượng môn học
        Dim i As Integer
        Dim Ma_mon_hoc As String
        ' First pass: counts every sub-column the layout pass will draw across all courses, so
        ' that numPageHor becomes the divisor for the shared sub-column width. A course without
        ' its total column adds nothing, even if its component columns exist.
        For i = 0 To clsDiem.MonHoc.Count - 1
            Dim CTDT As ChuongTrinhDaoTaoChiTiet = clsDiem.MonHoc(i)
            ' The column key is "M" + course ID + "_" + credits; for example, ID 12 with 3 credits
            ' gives "M12_3". The exam, practical and component columns append "_thi", "_thi_TH" or
            ' "_" + component ID to it.
            Ma_mon_hoc = "M" & CTDT.ID_mon.ToString & "_" & CTDT.So_hoc_trinh.ToString
            'Cộng điểm Toàn Khóa
            If dtDiemTH.Columns.Contains(Ma_mon_hoc) Then
                ' One for the TBC total sub-column.
                numPageHor = numPageHor + 1
            End If
            'Cộng điểm thi
            If dtDiemTH.Columns.Contains(Ma_mon_hoc) AndAlso dtDiemTH.Columns.Contains(Ma_mon_hoc & "_thi") Then
                numPageHor = numPageHor + 1
            End If
            If dtDiemTH.Columns.Contains(Ma_mon_hoc) AndAlso dtDiemTH.Columns.Contains(Ma_mon_hoc & "_thi_TH") Then
                numPageHor = numPageHor + 1
            End If
            'Duyệt qua thành phần điểm để đếm số cột
            For j As Integer = 0 To clsDiem.ThanhPhanDiem.Count - 1
                If clsDiem.ThanhPhanDiem(j).Checked Then
                    ' Only ticked components count, and only when this course has that component's
                    ' column. For example, if components 5 and 7 are ticked but only M12_3_5
                    ' exists, the count rises by one.
                    If dtDiemTH.Columns.Contains(Ma_mon_hoc) AndAlso dtDiemTH.Columns.Contains(Ma_mon_hoc & "_" & clsDiem.ThanhPhanDiem(j).ID_thanh_phan.ToString) Then
                        numPageHor = numPageHor + 1
                    End If
                End If
            Next
            CTDT = Nothing
        Next i
        Dim GhiChuTenHocPhan As String
        GhiChuTenHocPhan = ""
        ' Legend header; a "Ky_hieu: Ten_mon" line follows for each drawn course, each ended by
        ' CR-LF.
        GhiChuTenHocPhan = "Ghi chú tên học phần: " & vbCrLf
        ' Guards the division by numPageHor. With no courses or no matching columns nothing is
        ' drawn, only the footer texts are set, and the legend stays as its bare header line.
        If clsDiem.MonHoc.Count > 0 AndAlso numPageHor > 0 Then
            Dim lFromLeft As Double
            Dim lFromLeft01 As Integer              'Tọa độ trái của cột điểm ở phần chi tiết
            Dim lFromHeight As Double
            ' Le_trai marks where the grade block starts: its Left is the x of the first column
            ' and its Height is the full header height used for the course separator rules.
            ' lFromLeft (Double) tracks header cells and lFromLeft01 (Integer) tracks detail cells
            ' separately.
            If c1r.Fields.Contains("Le_trai") Then
                lFromLeft = c1r.Fields("Le_trai").Left
                lFromLeft01 = CInt(c1r.Fields("Le_trai").Left)
                lFromHeight = c1r.Fields("Le_trai").Height
            Else
                ' Fallback when the template lacks Le_trai: the block starts at x 7178 and the
                ' header is 2100 high.
                lFromLeft = 6084 + 1094
                lFromLeft01 = 6084 + 1094
                lFromHeight = 2100
            End If
            Dim lFromHeightCol As Double           'Chiều cao theo tiêu để cột
            Dim lFromWidth As Double                ' Chiều rộng
            Dim lFromTop As Double                  ' Tọa độ theo chiều dọc bắt đầu là 0
            Dim lFromHeightMonHoc As Double        'Chiều cao theo tên môn học
            Dim lFromHeightLineMonHoc As Double       'Chiều cao của thanh
            If c1r.Fields.Contains("Do_rong") Then
                ' Sub-column width; for example, a Do_rong width of 15765 over 9 sub-columns gives
                ' 1751.67. The caption row starts 5 below Do_rong's Top, which also serves as the
                ' height of the course title band above it.
                lFromWidth = c1r.Fields("Do_rong").Width / numPageHor
                lFromTop = c1r.Fields("Do_rong").Top + 5
                lFromHeightCol = c1r.Fields("Do_rong").Top
            Else
                ' Fallbacks: captions start at 1155, the title band is 885 high, and a 15765-wide
                ' block is shared equally among the sub-columns.
                lFromTop = 45 + 810 + 300
                lFromWidth = 15765 / numPageHor
                lFromHeightCol = 885
            End If
            If c1r.Fields.Contains("Do_rong") And c1r.Fields.Contains("Do_rong1") Then
                ' The caption row height is the gap between the tops of the two markers; it is 450
                ' if either marker is missing.
                lFromHeightMonHoc = c1r.Fields("Do_rong1").Top - c1r.Fields("Do_rong").Top
            Else
                lFromHeightMonHoc = 450
            End If
            If c1r.Fields.Contains("Do_rong1") And c1r.Fields.Contains("Le_trai") Then
                ' Height of the credits band at the bottom of the header, measured from Do_rong1's
                ' Top to the bottom of Le_trai; for example, a Le_trai height of 2100 and a
                ' Do_rong1 top of 1650 give 450.
                lFromHeightLineMonHoc = c1r.Fields("Le_trai").Height - c1r.Fields("Do_rong1").Top
            Else
                lFromHeightLineMonHoc = 450
            End If

            'Xử lý điểm toàn
            '-----------------------------------------------------------------
            'Khai báo biến
            '-----------------------------------------------------------------
            Dim lNumWidthPage As Integer            'Số chiều rộng của page
            ' Sums the current course's sub-column widths so that the title and credits bands can
            ' span them. As an Integer it rounds after each addition: three adds of 1751.67 give
            ' 1752, 3504, 5256. lNumWidthPage holds the left edge of the current course group.
            Dim lSttcol As Integer                  'Biến thứ tự của cột
            ' Integer copy of lFromWidth for the detail cells, rounded on assignment (1751.67
            ' becomes 1752). Detail positions therefore advance in whole units, while header
            ' positions keep the fraction.
            Dim FromWidthT As Integer            'hàm lưu trử chiều rộng hiển thị của tên môn + chữ ký 
            Dim Ma_Mon_Hoc_a As String
            Dim fieldData As Field      'Tạo biến đại diện cho field
            'Xử lý cho đến tổng
            'Lấy tuần tự số chiều rộng
            FromWidthT = lFromWidth
            'Khởi tạo biến đếm số cột
            lNumWidthPage = lFromLeft
            'Xử lý riêng cho từng môn học
            Dim m As Integer
            ' Second pass draws the columns in clsDiem.MonHoc order. Header and detail positions
            ' advance in step, but in separate variables.
            For m = 0 To clsDiem.MonHoc.Count - 1
                Dim CTDT As ChuongTrinhDaoTaoChiTiet = clsDiem.MonHoc(m)
                Ma_Mon_Hoc_a = "M" & CTDT.ID_mon.ToString & "_" & CTDT.So_hoc_trinh.ToString
                ' Same gate as the counting loop: a course without a total column gets no header,
                ' no detail cells and no legend entry.
                If dtDiemTH.Columns.Contains(Ma_Mon_Hoc_a) Then
                    lSttcol = 0 'Lưu biến đếm số cột tính đến tổng
                    ' Appends the legend line built from the course's Ky_hieu and Ten_mon.
                    GhiChuTenHocPhan = GhiChuTenHocPhan & CTDT.Ky_hieu & ": " & CTDT.Ten_mon & vbCrLf
                    Dim lIDMonHoctong As Integer
                    Dim lCodeName_alltong As String         'Tên cột 
                    Dim sectionHeader3 As C1.C1Report.Section   'Tạo biến đại diện cho select report
                    Dim lFrom3Width As Double               'Số học trình của môn học
                    lIDMonHoctong = CTDT.ID_mon
                    lCodeName_alltong = CTDT.Ten_mon.ToString
                    lFrom3Width = CTDT.So_hoc_trinh
                    '---------------------------------------------------------
                    'Hàm xử lý khu vực 3
                    '----------------------------------------------------------
                    sectionHeader3 = c1r.Sections(SectionTypeEnum.PageHeader)
                    'Duyệt qua thành phần điểm để tạo tiêu đề cột
                    For j As Integer = 0 To clsDiem.ThanhPhanDiem.Count - 1
                        If clsDiem.ThanhPhanDiem(j).Checked Then
                            Dim Ma_Mon_Thanh_phan As String = Ma_Mon_Hoc_a & "_" & clsDiem.ThanhPhanDiem(j).ID_thanh_phan.ToString
                            If dtDiemTH.Columns.Contains(Ma_Mon_Thanh_phan) Then
                                ' Caption cell for one ticked component, labelled with the
                                ' component's Ky_hieu and named by its data column. It sits on the
                                ' caption row at lFromTop.
                                fieldData = sectionHeader3.Fields.Add(Ma_Mon_Thanh_phan, clsDiem.ThanhPhanDiem(j).Ky_hieu, lFromLeft, lFromTop, lFromWidth, lFromHeightMonHoc)
                                fieldData.Align = FieldAlignEnum.RightMiddle
                                'Mặc định cho phần Font chữ: Times New Roman + size 7 + In đậm
                                fieldData.Font.Name = "Times New Roman"
                                fieldData.Font.Size = 7
                                fieldData.Font.Bold = True
                                ' The template's Ten_mon field acts as a style sample: when
                                ' present, its font overrides the Times New Roman 7 bold default.
                                If c1r.Fields.Contains("Ten_mon") Then
                                    fieldData.Font.Name = c1r.Fields("Ten_mon").Font.Name
                                    fieldData.Font.Size = c1r.Fields("Ten_mon").Font.Size
                                    fieldData.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                                End If
                                ' Moves past the caption before placing the rule, so the rule
                                ' lands on this cell's right edge; lSttcol grows by the same
                                ' width.
                                lFromLeft = lFromLeft + lFromWidth
                                lSttcol = lSttcol + lFromWidth
                                ' A 15-wide field with a slash line and a solid black border
                                ' renders as a thin vertical rule the height of the caption row.
                                fieldData = sectionHeader3.Fields.Add("M" & lIDMonHoctong.ToString, "", lFromLeft, lFromTop, 15, lFromHeightMonHoc)
                                fieldData.LineSlant = LineSlantEnum.Slash
                                fieldData.LineWidth = 15
                                fieldData.BorderStyle = BorderStyleEnum.Solid
                                fieldData.BorderColor = System.Drawing.Color.Black
                            End If
                        End If
                    Next
                    '--------------------------------------
                    'Xử lý thành phần điểm thi, thường là điểm 2
                    '--------------------------------------
                    If dtDiemTH.Columns.Contains(Ma_Mon_Hoc_a & "_thi") Then
                        ' Exam caption "Đ.thi". Unlike in the component loop, its rule is placed
                        ' at lFromLeft + lFromWidth first and lFromLeft advances afterwards, which
                        ' gives the same x.
                        fieldData = sectionHeader3.Fields.Add("2M" & lIDMonHoctong.ToString & "_thi", "Đ.thi", lFromLeft, lFromTop, lFromWidth, lFromHeightMonHoc)
                        fieldData.Align = FieldAlignEnum.RightMiddle
                        'Mặc định cho phần Font chữ: Times New Roman + size 7 + In đậm
                        fieldData.Font.Name = "Times New Roman"
                        fieldData.Font.Size = 7
                        fieldData.Font.Bold = True
                        If c1r.Fields.Contains("Ten_mon") Then
                            fieldData.Font.Name = c1r.Fields("Ten_mon").Font.Name
                            fieldData.Font.Size = c1r.Fields("Ten_mon").Font.Size
                            fieldData.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                        End If
                        lSttcol = lSttcol + lFromWidth
                        fieldData = sectionHeader3.Fields.Add("M" & lIDMonHoctong.ToString & "_thi", "", lFromLeft + lFromWidth, lFromTop, 15, lFromHeightMonHoc)
                        fieldData.LineSlant = LineSlantEnum.Slash
                        fieldData.LineWidth = 15
                        fieldData.BorderStyle = BorderStyleEnum.Solid
                        fieldData.BorderColor = System.Drawing.Color.Black
                        lFromLeft = lFromLeft + lFromWidth
                    End If
                    '--------------------------------------
                    'Xử lý thành phần điểm thi, thường là điểm thực hành
                    '--------------------------------------
                    If dtDiemTH.Columns.Contains(Ma_Mon_Hoc_a & "_thi_TH") Then
                        ' Practical caption "Đ.TH", placed and advanced the same way as the exam
                        ' column.
                        fieldData = sectionHeader3.Fields.Add("2M" & lIDMonHoctong.ToString & "_thi_TH", "Đ.TH", lFromLeft, lFromTop, lFromWidth, lFromHeightMonHoc)
                        fieldData.Align = FieldAlignEnum.RightMiddle
                        'Mặc định cho phần Font chữ: Times New Roman + size 7 + In đậm
                        fieldData.Font.Name = "Times New Roman"
                        fieldData.Font.Size = 7
                        fieldData.Font.Bold = True
                        If c1r.Fields.Contains("Ten_mon") Then
                            fieldData.Font.Name = c1r.Fields("Ten_mon").Font.Name
                            fieldData.Font.Size = c1r.Fields("Ten_mon").Font.Size
                            fieldData.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                        End If
                        lSttcol = lSttcol + lFromWidth
                        fieldData = sectionHeader3.Fields.Add("M" & lIDMonHoctong.ToString & "_thi_TH", "", lFromLeft + lFromWidth, lFromTop, 15, lFromHeightMonHoc)
                        fieldData.LineSlant = LineSlantEnum.Slash
                        fieldData.LineWidth = 15
                        fieldData.BorderStyle = BorderStyleEnum.Solid
                        fieldData.BorderColor = System.Drawing.Color.Black
                        lFromLeft = lFromLeft + lFromWidth
                    End If
                    '-----------------------------------------
                    'Xử lý phần tổng điểm
                    '-----------------------------------------
                    fieldData = sectionHeader3.Fields.Add("2M" & lIDMonHoctong.ToString, "TBC", lFromLeft, lFromTop, lFromWidth, lFromHeightMonHoc)
                    ' The TBC cell just added closes the caption row. It is drawn for every course
                    ' that passed the gate, so every group has at least one sub-column; lFromLeft
                    ' is not yet advanced, so the course's right edge is lFromLeft + lFromWidth.
                    fieldData.Align = FieldAlignEnum.RightMiddle
                    'Mặc định cho phần Font chữ: Times New Roman + size 7 + In đậm
                    fieldData.Font.Name = "Times New Roman"
                    fieldData.Font.Size = 7
                    fieldData.Font.Bold = True
                    If c1r.Fields.Contains("Ten_mon") Then
                        fieldData.Font.Name = c1r.Fields("Ten_mon").Font.Name
                        fieldData.Font.Size = c1r.Fields("Ten_mon").Font.Size
                        fieldData.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                    End If
                    lSttcol = lSttcol + lFromWidth
                    ' Course title band from y 0 to lFromHeightCol, starting at the group's left
                    ' edge lNumWidthPage and spanning lSttcol, so it sits over all of the course's
                    ' captions; three sub-columns of 1751.67 give a 5256-wide title. CanGrow lets
                    ' long names take more height.
                    fieldData = sectionHeader3.Fields.Add("2M" & lIDMonHoctong.ToString, lCodeName_alltong, lNumWidthPage, 0, lSttcol, lFromHeightCol)
                    fieldData.Align = FieldAlignEnum.RightMiddle
                    'Mặc định cho phần Font chữ: Times New Roman + size 7 + In đậm
                    fieldData.Font.Name = "Times New Roman"
                    fieldData.Font.Size = 7
                    fieldData.Font.Bold = True
                    fieldData.CanGrow = True
                    If c1r.Fields.Contains("Ten_mon") Then
                        fieldData.Font.Name = c1r.Fields("Ten_mon").Font.Name
                        fieldData.Font.Size = c1r.Fields("Ten_mon").Font.Size
                        fieldData.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                        ' TextDirection is copied only for the title, so the template decides the
                        ' direction in which course names print.
                        fieldData.TextDirection = c1r.Fields("Ten_mon").TextDirection
                    End If
                    '---------------------------------------
                    'Thêm đường kẻ và số học trình
                    '----------------------------------------------
                    fieldData = sectionHeader3.Fields.Add("M" & lIDMonHoctong.ToString, "", lFromLeft + lFromWidth, 0, 15, lFromHeight)
                    ' Full-height rule (lFromHeight) on the course's right edge, separating this
                    ' group from the next through every band.
                    fieldData.LineSlant = LineSlantEnum.Slash
                    fieldData.LineWidth = 15
                    fieldData.BorderStyle = BorderStyleEnum.Solid
                    fieldData.BorderColor = System.Drawing.Color.Black
                    ' Credits band showing So_hoc_trinh along the bottom of the header, spanning
                    ' the whole group. Its top is lFromHeight - lFromHeightLineMonHoc, for example
                    ' 2100 - 450 = 1650.
                    fieldData = sectionHeader3.Fields.Add("3M" & lIDMonHoctong.ToString, lFrom3Width, lNumWidthPage, lFromHeight - lFromHeightLineMonHoc, lSttcol, lFromHeightLineMonHoc)
                    fieldData.Align = FieldAlignEnum.RightMiddle
                    'Mặc định cho phần Font chữ: Times New Roman + size 7 + In đậm
                    fieldData.Font.Name = "Times New Roman"
                    fieldData.Font.Size = 7
                    fieldData.Font.Bold = True
                    If c1r.Fields.Contains("Ten_mon") Then
                        fieldData.Font.Name = c1r.Fields("Ten_mon").Font.Name
                        fieldData.Font.Size = c1r.Fields("Ten_mon").Font.Size
                        fieldData.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                    End If
                    ' A second rule at the same x, but only lFromHeightLineMonHoc tall from y 0,
                    ' lying over part of the full-height one.
                    fieldData = sectionHeader3.Fields.Add("M" & lIDMonHoctong.ToString, "", lFromLeft + lFromWidth, 0, 15, lFromHeightLineMonHoc)
                    fieldData.LineSlant = LineSlantEnum.Slash
                    fieldData.LineWidth = 15
                    fieldData.BorderStyle = BorderStyleEnum.Solid
                    fieldData.BorderColor = System.Drawing.Color.Black
                    ' Moves both header cursors past the TBC cell: lFromLeft to the next course's
                    ' first caption, and lNumWidthPage by the rounded group width for the next
                    ' title band.
                    lFromLeft = lFromLeft + lFromWidth
                    lNumWidthPage = lNumWidthPage + lSttcol
                    sectionHeader3 = Nothing
                    'Hàm xử lý cho khu vực 1
                    '----------------------------------------------------------
                    Dim sectionHeader01 As C1.C1Report.Section   'Tạo biến đại diện cho select report
                    ' The detail section repeats for each data row. Each cell is a calculated
                    ' field whose Text is a data column name, so C1Report evaluates it to that
                    ' column's value for the row.
                    sectionHeader01 = c1r.Sections(SectionTypeEnum.Detail)
                    'Duyệt qua thành phần điểm để thêm cột dữ liệu
                    For j As Integer = 0 To clsDiem.ThanhPhanDiem.Count - 1
                        If clsDiem.ThanhPhanDiem(j).Checked Then
                            Dim Ma_Mon_Thanh_phan As String = Ma_Mon_Hoc_a & "_" & clsDiem.ThanhPhanDiem(j).ID_thanh_phan.ToString
                            If dtDiemTH.Columns.Contains(Ma_Mon_Thanh_phan) Then
                                ' The +30 offset keeps the value clear of the rule at the cell's
                                ' left edge; each cell spans FromWidthT and the full section
                                ' height.
                                fieldData = sectionHeader01.Fields.Add(Ma_Mon_Thanh_phan, Ma_Mon_Thanh_phan, lFromLeft01 + 30, 0, FromWidthT, sectionHeader01.Height)
                                fieldData.Align = FieldAlignEnum.RightMiddle
                                'Mặc định cho phần Font chữ: Times New Roman + size 7
                                fieldData.Font.Name = "Times New Roman"
                                fieldData.Font.Size = 7
                                ' Without Calculated the column name would print literally instead
                                ' of the value.
                                fieldData.Calculated = True
                                ' When the template has a Ma_sv field, its font replaces the Times
                                ' New Roman 7 default for value cells.
                                If c1r.Fields.Contains("Ma_sv") Then
                                    fieldData.Font.Name = c1r.Fields("Ma_sv").Font.Name
                                    fieldData.Font.Size = c1r.Fields("Ma_sv").Font.Size
                                    fieldData.Font.Bold = c1r.Fields("Ma_sv").Font.Bold
                                End If
                                ' The detail cursor advances before the rule so the rule falls on
                                ' the cell's right edge, mirroring the header.
                                lFromLeft01 = lFromLeft01 + FromWidthT
                                fieldData = sectionHeader01.Fields.Add("M" & lIDMonHoctong.ToString, "", lFromLeft01, 0, 15, sectionHeader01.Height)
                                fieldData.LineSlant = LineSlantEnum.Slash
                                fieldData.LineWidth = 15
                                fieldData.BorderStyle = BorderStyleEnum.Solid
                                fieldData.BorderColor = System.Drawing.Color.Black

                            End If
                        End If
                    Next

                    '---------------------------------------
                    'Thêm văn bản detail
                    '----------------------------------------------
                    If dtDiemTH.Columns.Contains(Ma_Mon_Hoc_a & "_thi") Then
                        ' Exam value cell, evaluating the "_thi" column. The order here must match
                        ' the header order (components, exam, practical, total), or values land
                        ' under the wrong captions.
                        fieldData = sectionHeader01.Fields.Add("1" & Ma_Mon_Hoc_a, Ma_Mon_Hoc_a & "_thi", lFromLeft01 + 30, 0, FromWidthT, sectionHeader01.Height)
                        fieldData.Calculated = True
                        fieldData.Align = FieldAlignEnum.RightMiddle
                        'Mặc định cho phần Font chữ: Times New Roman + size 7
                        fieldData.Font.Name = "Times New Roman"
                        fieldData.Font.Size = 7
                        If c1r.Fields.Contains("Ma_sv") Then
                            fieldData.Font.Name = c1r.Fields("Ma_sv").Font.Name
                            fieldData.Font.Size = c1r.Fields("Ma_sv").Font.Size
                            fieldData.Font.Bold = c1r.Fields("Ma_sv").Font.Bold
                        End If

                        lFromLeft01 = lFromLeft01 + FromWidthT
                        fieldData = sectionHeader01.Fields.Add(Ma_Mon_Hoc_a & "_thi", "", lFromLeft01, 0, 15, sectionHeader01.Height)
                        fieldData.LineSlant = LineSlantEnum.Slash
                        fieldData.BorderStyle = BorderStyleEnum.Solid
                        fieldData.LineWidth = 15
                        fieldData.BorderColor = System.Drawing.Color.Black
                    End If

                    If dtDiemTH.Columns.Contains(Ma_Mon_Hoc_a & "_thi_TH") Then
                        ' Practical value cell for the "_thi_TH" column, following the same
                        ' pattern as the exam cell.
                        fieldData = sectionHeader01.Fields.Add("1" & Ma_Mon_Hoc_a, Ma_Mon_Hoc_a & "_thi_TH", lFromLeft01 + 30, 0, FromWidthT, sectionHeader01.Height)
                        fieldData.Calculated = True
                        fieldData.Align = FieldAlignEnum.RightMiddle
                        'Mặc định cho phần Font chữ: Times New Roman + size 7
                        fieldData.Font.Name = "Times New Roman"
                        fieldData.Font.Size = 7
                        If c1r.Fields.Contains("Ma_sv") Then
                            fieldData.Font.Name = c1r.Fields("Ma_sv").Font.Name
                            fieldData.Font.Size = c1r.Fields("Ma_sv").Font.Size
                            fieldData.Font.Bold = c1r.Fields("Ma_sv").Font.Bold
                        End If

                        lFromLeft01 = lFromLeft01 + FromWidthT
                        fieldData = sectionHeader01.Fields.Add(Ma_Mon_Hoc_a & "_thi_TH", "", lFromLeft01, 0, 15, sectionHeader01.Height)
                        fieldData.LineSlant = LineSlantEnum.Slash
                        fieldData.BorderStyle = BorderStyleEnum.Solid
                        fieldData.LineWidth = 15
                        fieldData.BorderColor = System.Drawing.Color.Black
                    End If

                    '-----------------------------------------------------------------
                    'Thêm trường tổng
                    '-----------------------------------------------------------------
                    fieldData = sectionHeader01.Fields.Add("1" & Ma_Mon_Hoc_a, Ma_Mon_Hoc_a, lFromLeft01 + 30, 0, FromWidthT, sectionHeader01.Height)
                    fieldData.Calculated = True
                    fieldData.Align = FieldAlignEnum.RightMiddle
                    'Mặc định cho phần Font chữ: Times New Roman + size 7
                    fieldData.Font.Name = "Times New Roman"
                    fieldData.Font.Size = 7
                    fieldData.Font.Bold = False
                    If c1r.Fields.Contains("Ma_sv") Then
                        fieldData.Font.Name = c1r.Fields("Ma_sv").Font.Name
                        fieldData.Font.Size = c1r.Fields("Ma_sv").Font.Size
                        fieldData.Font.Bold = c1r.Fields("Ma_sv").Font.Bold
                    End If
                    ' Right-edge rule of the course in the detail row, placed at lFromLeft01 +
                    ' FromWidthT before the cursor moves there.
                    fieldData = sectionHeader01.Fields.Add(lCodeName_alltong, "", lFromLeft01 + FromWidthT, 0, 15, sectionHeader01.Height)
                    fieldData.LineSlant = LineSlantEnum.Slash
                    fieldData.BorderStyle = BorderStyleEnum.Solid
                    fieldData.LineWidth = 15
                    fieldData.BorderColor = System.Drawing.Color.Black
                    lFromLeft01 = lFromLeft01 + FromWidthT
                    sectionHeader01 = Nothing
                End If
                CTDT = Nothing
            Next
        End If

        '-----------------------------------------------------
        'Hiển thị chú thích thông tin phân loại kết quả học tập
        '-----------------------------------------------------
        Dim sectionFooter1 As C1.C1Report.Section
        ' The footer texts are set whether or not any column was drawn.
        sectionFooter1 = c1r.Sections(SectionTypeEnum.Footer)
        'Phần thông tin hỗ trợ 
        If c1r.Fields.Contains("PhanLoaiKetQuaHocTap") Then
            ' The classification text passes through unchanged from the caller.
            sectionFooter1.Fields("PhanLoaiKetQuaHocTap").Text = PhanLoaiKetQuaHocTap
        End If
        If c1r.Fields.Contains("GhiChuTenHocPhan") Then
            ' The legend replaces the footer field's text only when Hien_thi_ten_hp is False;
            ' otherwise the field keeps its template text.
            If Hien_thi_ten_hp = False Then
                sectionFooter1.Fields("GhiChuTenHocPhan").Text = GhiChuTenHocPhan
            End If
        End If
        sectionFooter1 = Nothing

    End Sub
    ''' <summary>
    ''' Lays out the whole-course summary with one column per course. Each course in dtMonHoc whose
    ''' key column exists in DataReport.Table and has at least one non-empty value gets a header
    ''' label cell, a credits cell, a rule and a detail value cell. The column width divides the
    ''' template width by the result of SoMonCoDiem, and legend entries are separated by tabs.
    ''' Hien_thi_TBCHT_thang_diem picks which texts the template's average and ranking fields get.
    ''' </summary>
    Public Sub TaoBaoCaoTongHopDiem_Toan_Khoa_A3(ByVal c1r As C1Report, ByVal ReportName As String, _
                               ByVal DataReport As DataView, ByVal dtMonHoc As DataTable, ByVal Hien_thi_ten_hp As Boolean, _
                               ByVal PhanLoaiKetQuaHocTap As String, _
                               ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, _
                               ByVal Tieu_de3 As String, _
                               Optional ByVal Hien_thi_TBCHT_thang_diem As Integer = 0)

        ' Working copy used only for the non-empty filter below; changing its
        ' DefaultView.RowFilter leaves the rows that DataReport shows unaffected.
        Dim dtDataReport As DataTable = DataReport.Table.Copy

        '
        ' Gọi đến thủ tục tạo báo cáo mẫu
        '
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, "")
        '
        ' In báo cáo điểm tổng hợp:
        '
        ' Hàm lưu trữ mã học phần và tên học phần
        Dim GhiChuTenHocPhan As String
        'Hiển thị trung bình chung học tập của sinh viên theo thang điểm 10
        If c1r.Fields.Contains("TBCHT") And Hien_thi_TBCHT_thang_diem = 0 Then c1r.Fields("TBCHT").Text = "TBCHT10"
        ' Zero selects the 10-point texts. TBCHTTK is rewritten only on this path, so with a
        ' non-zero setting it keeps its template text.
        If c1r.Fields.Contains("TBCHTTK") And Hien_thi_TBCHT_thang_diem = 0 Then c1r.Fields("TBCHTTK").Text = "TBCHTTK"
        If c1r.Fields.Contains("Xep_loai") And Hien_thi_TBCHT_thang_diem = 0 Then c1r.Fields("Xep_loai").Text = "Xep_loai10"

        'Hiển thị trung bình chung học tập của sinh viên theo thang điểm 4
        If c1r.Fields.Contains("TBCHT") And Hien_thi_TBCHT_thang_diem <> 0 Then c1r.Fields("TBCHT").Text = "TBCHT4"
        ' Any non-zero value selects the 4-point texts for TBCHT and Xep_loai.
        If c1r.Fields.Contains("Xep_loai") And Hien_thi_TBCHT_thang_diem <> 0 Then c1r.Fields("Xep_loai").Text = "Xep_loai4"

        ' Xep_loai_tich_luy is rewritten only on the 4-point path.
        If c1r.Fields.Contains("Xep_loai_tich_luy") And Hien_thi_TBCHT_thang_diem <> 0 Then c1r.Fields("Xep_loai_tich_luy").Text = "Xep_loai_tich_luy"
        'Cộng số lượng môn học
        Dim soL As Integer

        ' With an empty course table nothing is drawn and, unlike in the semester layout, the
        ' footer is left as designed.
        If dtMonHoc.Rows.Count > 0 Then
            ' soL divides the template width among the course columns. The loop below draws only
            ' courses that pass its two checks, so the block is filled exactly only when soL
            ' equals the number of columns drawn.
            soL = SoMonCoDiem(dtMonHoc, DataReport.Table)
            Dim lFromLeft As Double
            Dim lFromHeight As Double
            ' Le_trai gives the left edge of the grade block and the height of the column rules;
            ' the fallbacks are 6034 and 1335.
            If c1r.Fields.Contains("Le_trai") Then
                lFromLeft = c1r.Fields("Le_trai").Left
                lFromHeight = c1r.Fields("Le_trai").Height
            Else
                lFromLeft = 6034
                lFromHeight = 1335
            End If
            Dim lFromHeightCol As Double           'Chiều cao theo tiêu để cột
            Dim lFromWidth As Double                ' Chiều rộng
            Dim lFromTop As Double                  ' Tọa độ theo chiều dọc bắt đầu là 0
            Dim lFromHeightMonHoc As Double        'Chiều cao theo tên môn học
            ' With Do_rong present, the name band takes Do_rong's Top as its height and the
            ' credits band takes the rest of Le_trai's height below it; for example, a Le_trai
            ' height of 1335 and a Do_rong top of 885 leave 450. Without Le_trai, the credits band
            ' reuses Do_rong's Top as its height.
            If c1r.Fields.Contains("Do_rong") Then
                ' This divides by the number of courses drawn below. For
                ' example, 14895 / 15 = 993 per column.
                lFromWidth = c1r.Fields("Do_rong").Width / soL
                lFromTop = c1r.Fields("Do_rong").Top + 5
                lFromHeightCol = c1r.Fields("Do_rong").Top
                If c1r.Fields.Contains("Le_trai") Then
                    lFromHeightMonHoc = c1r.Fields("Le_trai").Height - c1r.Fields("Do_rong").Top
                Else
                    lFromHeightMonHoc = c1r.Fields("Do_rong").Top
                End If
            Else
                ' Fallbacks: a name band 885 high, a credits band starting at 915 and 450 high,
                ' and a 14895-wide block shared among soL columns.
                lFromTop = 915
                lFromHeightMonHoc = 450
                lFromWidth = (14895) / soL
                lFromHeightCol = 885
            End If
            Dim fieldData As Field      'Tạo biến đại diện cho field

            '-----------------------------------------------------------------
            'Khai báo biến
            '-----------------------------------------------------------------
            Dim sectionHeader3 As C1.C1Report.Section   'Tạo biến đại diện cho select report
            Dim i As Integer
            ' Khởi tạo biến 
            GhiChuTenHocPhan = ""
            ' Legend header; each drawn course appends "Ky_hieu: Ten_mon" followed by a tab.
            GhiChuTenHocPhan = "Ghi chú tên học phần: " & vbCrLf
            ' Thêm ô textbox cho khu vực page (Theo từng môn học)
            For i = 0 To dtMonHoc.Rows.Count - 1         ' Điều kiện dừng giá trị giới hạn lưu trữ
                ' The key is "M" + ID_mon + "_" + So_hoc_trinh with commas turned into
                ' underscores, so course 12 with credits written as "2,5" maps to the column
                ' "M12_2_5".
                If DataReport.Table.Columns.Contains("M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & dtMonHoc.Rows(i)("So_hoc_trinh").ToString.Replace(",", "_")) Then

                    Dim dv1 As DataView = dtDataReport.DefaultView
                    ' The brackets let the key serve as a column name in the filter, and "<>''"
                    ' keeps rows where the course's value is not an empty string. The filter is
                    ' overwritten on each pass, so it always reflects the current course.
                    dv1.RowFilter = "[" & "M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & dtMonHoc.Rows(i)("So_hoc_trinh").ToString.Replace(",", "_") & "]" & "<>''"

                    ' dv1 and dtDataReport.DefaultView are the same view, so this counts the
                    ' filtered rows. A course whose column is empty for every row gets no column
                    ' and no legend entry.
                    If dtDataReport.DefaultView.Count > 0 Then
                        GhiChuTenHocPhan += dtMonHoc.Rows(i).Item("Ky_hieu") & ": " & dtMonHoc.Rows(i).Item("Ten_mon") & vbTab

                        sectionHeader3 = c1r.Sections(SectionTypeEnum.PageHeader)

                        ' The header label is the full course name when Hien_thi_ten_hp is True
                        ' and the short Ky_hieu otherwise. Either way it fills the band from y 0
                        ' to lFromHeightCol and is named "2" + key.
                        If Hien_thi_ten_hp Then
                            fieldData = sectionHeader3.Fields.Add("2M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & dtMonHoc.Rows(i).Item("So_hoc_trinh").ToString.Replace(",", "_"), dtMonHoc.Rows(i).Item("Ten_mon"), lFromLeft, 0, lFromWidth, lFromHeightCol)
                            fieldData.Align = FieldAlignEnum.RightMiddle
                        Else
                            fieldData = sectionHeader3.Fields.Add("2M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & dtMonHoc.Rows(i).Item("So_hoc_trinh").ToString.Replace(",", "_"), dtMonHoc.Rows(i).Item("Ky_hieu"), lFromLeft, 0, lFromWidth, lFromHeightCol)
                            fieldData.Align = FieldAlignEnum.RightMiddle
                        End If


                        ' The template's Ten_mon field supplies font and text direction; without
                        ' it the label uses Times New Roman 11 bold.
                        If c1r.Fields.Contains("Ten_mon") Then
                            fieldData.Font.Name = c1r.Fields("Ten_mon").Font.Name
                            fieldData.Font.Size = c1r.Fields("Ten_mon").Font.Size
                            fieldData.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                            fieldData.TextDirection = c1r.Fields("Ten_mon").TextDirection
                        Else
                            fieldData.Font.Name = "Times New Roman"
                            fieldData.Font.Size = 11
                            fieldData.Font.Bold = True
                        End If

                        'Thêm số học trình
                        fieldData = sectionHeader3.Fields.Add("3M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & dtMonHoc.Rows(i).Item("So_hoc_trinh").ToString.Replace(",", "_"), dtMonHoc.Rows(i).Item("So_hoc_trinh"), lFromLeft, lFromTop, lFromWidth, lFromHeightMonHoc)
                        fieldData.Align = FieldAlignEnum.RightMiddle
                        If c1r.Fields.Contains("Ten_mon") Then
                            fieldData.Font.Name = c1r.Fields("Ten_mon").Font.Name
                            fieldData.Font.Size = c1r.Fields("Ten_mon").Font.Size
                            fieldData.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                            fieldData.TextDirection = c1r.Fields("Ten_mon").TextDirection
                        Else
                            fieldData.Font.Name = "Times New Roman"
                            fieldData.Font.Size = 11
                            fieldData.Font.Bold = True
                        End If

                        'Thêm đường kẻ phân cách cột
                        fieldData = sectionHeader3.Fields.Add("M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & dtMonHoc.Rows(i).Item("So_hoc_trinh").ToString.Replace(",", "_"), "", lFromLeft + lFromWidth, 0, 15, lFromHeight)
                        fieldData.LineSlant = LineSlantEnum.Slash
                        fieldData.LineWidth = 15
                        fieldData.BorderStyle = BorderStyleEnum.Solid
                        fieldData.BorderColor = System.Drawing.Color.Black
                        sectionHeader3 = Nothing

                        'Hàm xử lý cho khu vực 1
                        '----------------------------------------------------------
                        Dim sectionHeader01 As C1.C1Report.Section   'Tạo biến đại diện cho select report
                        sectionHeader01 = c1r.Sections(SectionTypeEnum.Detail)

                        ' Calculated detail cell named "1" + key whose Text is the key itself, so
                        ' each data row shows that course's value across the column width and
                        ' section height. Its font comes from the template's Ma_sv field, or Times
                        ' New Roman 11 if that field is absent.
                        fieldData = sectionHeader01.Fields.Add("1M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & dtMonHoc.Rows(i).Item("So_hoc_trinh").ToString.Replace(",", "_"), "M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & dtMonHoc.Rows(i).Item("So_hoc_trinh").ToString.Replace(",", "_"), lFromLeft, 0, lFromWidth, sectionHeader01.Height)
                        fieldData.Calculated = True
                        fieldData.Align = FieldAlignEnum.RightMiddle

                        If c1r.Fields.Contains("Ma_sv") Then
                            fieldData.Font.Name = c1r.Fields("Ma_sv").Font.Name
                            fieldData.Font.Size = c1r.Fields("Ma_sv").Font.Size
                        Else
                            fieldData.Font.Name = "Times New Roman"
                            fieldData.Font.Size = 11
                        End If


                        ' The detail rule has a fixed height of 340 rather than the section
                        ' height, and it is named after the course name.
                        fieldData = sectionHeader01.Fields.Add(dtMonHoc.Rows(i).Item("Ten_mon"), "", lFromLeft + lFromWidth, 0, 15, 340)
                        fieldData.LineSlant = LineSlantEnum.Slash
                        fieldData.BorderStyle = BorderStyleEnum.Solid
                        fieldData.LineWidth = 15
                        fieldData.BorderColor = System.Drawing.Color.Black
                        sectionHeader01 = Nothing
                        ' Only drawn courses advance the cursor, so skipped courses leave no gaps.
                        lFromLeft = lFromLeft + lFromWidth
                    End If
                End If
            Next
            '-----------------------------------------------------
            'Hiển thị chú thích thông tin phân loại kết quả học tập
            '-----------------------------------------------------
            Dim sectionFooter1 As C1.C1Report.Section
            ' The footer is updated only inside the non-empty course branch. Here, unlike in the
            ' semester layout, the presence checks look in the footer section itself.
            sectionFooter1 = c1r.Sections(SectionTypeEnum.Footer)
            'Phần thông tin hỗ trợ 
            If sectionFooter1.Fields.Contains("PhanLoaiKetQuaHocTap") Then
                sectionFooter1.Fields("PhanLoaiKetQuaHocTap").Text = PhanLoaiKetQuaHocTap
            End If
            ' The legend fills the footer field only when the headers show Ky_hieu rather than
            ' names (Hien_thi_ten_hp False).
            If Not Hien_thi_ten_hp And sectionFooter1.Fields.Contains("GhiChuTenHocPhan") Then
                sectionFooter1.Fields("GhiChuTenHocPhan").Text = GhiChuTenHocPhan
            End If
            sectionFooter1 = Nothing
        End If

    End Sub
End Module
