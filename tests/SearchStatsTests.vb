Imports GarviLin.Machine
Imports UniStudent
Imports Xunit

''' <summary>
''' Search and statistics (group 5, functions 251 to 259): the screens run on students, classes, rewards,
''' discipline and conduct marks put in by SQL under a training system of the test's own.
''' </summary>
<Collection("UI")>
Public Class SearchStatsTests

    ''' <summary>Hệ, two classes of two specialisations (L1: An, Bình; L2: Chi, Dũng who left), a discipline of An, rewards of Bình and Chi.</summary>
    Private Class DuLieu
        ''' <summary>
        ''' Row keys of the seeded data, kept so each test can find its own rows: the system, the
        ''' two classes, the four students, the two behaviours and the reward type.
        ''' </summary>
        Public ID_he, ID_lop1, ID_lop2, ID_an, ID_binh, ID_chi, ID_dung, ID_hv1, ID_hv2, ID_loai_kt As Integer
        ''' <summary>
        ''' Ten_lop1 is a fixed long class name, used by the print checks to see long names grow in
        ''' their cells. Ten_lop2 is Ma followed by "B". Ma is the prefix that keeps this run's
        ''' codes apart from earlier runs.
        ''' </summary>
        Public Ten_lop1, Ten_lop2, Ma As String
    End Class

    ''' <summary>
    ''' Shared cache of the seed. It is filled once and then reused by every test of the class, so
    ''' all of them read and add to the same rows.
    ''' </summary>
    Private Shared mDuLieu As DuLieu

    ''' <summary>
    ''' Seeds the common data on the first call and returns the cached rows afterwards. The counts
    ''' asserted in the tests follow from exactly these rows, so changing a student, class or
    ''' decision here shifts those numbers.
    ''' </summary>
    Private Shared Function TaoDuLieu() As DuLieu
        ' Later calls return the same rows. Rows that tests add on top, such as conduct marks or
        ' search values, also stay in the database for the tests that follow.
        If mDuLieu IsNot Nothing Then Return mDuLieu
        ' Runs only on the first call, before any insert.
        MainWindow.Main()
        Dim d As New DuLieu
        ' The prefix is built from the clock to the millisecond: at 14:03:07.123 it becomes
        ' "P8140307123". Every code and the system's name carry it, so repeated runs do not
        ' collide.
        d.Ma = "P8" & Date.Now.ToString("HHmmssfff")
        ' The system's name embeds Ma, so the ministry form rows can later be picked out with
        ' Ten_he = 'Cao đẳng chính quy ' & Ma.
        d.ID_he = UDB.InsertIdentity("INSERT INTO svHe(Ma_he, Ten_he) VALUES (@m, @t)", "@m", d.Ma, "@t", "Cao đẳng chính quy " & d.Ma)
        Dim idKhoa = UDB.InsertIdentity("INSERT INTO svKhoa(Ma_khoa, Ten_khoa) VALUES (@m, 'Khoa Công nghệ thông tin')", "@m", d.Ma)
        ' The branch name embeds Ma, so the branch row of the ministry form can be selected by its
        ' name.
        Dim idNganh = UDB.InsertIdentity("INSERT INTO svNganh(Ma_nganh, Ten_nganh, ID_khoa) VALUES (@m, @t, @k)", "@m", d.Ma, "@t", "Tin học " & d.Ma, "@k", idKhoa)
        Dim idCN = UDB.InsertIdentity("INSERT INTO svChuyenNganh(Ma_chuyen_nganh, Chuyen_nganh, ID_nganh) VALUES (@m, 'Lập trình', @n)", "@m", d.Ma, "@n", idNganh)
        ' A second specialisation of the same branch. Its code gets an "M" suffix so it stays
        ' distinct from the first.
        Dim idCN2 = UDB.InsertIdentity("INSERT INTO svChuyenNganh(Ma_chuyen_nganh, Chuyen_nganh, ID_nganh) VALUES (@m, 'Mạng máy tính', @n)", "@m", d.Ma & "M", "@n", idNganh)
        d.Ten_lop1 = "CĐ24 Kế toán doanh nghiệp chất lượng cao 01" : d.Ten_lop2 = d.Ma & "B"
        ' Both classes share this statement, with course 81 and years 2024-2027. Course 81 is the
        ' course the reward statistic groups as "Khóa 81" and that the business calls pass as
        ' their course range.
        Dim sqlLop = "INSERT INTO svLop(Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_nganh, ID_chuyen_nganh, Nien_khoa) VALUES (@t, @h, @k, 81, @n, @c, '2024-2027')"
        d.ID_lop1 = UDB.InsertIdentity(sqlLop, "@t", d.Ten_lop1, "@h", d.ID_he, "@k", idKhoa, "@n", idNganh, "@c", idCN)
        d.ID_lop2 = UDB.InsertIdentity(sqlLop, "@t", d.Ten_lop2, "@h", d.ID_he, "@k", idKhoa, "@n", idNganh, "@c", idCN2)
        ' Inserts a profile whose code is Ma followed by the full name, then enrols it in a class.
        ' The enrolment is dated 5 September 2024, and its Active flag marks whether the student
        ' is still studying. The lambda returns the new student's key.
        Dim sv = Function(ten As String, gt As Integer, ngay As Date, lop As Integer, active As Boolean) As Integer
                     Dim id = UDB.InsertIdentity("INSERT INTO svHoSoSinhVien(Ma_sv, Ho_ten, Ngay_sinh, ID_gioi_tinh) VALUES (@m, @t, @n, @g)",
                                                 "@m", d.Ma & ten, "@t", ten, "@n", ngay, "@g", gt)
                     UDB.ExecuteSQL("INSERT INTO svDanhSach(ID_sv, ID_lop, Active, Ngay_vao_lop) VALUES (@s, @l, @a, @n)", "@s", id, "@l", lop, "@a", active, "@n", New Date(2024, 9, 5))
                     Return id
                 End Function
        ' Gender 0 is given to An and Dũng and 1 to Bình and Chi. The profile statistic reads 0 as
        ' boys and 1 as girls.
        d.ID_an = sv("Nguyễn Văn An", 0, New Date(2006, 3, 1), d.ID_lop1, True)
        d.ID_binh = sv("Trần Thị Bình", 1, New Date(2005, 7, 2), d.ID_lop1, True)
        d.ID_chi = sv("Lê Thị Chi", 1, New Date(2006, 1, 3), d.ID_lop2, True)
        ' Dũng is enrolled with Active false, which makes him the student who left. Class sizes,
        ' searches and most statistics leave him out, while the status statistic still counts him.
        d.ID_dung = sv("Phạm Văn Dũng", 0, New Date(2006, 5, 4), d.ID_lop2, False)
        ' Two behaviours are created, but only the first is used in a discipline decision, so the
        ' second must count zero.
        d.ID_hv1 = UDB.InsertIdentity("INSERT INTO svHanhVi(Ma_hanh_vi, Hanh_vi) VALUES (@m, 'Vắng học không phép')", "@m", d.Ma)
        d.ID_hv2 = UDB.InsertIdentity("INSERT INTO svHanhVi(Ma_hanh_vi, Hanh_vi) VALUES (@m, 'Gian lận thi cử')", "@m", d.Ma)
        ' The discipline decision is dated semester 1 of 2025-2026 and is linked only to An. Class
        ' 1 therefore has 1 disciplined student out of 2.
        Dim idKL = UDB.InsertIdentity("INSERT INTO svKyLuat(So_QD, Hoc_ky, Nam_hoc, ID_hanh_vi) VALUES ('KL1', 1, '2025-2026', @h)", "@h", d.ID_hv1)
        UDB.ExecuteSQL("INSERT INTO svKyLuatSinhVien(ID_ky_luat, ID_sv) VALUES (@k, @s)", "@k", idKL, "@s", d.ID_an)
        d.ID_loai_kt = UDB.InsertIdentity("INSERT INTO svLoaiKhenThuong(Ma_loai_kt, Loai_khen_thuong) VALUES (@m, 'Sinh viên 5 tốt')", "@m", d.Ma)
        Dim idKT = UDB.InsertIdentity("INSERT INTO svKhenThuong(So_QD, Hoc_ky, Nam_hoc, ID_loai_kt) VALUES ('KT1', 1, '2025-2026', @l)", "@l", d.ID_loai_kt)
        ' One reward decision is linked to Bình (class 1) and Chi (class 2) in a single two-row
        ' insert that reuses @k. This gives course 81 two rewarded students.
        UDB.ExecuteSQL("INSERT INTO svKhenThuongSinhVien(ID_khen_thuong, ID_sv) VALUES (@k, @s), (@k, @s2)", "@k", idKT, "@s", d.ID_binh, "@s2", d.ID_chi)
        ' The cache is set only after every insert has succeeded. If an insert throws, the next
        ' call seeds again under a new Ma.
        mDuLieu = d
        Return d
    End Function

    ''' <summary>Opens a statistics screen from the menu with the test's training system chosen.</summary>
    Private Shared Function MoTheoHe(Of T As Form)(ByVal FunctionID As Integer, ByVal ID_he As Integer) As T
        ' Opens the screen for the given function id from the menu. The cast fails if that id
        ' opens a different form.
        Dim frm As T = CType(MainWindow.OpenScreen(FunctionID), T)
        ' Searches all nested controls and takes the first match. A form without this control
        ' fails here with an index error.
        Dim hk As HeKhoaKhoaLop = CType(frm.Controls.Find("HeKhoaKhoaLop1", True)(0), HeKhoaKhoaLop)
        ' Selects the test's own system. Faculty and course are then cleared, so only the system
        ' narrows the statistic.
        hk.cmbID_he.SelectedValue = ID_he
        hk.cmbID_khoa.SelectedIndex = -1
        hk.cmbKhoa_hoc.SelectedIndex = -1
        Return frm
    End Function

    ''' <summary>
    ''' Returns the first grid row whose Ten_lop equals the name, or Nothing. When grouping by
    ''' course, this column holds labels such as "Khóa 81". Callers index the result directly, so a
    ''' missing row fails as a null reference.
    ''' </summary>
    Private Shared Function Dong(ByVal dv As DataView, ByVal Ten As String) As DataRowView
        For Each r As DataRowView In dv
            If r("Ten_lop").ToString = Ten Then Return r
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the 1-based position of the row whose column equals ID, or -1 if there is none.
    ''' Statistic columns are numbered by this position: if the behaviour is the third row, the
    ''' column is "Tong_so_sv_XL3". A -1 produces a column name that does not exist, and the lookup
    ''' throws.
    ''' </summary>
    Private Shared Function ViTri(ByVal dt As DataTable, ByVal Cot As String, ByVal ID As Integer) As Integer
        For i As Integer = 0 To dt.Rows.Count - 1
            If CInt(dt.Rows(i)(Cot)) = ID Then Return i + 1
        Next
        Return -1
    End Function

    <Fact>
    Public Sub Discipline_statistic_counts_students_of_each_class_by_behaviour_in_grid_and_chart()
        Dim d = TaoDuLieu()
        Using m As New Messages()
            Dim frm = MoTheoHe(Of frmThongKeKyLuatTheoNhom)(253, d.ID_he)
            ' First statistic type, grouped by class (rows are looked up by class name).
            frm.cmbLoaiThongKe.SelectedIndex = 0
            frm.cmbNhomTheo.SelectedIndex = 0
            frm.cmdThongKe.PerformClick()
            ' No message box may appear while the statistic runs.
            Assert.Empty(m.Texts)
            Dim dv = CType(frm.fgKetQuaThongKe.DataSource, DataView)
            ' The behaviour list is read from the form's private clsDiemCore field. Its row order
            ' decides which numbered column belongs to which behaviour.
            Dim dm = CType(GetType(frmThongKeKyLuatTheoNhom).GetField("clsDiemCore", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm), GarviLin.MarkCore.Business.KyLuatThongke).DMHanhVi
            Dim k = ViTri(dm, "ID_hanh_vi", d.ID_hv1)
            Dim l1 = Dong(dv, d.Ten_lop1), l2 = Dong(dv, d.Ten_lop2)
            ' Class 1 holds An and Bình. An is disciplined for the first behaviour, giving 1
            ' student and 1 of 2 = 50.0 per cent.
            Assert.Equal(2, CInt(l1("Tong_so_sv")))
            Assert.Equal(1, CInt(l1("Tong_so_sv_XL" & k)))
            Assert.Equal(50.0, CDbl(l1("Tong_pt_sv_XL" & k)))
            Assert.Equal(0, CInt(l1("Tong_so_sv_XL" & ViTri(dm, "ID_hanh_vi", d.ID_hv2))))
            ' Class 2 counts only Chi, because Dũng is inactive.
            Assert.Equal(1, CInt(l2("Tong_so_sv")))
            ' The chart draws one series per behaviour in the list.
            Assert.Equal(dm.Rows.Count, frm.C1Chart1.ChartGroups(0).ChartData.SeriesList.Count)
            ' The long class name grows in its cell.
            Assert.Equal("", Ban_in(AddressOf frm.cmdPrintMau1.PerformClick, "", Function(x) Cat(x, "d_Ten_lop")))
            Assert.Empty(m.Texts)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub A_statistic_without_a_training_system_asks_for_one()
        TaoDuLieu()
        Using m As New Messages()
            ' Passing 0 and then clearing the selection leaves no system chosen, which triggers
            ' the warning.
            Dim frm = MoTheoHe(Of frmThongKeKhenThuongTheoNhom)(254, 0)
            frm.HeKhoaKhoaLop1.cmbID_he.SelectedIndex = -1
            frm.cmdThongKe.PerformClick()
            Assert.Equal("Bạn phải chọn hệ đào tạo !", m.Last)
            ' When the warning appears, nothing is bound to the grid.
            Assert.Null(frm.fgKetQuaThongKe.DataSource)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Reward_statistic_by_course_counts_rewarded_students_of_the_semester()
        Dim d = TaoDuLieu()
        Using m As New Messages()
            Dim frm = MoTheoHe(Of frmThongKeKhenThuongTheoNhom)(254, d.ID_he)
            frm.cmbLoaiThongKe.SelectedIndex = 0
            ' Grouping index 1 gives one row per course, labelled like "Khóa 81".
            frm.cmbNhomTheo.SelectedIndex = 1
            frm.cmbHoc_ky.SelectedIndex = 0
            frm.cmbNam_hoc.Text = "2025-2026"
            frm.cmdThongKe.PerformClick()
            Assert.Empty(m.Texts)
            Dim dv = CType(frm.fgKetQuaThongKe.DataSource, DataView)
            Dim dm = CType(GetType(frmThongKeKhenThuongTheoNhom).GetField("clsDiemCore", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm), GarviLin.MarkCore.Business.KhenThuongThongke).DMLoaiKhenThuong
            Dim r = Dong(dv, "Khóa 81")
            ' Course 81 has three studying students: An and Bình of class 1 and Chi of class 2.
            ' Dũng is left out.
            Assert.Equal(3, CInt(r("Tong_so_sv")))
            ' Bình and Chi share the one reward decision, which is dated semester 1 of 2025-2026.
            Assert.Equal(2, CInt(r("Tong_so_sv_XL" & ViTri(dm, "ID_loai_kt", d.ID_loai_kt))))
            ' Another semester has no reward.
            frm.cmbHoc_ky.SelectedIndex = 1
            ' Running again with the other semester re-reads the grid. The reward type's column
            ' must then be zero.
            frm.cmdThongKe.PerformClick()
            r = Dong(CType(frm.fgKetQuaThongKe.DataSource, DataView), "Khóa 81")
            Assert.Equal(0, CInt(r("Tong_so_sv_XL" & ViTri(dm, "ID_loai_kt", d.ID_loai_kt))))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Profile_statistic_by_gender_and_by_status_per_class()
        Dim d = TaoDuLieu()
        Using m As New Messages()
            Dim frm = MoTheoHe(Of frmThongKeHoSoSinhVienTheoNhom)(255, d.ID_he)
            ' Grouped by class, first statistic type, which splits students by gender.
            frm.cmbNhomTheo.SelectedIndex = 0
            frm.cmbLoaiThongKe.SelectedIndex = 0
            frm.cmdThongKe.PerformClick()
            Dim l1 = Dong(CType(frm.fgKetQuaThongKe.DataSource, DataView), d.Ten_lop1)
            ' svGioiTinh: Nam (0) first, Nữ (1) second.
            Assert.Equal(1, CInt(l1("Tong_so_sv1")))
            Assert.Equal(1, CInt(l1("Tong_so_sv2")))
            Assert.Equal(50.0, CDbl(l1("Tong_pt_sv2")))
            ' Type index 9 splits by status. Class 2 then totals 2, because Dũng counts here
            ' beside Chi, and one of them falls in the second column.
            frm.cmbLoaiThongKe.SelectedIndex = 9
            frm.cmdThongKe.PerformClick()
            Dim l2 = Dong(CType(frm.fgKetQuaThongKe.DataSource, DataView), d.Ten_lop2)
            Assert.Equal(2, CInt(l2("Tong_so_sv")))
            Assert.Equal(1, CInt(l2("Tong_so_sv2")))
            Assert.Empty(m.Texts)
            ' Counting by policy object needs a semester and a year.
            frm.cmbLoaiThongKe.SelectedIndex = 7
            ' With no semester chosen, the policy-object count stops with a warning instead of
            ' running.
            frm.cmbHoc_ky.SelectedIndex = -1
            frm.cmdThongKe.PerformClick()
            Assert.Equal("Bạn phải chọn học kỳ, năm học để thống kê đối tượng !", m.Last)
            frm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Values of the printed fields that do not fit their field as the report lays it out for the row (on one line
    ''' unless the field can grow or writes the layout's own caption), at its font (the engine writes 3 hundredths of an inch in from a
    ''' bordered field's sides), that split a word, whose field ends past the printable width of the page (its paper less its margins),
    ''' runs into another field of its page or is cut at the box of its subreport (a frame too); a bordered subreport field that prints without the line under it.
    ''' </summary>
    Friend Shared Function Cat(ByVal xem As frmReportView, ByVal ParamArray Truong As String()) As String
        ' The report the preview shows, which a print may build and hand it.
        Return Cat(CType(xem.C1Prev.Document, C1.C1Report.C1Report.ReportDocument).Report, Function(f) Truong.Contains(f.Name))
    End Function

    ''' <summary>
    ''' Walks every page of the report, with subreport items merged in, and checks each item
    ''' accepted by the predicate. For each item it appends "Name(flags):value " with one flag per
    ''' problem found, or "Name(cat) " for an empty cut item. An empty string means every checked
    ''' field fits.
    ''' </summary>
    Friend Shared Function Cat(ByVal rp As C1.C1Report.C1Report, ByVal Truong As Func(Of C1.C1Report.Field, Boolean)) As String
        Dim kq As String = ""
        ' The printable area gives the right edge used for the "ngoai" flag.
        Dim trang = rp.PrintableArea()
        ' The report's data rows are handed to TextOf so values are written as the engine writes
        ' them.
        Dim hang = rp.DataSource.Rows()
        Using b As New Bitmap(1, 1)
            ' At 100 dpi with pixel units, measured sizes come out in hundredths of an inch. This
            ' is the unit in which 6 (3 per bordered side) is taken off a field's width.
            b.SetResolution(100, 100)
            Using g As Graphics = Graphics.FromImage(b), sf As New StringFormat()
                g.PageUnit = GraphicsUnit.Pixel
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                ' A subreport's fields are laid out in its field's box (hop), as the engine draws them, cut at that box; the pages as the preview draws them (anh).
                Dim trangs = rp.BuildPages(trang), hop As New Dictionary(Of C1.C1Report.C1Report.DrawItem, RectangleF)
                ' The subreport items are listed with ToList before the page gets new items, so
                ' adding to p does not disturb the loop.
                For Each p In trangs
                    For Each x In p.Where(Function(i) i.Field.Subreport IsNot Nothing).ToList
                        ' Each subreport is built from its field's top-left with a practically
                        ' unbounded height, so it lays out all its items. Only its first page is
                        ' used. The cut check then decides which items pass the field's box.
                        For Each i In x.Field.Subreport.BuildPages(New RectangleF(x.Rect.X, x.Rect.Y, x.Rect.Width, Single.MaxValue / 4))(0)
                            ' Each added item remembers the box of the subreport field it came
                            ' from.
                            p.Add(i) : hop(i) = x.Rect
                        Next
                    Next
                Next
                ' The preview is built only if a border check needs a rendered page.
                Dim xem = New Lazy(Of C1.C1Report.C1Report.PreviewPages)(AddressOf rp.PreparePreview)
                ' Each page is rendered on first use, and the bitmap is picked by page index.
                Dim anh = trangs.Select(Function(p, i) New Lazy(Of Bitmap)(Function() xem.Value.Render(i))).ToList
                ' Each page's printed fields, with the page they are on.
                For t As Integer = 0 To trangs.Count - 1
                    For Each o In trangs(t).Where(Function(x) Truong(x.Field))
                        ' The record is taken as a DataRowView, or Nothing if it is of another
                        ' type. n and dong receive the characters fitted and the lines filled from
                        ' the measuring call below.
                        Dim f = o.Field, r = TryCast(o.Record, DataRowView), n, dong As Integer
                        ' The value as the engine writes it (a date with its clock time unless the field has a date format).
                        Dim s = C1.C1Report.C1Report.TextOf(f, r, hang, 1, 1)
                        ' A subreport's field or frame that passes the box is cut.
                        Dim cut = hop.ContainsKey(o) AndAlso Not RectangleF.Inflate(hop(o), 0.5, 0.5).Contains(o.Rect)
                        ' An empty item is reported only when it is cut, and is skipped otherwise.
                        If s = "" AndAlso cut Then kq &= f.Name & "(cat) "
                        If s = "" Then Continue For
                        ' Example: a bordered box 150 wide leaves 144 for text. An unbordered box
                        ' keeps its full width.
                        Dim rong = o.Rect.Width - If(f.BorderStyle = C1.C1Report.BorderStyleEnum.Solid, 6, 0)
                        ' The text is measured with the width limited and the height nearly
                        ' unlimited. This gives the wrapped height and, through dong, the number
                        ' of lines used.
                        Dim cao = g.MeasureString(s, f.Font.ToFont(), New SizeF(rong, 10000), sf, n, dong).Height
                        ' A field that cannot grow keeps a value on one line, unless its box holds more (a card's address); the layout's own caption may take the lines its box holds.
                        Dim dong_mot = dong > 1 AndAlso Not f.CanGrow AndAlso (f.Calculated OrElse f.Name.StartsWith("Tieu_de")) AndAlso o.Rect.Height < 2 * f.Font.ToFont().GetHeight(g)
                        ' A single word (split on spaces and line feeds) wider than the text width
                        ' plus half a unit would be broken mid-word.
                        Dim tach = s.Split(" "c, ChrW(10)).Any(Function(w) g.MeasureString(w, f.Font.ToFont()).Width > rong + 0.5)
                        ' A frame that writes nothing may hold other fields, within its border.
                        Dim chen = trangs(t).Any(Function(x) x IsNot o AndAlso x.Field.Subreport Is Nothing AndAlso RectangleF.Intersect(x.Rect, o.Rect).Width > 0.5 AndAlso RectangleF.Intersect(x.Rect, o.Rect).Height > 0.5 AndAlso
                                       (C1.C1Report.C1Report.TextOf(x.Field, x.Record, hang, 1, 1) <> "" OrElse (x.Field.BorderStyle = C1.C1Report.BorderStyleEnum.Solid AndAlso Not RectangleF.Inflate(x.Rect, 0.5, 0.5).Contains(o.Rect))))
                        ' A bordered subreport field keeps the line under it.
                        Dim vien = hop.ContainsKey(o) AndAlso Not cut AndAlso f.BorderStyle = C1.C1Report.BorderStyleEnum.Solid AndAlso anh(t).Value.GetPixel(CInt(o.Rect.X + 2), CInt(o.Rect.Bottom)).R > 128
                        ' Text taller than the box by more than 0.1 is "cao". "ngoai" means the
                        ' box's right edge passes the printable area. Flags appear in a fixed
                        ' order, e.g. "d_Ten_lop(cao tach):…".
                        Dim vi = If(cao > o.Rect.Height + 0.1, " cao", "") & If(dong_mot, " dong", "") & If(tach, " tach", "") & If(o.Rect.Right > trang.Right, " ngoai", "") & If(chen, " chen", "") & If(cut, " cat", "") & If(vien, " vien", "")
                        If vi <> "" Then kq &= f.Name & "(" & vi.Trim() & "):" & s & " "
                    Next
                Next
            End Using
        End Using
        Return kq
    End Function

    <Fact>
    Public Sub Printed_student_codes_and_percentages_fit_their_fields()
        Dim d = TaoDuLieu()
        ' A second system whose code equals the code prefix of the thirteen students.
        Dim idHe = UDB.InsertIdentity("INSERT INTO svHe(Ma_he, Ten_he) VALUES ('SV23TH', 'SV23TH')")
        ' Copies class 1's faculty, branch and specialisation into a course-83 class with the same
        ' long class name.
        Dim idLop = UDB.InsertIdentity("INSERT INTO svLop(Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_nganh, ID_chuyen_nganh, Nien_khoa) SELECT @t, @h, ID_khoa, 83, ID_nganh, ID_chuyen_nganh, '2023-2026' FROM svLop WHERE ID_lop = @l",
                                       "@t", "CĐ24 Kế toán doanh nghiệp chất lượng cao 01", "@h", idHe, "@l", d.ID_lop1)
        ' Six boys and seven girls with 10-character codes: 46,15 % and 53,85 %; a long name, class name and address.
        For i As Integer = 1 To 13
            ' Codes are "SV23TH" plus a four-digit number ("SV23TH0001"). Student 3 gets the long
            ' name. The same long address fills all three address columns checked by the prints.
            Dim id = UDB.InsertIdentity("INSERT INTO svHoSoSinhVien(Ma_sv, Ho_ten, ID_gioi_tinh, Dia_chi_tt, Ho_khau_tt, Dia_chi_truong_THPT) VALUES (@m, @t, @g, @d, @d, @d)", "@m", "SV23TH" & i.ToString("0000"),
                                        "@t", If(i = 3, "Công Tằng Tôn Nữ Thị Phương Thảo", "Lê Minh"), "@g", If(i <= 6, 0, 1), "@d", "Thôn Đông, xã Cẩm Giàng, huyện Cẩm Giàng, Hải Dương")
            UDB.ExecuteSQL("INSERT INTO svDanhSach(ID_sv, ID_lop, Active) VALUES (@s, @l, 1)", "@s", id, "@l", idLop)
        Next
        Dim frm = MoTheoHe(Of frmThongKeHoSoSinhVienTheoNhom)(255, idHe)
        frm.cmbNhomTheo.SelectedIndex = 0
        frm.cmbLoaiThongKe.SelectedIndex = 0
        frm.cmdThongKe.PerformClick()
        ' Each of the four print templates is checked in turn. Their results are joined, so every
        ' template must report nothing.
        Assert.Equal("", String.Concat({frm.cmdPrintMau1, frm.cmdPrintMau2, frm.cmdPrintMau3, frm.cmdPrintMau4}.Select(Function(b) Ban_in(AddressOf b.PerformClick, "", Function(x) Cat(x, "d_Tong_pt_sv1", "d_Tong_pt_sv2", "d_Ten_lop")))))
        frm.Close()
        Dim tk = MoTheoHe(Of frmTimKiemNangCao)(252, idHe)
        ' The search field is Ma_sv, chosen by the id of its row in the field list, and the value
        ' is the code prefix all thirteen share.
        tk.cmbField1.SelectedValue = CType(tk.cmbField1.DataSource, DataTable).Select("FieldID='Ma_sv'")(0)("ID")
        tk.cmbValue1.Text = "SV23TH"
        tk.cmdSearch.PerformClick()
        ' Five templates are checked, each for the fields it prints, including the addresses on
        ' the second template and the school address on the fourth.
        Assert.Equal("", Ban_in(AddressOf tk.cmdPrintDSMau1.PerformClick, "", Function(x) Cat(x, "d_Ma_sv", "d_Ho_ten", "d_Ten_lop")) &
                         Ban_in(AddressOf tk.cmdPrint_mau1.PerformClick, "", Function(x) Cat(x, "d_Ma_sv", "d_Ho_ten", "d_Ten_lop")) &
                         Ban_in(AddressOf tk.cmdPrint_mau2.PerformClick, "", Function(x) Cat(x, "d_Ho_ten", "d_Ten_lop", "d_Dia_chi_tt", "d_Ho_khau_tt")) &
                         Ban_in(AddressOf tk.cmdPrint_mau3.PerformClick, "", Function(x) Cat(x, "d_Ho_ten", "d_Ten_lop")) &
                         Ban_in(AddressOf tk.cmdPrint_mau4.PerformClick, "", Function(x) Cat(x, "d_Ho_ten", "d_Ten_lop", "d_Dia_chi_truong_THPT")))
        tk.Close()
    End Sub

    <Fact>
    Public Sub Conduct_grades_of_a_semester_are_counted_per_class()
        Dim d = TaoDuLieu()
        ' Grade thresholds of the test's own, just under the marks, so no other grade lies between.
        UDB.ExecuteSQL("INSERT INTO svXepLoaiRenLuyen(Ma_xep_loai, Xep_loai, Tu_diem, Den_diem) VALUES ('P8T', 'Tốt P8', 86.5, 89), ('P8K', 'Khá P8', 65.5, 79)")
        ' One conduct category with a maximum of 100 holds all the marks below.
        Dim idLoai = UDB.InsertIdentity("INSERT INTO svLoaiRenLuyen(Ky_hieu, Ten_loai, Diem_toi_da) VALUES ('I', 'Ý thức học tập', 100)")
        Dim sql = "INSERT INTO svDiemRenLuyen(ID_sv, Hoc_ky, Nam_hoc, ID_loai_rl, Diem) VALUES (@s, 1, '2025-2026', @l, @d)"
        ' An gets two marks in the same category, 90 and -5. Bình gets 64, and both also get a
        ' bonus of 2.
        UDB.ExecuteSQL(sql, "@s", d.ID_an, "@l", idLoai, "@d", 90)
        UDB.ExecuteSQL(sql, "@s", d.ID_an, "@l", idLoai, "@d", -5)
        UDB.ExecuteSQL(sql, "@s", d.ID_binh, "@l", idLoai, "@d", 64)
        UDB.ExecuteSQL("INSERT INTO svDiemThuongRenLuyen(ID_sv, Hoc_ky, Nam_hoc, Diem) VALUES (@s, 1, '2025-2026', 2), (@s2, 1, '2025-2026', 2)", "@s", d.ID_an, "@s2", d.ID_binh)
        Using m As New Messages()
            Dim frm = MoTheoHe(Of frmThongKeXepLoaiRenLuyen)(256, d.ID_he)
            frm.cmbKyThongKe.SelectedIndex = 0
            frm.cmbNhomTheo.SelectedIndex = 0
            frm.cmbHoc_ky.SelectedIndex = 0
            frm.cmbNam_hoc.Text = "2025-2026"
            frm.cmdThongKe.PerformClick()
            Assert.Empty(m.Texts)
            Dim l1 = Dong(CType(frm.fgKetQuaThongKe.DataSource, DataView), d.Ten_lop1)
            ' The grade list is read from the form's private clsDiemCore field. Its order gives
            ' the numbered grade columns.
            Dim xl = CType(GetType(frmThongKeXepLoaiRenLuyen).GetField("clsDiemCore", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm), GarviLin.MarkCore.Business.DiemRenLuyenThongKe).XepLoaiRenLuyen
            ' Maps a grade name to "Tong_so_sv_XL" plus its 1-based position. An unknown name
            ' gives "", and indexing with it throws.
            Dim cot = Function(ten As String) As String
                          For i As Integer = 0 To xl.Count - 1
                              If xl.XepLoaiRenLuyenChiTiet(i).Xep_loai = ten Then Return "Tong_so_sv_XL" & (i + 1)
                          Next
                          Return ""
                      End Function
            ' An: 90 - 5 + 2 = 87 (Tốt P8); Bình: 64 + 2 = 66 (Khá P8).
            Assert.Equal(1, CInt(l1(cot("Tốt P8"))))
            Assert.Equal(1, CInt(l1(cot("Khá P8"))))
            ' One chart series per grade in the list.
            Assert.Equal(xl.Count, frm.C1Chart1.ChartGroups(0).ChartData.SeriesList.Count)
            ' The long class name grows in its cell.
            Assert.Equal("", Ban_in(AddressOf frm.cmdPrintMau1.PerformClick, "", Function(x) Cat(x, "d_Ten_lop")))
            Assert.Empty(m.Texts)
            ' The title names the semester and year the statistics were run for.
            Assert.Equal("THỐNG KÊ XẾP LOẠI HỌC TẬP HỌC KỲ 1 NĂM HỌC 2025-2026", frm.C1Report1.Fields("Tieu_de1").Text)
            ' The grade captions end where the caption row does, above the rows.
            Assert.Equal(1335.0, frm.C1Report1.Sections(C1.C1Report.SectionTypeEnum.PageHeader).Height)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Class_sizes_are_counted_and_printed()
        Dim d = TaoDuLieu()
        ' Class sizes for both classes, passed as a comma-separated key list.
        Dim dt = New GarviLin.BLL.Business.TongHopThongKe_BLL().ThongKe_Siso(d.ID_lop1 & "," & d.ID_lop2, "2025-2026", 0, 0)
        Dim r2 = dt.Select("ID_lop=" & d.ID_lop2)(0)
        ' Class 2 has one studying student (Chi) and one who left (Dũng).
        Assert.Equal(1, CInt(r2("Si_so")))
        Assert.Equal(1, CInt(r2("So_sv_thoi_hoc")))
        ' Changes for class 1 in semester 1 of 2025-2026, course range 81 to 81.
        Dim bd = New GarviLin.BLL.Business.TongHopThongKe_BLL().ThongKe_BienDong_SinhVien_NEW(d.ID_lop1.ToString, 1, "2025-2026", 81, 81)
        ' An's discipline and Bình's reward both fall in class 1, giving 1 each.
        Assert.Equal(1, CInt(bd.Rows(0)("So_sv_ky_luat")))
        Assert.Equal(1, CInt(bd.Rows(0)("So_sv_khen_thuong")))
        Using m As New Messages()
            Dim frm = MoTheoHe(Of frmThongKeBDSinhVien)(257, d.ID_he)
            ' The long class, system and faculty names grow in their cells.
            Assert.Equal("", Ban_in(AddressOf frm.cmdPrint_BDSV.PerformClick, "", Function(x) Cat(x, "d_Ten_lop", "d_Ten_he", "d_Ten_khoa")) &
                             Ban_in(AddressOf frm.cmdPrint_he.PerformClick, "", Function(x) Cat(x, "d_Ten_he")) &
                             Ban_in(AddressOf frm.cmdPrint_khoa.PerformClick, "", Function(x) Cat(x, "d_Ten_khoa", "d_Ten_lop")) &
                             Ban_in(AddressOf frm.cmdPrint_nganh.PerformClick, "", Function(x) Cat(x, "d_Ten_nganh", "d_Ten_lop")) &
                             Ban_in(AddressOf frm.cmdPrint_lop.PerformClick, "", Function(x) Cat(x, "d_Ten_lop", "d_Ten_khoa")))
            Assert.Empty(m.Texts)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Monthly_student_numbers_go_back_from_today_through_the_leaving_decisions()
        Dim d = TaoDuLieu()
        Using m As New Messages()
            Dim frm = MoTheoHe(Of frmThongKeBienDongSinhVien)(258, d.ID_he)
            frm.cmbTuNam.SelectedIndex = -1
            frm.cmbTuNam.SelectedIndex = -1
            ' Without a year range, the summary stops with a warning.
            frm.cmbTongHopThu.PerformClick()
            Assert.Equal("Bạn phải chọn từ năm nào đến năm nào để thống kê !", m.Last)
            m.Texts.Clear()
            ' A leaving decision dated today takes Dũng out of class 2.
            Dim idQD = UDB.InsertIdentity("INSERT INTO svQuyetDinhThoiHoc(So_qd, Ngay_qd) VALUES ('TH1', @n)", "@n", Date.Today)
            UDB.ExecuteSQL("INSERT INTO svQuyetDinhThoiHocChiTiet(ID_qd, ID_sv, ID_lop_cu) VALUES (@q, @s, @l)", "@q", idQD, "@s", d.ID_dung, "@l", d.ID_lop2)
            frm.cmbTuNam.Text = Date.Today.Year.ToString
            frm.cmbDenNam.Text = Date.Today.Year.ToString
            frm.cmbTongHopThu.PerformClick()
            Assert.Empty(m.Texts)
            Dim dv = CType(frm.dg.DataSource, DataView)
            dv.RowFilter = "ID_lop=" & d.ID_lop2
            ' Columns are named per month, like "So_sv_thang_7_nam_" followed by the year. This
            ' month class 2 counts only Chi.
            Assert.Equal("1", dv(0)("So_sv_thang_" & Date.Today.Month & "_nam_" & Date.Today.Year).ToString)
            ' The January column of this year exists whatever the current month, since the range
            ' starts from that year.
            Assert.True(frm.dg.Columns.Contains("So_sv_thang_1_nam_" & Date.Today.Year))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Monthly_student_numbers_follow_the_students_joining_and_leaving()
        Dim d = TaoDuLieu()
        ' A separate prefix and system keep this class apart from the seeded ones, so its monthly
        ' numbers are exact.
        Dim ma = "P9" & Date.Now.ToString("HHmmssfff")
        Dim idHe = UDB.InsertIdentity("INSERT INTO svHe(Ma_he, Ten_he) VALUES (@m, @m)", "@m", ma)
        ' A course-82 class with class 1's faculty, branch and specialisation.
        Dim idLop = UDB.InsertIdentity("INSERT INTO svLop(Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_nganh, ID_chuyen_nganh, Nien_khoa) SELECT @m, @h, ID_khoa, 82, ID_nganh, ID_chuyen_nganh, '2025-2028' FROM svLop WHERE ID_lop = @l",
                                       "@m", ma, "@h", idHe, "@l", d.ID_lop1)
        ' Gives the 5th of the month a number of months back. AddMonths crosses the year: from
        ' February, 3 back is 5 November of the year before.
        Dim thang = Function(lui As Integer) New Date(Date.Today.Year, Date.Today.Month, 5).AddMonths(-lui)
        ' Enrols a student in the new class on the date given by the month helper, with the Active
        ' flag given.
        Dim vao = Function(ten As String, lui As Integer, active As Boolean) As Integer
                      Dim id = UDB.InsertIdentity("INSERT INTO svHoSoSinhVien(Ma_sv, Ho_ten) VALUES (@m, @t)", "@m", ma & ten, "@t", ten)
                      UDB.ExecuteSQL("INSERT INTO svDanhSach(ID_sv, ID_lop, Active, Ngay_vao_lop) VALUES (@s, @l, @a, @n)", "@s", id, "@l", idLop, "@a", active, "@n", thang(lui))
                      Return id
                  End Function
        ' An and Chi join three months ago and stay; Bình joins two months ago and leaves last month.
        vao("An", 3, True) : vao("Chi", 3, True)
        ' Bình is enrolled as inactive, because the leaving decision below takes her out.
        Dim binh = vao("Bình", 2, False)
        ' The decision is dated the 10th of last month (the 5th plus 5 days), after Bình's
        ' enrolment two months back.
        Dim idQD = UDB.InsertIdentity("INSERT INTO svQuyetDinhThoiHoc(So_qd, Ngay_qd) VALUES (@m, @n)", "@m", ma, "@n", thang(1).AddDays(5))
        UDB.ExecuteSQL("INSERT INTO svQuyetDinhThoiHocChiTiet(ID_qd, ID_sv, ID_lop_cu) VALUES (@q, @s, @l)", "@q", idQD, "@s", binh, "@l", idLop)
        Using m As New Messages()
            Dim frm = MoTheoHe(Of frmThongKeBienDongSinhVien)(258, idHe)
            ' The range starts in the year of four months ago, so all five months checked have
            ' columns.
            frm.cmbTuNam.Text = thang(4).Year.ToString
            frm.cmbDenNam.Text = Date.Today.Year.ToString
            frm.cmbTongHopThu.PerformClick()
            Assert.Empty(m.Texts)
            Dim r = CType(frm.dg.DataSource, DataView).Cast(Of DataRowView).Single(Function(x) CInt(x("ID_lop")) = idLop)
            ' Four months ago to this month: none, An and Chi, Bình too, Bình gone, the same.
            Assert.Equal({"0", "2", "3", "2", "2"}, {4, 3, 2, 1, 0}.Select(Function(lui) r("So_sv_thang_" & thang(lui).Month & "_nam_" & thang(lui).Year).ToString).ToArray)
            ' From December of the year before, and from the whole of that year (an empty month): the same months.
            frm.cmbTuNam.Text = (thang(4).Year - 1).ToString
            For Each tu In {12, 0}
                ' Index 12 starts from December of the year before, and index 0 takes that whole
                ' year. Both must give the same five months.
                frm.cmbTuThang.SelectedIndex = tu
                frm.cmbTongHopThu.PerformClick()
                Assert.Empty(m.Texts)
                r = CType(frm.dg.DataSource, DataView).Cast(Of DataRowView).Single(Function(x) CInt(x("ID_lop")) = idLop)
                Assert.Equal({"0", "2", "3", "2", "2"}, {4, 3, 2, 1, 0}.Select(Function(lui) r("So_sv_thang_" & thang(lui).Month & "_nam_" & thang(lui).Year).ToString).ToArray)
            Next
            ' January of the year before exists as a column and is empty.
            Assert.Equal("0", r("So_sv_thang_1_nam_" & (thang(4).Year - 1)).ToString)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Ministry_form_01_counts_9_of_12_as_lower_and_12_of_12_as_upper_secondary()
        TaoDuLieu()
        Dim ma = "P9" & Date.Now.ToString("HHmmssfff")
        ' The system name begins "Trung cấp", and the admission rows point to it directly, without
        ' any class.
        Dim idHe = UDB.InsertIdentity("INSERT INTO svHe(Ma_he, Ten_he) VALUES (@m, @t)", "@m", ma, "@t", "Trung cấp " & ma)
        Dim idNganh = UDB.InsertIdentity("INSERT INTO svNganh(Ma_nganh, Ten_nganh) VALUES (@m, @m)", "@m", ma)
        Dim ngay As New Date(2001, 8, 20)
        ' One admission at each education level, both dated the same day, so a one-day range holds
        ' exactly these two.
        For Each td In {"9/12", "12/12"}
            UDB.ExecuteSQL("INSERT INTO svHoSoSinhVien(Ma_sv, Ho_ten, Trinh_do_van_hoa, Ngay_nhap_hoc, ID_he_nhap_hoc, ID_nganh_nhap_hoc) VALUES (@m, 'Lê Minh', @td, @n, @h, @g)",
                           "@m", ma & td, "@td", td, "@n", ngay, "@h", idHe, "@g", idNganh)
        Next
        Using m As New Messages()
            ' Opened directly, because this screen is filtered by form, year and dates rather than
            ' by the system selector.
            Dim frm = CType(MainWindow.OpenScreen(259), frmThongKeBieuMauTheoBLDTBXH)
            frm.cmbBieu_mau.SelectedIndex = 0
            frm.cmbNam.Text = "2001"
            frm.dtpTu_ngay.Value = ngay
            frm.dtpDen_ngay.Value = ngay
            frm.cmdThongKe.PerformClick()
            Assert.Empty(m.Texts)
            ' Exactly one row carries the test's branch name.
            Dim r = CType(frm.fgKetQuaThongKe.DataSource, DataView).Cast(Of DataRowView).Single(Function(x) x("Ten_nganh").ToString = ma)
            Assert.Equal(1, CInt(r("Tong_TCTHCS_TS_KQ")))
            Assert.Equal(1, CInt(r("Tong_TCTHPT_TS_KQ")))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Ministry_form_02_gives_the_share_of_graduates_graded_kha_gioi_in_per_cent()
        Dim d = TaoDuLieu()
        Dim ma = "P7" & Date.Now.ToString("HHmmssfff"), nganh = "Kế toán doanh nghiệp " & ma
        Dim idHe = UDB.InsertIdentity("INSERT INTO svHe(Ma_he, Ten_he) VALUES (@m, @t)", "@m", ma, "@t", "Cao đẳng " & ma)
        Dim idNganh = UDB.InsertIdentity("INSERT INTO svNganh(Ma_nganh, Ten_nganh) VALUES (@m, @t)", "@m", ma, "@t", nganh)
        ' The class is marked graduated (Ra_truong 1), and its years end in the current year, the
        ' year the form is run for.
        Dim idLop = UDB.InsertIdentity("INSERT INTO svLop(Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_nganh, ID_chuyen_nganh, Nien_khoa, Ra_truong) SELECT @m, @h, ID_khoa, 84, @n, ID_chuyen_nganh, @k, 1 FROM svLop WHERE ID_lop = @l",
                                       "@m", ma, "@h", idHe, "@n", idNganh, "@k", "2023-" & Date.Today.Year, "@l", d.ID_lop1)
        ' One graduate graded Khá and one Trung bình: 1 of 2 = 50.0 per cent.
        For Each xl In {"Khá", "Trung bình"}
            Dim id = UDB.InsertIdentity("INSERT INTO svHoSoSinhVien(Ma_sv, Ho_ten, Xep_loai_tot_nghiep) VALUES (@m, 'Lê Minh', @x)", "@m", ma & xl, "@x", xl)
            UDB.ExecuteSQL("INSERT INTO svDanhSach(ID_sv, ID_lop, Active) VALUES (@s, @l, 1)", "@s", id, "@l", idLop)
        Next
        Using m As New Messages()
            Dim frm = CType(MainWindow.OpenScreen(259), frmThongKeBieuMauTheoBLDTBXH)
            frm.cmbBieu_mau.SelectedIndex = 1
            frm.cmbNam.Text = Date.Today.Year.ToString
            frm.cmdThongKe.PerformClick()
            Assert.Empty(m.Texts)
            Dim r = CType(frm.fgKetQuaThongKe.DataSource, DataView).Cast(Of DataRowView).Single(Function(x) x("Ten_nganh").ToString = nganh)
            Assert.Equal(50.0, CDbl(r("Tong_so_CD_kha_gioi")))
            ' The caption as the grid names it; the long branch name grows in its cell.
            Assert.Equal("Tỷ lệ TN khá, giỏi (%)", Ban_in(AddressOf frm.cmdPrintBaocoTotNghiepViecLam.PerformClick, "", Function(x) x.C1Report1.Fields("h_Tong_so_CD_kha_gioi").Text & Cat(x, "d_Ten_nganh")))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Ministry_forms_count_students_by_system_age_and_branch()
        Dim d = TaoDuLieu()
        Dim bgd As New GarviLin.BLL.Business.ThongKeBieuMauTheoQDBGDDT_BLL
        ' On form 02DH the test's system row counts An, Bình and Chi, the three studying in course
        ' 81. Dũng is left out. Bình and Chi are the two with gender 1.
        Dim r = bgd.ThongKe_BieuMauSo02DH_Load_List("2025-2026", 81, 81).Select("Ten_he='Cao đẳng chính quy " & d.Ma & "'")(0)
        Assert.Equal(3, CInt(r("Tong_so_sv")))
        Assert.Equal(2, CInt(r("Tong_so_sv_nu")))
        r = bgd.ThongKe_BieuMauSo02ADH_Load_List("2025-2026", 81, 81).Select("Ten_he='Cao đẳng chính quy " & d.Ma & "'")(0)
        ' Two of the three were born in 2006 (An, Chi) and one in 2005 (Bình), and the age columns
        ' count them as 2 and 1.
        Assert.Equal(2, CInt(r("Tong_so_sv_19")))
        Assert.Equal(1, CInt(r("Tong_so_sv_20")))
        ' By branch, all three fall in the column named nam2.
        r = bgd.ThongKe_BieuMauSo02_1DH_Load_List("2025-2026", 81, 81).Select("Ten_nganh='Tin học " & d.Ma & "'")(0)
        Assert.Equal(3, CInt(r("Tong_so_sv_nam2")))
        Using m As New Messages()
            ' The screen is driven only through control names found by Controls.Find, without
            ' casting to its form type.
            Dim frm = MainWindow.OpenScreen(259)
            Dim cmb = CType(frm.Controls.Find("cmbBieu_mau", True)(0), ComboBox)
            cmb.SelectedIndex = 0
            Dim nam = frm.Controls.Find("cmbNam", True)
            ' The year box is filled only if the form has one.
            If nam.Length > 0 Then nam(0).Text = Date.Today.Year.ToString
            CType(frm.Controls.Find("ToolStrip1", True)(0), ToolStrip).Items("cmdThongKe").PerformClick()
            Assert.Empty(m.Texts)
            frm.Close()
        End Using
    End Sub
    <Fact>
    Public Sub Simple_search_finds_students_by_name_in_the_chosen_system_and_opens_a_record()
        Dim d = TaoDuLieu()
        ' The two form names given here are later looked for in m.Closed, after the SMS and
        ' certificate buttons are pressed.
        Using m As New Messages("frmSendSMS", "frmReportView")
            Dim frm = MoTheoHe(Of frmTimKiemDonGian)(251, d.ID_he)
            ' "Thị" matches Bình and Chi only.
            frm.txtHo_ten.Text = "Thị"
            frm.cmdSearch.PerformClick()
            Assert.Empty(m.Texts)
            Dim dv = CType(frm.grdViewKetQua.DataSource, DataView)
            Assert.Equal(2, dv.Count)
            Assert.Equal("2", frm.lblSo_sv.Text)
            ' Both sides are sorted, so the grid's row order does not matter.
            Assert.Equal(New Integer() {d.ID_binh, d.ID_chi}.OrderBy(Function(x) x), dv.Cast(Of DataRowView).Select(Function(r) CInt(r("ID_sv"))).OrderBy(Function(x) x))
            ' A birth date typed as the grid shows it.
            frm.txtNgay_sinh.Text = "02/07/2005"
            frm.cmdSearch.PerformClick()
            ' Bình was born on 2 July 2005, typed day first as the grid shows it.
            Assert.Equal(d.ID_binh, CInt(CType(frm.grdViewKetQua.DataSource, DataView)(0)("ID_sv")))
            frm.txtNgay_sinh.Text = ""
            ' A code matches exactly.
            frm.txtHo_ten.Text = ""
            ' The code is Ma followed by the full name, as the seeding lambda builds it, so
            ' exactly An matches.
            frm.txtMa_sinh_vien.Text = d.Ma & "Nguyễn Văn An"
            frm.cmdSearch.PerformClick()
            dv = CType(frm.grdViewKetQua.DataSource, DataView)
            Assert.Equal(1, dv.Count)
            ' A row must be current before View opens that student's record.
            frm.grdViewKetQua.CurrentCell = frm.grdViewKetQua.Rows(0).Cells(0)
            frm.cmdView.PerformClick()
            Assert.Empty(m.Texts)
            ' The screen opens the record in the program's main form (My.Forms.frmMain).
            Dim hs = UniStudent.My.MyProject.Forms.frmMain.MdiChildren.OfType(Of frmHoSoSinhVien)().ToList()
            Assert.Single(hs)
            ' The opened record holds An's key as the first element of its marrID_sv.
            Assert.Equal(d.ID_an, CInt(hs(0).marrID_sv(0)))
            ' The SMS form and the confirmation print must each appear in m.Closed.
            frm.cmdSMS.PerformClick()
            Assert.Contains("frmSendSMS", m.Closed)
            frm.cmdPrint_giay_xn_sv.PerformClick()
            Assert.Contains("frmReportView", m.Closed)
            Assert.Empty(m.Texts)
            hs(0).Close()
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Advanced_search_finds_every_class_with_none_chosen_and_nobody_in_a_faculty_without_classes_of_the_system()
        Dim d = TaoDuLieu()
        ' A faculty whose only class is of another system.
        Dim ma = "PK" & Date.Now.ToString("HHmmssfff")
        ' A new faculty whose only class belongs to another system, copied from class 1 with
        ' course 81.
        Dim idKhoa = UDB.InsertIdentity("INSERT INTO svKhoa(Ma_khoa, Ten_khoa) VALUES (@m, 'Khoa Kinh tế')", "@m", ma)
        Dim idHe = UDB.InsertIdentity("INSERT INTO svHe(Ma_he, Ten_he) VALUES (@m, @m)", "@m", ma)
        UDB.ExecuteSQL("INSERT INTO svLop(Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_nganh, ID_chuyen_nganh, Nien_khoa) SELECT @m, @h, @k, 81, ID_nganh, ID_chuyen_nganh, Nien_khoa FROM svLop WHERE ID_lop = @l",
                       "@m", ma, "@h", idHe, "@k", idKhoa, "@l", d.ID_lop1)
        Using m As New Messages()
            Dim frm = MoTheoHe(Of frmTimKiemNangCao)(252, d.ID_he)
            ' Clearing the system means no class filter applies.
            frm.HeKhoaKhoaLop1.cmbID_he.SelectedIndex = -1
            frm.cmbField1.SelectedValue = CType(frm.cmbField1.DataSource, DataTable).Select("FieldID='Ma_sv'")(0)("ID")
            frm.cmbValue1.Text = d.Ma
            frm.cmdSearch.PerformClick()
            ' An and Bình of one class, Chi of the other; Dũng has left.
            Dim ds = Function() CType(frm.grdViewKetQua.DataSource, DataView).Cast(Of DataRowView).Select(Function(r) CInt(r("ID_sv"))).OrderBy(Function(x) x).ToArray
            ' The students are sorted by key before comparing.
            Assert.Equal({d.ID_an, d.ID_binh, d.ID_chi}, ds())
            ' The test's system has no class in that faculty.
            frm.HeKhoaKhoaLop1.cmbID_he.SelectedValue = d.ID_he
            ' The test's system combined with the new faculty matches no class, so the search
            ' finds nobody.
            frm.HeKhoaKhoaLop1.cmbID_khoa.SelectedValue = idKhoa
            frm.cmdSearch.PerformClick()
            Assert.Empty(ds())
            Assert.Empty(m.Texts)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Advanced_search_needs_a_condition_then_finds_by_the_chosen_field()
        Dim d = TaoDuLieu()
        Using m As New Messages("frmReportView")
            Dim frm = MoTheoHe(Of frmTimKiemNangCao)(252, d.ID_he)
            ' Searching with no condition filled in gives the red-marker warning.
            frm.cmdSearch.PerformClick()
            Assert.Equal("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", m.Last)
            m.Texts.Clear()
            Dim dt = CType(frm.cmbField1.DataSource, DataTable)
            Dim r = dt.Select("FieldID='Ho_ten'")(0)
            ' The field is chosen by its row id, and the box then shows its display name.
            frm.cmbField1.SelectedValue = r("ID")
            ' The field box shows the field's name; a text field starts with "contains".
            Assert.Equal(r("FieldName").ToString, frm.cmbField1.Text)
            Assert.Equal("LIKE", CStr(frm.cmbOperator1.SelectedValue))
            ' "Văn" matches An and Dũng.
            frm.cmbValue1.Text = "Văn"
            frm.cmdSearch.PerformClick()
            Assert.Empty(m.Texts)
            Dim dv = CType(frm.grdViewKetQua.DataSource, DataView)
            ' Dũng has left his class; An is the one studying.
            Assert.Equal(1, dv.Count)
            Assert.Equal(d.ID_an, CInt(dv(0)("ID_sv")))
            frm.cmdPrintDSMau1.PerformClick()
            frm.cmdPrint_mau2.PerformClick()
            ' Both print buttons open a report view, and both are recorded as closed.
            Assert.Equal(2, m.Closed.Count)
            Assert.Empty(m.Texts)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Advanced_search_reads_a_mark_typed_with_a_decimal_comma()
        Dim d = TaoDuLieu()
        ' IF gives An 21.5 and Bình 21.25.
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Tong_diem = IF(ID_sv = @a, 21.5, 21.25) WHERE ID_sv IN (@a, @b)", "@a", d.ID_an, "@b", d.ID_binh)
        Using m As New Messages()
            Dim frm = MoTheoHe(Of frmTimKiemNangCao)(252, d.ID_he)
            ' The field group is set first, and the field list is then read from cmbField1's data
            ' source.
            frm.cmbNhomTruongTimKiem.SelectedValue = 205
            frm.cmbField1.SelectedValue = CType(frm.cmbField1.DataSource, DataTable).Select("FieldID='Tong_diem'")(0)("ID")
            frm.cmbOperator1.SelectedValue = ">="
            ' The value is typed with a decimal comma. With ">=", An's mark equal to 21,5 is
            ' included while Bình's is not.
            frm.cmbValue1.Text = "21,5"
            frm.cmdSearch.PerformClick()
            Assert.Empty(m.Texts)
            ' Bình's 21,25 is below 21,5.
            Dim dv = CType(frm.grdViewKetQua.DataSource, DataView)
            Assert.Equal({d.ID_an}, dv.Cast(Of DataRowView).Select(Function(r) CInt(r("ID_sv"))).ToArray)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Advanced_search_by_a_yes_no_field_offers_yes_and_no()
        Dim d = TaoDuLieu()
        ' Only Chi gets the yes/no flag set.
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Ngoai_ngan_sach = 1 WHERE ID_sv = @c", "@c", d.ID_chi)
        Using m As New Messages()
            Dim frm = MoTheoHe(Of frmTimKiemNangCao)(252, d.ID_he)
            frm.cmbNhomTruongTimKiem.SelectedValue = 206
            frm.cmbField1.SelectedValue = CType(frm.cmbField1.DataSource, DataTable).Select("FieldID='Ngoai_ngan_sach'")(0)("ID")
            ' "Có" reads as yes and finds only Chi.
            frm.cmbValue1.Text = "Có"
            frm.cmdSearch.PerformClick()
            Assert.Empty(m.Texts)
            Dim dv = CType(frm.grdViewKetQua.DataSource, DataView)
            Assert.Equal({d.ID_chi}, dv.Cast(Of DataRowView).Select(Function(r) CInt(r("ID_sv"))).ToArray)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Advanced_search_by_studying_no_finds_the_students_who_left()
        Dim d = TaoDuLieu()
        Using m As New Messages()
            Dim frm = MoTheoHe(Of frmTimKiemNangCao)(252, d.ID_he)
            frm.cmbNhomTruongTimKiem.SelectedValue = 215
            frm.cmbField1.SelectedValue = CType(frm.cmbField1.DataSource, DataTable).Select("FieldID='Dang_hoc'")(0)("ID")
            ' "Không" matches only Dũng, the inactive enrolment.
            frm.cmbValue1.Text = "Không"
            frm.cmdSearch.PerformClick()
            Assert.Empty(m.Texts)
            ' Dũng has left his class.
            Assert.Equal({d.ID_dung}, CType(frm.grdViewKetQua.DataSource, DataView).Cast(Of DataRowView).Select(Function(r) CInt(r("ID_sv"))).ToArray)
            ' "Có" finds the three active students.
            frm.cmbValue1.Text = "Có"
            frm.cmdSearch.PerformClick()
            Assert.Equal(3, CType(frm.grdViewKetQua.DataSource, DataView).Count)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Advanced_search_shows_the_studying_students_ticked()
        Dim d = TaoDuLieu()
        Using m As New Messages()
            Dim frm = MoTheoHe(Of frmTimKiemNangCao)(252, d.ID_he)
            ' The display set is chosen by its id before searching.
            frm.cmbID_hien_thi.SelectedValue = 215
            frm.cmbField1.SelectedValue = CType(frm.cmbField1.DataSource, DataTable).Select("FieldID='Ma_sv'")(0)("ID")
            frm.cmbValue1.Text = d.Ma
            frm.cmdSearch.PerformClick()
            Assert.Empty(m.Texts)
            ' An, Bình and Chi study: their Đang học is drawn ticked.
            Dim rows = frm.grdViewKetQua.Rows.Cast(Of DataGridViewRow).ToList
            Assert.Equal(3, rows.Count)
            ' Each row's Đang học cell must format as True, meaning it is drawn ticked.
            Assert.All(rows, Sub(r) Assert.Equal(True, r.Cells("Dang_hoc").FormattedValue))
            frm.Close()
        End Using
    End Sub
End Class
