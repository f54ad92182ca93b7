Imports GarviLin.Machine
Imports UniStudent
Imports Xunit

''' <summary>
''' Data of the policy tests, entered once per run: a training system with two classes of one
''' faculty and five students, and the catalogue rows the screens choose from.
''' </summary>
Public Module PolicyData
    ''' <summary>
    ''' IDs of the rows Ensure enters, read by the tests and by Xoa. ID_he also serves as the flag
    ''' that the rows exist: it is zero until Ensure runs and Xoa sets it back to zero. The three
    ''' classes are filled unevenly on purpose of the counts the tests assert: ID_lop1 gets three
    ''' students, ID_lop2 two and ID_lop3 none.
    ''' </summary>
    Public ID_he, ID_khoa, ID_chuyen_nganh, ID_lop1, ID_lop2, ID_lop3 As Integer
    Public ID_loai_kt, ID_cap, ID_hanh_vi, ID_xu_ly As Integer
    ''' <summary>
    ''' Identity values of the five students in entry order, so ID_sv(k - 1) is the student whose
    ''' code is CS00k. Ma and the tests index it that way, and Xoa joins it into its IN lists before
    ''' clearing it.
    ''' </summary>
    Public ID_sv As New List(Of Integer)
    ''' <summary>
    ''' Catalogue ids for two policy groups (exemption 100 and 70), two allowance types (amounts
    ''' 140000 and 1490000), one building with two rooms of capacity 8, and one ward. The boarding
    ''' test expects the second type's 1490000 to appear as the monthly rate once that type is
    ''' picked.
    ''' </summary>
    Public ID_dt1, ID_dt2, ID_hb1, ID_hb2, ID_nha, ID_phong1, ID_phong2, ID_phuong As Integer

    ''' <summary>
    ''' MainWindow.Main() runs before the guard, so it is reached on every call, even when the rows
    ''' already exist. Each child insert takes the identity returned by the insert before it, so the
    ''' order must stay as written: system, faculty, major, specialisation, classes, then students
    ''' and their enrolments.
    ''' </summary>
    Public Sub Ensure()
        MainWindow.Main()
        ' A non-zero ID_he means this run entered the rows and Xoa has not removed them yet. After
        ' Xoa sets it back to zero, the next call enters a fresh set with new identities.
        If ID_he > 0 Then Exit Sub
        ID_he = UDB.InsertIdentity("INSERT INTO svHe (Ma_he, Ten_he) VALUES ('CSP5', 'Cao đẳng chính sách')")
        ID_khoa = UDB.InsertIdentity("INSERT INTO svKhoa (Ma_khoa, Ten_khoa) VALUES ('KCS', 'Khoa Kế toán - Tài chính - Ngân hàng')")
        Dim ID_nganh As Integer = UDB.InsertIdentity("INSERT INTO svNganh (Ma_nganh, Ten_nganh, ID_khoa) VALUES ('6760101', 'Công tác xã hội', @khoa)", "@khoa", ID_khoa)
        ID_chuyen_nganh = UDB.InsertIdentity("INSERT INTO svChuyenNganh (Ma_chuyen_nganh, Chuyen_nganh, ID_nganh) VALUES ('CTXH', 'Công tác xã hội', @n)", "@n", ID_nganh)
        ' The first class's very long name, together with the long faculty name above, is what the
        ' "heading takes two lines" prints exercise whenever a test picks ID_lop1.
        ID_lop1 = UDB.InsertIdentity("INSERT INTO svLop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, Nien_khoa) VALUES ('CĐ24 Kế toán doanh nghiệp chất lượng cao 01 liên kết Trường Đại học Kinh tế - Đại học Huế (lớp 2)', @he, @khoa, 2025, '2025-2028')", "@he", ID_he, "@khoa", ID_khoa)
        ID_lop2 = UDB.InsertIdentity("INSERT INTO svLop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, Nien_khoa) VALUES ('CTXH-K1B', @he, @khoa, 2025, '2025-2028')", "@he", ID_he, "@khoa", ID_khoa)
        ID_lop3 = UDB.InsertIdentity("INSERT INTO svLop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, Nien_khoa) VALUES ('CTXH-K1C', @he, @khoa, 2025, '2025-2028')", "@he", ID_he, "@khoa", ID_khoa)
        ' The class inserts carry no major. This one update sets the major and specialisation on
        ' the three classes. Matching on the new system id reaches only the classes inserted just
        ' above, since that id was created in this call.
        UDB.ExecuteSQL("UPDATE svLop SET ID_nganh = @n, ID_chuyen_nganh = @cn WHERE ID_he = @he", "@n", ID_nganh, "@cn", ID_chuyen_nganh, "@he", ID_he)
        Dim ten As String() = {"Nguyễn Văn An", "Trần Thị Bình", "Công Tằng Tôn Nữ Thị Phương Thảo", "Phạm Thị Dung", "Hoàng Văn Em"}
        ' Worked values for i from 0 to 4: codes CS001 to CS005, birth month 1 + i, and gender i
        ' Mod 2, which gives 0, 1, 0, 1, 0. Students with i < 3 go to ID_lop1 and the rest to
        ' ID_lop2, so the first class holds CS001–CS003 and the second holds CS004–CS005.
        For i As Integer = 0 To ten.Length - 1
            Dim id As Integer = UDB.InsertIdentity("INSERT INTO svHoSoSinhVien (Ma_sv, Ho_ten, Ngay_sinh, ID_gioi_tinh, Ten_truong_THPT, Nam_tot_nghiep, Xep_loai_tot_nghiep) " &
                                                   "VALUES (@ma, @ten, @ns, @gt, 'THPT Chu Văn An', '2025', 'Khá')",
                                                   "@ma", "CS00" & (i + 1).ToString, "@ten", ten(i), "@ns", New Date(2007, 1 + i, 25), "@gt", i Mod 2)
            ' Each enrolment starts with Active = 1. The leave-decision tests check this flag
            ' going to 0 for a student in a decision and back to 1 when the student leaves it. The
            ' cleanup of the wide tick test resets it for the five students.
            UDB.ExecuteSQL("INSERT INTO svDanhSach (ID_sv, ID_lop, Active) VALUES (@sv, @lop, 1)", "@sv", id, "@lop", If(i < 3, ID_lop1, ID_lop2))
            ID_sv.Add(id)
        Next
        ID_dt1 = UDB.InsertIdentity("INSERT INTO svDoiTuong (Ma_dt, Ten_dt, Phan_tram_mien_giam) VALUES ('CS1', 'Con của người hoạt động kháng chiến bị nhiễm chất độc hóa học', 100)")
        ID_dt2 = UDB.InsertIdentity("INSERT INTO svDoiTuong (Ma_dt, Ten_dt, Phan_tram_mien_giam) VALUES ('CS2', 'Hộ nghèo', 70)")
        ID_hb1 = UDB.InsertIdentity("INSERT INTO svDoiTuongHocBong (Ma_dt_hb, Ten_dt_hb, So_tien) VALUES ('TC1', 'Trợ cấp xã hội cho sinh viên mồ côi cả cha lẫn mẹ', 140000)")
        ID_hb2 = UDB.InsertIdentity("INSERT INTO svDoiTuongHocBong (Ma_dt_hb, Ten_dt_hb, So_tien) VALUES ('TC2', 'Trợ cấp học sinh, sinh viên dân tộc nội trú', 1490000)")
        ID_nha = UDB.InsertIdentity("INSERT INTO svToaNhaKyTucXa (Ma_nha, Ten_nha, So_tang) VALUES ('A', 'Nhà A', 5)")
        ' Two rooms on floors 1 and 2 of the same building. The residence tests use room 101
        ' (ID_phong1) for a stay entered through the dialog, and room 201 (ID_phong2) for the stay
        ' they insert beforehand.
        ID_phong1 = UDB.InsertIdentity("INSERT INTO svPhongKyTucXa (ID_nha_ktx, ID_tang, So_phong_ktx, Suc_chua) VALUES (@nha, 1, '101', 8)", "@nha", ID_nha)
        ID_phong2 = UDB.InsertIdentity("INSERT INTO svPhongKyTucXa (ID_nha_ktx, ID_tang, So_phong_ktx, Suc_chua) VALUES (@nha, 2, '201', 8)", "@nha", ID_nha)
        ID_phuong = UDB.InsertIdentity("INSERT INTO svPhuong (Ma_phuong, Ten_phuong) VALUES ('P1', 'Phường Láng Hạ')")
        ' The reward and discipline dialogs select these catalogue rows by id, so the rows must
        ' exist before those tests open the dialogs.
        ID_loai_kt = UDB.InsertIdentity("INSERT INTO svLoaiKhenThuong (Ma_loai_kt, Loai_khen_thuong) VALUES ('KT1', 'Khen thưởng học tập')")
        ID_cap = UDB.InsertIdentity("INSERT INTO svCapKhenThuongKyLuat (Ma_cap, Ten_cap) VALUES ('TR', 'Cấp trường')")
        ID_hanh_vi = UDB.InsertIdentity("INSERT INTO svHanhVi (Ma_hanh_vi, Hanh_vi) VALUES ('HV1', 'Gian lận trong thi cử')")
        ID_xu_ly = UDB.InsertIdentity("INSERT INTO svXuLy (Ma_xu_ly, Xu_ly) VALUES ('XL1', 'Khiển trách')")
    End Sub

    ''' <summary>Removes the rows the policy tests entered, so that other tests' counts do not see them.</summary>
    Public Sub Xoa()
        ' With ID_he zero, nothing of this run is in the database. Either Ensure never ran or Xoa
        ' already removed the rows, so a second call returns at once.
        If ID_he = 0 Then Exit Sub
        ' The ids are joined into the SQL text; for example, ids 41 to 45 give "41,42,43,44,45".
        ' The listed child tables are cleared first, ending with svDanhSach, so that no row refers
        ' to a student when the student records go.
        Dim sv As String = String.Join(",", ID_sv)
        For Each bang As String In New String() {"svDoiTuongChinhSach", "svNoiNgoaiTru", "svNhanXetTotNghiep", "svDangVienSinhVien", "svDanhSachTroCap",
                                                  "svDanhSachHuongTroCapNoiTru", "svDiemDanhChiTiet", "svQuyetDinhThoiHocChiTiet", "svKhenThuongSinhVien", "svKyLuatSinhVien", "svDanhSach"}
            UDB.ExecuteSQL("DELETE FROM " & bang & " WHERE ID_sv IN (" & sv & ")")
        Next
        ' Student records are deleted after every table in the loop above that points at them by
        ' ID_sv.
        UDB.ExecuteSQL("DELETE FROM svHoSoSinhVien WHERE ID_sv IN (" & sv & ")")
        ' Class teachers are deleted before the classes, and the classes before the system and
        ' faculty they reference, keeping children ahead of parents.
        UDB.ExecuteSQL("DELETE FROM svGiaoVienChuNhiemLop WHERE ID_lop IN (@l1, @l2, @l3)", "@l1", ID_lop1, "@l2", ID_lop2, "@l3", ID_lop3)
        UDB.ExecuteSQL("DELETE FROM svLop WHERE ID_he = @he", "@he", ID_he)
        UDB.ExecuteSQL("DELETE FROM svHe WHERE ID_he = @he", "@he", ID_he)
        UDB.ExecuteSQL("DELETE FROM svKhoa WHERE ID_khoa = @k", "@k", ID_khoa)
        ' The major is reached through its specialisation, so this delete must run before the
        ' specialisation row is removed. In the reverse order the subquery would find no row and
        ' the major would remain.
        UDB.ExecuteSQL("DELETE FROM svNganh WHERE ID_nganh = (SELECT ID_nganh FROM svChuyenNganh WHERE ID_chuyen_nganh = @cn)", "@cn", ID_chuyen_nganh)
        UDB.ExecuteSQL("DELETE FROM svChuyenNganh WHERE ID_chuyen_nganh = @cn", "@cn", ID_chuyen_nganh)
        UDB.ExecuteSQL("DELETE FROM svDoiTuong WHERE ID_dt IN (@a, @b)", "@a", ID_dt1, "@b", ID_dt2)
        UDB.ExecuteSQL("DELETE FROM svDoiTuongHocBong WHERE ID_dt_hb IN (@a, @b)", "@a", ID_hb1, "@b", ID_hb2)
        ' Rooms are deleted before their building, in the same child-before-parent order.
        UDB.ExecuteSQL("DELETE FROM svPhongKyTucXa WHERE ID_nha_ktx = @n", "@n", ID_nha)
        UDB.ExecuteSQL("DELETE FROM svToaNhaKyTucXa WHERE ID_nha_ktx = @n", "@n", ID_nha)
        UDB.ExecuteSQL("DELETE FROM svPhuong WHERE ID_phuong = @p", "@p", ID_phuong)
        UDB.ExecuteSQL("DELETE FROM svLoaiKhenThuong WHERE ID_loai_kt = @a", "@a", ID_loai_kt)
        UDB.ExecuteSQL("DELETE FROM svCapKhenThuongKyLuat WHERE ID_cap = @a", "@a", ID_cap)
        UDB.ExecuteSQL("DELETE FROM svHanhVi WHERE ID_hanh_vi = @a", "@a", ID_hanh_vi)
        UDB.ExecuteSQL("DELETE FROM svXuLy WHERE ID_xu_ly = @a", "@a", ID_xu_ly)
        ' Clearing the list and zeroing ID_he together lets a later Ensure in the same process
        ' start a new set without the old ids mixed in.
        ID_sv.Clear()
        ID_he = 0
    End Sub

    ''' <summary>
    ''' Chooses the test training system in a screen's class picker (both classes, whatever class it kept from the last
    ''' screen); Khoa: its long faculty, course and major too, and ID_lop: that class, so the heading the prints take (Tieu_de) is long.
    ''' </summary>
    Public Sub ChonHe(ByVal picker As HeKhoaKhoaLop, Optional ByVal Khoa As Boolean = False, Optional ByVal ID_lop As Integer = 0)
        ' Setting index -1 first makes the following SelectedValue a real change even when the
        ' picker already shows the test system. The change events therefore fire, and classes left
        ' from a previous screen's choice are replaced.
        picker.cmbID_he.SelectedIndex = -1
        picker.cmbID_he.SelectedValue = ID_he
        ' With Khoa, the faculty, course and specialisation are set after the system, top-down in
        ' the same order a user would choose them. Without Khoa they keep whatever the system
        ' choice left.
        If Khoa Then
            picker.cmbID_khoa.SelectedValue = ID_khoa
            picker.cmbKhoa_hoc.SelectedValue = 2025
            picker.cmbID_chuyen_nganh.SelectedValue = ID_chuyen_nganh
        End If
        ' With ID_lop at 0 this call does not touch the class box, so the screen works over every
        ' class the system choice lists.
        If ID_lop > 0 Then picker.cmbID_lop.SelectedValue = ID_lop
        ' DoEvents lets the handlers queued by these selections run before the caller clicks a
        ' button that reads them.
        Application.DoEvents()
    End Sub

    ''' <summary>The test students without allowance types (each test starts from there).</summary>
    Public Sub Bo_tro_cap()
        ' LIKE 'CS00%' reaches CS001 to CS005, along with any other code beginning that way. The
        ' value 0 is what the tests take to mean no allowance type.
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET ID_doi_tuong_TC = 0 WHERE Ma_sv LIKE 'CS00%'")
    End Sub

    ''' <summary>
    ''' Runs a scalar query and converts its result with CInt. It is used for COUNT(*) queries and,
    ''' in one leave test, for a single type column, so the query must yield one number.
    ''' </summary>
    Public Function Dem(ByVal sql As String, ParamArray args() As Object) As Integer
        Return CInt(UDB.ExecuteScalar(sql, args))
    End Function

    ''' <summary>Selects a node of a class tree: the course node of the test classes, or one class.</summary>
    Public Sub ChonCay(ByVal tree As TreeViewLop, Optional ByVal ID_lop As Integer = 0)
        ' Load_TreeView is called before the search, so the predicate runs over freshly loaded
        ' nodes that include rows entered after the screen opened.
        tree.Load_TreeView()
        Dim tag As String = ID_he & "#" & ID_khoa & "#2025"
        ' With ID_lop at 0, the node whose tag equals "system#faculty#course" is chosen. Otherwise
        ' the chosen node's tag must start with that text plus '#' and have the class id as its
        ' fifth '#'-separated part: "7#3#C#x#12" matches class 12 but not class 120. If no node
        ' matches, the tree gets Nothing as its selection.
        Dim node As TreeNode = Tim_nut(tree.trvLop.Nodes, Function(n) If(ID_lop = 0, CStr(n.Tag) = tag, CStr(n.Tag).StartsWith(tag & "#") AndAlso CStr(n.Tag).Split("#"c).Length > 4 AndAlso CStr(n.Tag).Split("#"c)(4) = ID_lop.ToString))
        tree.trvLop.SelectedNode = node
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Depth-first in tree order: a node is tested before its children. An untagged node is skipped
    ''' by the test but its children are still searched. The first match is returned, or Nothing
    ''' when there is none.
    ''' </summary>
    Private Function Tim_nut(ByVal nodes As TreeNodeCollection, ByVal dung As Func(Of TreeNode, Boolean)) As TreeNode
        For Each n As TreeNode In nodes
            If n.Tag IsNot Nothing AndAlso dung(n) Then Return n
            Dim con As TreeNode = Tim_nut(n.Nodes, dung)
            If con IsNot Nothing Then Return con
        Next
        Return Nothing
    End Function

    ''' <summary>The students' ids, as the student search dialog returns them.</summary>
    Public Function Ma(ParamArray so() As Integer) As String
        ' Positions are 1-based. Ma(2, 5) gives ID_sv(1) and ID_sv(4) joined by a comma, the ids
        ' of CS002 and CS005. A position of 0, or one above the list's count, throws.
        Return String.Join(",", so.Select(Function(i) ID_sv(i - 1).ToString))
    End Function

    ''' <summary>Ticks the rows of a view whose Ma_sv is one of the codes.</summary>
    Public Sub Danh_dau(ByVal dv As DataView, ParamArray Ma_sv() As String)
        ' Every row is written, not only the listed ones: a row whose code is absent gets False,
        ' so ticks from an earlier step are cleared. Codes are compared exactly, as text.
        For Each r As DataRowView In dv
            r("Chon") = Ma_sv.Contains(r("Ma_sv").ToString)
        Next
    End Sub
    ''' <summary>
    ''' Clicks a print button with the report titles of 263 entered and reads the preview as a user does: the named
    ''' layout with the rows and the signer, each printed column in the rows. Returns the title. bc: the report the
    ''' screen builds itself, which the preview shows as it is. Truong: printed fields whose values must fit (SearchStatsTests.Cat).
    ''' </summary>
    Public Function In_ra(ByVal Ten As String, ByVal So_dong As Integer, ByVal Bam As Action, Optional ByVal bc As C1.C1Report.C1Report = Nothing, Optional ByVal Truong As String() = Nothing) As String
        ' All heading rows are deleted and one is inserted, so the report's signer comes from this
        ' row. The signer text is what the assertion after the click compares with the third value
        ' read.
        UDB.ExecuteSQL("DELETE FROM BaoCaoTieuDe")
        UDB.ExecuteSQL("INSERT INTO BaoCaoTieuDe (ID_dv, UserID, Tieu_de_ten_truong, Tieu_de_chuc_danh1, Tieu_de_nguoi_ky1) VALUES ('', 0, 'Trường Cao đẳng Cộng đồng', 'HIỆU TRƯỞNG', 'Nguyễn Văn Ký')")
        Dim xem As New List(Of String)
        ' While the preview is open, the handler records the report name, its data row count, the
        ' signer and the Tieu_de1 text, in that order. Each problem found afterwards adds one more
        ' entry, so a report without problems leaves exactly four.
        Using k As New KhiMo(Of frmReportView)(Sub(f)
                                                   ' When bc is given, it is read instead of the
                                                   ' preview's own report. The recordset may be a
                                                   ' DataTable or a DataView; both are turned into a
                                                   ' DataView here so that Count and Table work alike.
                                                   Dim r = If(bc, f.C1Report1)
                                                   Dim dv As DataView = If(TypeOf r.DataSource.Recordset Is DataTable, CType(r.DataSource.Recordset, DataTable).DefaultView, r.DataSource.Recordset)
                                                   xem.AddRange({r.ReportName, dv.Count.ToString, r.Fields("Tieu_de_nguoi_ky1").Text, If(r.Fields.Contains("Tieu_de1"), r.Fields("Tieu_de1").Text, "")})
                                                   For Each fd As C1.C1Report.Field In r.Sections(C1.C1Report.SectionTypeEnum.Detail).Fields
                                                       ' A calculated detail field passes when at least one
                                                       ' of its '&'-separated parts, trimmed, names a
                                                       ' column of the data. For example, "Ho_ten &
                                                       ' Ten_lop" splits into "Ho_ten " and " Ten_lop". A
                                                       ' field with no such part adds a "thiếu" entry,
                                                       ' which later fails the four-entry check.
                                                       If fd.Calculated AndAlso Not fd.Text.Split("&"c).Any(Function(t) dv.Table.Columns.Contains(t.Trim)) Then xem.Add("thiếu " & fd.Text)
                                                   Next
                                                   ' With Truong as Nothing, the fit check is skipped.
                                                   ' Otherwise the check shared from SearchStatsTests
                                                   ' runs on the preview, and any non-empty result is
                                                   ' kept as one more entry.
                                                   Dim cat = If(Truong Is Nothing, "", SearchStatsTests.Cat(f, Truong))
                                                   If cat <> "" Then xem.Add(cat)
                                                   f.Close()
                                               End Sub)
            ' The click runs while k is alive, so its timer can catch the preview. Exceptions
            ' thrown inside the handler land in k.Loi, which must stay empty.
            Bam()
            Assert.Empty(k.Loi)
        End Using
        ' Ten is compared with the report name, So_dong with the data row count, and the inserted
        ' signer with the signer field. If no preview appeared, xem is empty and this assertion
        ' fails.
        Assert.Equal({Ten, So_dong.ToString, "Nguyễn Văn Ký"}, xem.Take(3).ToArray)
        ' The failure message joins every value read, so a "thiếu" or fit entry shows up in the
        ' test output.
        Assert.True(xem.Count = 4, String.Join(" | ", xem))
        ' The fourth entry is the Tieu_de1 text, or an empty string when the report has no such
        ' field. Some tests compare it with the expected title.
        Return xem(3)
    End Function

    ''' <summary>Ticks the students' rows of a grid as a user clicks their boxes: the last row clicked keeps the current cell.</summary>
    Public Sub Bam(ByVal grd As DataGridView, ParamArray Ma_sv() As String)
        ' Clearing the current cell first moves the grid off any cell under edit before the ticks
        ' are written into the data beneath it.
        grd.CurrentCell = Nothing
        Danh_dau(grd.DataSource, Ma_sv)
        ' Rows with no bound item, such as a new-row placeholder, are skipped. For a matching row,
        ' the current cell goes to its first visible column, since an invisible column's cell
        ' cannot be made current.
        For Each r As DataGridViewRow In grd.Rows
            If r.DataBoundItem IsNot Nothing AndAlso Ma_sv.Contains(CType(r.DataBoundItem, DataRowView)("Ma_sv").ToString) Then grd.CurrentCell = r.Cells(grd.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index)
        Next
    End Sub
End Module

''' <summary>
''' Runs an action on a dialog of type T each time one shows, while a test clicks the button that
''' opens it (the action fills and closes it, as a user would).
''' </summary>
Public Class KhiMo(Of T As Form)
    Implements IDisposable
    ''' <summary>
    ''' A 40 ms Windows Forms timer ticks on the UI thread, including inside the message loop of a
    ''' modal dialog. The handler can therefore act while the click that opened the dialog has not
    ''' yet returned.
    ''' </summary>
    Private ReadOnly mTimer As New Timer With {.Interval = 40}
    ''' <summary>
    ''' Forms already handled. Keeping them means a dialog that stays open across several ticks is
    ''' handled only once, and the list's count is what Lan returns.
    ''' </summary>
    Private ReadOnly mDa As New List(Of Form)
    ''' <summary>
    ''' Messages of exceptions thrown by the handler. The tests assert this list is empty, because
    ''' an exception on a timer tick would otherwise never reach the test.
    ''' </summary>
    Public ReadOnly Loi As New List(Of String)

    Public Sub New(ByVal Lam As Action(Of T))
        AddHandler mTimer.Tick, Sub()
                                    ' OpenForms is copied with ToList before the loop, because the
                                    ' handler closes forms and the collection would otherwise
                                    ' change while it is being enumerated.
                                    For Each f As T In Application.OpenForms.OfType(Of T)().ToList()
                                        ' A form not yet visible is left for a later tick, so a
                                        ' dialog created but not shown is caught once it shows.
                                        If f.Visible AndAlso Not mDa.Contains(f) Then
                                            mDa.Add(f)
                                            Try
                                                Lam(f)
                                            Catch ex As Exception
                                                Loi.Add(ex.Message)
                                                f.Close()
                                            End Try
                                        End If
                                    Next
                                End Sub
        mTimer.Start()
    End Sub

    ''' <summary>
    ''' Number of distinct dialogs handled. Tests use it to check that a button opened its dialog
    ''' the expected number of times, for example 1 after one click.
    ''' </summary>
    Public ReadOnly Property Lan As Integer
        Get
            Return mDa.Count
        End Get
    End Property

    ''' <summary>
    ''' Stopping the timer ends the watching; a dialog opened after Dispose is not handled.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Stop()
        mTimer.Dispose()
    End Sub
End Class

''' <summary>The student search dialog answering with the given students.</summary>
Public Class TimSinhVien
    Inherits KhiMo(Of frmSearchSinhVien)
    ''' <summary>
    ''' ID_svs is the comma-joined id text from PolicyData.Ma. The handler stores it in pID_svs,
    ''' sets Tag to 1 and closes the dialog, which ends the search the button started.
    ''' </summary>
    Public Sub New(ByVal ID_svs As String)
        MyBase.New(Sub(f)
                       f.pID_svs = ID_svs
                       f.Tag = 1
                       f.Close()
                   End Sub)
    End Sub
End Class

''' <summary>Removes the policy tests' rows once the class's tests have run.</summary>
Public Class PolicyCleanup
    Implements IDisposable
    ''' <summary>
    ''' xUnit creates one fixture per test class and disposes it after the class's last test. Xoa
    ''' therefore runs once, at the end, and not between the tests that share the rows.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        PolicyData.Xoa()
    End Sub
End Class

''' <summary>
''' Tests in one xUnit collection do not run in parallel with each other. These tests share open
''' forms, the heading table and the database rows entered by Ensure.
''' </summary>
<Collection("UI")>
Public Class PolicyTests
    Implements IClassFixture(Of PolicyCleanup)
    <Fact>
    Public Sub Policy_groups_are_set_numbered_removed_and_printed()
        ' Ensure does its work only on the first call of the run, so every test calls it first and
        ' the tests can run in any order.
        PolicyData.Ensure()
        Dim frm = CType(MainWindow.OpenScreen(226), frmDoiTuongChinhSach)
        ' The whole table is emptied, not only the test students' rows, so the group counts below
        ' start from zero.
        UDB.ExecuteSQL("DELETE FROM svDoiTuongChinhSach")
        Using m As New Messages()
            PolicyData.ChonHe(frm.HeKhoaKhoaLop1)
            frm.cmdSeach.PerformClick()
            Dim dvChua As DataView = frm.grdDanhSachSinhVien.DataSource
            ' No class is picked, so the five students of both classes are listed as not yet in a
            ' group.
            Assert.Equal(5, dvChua.Count)
            ' CS001 (first class) and CS004 (second class) are ticked and added under the first
            ' group, leaving 3 on the left and 2 on the right. The database count is taken for the
            ' semester the screen shows.
            PolicyData.Danh_dau(dvChua, "CS001", "CS004")
            frm.cmbID_doi_tuong.SelectedValue = PolicyData.ID_dt1
            frm.btnAdd1.PerformClick()
            Assert.Equal(3, CType(frm.grdDanhSachSinhVien.DataSource, DataView).Count)
            Dim dvCo As DataView = frm.grdDanhSachSinhVienToiDuong.DataSource
            Assert.Equal(2, dvCo.Count)
            Assert.Equal(2, PolicyData.Dem("SELECT COUNT(*) FROM svDoiTuongChinhSach WHERE ID_dt = @dt AND Hoc_ky = @hk", "@dt", PolicyData.ID_dt1, "@hk", CInt(frm.cmbHoc_ky.SelectedValue)))

            frm.txtSo_QD.Text = "15/QĐ-CĐ"
            frm.cmdUpdate_So_QD.PerformClick()
            ' Both rows of the group receive the decision number.
            Assert.Equal(2, PolicyData.Dem("SELECT COUNT(*) FROM svDoiTuongChinhSach WHERE So_QD = '15/QĐ-CĐ'"))

            ' The first print also checks the title that In_ra returns. The fit check covers the
            ' name, class, group and decision-number columns.
            Assert.Equal("DANH SÁCH SINH VIÊN CHÍNH SÁCH", PolicyData.In_ra("DanhsachSinhVienDoiTuong", 2, Sub() frm.cmdPrint_DanhSachTheoLop.PerformClick(), Nothing, {"Ho_ten", "Ten_lop", "Ten_dt", "So_QD"}))
            PolicyData.In_ra("DanhsachSinhVienDoiTuongTongHop", 2, Sub() frm.cmdPrint_DanhSachDoiTuongTheoLop.PerformClick(), Nothing, {"Ho_ten", "Ten_lop", "Ten_dt", "So_QD"})
            PolicyData.In_ra("DanhsachSinhVienNhomTheoDoiTuong_NhieuLop", 2, Sub() frm.cmdPrint_DanhSachDoiTuongTheoDoiTuong.PerformClick(), Nothing, {"Tieu_de1"})
            PolicyData.In_ra("DanhsachSinhVienNhomTheoDoiTuong_NhieuLopMau2", 2, Sub() frm.cmdPrint_DanhSachDoiTuongTheoDoiTuongMau2.PerformClick(), Nothing, {"Ho_ten", "Ten_lop", "Ten_dt", "hPhan_tram_mien_giam"})

            dvCo = frm.grdDanhSachSinhVienToiDuong.DataSource
            ' Only CS004 is ticked on the right. Removing it leaves CS001 there and returns CS004
            ' to the left: 1 on the right, 4 on the left.
            PolicyData.Danh_dau(dvCo, "CS004")
            frm.btnReMove1.PerformClick()
            Assert.Equal("Bạn đã xóa thành công!", m.Last)
            Assert.Equal(1, CType(frm.grdDanhSachSinhVienToiDuong.DataSource, DataView).Count)
            Assert.Equal(4, CType(frm.grdDanhSachSinhVien.DataSource, DataView).Count)
            ' One class: the heading, with the long faculty and class, takes two lines on the landscape lists.
            PolicyData.ChonHe(frm.HeKhoaKhoaLop1, True, PolicyData.ID_lop1)
            ' With the first class picked, CS001 is the one group member in it, so both prints
            ' that follow expect one row.
            frm.cmdSeach.PerformClick()
            PolicyData.In_ra("DanhsachSinhVienDoiTuong", 1, Sub() frm.cmdPrint_DanhSachTheoLop.PerformClick(), Nothing, {"Tieu_de2"})
            PolicyData.In_ra("DanhsachSinhVienDoiTuongTongHop", 1, Sub() frm.cmdPrint_DanhSachDoiTuongTheoLop.PerformClick(), Nothing, {"Tieu_de2"})
        End Using
    End Sub

    <Fact>
    Public Sub Policy_groups_of_two_kinds_in_one_class_are_listed_after_a_search_and_Delete_empties_the_group_picked()
        PolicyData.Ensure()
        Dim frm = CType(MainWindow.OpenScreen(226), frmDoiTuongChinhSach)
        UDB.ExecuteSQL("DELETE FROM svDoiTuongChinhSach")
        Using m As New Messages()
            PolicyData.ChonHe(frm.HeKhoaKhoaLop1)
            ' The class is set directly after ChonHe, so only CS001 to CS003 are listed.
            frm.HeKhoaKhoaLop1.cmbID_lop.SelectedValue = PolicyData.ID_lop1
            frm.cmdSeach.PerformClick()
            frm.cmbID_doi_tuong.SelectedValue = PolicyData.ID_dt1
            ' Two adds under different groups: CS001 goes to the first group, then CS002 and CS003
            ' to the second. After the search, all three are on the right and none on the left,
            ' and no message was shown.
            PolicyData.Bam(frm.grdDanhSachSinhVien, "CS001")
            frm.btnAdd1.PerformClick()
            frm.cmbID_doi_tuong.SelectedValue = PolicyData.ID_dt2
            PolicyData.Bam(frm.grdDanhSachSinhVien, "CS002", "CS003")
            frm.btnAdd1.PerformClick()
            frm.cmdSeach.PerformClick()
            Assert.Empty(m.Texts)
            Assert.Equal(3, CType(frm.grdDanhSachSinhVienToiDuong.DataSource, DataView).Count)
            Assert.Equal(0, CType(frm.grdDanhSachSinhVien.DataSource, DataView).Count)
            ' A group picked keeps the focus through the filter of the right list, so Delete empties it.
            frm.cmbID_doi_tuong.Focus()
            frm.cmbID_doi_tuong.SelectedValue = PolicyData.ID_dt1
            ' DoEvents lets the filter of the right list run after the pick. That step is what
            ' must not take the focus away from the combo.
            Application.DoEvents()
            ' ActiveControl is passed rather than the combo, so Delete goes wherever the focus
            ' really is. SelectedIndex -1 then shows both that the combo kept the focus and that
            ' it was emptied.
            Bam_Delete(frm.ActiveControl)
            Assert.Equal(-1, frm.cmbID_doi_tuong.SelectedIndex)
        End Using
        frm.Close()
    End Sub

    ' A filter (category, code or name) that leaves the left list empty, then Tìm kiếm, or Delete in the semester box: the class is listed again.
    <Fact>
    Public Sub Policy_search_after_a_filter_that_hides_every_student_lists_the_class_again()
        PolicyData.Ensure()
        Dim frm = CType(MainWindow.OpenScreen(226), frmDoiTuongChinhSach)
        UDB.ExecuteSQL("DELETE FROM svDoiTuongChinhSach")
        Using m As New Messages()
            PolicyData.ChonHe(frm.HeKhoaKhoaLop1)
            frm.HeKhoaKhoaLop1.cmbID_lop.SelectedValue = PolicyData.ID_lop1
            frm.cmdSeach.PerformClick()
            ' The group table was emptied above, so filtering by the second group matches none of
            ' the three students. The code "X" and the name "X" match no one either.
            For Each Loc As Action In {Sub() frm.cmbID_doi_tuong_filter.SelectedValue = PolicyData.ID_dt2, Sub() frm.txtMa_sv.Text = "X", Sub() frm.txtHo_ten.Text = "X"}
                ' CS002 is ticked before each filter, so a ticked row is among those hidden. The
                ' search must still bring back all 3 students of the first class.
                PolicyData.Bam(frm.grdDanhSachSinhVien, "CS002")
                Loc()
                Assert.Equal(0, CType(frm.grdDanhSachSinhVien.DataSource, DataView).Count)
                frm.cmdSeach.PerformClick()
                Assert.Equal(3, CType(frm.grdDanhSachSinhVien.DataSource, DataView).Count)
            Next
            ' Delete in the semester box (the form hands it to HandleCombo_Delkey) empties it: the class is listed again.
            frm.cmbHoc_ky.Focus()
            ' With no semester chosen, the class is listed again with its three rows, and no
            ' message appears.
            Bam_Delete(frm.cmbHoc_ky)
            Assert.Equal(-1, frm.cmbHoc_ky.SelectedIndex)
            Assert.Equal(3, CType(frm.grdDanhSachSinhVien.DataSource, DataView).Count)
            Assert.Empty(m.Texts)
        End Using
        frm.Close()
    End Sub

    ' A group picked in 2295 (as in 226, 227 and 2301) keeps the focus through the search, so Delete empties it.
    <Fact>
    Public Sub Allowance_Delete_after_picking_a_group_empties_it()
        PolicyData.Ensure()
        PolicyData.Bo_tro_cap()
        ' CS001, CS003 and CS004 get the second allowance type, so the 2295 screen has students of
        ' that type to list.
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET ID_doi_tuong_TC = @hb WHERE Ma_sv IN ('CS001', 'CS003', 'CS004')", "@hb", PolicyData.ID_hb2)
        Dim frm = CType(MainWindow.OpenScreen(2295), frmDanhSachTroCap)
        Using m As New Messages()
            ' The semester is set before the system, so the search that follows has a term.
            frm.cmbHoc_ky.SelectedValue = 1
            PolicyData.ChonHe(frm.HeKhoaKhoaLop1)
            frm.cmdSeach.PerformClick()
            frm.cmbDoi_tuong_hb.Focus()
            frm.cmbDoi_tuong_hb.SelectedValue = PolicyData.ID_hb2
            Application.DoEvents()
            Bam_Delete(frm.ActiveControl)
            Assert.Equal(-1, frm.cmbDoi_tuong_hb.SelectedIndex)
            ' Học kỳ emptied the same way, then Tìm kiếm: no term, no allowance listed, and no message.
            frm.cmbHoc_ky.Focus()
            ' After the semester is emptied and a search is run, the combo stays empty and the
            ' screen shows no message.
            Bam_Delete(frm.cmbHoc_ky)
            frm.cmdSeach.PerformClick()
            Assert.Equal(-1, frm.cmbHoc_ky.SelectedIndex)
            Assert.Empty(m.Texts)
        End Using
        frm.Close()
    End Sub

    ' A code, name or decision number typed key by key into a filter box (222, 223, 226, 227, 2291, 245 and its
    ' two dialogs, 246) stays in it with the focus, the list follows it, and emptying the box lists everyone again.
    <Fact>
    Public Sub Filter_boxes_keep_the_focus_and_every_key_typed()
        PolicyData.Ensure()
        PolicyData.Bo_tro_cap()
        UDB.ExecuteSQL("DELETE FROM svDoiTuongChinhSach")
        ScholarshipData.Seed()
        UDB.ExecuteSQL("DELETE FROM svDanhSachHoTroHocPhi WHERE ID_sv BETWEEN 7101 AND 7106")
        UDB.ExecuteSQL("INSERT INTO svDanhSachHoTroHocPhi (ID_sv, Thu_tu_uu_tien, ID_loai_chi_tieu, Trang_thai) VALUES (7101, 1, 1, 1), (7105, 1, 4, 1), (7106, 1, 4, 2)")
        ' Loc records the grid's full row count, types the text through Go, and checks the
        ' narrowed count n. It then removes one character per typed character from the end, with
        ' DoEvents after each, as backspaces would. Finally it checks that the box kept the focus
        ' and the full count is back.
        Dim Loc = Sub(box As TextBox, grd As DataGridView, O As String, text As String, n As Integer)
                      Dim tat_ca As Integer = grd.RowCount
                      Go(box, grd, O, text)
                      Assert.Equal(n, grd.RowCount)
                      For Each c As Char In text
                          ' Removal is by the typed text's length, counted from the end. Anything
                          ' the box held before Go typed would therefore remain, and the full
                          ' count check would fail.
                          box.Text = box.Text.Remove(box.TextLength - 1)
                          Application.DoEvents()
                      Next
                      Assert.True(box.Focused, "focus lost when emptied")
                      Assert.Equal(tat_ca, grd.RowCount)
                  End Sub
        Using m As New Messages()
            Dim f222 = CType(MainWindow.OpenScreen(222), frmDanhSachSinhVienNgoaiNganSach)
            PolicyData.ChonHe(f222.HeKhoaKhoaLop1)
            f222.cmdSeach.PerformClick()
            ' The code CS002 narrows the five students to one. So does a name fragment that, among
            ' the test students, only the second student's name contains.
            Loc(f222.txtMa_sv, f222.grdViewDanhSach, "CS005", "CS002", 1)
            Loc(f222.txtHo_ten, f222.grdViewDanhSach, "CS005", "Bình", 1)
            Dim f223 = CType(MainWindow.OpenScreen(223), frmGiayToNhan)
            PolicyData.ChonCay(f223.trvLop, PolicyData.ID_lop1)
            ' The tree picks the first class on 223, so the same name fragment leaves one of its
            ' three students.
            Loc(f223.txtHo_ten, f223.grdDanhSachSinhVien, "CS003", "Bình", 1)
            Dim f226 = CType(MainWindow.OpenScreen(226), frmDoiTuongChinhSach)
            PolicyData.ChonHe(f226.HeKhoaKhoaLop1)
            f226.cmdSeach.PerformClick()
            Loc(f226.txtMa_sv, f226.grdDanhSachSinhVien, "CS005", "CS002", 1)
            Loc(f226.txtHo_ten, f226.grdDanhSachSinhVien, "CS005", "Bình", 1)
            ' Typing a decision number into 226's box is expected to leave all 5 students on the
            ' left. The list of students without a group is not narrowed by that box.
            Loc(f226.txtSo_QD, f226.grdDanhSachSinhVien, "CS005", "126/QĐ-CĐ", 5)
            Dim f227 = CType(MainWindow.OpenScreen(227), frmDoiTuongTroCap)
            PolicyData.ChonHe(f227.HeKhoaKhoaLop1)
            f227.cmdSeach.PerformClick()
            Loc(f227.txtMa_sv, f227.grdDanhSachSinhVien, "CS005", "CS002", 1)
            Loc(f227.txtHo_ten, f227.grdDanhSachSinhVien, "CS005", "Bình", 1)
            Dim f2291 = CType(MainWindow.OpenScreen(2291), frmNhanXetCuoiKhoa)
            ' The course node is selected, not a single class, so 2291 lists all five students.
            PolicyData.ChonCay(f2291.trvLop)
            Loc(f2291.txtHo_ten, f2291.grdDanhSachSinhVien, "CS005", "Bình", 1)
            Dim f245 = CType(ScholarshipData.Mo(245), frmDanhSachHoTroHocPhiOnline)
            ScholarshipData.ChonLop(f245.HeKhoaKhoaLop1)
            f245.cmdSearchDK.PerformClick()
            ' The registrations for ids 7101 to 7106 were reset above to three rows. A code
            ' matching one of them narrows the list to 1.
            Loc(f245.txtMa_ten_sv, f245.grdViewSinhVienHoTroHPDangKy, "P7006", "P7005", 1)
            ' A code matching no one, Tìm kiếm, then the box emptied: everyone is listed again.
            f245.txtMa_ten_sv.Text = "X"
            f245.cmdSearchDK.PerformClick()
            ' After a search with a code matching no one, clearing the box must bring the 3
            ' registrations back without another search.
            f245.txtMa_ten_sv.Clear()
            Assert.Equal(3, f245.grdViewSinhVienHoTroHPDangKy.RowCount)
            ' Two watchers share one Using, each with its own timer: one for the registration
            ' dialog, one for the province dialog. Lan summing to 2 with no errors shows that both
            ' opened and ran their checks.
            Using dk As New KhiMo(Of frmDanhSachHoTroHocPhiAdd)(Sub(f)
                                                                    ScholarshipData.ChonLop(f.HeKhoaKhoaLop1)
                                                                    f.cmdList.PerformClick()
                                                                    Loc(f.txtHo_ten, f.grdDanhSachSinhVien, "P7004", "Bình", 1)
                                                                    f.Close()
                                                                End Sub),
                  tinh As New KhiMo(Of frmLoaiChiTieuTinh)(Sub(f)
                                                              ' In the province dialog, a name fragment leaves one
                                                              ' province.
                                                              Loc(f.txtTen_tinh, f.grdViewTinh, "Tỉnh Một P7", "Hai P7", 1)
                                                              f.Close()
                                                          End Sub)
                f245.cmdDangKy.PerformClick()
                f245.cmdLoaiChiTieuTinh.PerformClick()
                Assert.Empty(dk.Loi.Concat(tinh.Loi))
                Assert.Equal(2, dk.Lan + tinh.Lan)
            End Using
            Dim f246 = CType(ScholarshipData.Mo(246), frmDanhSachDuyetHoTroSinhHoatPhi)
            ScholarshipData.ChonLop(f246.HeKhoaKhoaLop1)
            ScholarshipData.ChonKy(f246.cmbHoc_ky, f246.cmbNam_hoc)
            ' CByte makes SelectedValue a Byte. A combo matches its value with Equals, under which
            ' an Integer 9 is not equal to a Byte 9.
            f246.cmbTu_thang.SelectedValue = CByte(9)
            f246.cmbDen_thang.SelectedValue = CByte(11)
            f246.cmdList.PerformClick()
            Loc(f246.txtHo_ten, f246.grdViewDanhSachDangKyChiTieu, "P7005", "Văn", 1)
            f246.cmdList.PerformClick()
            Assert.Empty(m.Texts)
            For Each f As Form In {f222, f223, f226, f227, f2291, f245, f246}
                f.Close()
            Next
        End Using
    End Sub

    ' "Chọn tất cả" ends the grid's pending cell edit, which Mono's grid otherwise writes back over the
    ' current row once its cell is left: the row showed ticked but was not added, saved or printed.
    <Fact>
    Public Sub Tick_all_boxes_keep_every_row_once_the_current_cell_moves()
        PolicyData.Ensure()
        PolicyData.Bo_tro_cap()
        ' The three list tables are emptied, so each screen starts with no student in a group, in
        ' an allowance list or in a boarding list.
        For Each bang In {"svDoiTuongChinhSach", "svDanhSachTroCap", "svDanhSachHuongTroCapNoiTru"}
            UDB.ExecuteSQL("DELETE FROM " & bang)
        Next
        ' Two required document types are entered for the test system's course. The document grids
        ' ticked below must have more than one row.
        For Each gt In {"Học bạ", "Giấy khai sinh"}
            Dim id = UDB.InsertIdentity("INSERT INTO svLoaiGiayTo (Ma_giay_to, Ten_giay_to, ID_he, STT, Bat_buoc, Nhom) VALUES ('CSGT', @t, @h, 1, 1, 1)", "@t", gt, "@h", PolicyData.ID_he)
            UDB.ExecuteSQL("INSERT INTO svLoaiGiayToKhoaHoc (Khoa_hoc, ID_giay_to) VALUES (2025, @g)", "@g", id)
        Next
        Dim uid As Integer = mdlCommon.gobjUser.UserID
        ' Two temporary rows under the current user, and two admission records with no code, give
        ' the admission screens rows of their own. UserID and SBD 'CSGOI' mark them for the
        ' cleanup in Finally.
        For Each ten In {"Phạm Minh Đức", "Vũ Thị Lan"}
            UDB.ExecuteSQL("INSERT INTO svHoSoSinhVienTemp (UserID, Ho_ten, Ngay_sinh, ID_gioi_tinh, Tong_diem) VALUES (@U, @T, '2008-01-02', 1, 20)", "@U", uid, "@T", ten)
            UDB.ExecuteSQL("INSERT INTO svHoSoSinhVien (Ma_sv, SBD, Ho_ten, Ngay_sinh, ID_gioi_tinh, ID_he_nhap_hoc, He_nhap_hoc, Nam_nhap_hoc) VALUES ('', 'CSGOI', @T, '2007-05-09', 0, @h, 'Cao đẳng chính sách', 2019)", "@T", ten, "@h", PolicyData.ID_he)
        Next
        ScholarshipData.Seed()
        UDB.ExecuteSQL("DELETE FROM svDanhSachHoTroHocPhi WHERE ID_sv BETWEEN 7101 AND 7106")
        ' Three support registrations, for ids 7101 to 7103, with differing status values.
        UDB.ExecuteSQL("INSERT INTO svDanhSachHoTroHocPhi (ID_sv, Thu_tu_uu_tien, ID_loai_chi_tieu, Trang_thai) VALUES (7101, 1, 1, 1), (7102, 1, 1, 0), (7103, 1, 1, 0)")
        UDB.ExecuteSQL("DELETE FROM svDanhHieuThiDuaCaNhan WHERE ID_sv BETWEEN 7101 AND 7106")
        ' NewClass returns ids: c(0) is the class picked on the 234 screen, and c(1) gets a
        ' conduct mark through ConductData.Mark.
        Dim c() As Integer = ConductData.NewClass("CSL234")
        ConductData.Mark(c(1), 1, "2024-2025", ConductData.YT, 80)
        ' Chọn tất cả on the list as it comes, then the current cell moves on: every row stays ticked. Then a row's
        ' box clicked, Chọn tất cả on and off, and the cell moves on: no row stays ticked.
        Dim Chon_het = Sub(grd As DataGridView, chk As CheckBox)
                           ' The tick column is found by its bound property, Chon, giving the
                           ' index that Roi_o and Bam_o_chon use.
                           Dim cot = grd.Columns.Cast(Of DataGridViewColumn).First(Function(o) o.DataPropertyName = "Chon").Index
                           ' Counts the rows of the bound view whose Chon is True or 1, covering
                           ' both boolean and integer tick columns.
                           Dim Tich = Function() CType(grd.DataSource, DataView).Cast(Of DataRowView).Count(Function(r) r("Chon").Equals(True) OrElse r("Chon").Equals(1))
                           ' Moves the current cell to a different row: to the last row when the
                           ' cell is on row 0, otherwise to row 0. With 5 rows and the cell on row
                           ' 0, it goes to row 4. Leaving the cell is the step that would write a
                           ' pending edit back.
                           Dim Roi_o = Sub() grd.CurrentCell = grd.Rows(If(grd.CurrentCell IsNot Nothing AndAlso grd.CurrentCell.RowIndex = 0, grd.RowCount - 1, 0)).Cells(cot)
                           ' At least two rows are needed, or Roi_o could not move the current
                           ' cell to another row.
                           Assert.True(grd.RowCount > 1, grd.FindForm.Name & " " & grd.Name)
                           chk.Checked = True
                           Roi_o()
                           Assert.True(grd.RowCount = Tich(), grd.FindForm.Name & " " & chk.Name)
                           chk.Checked = False
                           ' A box is clicked, then Chọn tất cả is turned on and off. After the
                           ' cell moves, no row may stay ticked, including the row that was
                           ' clicked.
                           Bam_o_chon(grd, 0, cot, True)
                           chk.Checked = True
                           chk.Checked = False
                           Roi_o()
                           Assert.True(0 = Tich(), grd.FindForm.Name & " " & chk.Name & " off")
                           ' The box is left on, so every row is ticked for the add or save the
                           ' caller does next.
                           chk.Checked = True
                       End Sub
        ' The five ids are kept for the Finally block, which restores these students whatever
        ' happened.
        Dim sv As String = PolicyData.Ma(1, 2, 3, 4, 5)
        Try
            Using m As New Messages()
                Dim f222 = CType(MainWindow.OpenScreen(222), frmDanhSachSinhVienNgoaiNganSach)
                PolicyData.ChonHe(f222.HeKhoaKhoaLop1)
                f222.cmdSeach.PerformClick()
                Chon_het(f222.grdViewDanhSach, f222.optAll)
                ' The add takes every ticked student, and the right list is then given the same
                ' tick-all check.
                f222.btnAdd.PerformClick()
                Chon_het(f222.grdViewSinhVienDaChon, f222.optAll1)
                Dim f223 = CType(MainWindow.OpenScreen(223), frmGiayToNhan)
                PolicyData.ChonCay(f223.trvLop, PolicyData.ID_lop1)
                Chon_het(f223.grdDanhSachSinhVien, f223.optAll)
                Dim f226 = CType(MainWindow.OpenScreen(226), frmDoiTuongChinhSach)
                PolicyData.ChonHe(f226.HeKhoaKhoaLop1)
                f226.cmdSeach.PerformClick()
                Chon_het(f226.grdDanhSachSinhVien, f226.optAll)
                f226.cmbID_doi_tuong.SelectedValue = PolicyData.ID_dt1
                f226.btnAdd1.PerformClick()
                Chon_het(f226.grdDanhSachSinhVienToiDuong, f226.optAll1)
                Dim f227 = CType(MainWindow.OpenScreen(227), frmDoiTuongTroCap)
                PolicyData.ChonHe(f227.HeKhoaKhoaLop1)
                f227.cmdSeach.PerformClick()
                Chon_het(f227.grdDanhSachSinhVien, f227.optAll)
                f227.cmbDoi_tuong_hb.SelectedValue = PolicyData.ID_hb2
                f227.btnAdd1.PerformClick()
                f227.cmdSeach.PerformClick()
                Chon_het(f227.grdDanhSachSinhVienToiDuong, f227.optAll1)
                Dim f2291 = CType(MainWindow.OpenScreen(2291), frmNhanXetCuoiKhoa)
                PolicyData.ChonCay(f2291.trvLop)
                Chon_het(f2291.grdDanhSachSinhVien, f2291.chkAll)
                Dim f2295 = CType(MainWindow.OpenScreen(2295), frmDanhSachTroCap)
                ' The 2295 screen needs a semester, the system, an allowance type, an amount and a
                ' percentage before its add accepts the ticked rows.
                f2295.cmbHoc_ky.SelectedValue = 1
                PolicyData.ChonHe(f2295.HeKhoaKhoaLop1)
                f2295.cmdSeach.PerformClick()
                f2295.cmbDoi_tuong_hb.SelectedValue = PolicyData.ID_hb2
                Chon_het(f2295.grdDanhSachSinhVien, f2295.optAll)
                f2295.txtSotien_trocap.Text = "1490000"
                f2295.txtPhantram_trocap.Text = "100"
                f2295.btnAdd1.PerformClick()
                f2295.cmdSeach.PerformClick()
                Chon_het(f2295.grdDanhSachSinhVienTroCap, f2295.optAll1)
                Dim f2301 = CType(MainWindow.OpenScreen(2301), frmDanhSachHuongTroCapNoiTru)
                f2301.cmbHoc_ky.SelectedValue = 1
                PolicyData.ChonHe(f2301.HeKhoaKhoaLop1)
                f2301.cmdSeach.PerformClick()
                f2301.cmbDoi_tuong_hb.SelectedValue = PolicyData.ID_hb2
                f2301.txtTong_so_thang_huong.Text = "5"
                f2301.txtSo_tin_chi_huong_trong_ky.Text = "15"
                f2301.txtSo_tin_chi_khoa_hoc.Text = "120"
                Chon_het(f2301.grdDanhSachSinhVien, f2301.optAll)
                f2301.btnAdd1.PerformClick()
                f2301.cmdSeach.PerformClick()
                Chon_het(f2301.grdDanhSachHuongTroCapNoiTru, f2301.optAll1)
                Dim f2290 = CType(MainWindow.OpenScreen(2290), frmQuyetDinhThoiHocList)
                PolicyData.ChonHe(f2290.HeKhoaKhoaLop2)
                f2290.cmbLoai_QD.SelectedIndex = 0
                ' A stop-study decision for CS002 and CS005 is made first, so 2290's decision grid
                ' has at least two rows to tick.
                Using tim As New TimSinhVien(PolicyData.Ma(2, 5)),
                      qd As New KhiMo(Of frmQuyetDinhThoiHoc)(Sub(f)
                                                                   f.txtSo_qd.Text = "CS/QĐ-CĐ"
                                                                   f.txtNoi_dung.Text = "Tự nguyện xin thôi học"
                                                                   f.cmdAdd.PerformClick()
                                                                   f.cmdSave.PerformClick()
                                                               End Sub)
                    f2290.cmdNgungHoc.PerformClick()
                End Using
                Chon_het(f2290.grdViewQuyetDinh, f2290.chkAllSV)
                Dim f221 = CType(MainWindow.OpenScreen(221), frmDanhSachLop)
                PolicyData.ChonCay(f221.trvLop, PolicyData.ID_lop1)
                Using them As New KhiMo(Of frmDanhsachLopThemSinhVien)(Sub(f)
                                                                            ' Chon_het runs inside the dialog's handler. A
                                                                            ' failing assertion there lands in them.Loi, which
                                                                            ' the next line checks.
                                                                            Chon_het(f.grdViewGiayTo, f.chkAll1)
                                                                            f.Close()
                                                                        End Sub)
                    f221.cmdAdd.PerformClick()
                    Assert.Empty(them.Loi)
                End Using
                Dim f211 = CType(MainWindow.OpenScreen(211), frmChuyenDuLieuList)
                Chon_het(f211.grdDanhSachSinhVien, f211.optCheckAll)
                Dim f281 = CType(MainWindow.OpenScreen(281), frmTuyenSinhHoSoList)
                Using nhap As New KhiMo(Of frmTuyenSinhHoSoImport)(Sub(f)
                                                                        Chon_het(f.grdDanhSachSinhVien, f.optCheckAll)
                                                                        f.Close()
                                                                    End Sub)
                    f281.cmdImportExcel.PerformClick()
                    Assert.Empty(nhap.Loi)
                End Using
                Dim f212 = CType(MainWindow.OpenScreen(212), frmGoiNhapHocHoSo)
                ' The intake year typed here matches Nam_nhap_hoc of the two records without a
                ' code inserted above.
                f212.cmbNam_nhap_hoc.Text = "2019"
                f212.cmdRefresh.PerformClick()
                ' The first student is made current before the document grid is ticked.
                f212.grdDanhSachSinhVien.CurrentCell = f212.grdDanhSachSinhVien.Rows(0).Cells("Ho_ten")
                Chon_het(f212.grdViewGiayTo, f212.chkAll1)
                Dim f234 = CType(MainWindow.OpenScreen(234), frmDiemRenLuyenToanKhoa)
                ConductData.PickClass(f234.HeKhoaKhoaLop1, c(0))
                f234.cmdTongHop.PerformClick()
                Chon_het(f234.grdDanhSachSinhVien, f234.chkAll)
                Dim f241 = CType(ScholarshipData.Mo(241), frmXetHocBong)
                ScholarshipData.ChonLop(f241.HeKhoaKhoaLop1)
                ScholarshipData.ChonKy(f241.cmbHoc_ky, f241.cmbNam_hoc)
                f241.cmbPhuongan.SelectedIndex = 0
                f241.optChua_xet.Checked = True
                f241.cmdSeach.PerformClick()
                Chon_het(f241.grdView, f241.chkAll)
                Dim f242 = CType(ScholarshipData.Mo(242), frmXetDanhHieuThiDuaCaNhan)
                ScholarshipData.ChonLop(f242.HeKhoaKhoaLop1)
                ScholarshipData.ChonKy(f242.cmbHoc_ky, f242.cmbNam_hoc)
                f242.cmdProcess.PerformClick()
                Chon_het(f242.grdDanhSachSinhVien, f242.optAll)
                f242.btnAdd1.PerformClick()
                Chon_het(f242.grdDanhSachXet, f242.optAll1)
                Dim f243 = CType(ScholarshipData.Mo(243), frmDanhHieuThiDuaCaNhanToanKhoa)
                ScholarshipData.ChonLop(f243.HeKhoaKhoaLop1)
                f243.cmdProcess.PerformClick()
                Chon_het(f243.grdDanhSachSinhVien, f243.optAll)
                f243.btnAdd1.PerformClick()
                Chon_het(f243.grdDanhSachXet, f243.optAll1)
                Dim f245 = CType(ScholarshipData.Mo(245), frmDanhSachHoTroHocPhiOnline)
                ScholarshipData.ChonLop(f245.HeKhoaKhoaLop1)
                f245.cmdSearchDK.PerformClick()
                Chon_het(f245.grdViewSinhVienHoTroHPDangKy, f245.chkAll)
                Using dk As New KhiMo(Of frmDanhSachHoTroHocPhiAdd)(Sub(f)
                                                                        ScholarshipData.ChonLop(f.HeKhoaKhoaLop1)
                                                                        f.cmdList.PerformClick()
                                                                        Chon_het(f.grdDanhSachSinhVien, f.chkAllSV)
                                                                        ' The support type is set before the second grid of
                                                                        ' the dialog is ticked.
                                                                        f.cmbID_loai_chi_tieu.SelectedValue = 1
                                                                        Chon_het(f.grdViewDanhSachDoiTuongHP, f.chkAllHP)
                                                                        f.Close()
                                                                    End Sub)
                    f245.cmdDangKy.PerformClick()
                    Assert.Empty(dk.Loi)
                    ' Lan being 1 shows the registration dialog opened once.
                    Assert.Equal(1, dk.Lan)
                End Using
                For Each f As Form In {f222, f223, f226, f227, f2291, f2295, f2301, f2290, f221, f211, f281, f212, f234, f241, f242, f243, f245}
                    f.Close()
                Next
            End Using
        Finally
            ' This cleanup runs even when an assertion above fails. It removes decision details
            ' before their decisions, reactivates the five enrolments, resets Ngoai_ngan_sach and
            ' clears the allowance types.
            UDB.ExecuteSQL("DELETE FROM svQuyetDinhThoiHocChiTiet WHERE ID_qd IN (SELECT ID_qd FROM svQuyetDinhThoiHoc WHERE So_qd = 'CS/QĐ-CĐ')")
            UDB.ExecuteSQL("DELETE FROM svQuyetDinhThoiHoc WHERE So_qd = 'CS/QĐ-CĐ'")
            ' The stop-study decision made above set these enrolments inactive, so they are
            ' reactivated.
            UDB.ExecuteSQL("UPDATE svDanhSach SET Active = 1 WHERE ID_sv IN (" & sv & ")")
            UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Ngoai_ngan_sach = 0 WHERE ID_sv IN (" & sv & ")")
            PolicyData.Bo_tro_cap()
            For Each bang In {"svDoiTuongChinhSach", "svDanhSachTroCap", "svDanhSachHuongTroCapNoiTru"}
                UDB.ExecuteSQL("DELETE FROM " & bang)
            Next
            ' Course links are deleted before the document types, because the subquery finds them
            ' through svLoaiGiayTo.
            UDB.ExecuteSQL("DELETE FROM svLoaiGiayToKhoaHoc WHERE ID_giay_to IN (SELECT ID_giay_to FROM svLoaiGiayTo WHERE ID_he = @h)", "@h", PolicyData.ID_he)
            UDB.ExecuteSQL("DELETE FROM svLoaiGiayTo WHERE ID_he = @h", "@h", PolicyData.ID_he)
            UDB.ExecuteSQL("DELETE FROM svHoSoSinhVienTemp WHERE UserID = @U", "@U", uid)
            UDB.ExecuteSQL("DELETE FROM svHoSoSinhVien WHERE SBD = 'CSGOI'")
            UDB.ExecuteSQL("DELETE FROM svDanhSachHoTroHocPhi WHERE ID_sv BETWEEN 7101 AND 7106")
            UDB.ExecuteSQL("DELETE FROM svDanhHieuThiDuaCaNhan WHERE ID_sv BETWEEN 7101 AND 7106")
        End Try
    End Sub

    <Fact>
    Public Sub Policy_groups_refuse_an_empty_choice()
        PolicyData.Ensure()
        Dim frm = CType(MainWindow.OpenScreen(226), frmDoiTuongChinhSach)
        Using m As New Messages()
            PolicyData.ChonHe(frm.HeKhoaKhoaLop1)
            frm.cmdSeach.PerformClick()
            ' No row is ticked after the search, so the removal is refused with its message.
            frm.btnReMove1.PerformClick()
            Assert.Equal("Bạn chưa chọn dòng nào để xóa!", m.Last)
            ' An empty decision number is refused before anything is saved.
            frm.txtSo_QD.Text = ""
            frm.cmdUpdate_So_QD.PerformClick()
            Assert.Equal("Bạn phải nhập số quyết đinh!", m.Last)
            ' With no group selected, the add is refused.
            frm.cmbID_doi_tuong.SelectedIndex = -1
            frm.btnAdd1.PerformClick()
            Assert.Equal("Bạn phải chọn đối tượng trợ cấp", m.Last)
        End Using
    End Sub
    <Fact>
    Public Sub Allowance_groups_are_set_saved_and_removed()
        PolicyData.Ensure()
        PolicyData.Bo_tro_cap()
        Dim frm = CType(MainWindow.OpenScreen(227), frmDoiTuongTroCap)
        Using m As New Messages()
            ' Khoa is True and no class is picked: the faculty, course and specialisation are set,
            ' so the headings carry them.
            PolicyData.ChonHe(frm.HeKhoaKhoaLop1, True)
            frm.cmdSeach.PerformClick()
            Dim dvChua As DataView = frm.grdDanhSachSinhVien.DataSource
            ' Bo_tro_cap removed every allowance type, so all five students are on the left.
            Assert.Equal(5, dvChua.Count)
            ' CS002 (first class) and CS005 (second class) get the first allowance type: 2 in the
            ' database, then 2 on the right and 3 on the left after the search.
            PolicyData.Danh_dau(dvChua, "CS002", "CS005")
            frm.cmbDoi_tuong_hb.SelectedValue = PolicyData.ID_hb1
            frm.btnAdd1.PerformClick()
            Assert.Equal(2, PolicyData.Dem("SELECT COUNT(*) FROM svHoSoSinhVien WHERE ID_doi_tuong_TC = @hb", "@hb", PolicyData.ID_hb1))
            frm.cmdSeach.PerformClick()
            Assert.Equal(2, CType(frm.grdDanhSachSinhVienToiDuong.DataSource, DataView).Count)
            Assert.Equal(3, CType(frm.grdDanhSachSinhVien.DataSource, DataView).Count)

            ' No class picked: the heading, with the long faculty, course and major, takes two lines.
            PolicyData.In_ra("DanhsachSinhVienDoiTuongTroCapNhieuLop", 5, Sub() frm.cmdPrint_DanhSachTheoLop.PerformClick(), Nothing, {"Tieu_de2"})
            ' The by-group print lists the 2 students holding the type, whereas the print before
            ' it lists all 5 students.
            PolicyData.In_ra("DanhsachSinhVienDoiTuongTroCapNhieuLop", 2, Sub() frm.cmdPrint_DanhSachDoiTuongTheoLop.PerformClick(), Nothing, {"Ho_ten", "Ten_lop", "Ten_dt_hb"})
            PolicyData.In_ra("DanhsachSinhVienNhomTheoDoiTuongTroCap_NhieuLop", 2, Sub() frm.cmdPrint_DanhSachDoiTuongTheoDoiTuong.PerformClick(), Nothing, {"Ho_ten", "Ten_lop", "Ten_dt_hb", "Tieu_de2"})

            ' Answer Yes confirms the question the removal asks.
            m.Answer = MsgBoxResult.Yes
            PolicyData.Danh_dau(frm.grdDanhSachSinhVienToiDuong.DataSource, "CS005")
            frm.btnReMove1.PerformClick()
            ' Only CS005 is removed; CS002 keeps the type, so the count drops from 2 to 1.
            Assert.Equal(1, PolicyData.Dem("SELECT COUNT(*) FROM svHoSoSinhVien WHERE ID_doi_tuong_TC = @hb", "@hb", PolicyData.ID_hb1))
            ' One class: the group-by-type list of the policy screen (226) prints the allowance types; the one-class list's
            ' subtitle, with the faculty and the long class name, takes two lines (also on the landscape group-by-type list).
            PolicyData.ChonHe(frm.HeKhoaKhoaLop1, True, PolicyData.ID_lop1)
            frm.cmdSeach.PerformClick()
            ' In the first class, CS002 is the one student holding a type, while the by-class
            ' print lists all 3 of its students.
            PolicyData.In_ra("DanhsachSinhVienNhomTheoDoiTuong_NhieuLop", 1, Sub() frm.cmdPrint_DanhSachDoiTuongTheoDoiTuong.PerformClick(), Nothing, {"Tieu_de2"})
            PolicyData.In_ra("DanhsachSinhVienDoiTuongTroCap", 3, Sub() frm.cmdPrint_DanhSachTheoLop.PerformClick(), Nothing, {"Tieu_de2"})
            ' Every student moved down, up, down and up again, their boxes clicked, then from lists sorted by Mã SV: each list shows its students (as on 244).
            For Each Sap_xep In {False, True}
                ' Chuyen_qua_lai runs once on unsorted lists and once on lists sorted by code.
                Chuyen_qua_lai(frm.grdDanhSachSinhVien, frm.grdDanhSachSinhVienToiDuong, AddressOf frm.btnAdd1.PerformClick, AddressOf frm.btnReMove1.PerformClick, Sap_xep)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Allowance_groups_of_two_kinds_in_one_class_are_listed_after_a_search()
        PolicyData.Ensure()
        PolicyData.Bo_tro_cap()
        Dim frm = CType(MainWindow.OpenScreen(227), frmDoiTuongTroCap)
        Using m As New Messages()
            PolicyData.ChonHe(frm.HeKhoaKhoaLop1)
            frm.HeKhoaKhoaLop1.cmbID_lop.SelectedValue = PolicyData.ID_lop1
            frm.cmdSeach.PerformClick()
            frm.cmbDoi_tuong_hb.SelectedValue = PolicyData.ID_hb1
            ' CS001 gets the first type, then CS002 and CS003 the second. Two hold the second
            ' type, and three appear on the right after the search.
            PolicyData.Bam(frm.grdDanhSachSinhVien, "CS001")
            frm.btnAdd1.PerformClick()
            frm.cmbDoi_tuong_hb.SelectedValue = PolicyData.ID_hb2
            PolicyData.Bam(frm.grdDanhSachSinhVien, "CS002", "CS003")
            frm.btnAdd1.PerformClick()
            frm.cmdSeach.PerformClick()
            Assert.Empty(m.Texts)
            Assert.Equal(2, PolicyData.Dem("SELECT COUNT(*) FROM svHoSoSinhVien WHERE ID_doi_tuong_TC = @hb", "@hb", PolicyData.ID_hb2))
            Assert.Equal(3, CType(frm.grdDanhSachSinhVienToiDuong.DataSource, DataView).Count)
        End Using
        frm.Close()
    End Sub

    <Fact>
    Public Sub Allowance_lists_by_term_are_added_copied_removed_and_printed()
        PolicyData.Ensure()
        ' Students of the allowance type, as the allowance-groups screen (227) sets them.
        PolicyData.Bo_tro_cap()
        ' CS001, CS003 and CS004 hold the second type before the screen opens, so picking it
        ' narrows the left list to them.
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET ID_doi_tuong_TC = @hb WHERE Ma_sv IN ('CS001', 'CS003', 'CS004')", "@hb", PolicyData.ID_hb2)
        Dim frm = CType(MainWindow.OpenScreen(2295), frmDanhSachTroCap)
        Using m As New Messages()
            ' The semester is set before the search. The rows added belong to that term and to the
            ' school year the combo shows, which is read after the add.
            frm.cmbHoc_ky.SelectedValue = 1
            PolicyData.ChonHe(frm.HeKhoaKhoaLop1)
            frm.cmdSeach.PerformClick()
            Dim dvChua As DataView = frm.grdDanhSachSinhVien.DataSource
            Assert.Equal(5, dvChua.Count)
            ' Picking the type narrows the left list from 5 to the 3 students holding it.
            frm.cmbDoi_tuong_hb.SelectedValue = PolicyData.ID_hb2
            Assert.Equal(3, CType(frm.grdDanhSachSinhVien.DataSource, DataView).Count)
            ' An empty amount is refused, and the message is checked before any row is ticked.
            frm.txtSotien_trocap.Text = ""
            frm.btnAdd1.PerformClick()
            Assert.Equal("Bạn phải nhập số tiền trợ cấp", m.Last)
            PolicyData.Bam(frm.grdDanhSachSinhVien, "CS001", "CS003", "CS004")
            frm.txtSotien_trocap.Text = "1490000"
            frm.txtPhantram_trocap.Text = "100"
            frm.btnAdd1.PerformClick()
            Dim nam_hoc As String = frm.cmbNam_hoc.Text
            ' The message texts shown so far become the failure text if the count is not 3.
            Assert.True(3 = PolicyData.Dem("SELECT COUNT(*) FROM svDanhSachTroCap WHERE ID_dt_hb = @hb AND Hoc_ky = 1 AND Nam_hoc = @nh AND Sotien_trocap = 1490000",
                                           "@hb", PolicyData.ID_hb2, "@nh", nam_hoc), String.Join(" | ", m.Texts))
            frm.cmdSeach.PerformClick()
            Assert.Equal(3, CType(frm.grdDanhSachSinhVienTroCap.DataSource, DataView).Count)
            Assert.Equal(0, CType(frm.grdDanhSachSinhVien.DataSource, DataView).Count)

            PolicyData.In_ra("DanhsachSinhVienTroCapSoTien", 3, Sub() frm.cmdPrint_DanhSachTheoLop.PerformClick(), Nothing, {"Ho_ten", "Ten_lop", "Ten_dt_hb", "Phantram_trocap"})
            ' bc is the screen's own summary report. The preview is checked as usual, and the rows
            ' are read from that report's recordset afterwards.
            PolicyData.In_ra("Tong_hop_huong_tro_cap", 2, Sub() frm.cmdTong_hop.PerformClick(), frm.C1Report1)
            ' Each student of the term's list counts once: 2 in the first class, 1 in CTXH-K1B.
            Dim dvTong As DataView = frm.C1Report1.DataSource.Recordset
            ' Counted per class: CS001 and CS003 are in the first class and CS004 in the second,
            ' giving "2" then "1" in that order.
            Assert.Equal({"2", "1"}, dvTong.Cast(Of DataRowView).Select(Function(r) r("Tong_so").ToString).ToArray)
            PolicyData.In_ra("DanhsachSinhVienTroCapTongHop", 3, Sub() frm.cmdTong_hop_mau2.PerformClick(), Nothing, {"Ho_ten", "Ten_lop", "Ten_dt_hb", "Phantram_trocap"})

            m.Answer = MsgBoxResult.Yes
            ' Copy with Yes duplicates the term-1 list into term 2 of the same year, so 3 rows
            ' appear there.
            frm.cmdCopy.PerformClick()
            Assert.True(3 = PolicyData.Dem("SELECT COUNT(*) FROM svDanhSachTroCap WHERE ID_dt_hb = @hb AND Hoc_ky = 2 AND Nam_hoc = @nh", "@hb", PolicyData.ID_hb2, "@nh", nam_hoc), String.Join(" | ", m.Texts))

            ' Removing CS003 from term 1 leaves 2 rows there; the term-2 copy is not counted by
            ' this query.
            PolicyData.Danh_dau(frm.grdDanhSachSinhVienTroCap.DataSource, "CS003")
            frm.btnReMove1.PerformClick()
            Assert.Equal(2, PolicyData.Dem("SELECT COUNT(*) FROM svDanhSachTroCap WHERE Hoc_ky = 1 AND Nam_hoc = @nh", "@nh", nam_hoc))
            ' The first class of the long faculty picked: the heading takes two lines.
            PolicyData.ChonHe(frm.HeKhoaKhoaLop1, True, PolicyData.ID_lop1)
            frm.cmdSeach.PerformClick()
            ' In the first class, CS001 is the one student left on the term-1 list.
            PolicyData.In_ra("DanhsachSinhVienTroCapSoTien", 1, Sub() frm.cmdPrint_DanhSachTheoLop.PerformClick(), Nothing, {"Tieu_de2"})
            PolicyData.In_ra("DanhsachSinhVienTroCapTongHop", 1, Sub() frm.cmdTong_hop_mau2.PerformClick(), Nothing, {"Tieu_de2"})
            ' As in 227: every student moved down, up, down and up again from lists sorted by Mã SV.
            Chuyen_qua_lai(frm.grdDanhSachSinhVien, frm.grdDanhSachSinhVienTroCap, AddressOf frm.btnAdd1.PerformClick, AddressOf frm.btnReMove1.PerformClick, True)
        End Using
    End Sub

    <Fact>
    Public Sub Boarding_allowance_for_every_listed_student_then_a_search()
        PolicyData.Ensure()
        UDB.ExecuteSQL("DELETE FROM svDanhSachHuongTroCapNoiTru")
        Dim frm = CType(MainWindow.OpenScreen(2301), frmDanhSachHuongTroCapNoiTru)
        Using m As New Messages()
            frm.cmbHoc_ky.SelectedValue = 1
            PolicyData.ChonHe(frm.HeKhoaKhoaLop1)
            frm.cmdSeach.PerformClick()
            frm.cmbDoi_tuong_hb.SelectedValue = PolicyData.ID_hb2
            frm.txtTong_so_thang_huong.Text = "5"
            frm.txtSo_tin_chi_huong_trong_ky.Text = "15"
            frm.txtSo_tin_chi_khoa_hoc.Text = "120"
            ' All five students are ticked. After the add and the search, the right list holds 5
            ' and no message was shown.
            PolicyData.Bam(frm.grdDanhSachSinhVien, "CS001", "CS002", "CS003", "CS004", "CS005")
            frm.btnAdd1.PerformClick()
            frm.cmdSeach.PerformClick()
            Assert.Empty(m.Texts)
            Assert.Equal(5, CType(frm.grdDanhSachHuongTroCapNoiTru.DataSource, DataView).Count)
            ' The table is emptied inside the test, so the next boarding test starts with no rows.
            UDB.ExecuteSQL("DELETE FROM svDanhSachHuongTroCapNoiTru")
        End Using
    End Sub

    <Fact>
    Public Sub Boarding_allowance_is_worked_out_saved_copied_and_removed()
        PolicyData.Ensure()
        Dim frm = CType(MainWindow.OpenScreen(2301), frmDanhSachHuongTroCapNoiTru)
        Using m As New Messages()
            frm.cmbHoc_ky.SelectedValue = 1
            PolicyData.ChonHe(frm.HeKhoaKhoaLop1)
            frm.cmdSeach.PerformClick()
            Dim dvChua As DataView = frm.grdDanhSachSinhVien.DataSource
            Assert.Equal(5, dvChua.Count)
            frm.cmbDoi_tuong_hb.SelectedValue = PolicyData.ID_hb2
            ' Picking the second type copies its amount from Ensure's row, 1490000, into the
            ' monthly rate.
            Assert.Equal("1490000", frm.txtMuc_huong_tro_cap_thang.Text)
            frm.txtMuc_huong_tro_cap_thang.Text = ""
            ' With the monthly rate emptied, the add writes no row.
            frm.btnAdd1.PerformClick()
            Assert.Equal(0, PolicyData.Dem("SELECT COUNT(*) FROM svDanhSachHuongTroCapNoiTru"))
            PolicyData.Danh_dau(frm.grdDanhSachSinhVien.DataSource, "CS002", "CS005")
            ' The expected figures follow from these inputs: 800000 × 5 months = 4000000 for the
            ' course; 4000000 × 15 / 120 credits = 500000 for the term; and 500000 + 100000 +
            ' 50000 = 650000 in total for the term.
            frm.txtMuc_huong_tro_cap_thang.Text = "800000"
            frm.txtTong_so_thang_huong.Text = "5"
            frm.txtSo_tin_chi_huong_trong_ky.Text = "15"
            frm.txtSo_tin_chi_khoa_hoc.Text = "120"
            frm.txtHo_tro_do_dung_ca_nhan.Text = "100000"
            frm.txtHo_tro_tien_di_lai.Text = "50000"
            frm.btnAdd1.PerformClick()
            Dim nam_hoc As String = frm.cmbNam_hoc.Text
            Assert.Equal(2, PolicyData.Dem("SELECT COUNT(*) FROM svDanhSachHuongTroCapNoiTru WHERE Hoc_ky = 1 AND Nam_hoc = @nh AND Tong_muc_huong_theo_khoa_hoc = 4000000 " &
                                           "AND So_tien_huong_theo_ky = 500000 AND Tong_tien_huong_trong_ky = 650000", "@nh", nam_hoc))
            frm.cmdSeach.PerformClick()
            Assert.Equal(2, CType(frm.grdDanhSachHuongTroCapNoiTru.DataSource, DataView).Count)

            PolicyData.In_ra("DanhsachSinhVienHuongTroCapNoiTru", 2, Sub() frm.cmdPrint_DanhSachTheoLop.PerformClick(), Nothing, {"Ho_ten", "Ten_lop", "Ten_dt_hb", "hTong_so_thang_huong", "hSo_tien_huong_theo_ky", "Tong_tien_huong_trong_ky"})
            PolicyData.In_ra("DanhsachSinhVienHuongTroCapNoiTruTongHop", 2, Sub() frm.cmdPrint_DanhSachTongHop.PerformClick(), Nothing, {"Ho_ten", "Ten_lop", "Ten_dt_hb", "Tong_tien_huong_trong_ky"})

            m.Answer = MsgBoxResult.Yes
            ' Copying gives 2 rows in term 2. The screen then goes back to term 1, CS005 is
            ' removed there, and 1 row is left.
            frm.cmdCopy.PerformClick()
            Assert.Equal(2, PolicyData.Dem("SELECT COUNT(*) FROM svDanhSachHuongTroCapNoiTru WHERE Hoc_ky = 2 AND Nam_hoc = @nh", "@nh", nam_hoc))
            frm.cmbHoc_ky.SelectedValue = 1
            frm.cmdSeach.PerformClick()
            PolicyData.Danh_dau(frm.grdDanhSachHuongTroCapNoiTru.DataSource, "CS005")
            frm.btnReMove1.PerformClick()
            Assert.Equal(1, PolicyData.Dem("SELECT COUNT(*) FROM svDanhSachHuongTroCapNoiTru WHERE Hoc_ky = 1 AND Nam_hoc = @nh", "@nh", nam_hoc))
            ' The first class of the long faculty picked: the heading takes two lines.
            PolicyData.ChonHe(frm.HeKhoaKhoaLop1, True, PolicyData.ID_lop1)
            frm.cmdSeach.PerformClick()
            ' In the first class, CS002 is the one student on the boarding list.
            PolicyData.In_ra("DanhsachSinhVienHuongTroCapNoiTru", 1, Sub() frm.cmdPrint_DanhSachTheoLop.PerformClick(), Nothing, {"Tieu_de2"})
            PolicyData.In_ra("DanhsachSinhVienHuongTroCapNoiTruTongHop", 1, Sub() frm.cmdPrint_DanhSachTongHop.PerformClick(), Nothing, {"Tieu_de2"})
            ' As in 227: every student moved down, up, down and up again from lists sorted by Mã SV.
            Chuyen_qua_lai(frm.grdDanhSachSinhVien, frm.grdDanhSachHuongTroCapNoiTru, AddressOf frm.btnAdd1.PerformClick, AddressOf frm.btnReMove1.PerformClick, True)
        End Using
    End Sub
    <Fact>
    Public Sub Class_teachers_are_entered_changed_and_printed()
        PolicyData.Ensure()
        Dim frm = CType(MainWindow.OpenScreen(2293), frmGiaoVienChuNhiemLop)
        Using m As New Messages()
            PolicyData.ChonHe(frm.HeKhoaKhoaLop1)
            ' The three classes of the test system are listed on the system choice alone, without
            ' a search.
            Dim dv As DataView = frm.grdGiaoVienChuNhiem.DataSource
            Assert.Equal(3, dv.Count)
            ' Edits go into the bound table through Select, and the update button saves them.
            dv.Table.Select("ID_lop = " & PolicyData.ID_lop1)(0)("Giao_vien_chu_nhiem") = "Nguyễn Thị Hoa"
            dv.Table.Select("ID_lop = " & PolicyData.ID_lop1)(0)("So_dien_thoai") = "0912345678"
            dv.Table.Select("Ten_lop = 'CTXH-K1B'")(0)("Giao_vien_chu_nhiem") = "Trần Văn Nam"
            frm.cmdUpdateGVChuNhiem.PerformClick()
            Assert.Equal("Đã cập nhật thành công !", m.Last)
            Assert.Equal("Nguyễn Thị Hoa", UDB.ExecuteScalar("SELECT Giao_vien_chu_nhiem FROM svGiaoVienChuNhiemLop WHERE ID_lop = @l", "@l", PolicyData.ID_lop1))

            ' After the update, the grid is read again to see that the second class's teacher was
            ' saved.
            dv = frm.grdGiaoVienChuNhiem.DataSource
            Assert.Equal("Trần Văn Nam", dv.Table.Select("Ten_lop = 'CTXH-K1B'")(0)("Giao_vien_chu_nhiem"))
            ' A second edit on the same class changes the stored name while the class keeps one
            ' row, so the update overwrites rather than adds.
            dv.Table.Select("ID_lop = " & PolicyData.ID_lop1)(0)("Giao_vien_chu_nhiem") = "Công Tằng Tôn Nữ Thị Phương Thảo"
            frm.cmdUpdateGVChuNhiem.PerformClick()
            Assert.Equal("Công Tằng Tôn Nữ Thị Phương Thảo", UDB.ExecuteScalar("SELECT Giao_vien_chu_nhiem FROM svGiaoVienChuNhiemLop WHERE ID_lop = @l", "@l", PolicyData.ID_lop1))
            Assert.Equal(1, PolicyData.Dem("SELECT COUNT(*) FROM svGiaoVienChuNhiemLop WHERE ID_lop = @l", "@l", PolicyData.ID_lop1))

            ' Three rows: one per class of the test system.
            PolicyData.In_ra("DanhSachGiaoVienChuNhiemLop", 3, Sub() frm.cmdIn_ds.PerformClick(), Nothing, {"Ten_lop", "Ten_khoa", "Giao_vien_chu_nhiem"})
        End Using
    End Sub

    <Fact>
    Public Sub Party_members_are_added_changed_printed_and_deleted()
        PolicyData.Ensure()
        Dim frm = CType(MainWindow.OpenScreen(2294), frmDangVienSinhVienList)
        Using m As New Messages()
            PolicyData.ChonHe(frm.HeKhoaKhoaLop1)
            ' The search dialog answers with CS001 and CS004. The add dialog picks category 0 and
            ' a date, adds, and saves.
            Using tim As New TimSinhVien(PolicyData.Ma(1, 4)),
                  them As New KhiMo(Of frmDangVienSinhVienAdd)(Sub(f)
                                                                     f.cmbLoai_doi_tuong.SelectedIndex = 0
                                                                     f.dtmNgay_ket_nap.Checked = True
                                                                     f.dtmNgay_ket_nap.Value = New Date(2025, 11, 3)
                                                                     f.cmdAdd.PerformClick()
                                                                     f.cmdSave.PerformClick()
                                                                 End Sub)
                frm.cmdAdd.PerformClick()
                Assert.Equal(1, them.Lan)
            End Using
            ' Both students are saved with the chosen date.
            Assert.Equal(2, PolicyData.Dem("SELECT COUNT(*) FROM svDangVienSinhVien WHERE Ngay_ket_nap_dang = '2025-11-03'"))
            Dim dv As DataView = frm.grdViewLop.DataSource
            Assert.Equal(2, dv.Count)

            Dim loai As String = ""
            Using sua As New KhiMo(Of frmDangVienSinhVienAdd)(Sub(f)
                                                                   ' The edit dialog shows one student. Saving is
                                                                   ' refused without a category; category 1 is then
                                                                   ' picked and saved, and its text is kept for the
                                                                   ' database check.
                                                                   Assert.Equal(1, CType(f.grdDanhSachSinhVien.DataSource, DataView).Count)
                                                                   ' No category picked: the save is refused.
                                                                   f.cmdSave.PerformClick()
                                                                   Assert.Equal("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", m.Last)
                                                                   f.cmbLoai_doi_tuong.SelectedIndex = 1
                                                                   loai = f.cmbLoai_doi_tuong.Text
                                                                   f.cmdSave.PerformClick()
                                                               End Sub)
                ' The first row is made current before Sửa, which edits the current student.
                frm.grdViewLop.CurrentCell = frm.grdViewLop.Rows(0).Cells("Ma_sv")
                frm.cmdEdit.PerformClick()
                Assert.Empty(sua.Loi)
            End Using
            Assert.Equal(1, PolicyData.Dem("SELECT COUNT(*) FROM svDangVienSinhVien WHERE Doi_tuong_dang = @l", "@l", loai))

            PolicyData.In_ra("DanhSachSinhVienDangVien", 2, Sub() frm.cmdIn_QD.PerformClick(), Nothing, {"Ho_ten", "Ten_lop", "Doi_tuong_dang", "Ngay_ket_nap_dang"})

            ' The second row is deleted, leaving one row in the table and one in the grid.
            frm.grdViewLop.CurrentCell = frm.grdViewLop.Rows(1).Cells("Ma_sv")
            frm.cmdDelete.PerformClick()
            Assert.Equal(1, PolicyData.Dem("SELECT COUNT(*) FROM svDangVienSinhVien"))
            Assert.Equal(1, CType(frm.grdViewLop.DataSource, DataView).Count)
            ' Her class of the long faculty picked: the heading takes two lines.
            PolicyData.ChonHe(frm.HeKhoaKhoaLop1, True, PolicyData.ID_lop1)
            ' In the first class, CS001 is the one party member.
            PolicyData.In_ra("DanhSachSinhVienDangVien", 1, Sub() frm.cmdIn_QD.PerformClick(), Nothing, {"Tieu_de2"})
        End Using
    End Sub

    <Fact>
    Public Sub Social_activity_is_not_added_before_a_student_is_chosen()
        PolicyData.Ensure()
        ' The form is built directly around an entity for term 1, then shown; the count at the end
        ' filters on the same school year.
        Using m As New Messages(), frm As New frmHoatDongDoanTheXaHoi(New GarviLin.Entity.Entity.HoatDongXaHoi With {.Hoc_ky = 1, .Nam_hoc = "2098-2099"})
            frm.Show()
            frm.dtmNgay_thang.Checked = True
            frm.txtKet_qua.Text = "Tốt"
            frm.cmdSave.PerformClick()
            Assert.Equal("Bạn chưa chọn sinh viên", m.Last)
        End Using
        ' No row exists for that year after the refusal.
        Assert.Equal(0, PolicyData.Dem("SELECT COUNT(*) FROM svHoatDongXaHoi WHERE Nam_hoc = '2098-2099'"))
    End Sub

    <Fact>
    Public Sub Secondary_school_diplomas_are_listed_by_class()
        PolicyData.Ensure()
        Dim frm = CType(MainWindow.OpenScreen(2296), frmDanhSachBangPhoThong)
        Using m As New Messages()
            PolicyData.ChonHe(frm.HeKhoaKhoaLop1)
            Dim dv As DataView = frm.grdViewDanhSach.DataSource
            ' The list loads on the system choice alone: five students.
            Assert.Equal(5, dv.Count)
            Assert.Equal("THPT Chu Văn An", dv(0)("Ten_truong_THPT"))
            Assert.Equal("Trường THPT", frm.grdViewDanhSach.Columns("Ten_truong_THPT").HeaderText)
            ' The specialisation is set, then the empty third class: 0 rows, and the Excel export
            ' is refused.
            frm.HeKhoaKhoaLop1.cmbID_chuyen_nganh.SelectedValue = PolicyData.ID_chuyen_nganh
            frm.HeKhoaKhoaLop1.cmbID_lop.SelectedValue = PolicyData.ID_lop3
            Application.DoEvents()
            Assert.Equal(0, CType(frm.grdViewDanhSach.DataSource, DataView).Count)
            frm.cmdExcel.PerformClick()
            Assert.Equal("Không có dữ liệu !", m.Last)
        End Using
    End Sub

    <Fact>
    Public Sub Attendance_is_summed_per_student_and_shown_per_session()
        PolicyData.Ensure()
        ' The whole table is emptied, so the totals below come from these four rows alone.
        UDB.ExecuteSQL("DELETE FROM svDiemDanhChiTiet")
        ' The fields of each row are: student position, day, subject, shift, periods, present,
        ' absent without leave, absent with leave, and late.
        Dim buoi As Object()() = {New Object() {1, #10/6/2025#, "Tâm lý học", "Sáng", 4, True, False, False, False},
                                  New Object() {1, #10/7/2025#, "Tâm lý học", "Chiều", 3, False, True, False, False},
                                  New Object() {1, #10/8/2025#, "Pháp luật", "Sáng", 2, True, False, False, True},
                                  New Object() {2, #10/6/2025#, "Tâm lý học", "Sáng", 4, False, False, True, False}}
        ' CS001 has three sessions: 4 periods present, 3 absent without leave, and 2 present but
        ' late. CS002 has one session absent with leave.
        For Each b In buoi
            UDB.ExecuteSQL("INSERT INTO svDiemDanhChiTiet (ID_sv, Ngay_thang, Ten_mon, Ten_ca, So_tiet, Di_hoc, Khong_ly_do, Co_ly_do, Di_muon) VALUES (@sv, @ngay, @mon, @ca, @tiet, @di, @kld, @cld, @muon)",
                           "@sv", PolicyData.ID_sv(CInt(b(0)) - 1), "@ngay", b(1), "@mon", b(2), "@ca", b(3), "@tiet", b(4), "@di", b(5), "@kld", b(6), "@cld", b(7), "@muon", b(8))
        Next
        ' A note longer than its column, to print whole on its row.
        UDB.ExecuteSQL("UPDATE svDiemDanhChiTiet SET Ghi_chu = 'Nghỉ không phép, đã báo giáo viên chủ nhiệm'")
        Dim frm = CType(MainWindow.OpenScreen(2297), frmDanhSachDiemDanh)
        Using m As New Messages()
            PolicyData.ChonHe(frm.HeKhoaKhoaLop1)
            ' With both dates unchecked, no date range applies and every session counts.
            frm.dtpTu_ngay.Checked = False
            frm.dtpDen_ngay.Checked = False
            frm.cmdSeach.PerformClick()
            Dim dv As DataView = frm.grdDanhSachTongHop.DataSource
            Assert.Equal(5, dv.Count)
            dv.RowFilter = "Ma_sv = 'CS001'"
            ' CS001's totals: 4 + 2 = 6 periods present, 3 periods absent, and 1 late session.
            Assert.Equal(6L, CLng(dv(0)("So_tiet_di_hoc")))
            Assert.Equal(3L, CLng(dv(0)("So_tiet_vang")))
            Assert.Equal(1L, CLng(dv(0)("So_buoi_di_muon")))
            dv.RowFilter = ""
            ' The full-absence filter with CS002's code leaves one student, whose single detail
            ' row shows once the student is current.
            frm.chkNghi_toan_bo.Checked = True
            frm.txtMaSV_Hoten.Text = "CS002"
            Assert.Equal("1", frm.txtSo_sv.Text)
            frm.grdDanhSachTongHop.CurrentCell = frm.grdDanhSachTongHop.Rows(0).Cells("Ma_sv")
            Assert.Equal(1, CType(frm.grdDanhSachChiTiet.DataSource, DataView).Count)

            ' The code is set while the box is checked, then the box is unchecked. Changing the
            ' text away and back raises two text changes, so the filter runs with the box off and
            ' leaves CS001, whose three sessions show.
            frm.txtMaSV_Hoten.Text = "CS001"
            frm.chkNghi_toan_bo.Checked = False
            frm.txtMaSV_Hoten.Text = "CS001 "
            frm.txtMaSV_Hoten.Text = "CS001"
            frm.grdDanhSachTongHop.CurrentCell = frm.grdDanhSachTongHop.Rows(0).Cells("Ma_sv")
            Assert.Equal(3, CType(frm.grdDanhSachChiTiet.DataSource, DataView).Count)
            ' Both dates are set to the day of CS001's second session, so after the search one
            ' detail row remains.
            frm.dtpTu_ngay.Checked = True
            frm.dtpTu_ngay.Value = #10/7/2025#
            frm.dtpDen_ngay.Checked = True
            frm.dtpDen_ngay.Value = #10/7/2025#
            ' Her class of the long faculty picked: the heading takes two lines.
            PolicyData.ChonHe(frm.HeKhoaKhoaLop1, True, PolicyData.ID_lop1)
            frm.cmdSeach.PerformClick()
            frm.grdDanhSachTongHop.CurrentCell = frm.grdDanhSachTongHop.Rows(0).Cells("Ma_sv")
            Assert.Equal(1, CType(frm.grdDanhSachChiTiet.DataSource, DataView).Count)

            ' Each print holds one row: the summary of CS001 in the first class, and CS001's
            ' single detail row.
            PolicyData.In_ra("DanhsachSinhVienTongHopDiemDanh", 1, Sub() frm.cmdPrint_DanhSachTongHop.PerformClick(), Nothing, {"Ho_ten", "Ten_lop", "So_buoi_di_muon", "Tieu_de2"})
            PolicyData.In_ra("DanhsachSinhVienChiTietDiemDanh", 1, Sub() frm.cmdPrint_DanhSachChiTietSV.PerformClick(), Nothing, {"Ho_ten", "Ten_mon", "Ghi_chu", "Tieu_de2"})
        End Using
    End Sub

    <Fact>
    Public Sub End_of_course_remarks_are_written_saved_and_cleared()
        PolicyData.Ensure()
        Dim frm = CType(MainWindow.OpenScreen(2291), frmNhanXetCuoiKhoa)
        Using m As New Messages()
            ' The course node is selected, so all five students are listed.
            PolicyData.ChonCay(frm.trvLop)
            Dim dv As DataView = frm.grdDanhSachSinhVien.DataSource
            Assert.Equal(5, dv.Count)
            ' btnCapNhat writes the text into every listed row, and CS003's is then changed by
            ' hand. After the save, 4 rows hold the common text and CS003 holds its own.
            frm.txtNhanXet.Text = "Hoàn thành tốt nhiệm vụ học tập"
            frm.btnCapNhat.PerformClick()
            dv = frm.grdDanhSachSinhVien.DataSource
            dv.Table.Select("Ma_sv = 'CS003'")(0)("Nhan_xet_tot_nghiep") = "Tích cực hoạt động Đoàn"
            frm.cmdSave.PerformClick()
            Assert.Equal("Bạn đã ghi nhận xét thành công !", m.Last)
            Assert.Equal(4, PolicyData.Dem("SELECT COUNT(*) FROM svNhanXetTotNghiep WHERE Nhan_xet_tot_nghiep = 'Hoàn thành tốt nhiệm vụ học tập'"))
            Assert.Equal("Tích cực hoạt động Đoàn", UDB.ExecuteScalar("SELECT Nhan_xet_tot_nghiep FROM svNhanXetTotNghiep WHERE ID_sv = @sv", "@sv", PolicyData.ID_sv(2)))

            ' Deleting CS003's remark leaves its row with an empty text, while CS001's remark is
            ' unchanged in the grid.
            PolicyData.Danh_dau(frm.grdDanhSachSinhVien.DataSource, "CS003")
            frm.cmdDel.PerformClick()
            Assert.Equal("Bạn đã xóa nhận xét thành công !", m.Last)
            Assert.Equal("", UDB.ExecuteScalar("SELECT Nhan_xet_tot_nghiep FROM svNhanXetTotNghiep WHERE ID_sv = @sv", "@sv", PolicyData.ID_sv(2)))
            Assert.Equal("Hoàn thành tốt nhiệm vụ học tập", CType(frm.grdDanhSachSinhVien.DataSource, DataView).Table.Select("Ma_sv = 'CS001'")(0)("Nhan_xet_tot_nghiep"))
        End Using
    End Sub

    <Fact>
    Public Sub Residence_moves_from_dormitory_to_lodging_and_back()
        PolicyData.Ensure()
        ' The whole residence table is emptied before the test.
        UDB.ExecuteSQL("DELETE FROM svNoiNgoaiTru")
        Dim frm = CType(MainWindow.OpenScreen(2292), frmNhapSinhVienNoiNgoaiTruList)
        Using m As New Messages()
            PolicyData.ChonCay(frm.trvLop, PolicyData.ID_lop1)
            Dim dv As DataView = frm.grdDanhSachSinhVien.DataSource
            ' The first class is picked in the tree: three students.
            Assert.Equal(3, dv.Count)
            ' The grid row index is taken as the row's index in the bound table, which matches
            ' only while the grid shows the table unsorted.
            Dim hang As Integer = dv.Table.Rows.IndexOf(dv.Table.Select("Ma_sv = 'CS002'")(0))
            frm.grdDanhSachSinhVien.CurrentCell = frm.grdDanhSachSinhVien.Rows(hang).Cells("Ma_sv")
            ' The dorm dialog gets a start date, the building, floor index 0 and room 101, then
            ' saves.
            Using noi_tru As New KhiMo(Of frmNoiTru)(Sub(f)
                                                          f.dtmTu_ngay.Checked = True
                                                          f.dtmTu_ngay.Value = #9/5/2025#
                                                          f.cmbToa_nha.SelectedValue = PolicyData.ID_nha
                                                          f.cmbTang.SelectedIndex = 0
                                                          f.cmbSo_phong.SelectedValue = PolicyData.ID_phong1
                                                          f.cmdSave.PerformClick()
                                                      End Sub)
                frm.cmdAddNoiTru.PerformClick()
                Assert.Equal(1, noi_tru.Lan)
            End Using
            dv = frm.grdDanhSachSinhVien.DataSource
            ' After the save, the residence column shows room 101.
            Assert.Contains("101", dv.Table.Select("Ma_sv = 'CS002'")(0)("Noi_o").ToString)
            Assert.Equal("DANH SÁCH SINH VIÊN NỘI TRÚ", PolicyData.In_ra("rpDanhSachSinhVienNoiTru", 1, Sub() frm.cmdIndanhsachnoitru.PerformClick(), Nothing, {"Ho_ten", "Ten_lop", "Ten_nha", "Tu_ngay"}))

            frm.grdDanhSachSinhVien.CurrentCell = frm.grdDanhSachSinhVien.Rows(hang).Cells("Ma_sv")
            ' The lodging dialog's save is refused without an address. The address and phone are
            ' then filled in and saved.
            Using ngoai_tru As New KhiMo(Of frmNgoaiTru)(Sub(f)
                                                              f.dtmTu_ngay.Checked = True
                                                              f.dtmTu_ngay.Value = #2/1/2026#
                                                              f.cmbID_phuong.SelectedValue = PolicyData.ID_phuong
                                                              f.TxtTen_chu_ho.Text = "Đỗ Văn Hùng"
                                                              f.cmdSave.PerformClick()
                                                              Assert.Equal("Bạn nhập địa chỉ !", m.Last)
                                                              f.txtDia_chi.Text = "Thôn Đông, xã Cẩm Giàng, huyện Cẩm Giàng, Hải Dương"
                                                              f.txtDien_thoai.Text = "0987654321"
                                                              f.cmdSave.PerformClick()
                                                          End Sub)
                frm.cmdAdd.PerformClick()
                Assert.Empty(ngoai_tru.Loi)
            End Using
            Dim id_sv As Integer = PolicyData.ID_sv(1)
            ' CS002 now has two rows: the dorm stay, which ends on the lodging's start day, and
            ' the lodging itself.
            Assert.Equal(2, PolicyData.Dem("SELECT COUNT(*) FROM svNoiNgoaiTru WHERE ID_sv = @sv", "@sv", id_sv))
            Assert.Equal(1, PolicyData.Dem("SELECT COUNT(*) FROM svNoiNgoaiTru WHERE ID_sv = @sv AND ID_phong_ktx > 0 AND Den_ngay = '2026-02-01'", "@sv", id_sv))
            dv = frm.grdDanhSachSinhVien.DataSource
            Assert.Equal("Phường Láng Hạ", dv.Table.Select("Ma_sv = 'CS002'")(0)("Ten_phuong"))

            Assert.Equal("THỐNG KÊ SINH VIÊN NỘI TRÚ, NGOẠI TRÚ THEO LỚP", PolicyData.In_ra("RpDSSVNoiNgoaiTru_New", 1, Sub() frm.cmdPrintThongKe.PerformClick(), Nothing, {"Ten_lop"}))
            PolicyData.In_ra("RpDSSVNoiNgoaiTru", 3, Sub() frm.cmdInDanhSach.PerformClick(), Nothing, {"Ho_ten", "Noi_o"})

            frm.grdDanhSachSinhVien.CurrentCell = frm.grdDanhSachSinhVien.Rows(hang).Cells("Ma_sv")
            ' The history dialog shows one lodging row and deletes it. The dorm stay is then open
            ' again, with a NULL end date.
            Using qua_trinh As New KhiMo(Of frmNgoaiTruXemQuaTrinh)(Sub(f)
                                                                         Assert.Equal(1, CType(f.grdThongTinNgoaiTru.DataSource, DataView).Count)
                                                                         f.cmdDelete.PerformClick()
                                                                         f.Close()
                                                                     End Sub)
                frm.cmdXemChiTiet.PerformClick()
                Assert.Empty(qua_trinh.Loi)
            End Using
            Assert.Equal(1, PolicyData.Dem("SELECT COUNT(*) FROM svNoiNgoaiTru WHERE ID_sv = @sv AND Den_ngay IS NULL AND ID_phong_ktx = @p", "@sv", id_sv, "@p", PolicyData.ID_phong1))
        End Using
    End Sub

    ' 2292 Sửa on CS002's lodging shows it; on a student with no residence yet it opens the lodging form empty; on CS001's
    ' dormitory stay it shows the room.
    <Fact>
    Public Sub Residence_edit_shows_the_lodging_and_opens_for_a_student_with_no_residence()
        PolicyData.Ensure()
        UDB.ExecuteSQL("DELETE FROM svNoiNgoaiTru")
        ' Three students in three states: CS002 lodging, CS001 in room 201, and CS003 with no
        ' residence.
        UDB.ExecuteSQL("INSERT INTO svNoiNgoaiTru (ID_sv, Tu_ngay, Ten_chu_ho, Dia_chi, ID_phuong, Trang_thai) VALUES (@sv, '2025-09-01', 'Đỗ Văn Hùng', '12 ngõ 5 Láng Hạ', @p, 1)", "@sv", PolicyData.ID_sv(1), "@p", PolicyData.ID_phuong)
        UDB.ExecuteSQL("INSERT INTO svNoiNgoaiTru (ID_sv, Tu_ngay, ID_nha_ktx, ID_tang, ID_phong_ktx, Trang_thai) VALUES (@sv, '2025-09-01', @n, 2, @ph, 1)", "@sv", PolicyData.ID_sv(0), "@n", PolicyData.ID_nha, "@ph", PolicyData.ID_phong2)
        Dim frm = CType(MainWindow.OpenScreen(2292), frmNhapSinhVienNoiNgoaiTruList)
        Using m As New Messages()
            PolicyData.ChonCay(frm.trvLop, PolicyData.ID_lop1)
            ' Sửa on CS002 shows the stored address and start date. On CS003, the lodging form
            ' opens empty, with its start date unchecked.
            For Each sv In {New With {.Ma = "CS002", .Dia_chi = "12 ngõ 5 Láng Hạ", .Co_ngay = True}, New With {.Ma = "CS003", .Dia_chi = "", .Co_ngay = False}}
                ChonSinhVien(frm, sv.Ma)
                Using ngoai_tru As New KhiMo(Of frmNgoaiTru)(Sub(f)
                                                                  Assert.Equal(sv.Dia_chi, f.txtDia_chi.Text)
                                                                  Assert.Equal(sv.Co_ngay, f.dtmTu_ngay.Checked)
                                                                  If sv.Co_ngay Then Assert.Equal(#9/1/2025#, f.dtmTu_ngay.Value.Date)
                                                                  f.Close()
                                                              End Sub)
                    frm.cmdEdit.PerformClick()
                    Assert.Equal(1, ngoai_tru.Lan)
                    Assert.Empty(ngoai_tru.Loi)
                End Using
            Next
            ' Dorm edit: CS003 opens with its date unchecked, so its Phong of -1 is not compared.
            ' CS001 shows room 201.
            For Each sv In {New With {.Ma = "CS003", .Co_ngay = False, .Phong = -1}, New With {.Ma = "CS001", .Co_ngay = True, .Phong = PolicyData.ID_phong2}}
                ChonSinhVien(frm, sv.Ma)
                Using noi_tru As New KhiMo(Of frmNoiTru)(Sub(f)
                                                              Assert.Equal(sv.Co_ngay, f.dtmTu_ngay.Checked)
                                                              If sv.Co_ngay Then Assert.Equal(sv.Phong, CInt(f.cmbSo_phong.SelectedValue))
                                                              f.Close()
                                                          End Sub)
                    frm.cmdEditNoiTru.PerformClick()
                    Assert.Equal(1, noi_tru.Lan)
                    Assert.Empty(noi_tru.Loi)
                End Using
            Next
            Assert.Empty(m.Texts)
        End Using
    End Sub

    ' Makes the student with code Ma the current row of 2292's list.
    Private Shared Sub ChonSinhVien(ByVal frm As frmNhapSinhVienNoiNgoaiTruList, ByVal Ma As String)
        Dim dv As DataView = frm.grdDanhSachSinhVien.DataSource
        ' Select finds the row by code, and (0) throws if no row has it. The index into Rows
        ' assumes the grid's order equals the table's order.
        frm.grdDanhSachSinhVien.CurrentCell = frm.grdDanhSachSinhVien.Rows(dv.Table.Rows.IndexOf(dv.Table.Select("Ma_sv = '" & Ma & "'")(0))).Cells("Ma_sv")
    End Sub

    ' CS002 lodged from 01/09/2025 to 01/02/2026 and has lived in room 101 since; 2292 Xem chi tiết, Sửa on that lodging.
    Private Shared Sub SuaLanNgoaiTruCu(ByVal Doi As Action(Of frmNgoaiTruSua))
        PolicyData.Ensure()
        UDB.ExecuteSQL("DELETE FROM svNoiNgoaiTru")
        ' A lodging that ends on the day the dorm stay starts, followed by a dorm stay with no
        ' end.
        UDB.ExecuteSQL("INSERT INTO svNoiNgoaiTru (ID_sv, Tu_ngay, Den_ngay, Ten_chu_ho, Dia_chi, ID_phuong) VALUES (@sv, '2025-09-01', '2026-02-01', 'Đỗ Văn Hùng', '12 ngõ 5 Láng Hạ', @p)", "@sv", PolicyData.ID_sv(1), "@p", PolicyData.ID_phuong)
        UDB.ExecuteSQL("INSERT INTO svNoiNgoaiTru (ID_sv, Tu_ngay, ID_nha_ktx, ID_tang, ID_phong_ktx) VALUES (@sv, '2026-02-01', @n, 1, @ph)", "@sv", PolicyData.ID_sv(1), "@n", PolicyData.ID_nha, "@ph", PolicyData.ID_phong1)
        Dim frm = CType(MainWindow.OpenScreen(2292), frmNhapSinhVienNoiNgoaiTruList)
        Using m As New Messages()
            PolicyData.ChonCay(frm.trvLop, PolicyData.ID_lop1)
            ChonSinhVien(frm, "CS002")
            ' Xem chi tiết opens the history dialog, whose Sửa opens the edit dialog while the
            ' history dialog is still open. One watcher handles each dialog, and Doi applies the
            ' change before the save.
            Using sua As New KhiMo(Of frmNgoaiTruSua)(Sub(f)
                                                           Doi(f)
                                                           f.cmdSave.PerformClick()
                                                       End Sub),
                  qua_trinh As New KhiMo(Of frmNgoaiTruXemQuaTrinh)(Sub(f)
                                                                         f.cmdEdit.PerformClick()
                                                                         f.Close()
                                                                     End Sub)
                frm.cmdXemChiTiet.PerformClick()
                ' sua.Lan being 1 shows the edit dialog was reached through the history dialog.
                Assert.Equal(1, sua.Lan)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Residence_a_new_start_date_of_an_earlier_lodging_leaves_the_dormitory_stay()
        ' Moving the lodging's start date changes only that row; the dorm stay stays open in room
        ' 101.
        SuaLanNgoaiTruCu(Sub(f) f.dtmTu_ngay.Value = #9/10/2025#)
        Assert.Equal(1, PolicyData.Dem("SELECT COUNT(*) FROM svNoiNgoaiTru WHERE Tu_ngay = '2025-09-10' AND Dia_chi = '12 ngõ 5 Láng Hạ'"))
        Assert.Equal(1, PolicyData.Dem("SELECT COUNT(*) FROM svNoiNgoaiTru WHERE Tu_ngay = '2026-02-01' AND Den_ngay IS NULL AND ID_phong_ktx = @p", "@p", PolicyData.ID_phong1))
    End Sub

    <Fact>
    Public Sub Residence_a_new_end_date_of_an_earlier_lodging_is_saved()
        ' An end date moved earlier is saved as given.
        SuaLanNgoaiTruCu(Sub(f) f.dtmDen_ngay.Value = #1/20/2026#)
        Assert.Equal(1, PolicyData.Dem("SELECT COUNT(*) FROM svNoiNgoaiTru WHERE Tu_ngay = '2025-09-01' AND Den_ngay = '2026-01-20'"))
    End Sub

    <Fact>
    Public Sub Leave_decisions_are_made_changed_printed_and_deleted()
        PolicyData.Ensure()
        Dim frm = CType(MainWindow.OpenScreen(2290), frmQuyetDinhThoiHocList)
        Using m As New Messages()
            PolicyData.ChonHe(frm.HeKhoaKhoaLop2)
            frm.cmbLoai_QD.SelectedIndex = 0
            ' The search dialog answers with CS002 and CS005. The decision dialog is refused
            ' twice, first without a number and then without students; cmdAdd then takes the
            ' students and the save succeeds.
            Using tim As New TimSinhVien(PolicyData.Ma(2, 5)),
                  qd As New KhiMo(Of frmQuyetDinhThoiHoc)(Sub(f)
                                                               f.cmdSave.PerformClick()
                                                               Assert.Equal("Bạn phải nhập số quyết định !", m.Last)
                                                               f.txtSo_qd.Text = "101/QĐ-CĐ"
                                                               f.txtNoi_dung.Text = "Tự nguyện xin thôi học"
                                                               f.cmdSave.PerformClick()
                                                               Assert.Equal("Bạn phải chọn sinh viên của quyết định !", m.Last)
                                                               f.cmdAdd.PerformClick()
                                                               f.cmdSave.PerformClick()
                                                           End Sub)
                frm.cmdNgungHoc.PerformClick()
                Assert.Empty(qd.Loi)
            End Using
            Dim id_qd As Integer = CInt(UDB.ExecuteScalar("SELECT ID_qd FROM svQuyetDinhThoiHoc WHERE So_qd = '101/QĐ-CĐ'"))
            ' Two detail rows. Dem here reads the type column, which holds 2, and CS005's
            ' enrolment is inactive.
            Assert.Equal(2, PolicyData.Dem("SELECT COUNT(*) FROM svQuyetDinhThoiHocChiTiet WHERE ID_qd = @qd", "@qd", id_qd))
            Assert.Equal(2, PolicyData.Dem("SELECT Loai_qd FROM svQuyetDinhThoiHoc WHERE ID_qd = @qd", "@qd", id_qd))
            Assert.Equal(0, PolicyData.Dem("SELECT COUNT(*) FROM svDanhSach WHERE ID_sv = @sv AND Active = 1", "@sv", PolicyData.ID_sv(4)))
            Dim dv As DataView = frm.grdViewQuyetDinh.DataSource
            dv.RowFilter = "So_qd = '101/QĐ-CĐ'"
            Assert.Equal(2, dv.Count)
            dv.RowFilter = ""

            ' The edit keeps the content, ticks and removes CS005, and changes the number.
            ' Afterwards there is 1 detail row, the new number, and CS005 active again.
            Using qd As New KhiMo(Of frmQuyetDinhThoiHoc)(Sub(f)
                                                               Assert.Equal("Tự nguyện xin thôi học", f.txtNoi_dung.Text)
                                                               PolicyData.Danh_dau(f.grdViewSinhVien.DataSource, "CS005")
                                                               f.cmdDelete.PerformClick()
                                                               f.txtSo_qd.Text = "101b/QĐ-CĐ"
                                                               f.cmdSave.PerformClick()
                                                           End Sub)
                Dim hang As Integer = CType(frm.grdViewQuyetDinh.DataSource, DataView).Table.Rows.IndexOf(CType(frm.grdViewQuyetDinh.DataSource, DataView).Table.Select("So_qd = '101/QĐ-CĐ'")(0))
                frm.grdViewQuyetDinh.CurrentCell = frm.grdViewQuyetDinh.Rows(hang).Cells("Ma_sv")
                frm.cmdSua.PerformClick()
                Assert.Empty(qd.Loi)
            End Using
            Assert.Equal(1, PolicyData.Dem("SELECT COUNT(*) FROM svQuyetDinhThoiHocChiTiet WHERE ID_qd = @qd", "@qd", id_qd))
            Assert.Equal("101b/QĐ-CĐ", UDB.ExecuteScalar("SELECT So_qd FROM svQuyetDinhThoiHoc WHERE ID_qd = @qd", "@qd", id_qd))
            Assert.Equal(1, PolicyData.Dem("SELECT COUNT(*) FROM svDanhSach WHERE ID_sv = @sv AND Active = 1", "@sv", PolicyData.ID_sv(4)))

            ' The first class of the long faculty picked: the heading takes two lines.
            PolicyData.ChonHe(frm.HeKhoaKhoaLop2, True, PolicyData.ID_lop1)
            frm.cmdSearch.PerformClick()
            ' The row count of the grid after the search, so the three prints expect whatever the
            ' list holds.
            Dim so_dong As Integer = CType(frm.grdViewQuyetDinh.DataSource, DataView).Count
            PolicyData.In_ra("DanhSachThoiHocNgungHoc", so_dong, Sub() frm.cmdPrint_ds_qd.PerformClick(), Nothing, {"Ho_ten", "Ten_lop_cu", "Ly_do", "Tieu_de2"})
            PolicyData.In_ra("DanhSachThoiHocNgungHocTheoLoaiQD", so_dong, Sub() frm.cmdDanhSachTheoLoaiQuyetDinh.PerformClick(), Nothing, {"Ho_ten", "Ten_lop_cu", "Ly_do", "Tieu_de2"})
            PolicyData.In_ra("DanhSachQuyetDinhXetHocTiep", so_dong, Sub() frm.cmdDanhSachTheoXetHocTiep.PerformClick(), Nothing, {"Ho_ten", "Ten_lop_cu", "Lop_moi", "Ngay_qd", "Tieu_de2"})

            m.Answer = MsgBoxResult.Yes
            dv = frm.grdViewQuyetDinh.DataSource
            ' Row 0 is made current and the decision is ticked in the data. Deleting with Yes
            ' removes it, and CS002 is active again.
            frm.grdViewQuyetDinh.CurrentCell = frm.grdViewQuyetDinh.Rows(0).Cells("Ma_sv")
            dv.Table.Select("So_qd = '101b/QĐ-CĐ'")(0)("Chon") = True
            frm.cmdDelete.PerformClick()
            Assert.Equal(0, PolicyData.Dem("SELECT COUNT(*) FROM svQuyetDinhThoiHoc WHERE ID_qd = @qd", "@qd", id_qd))
            Assert.Equal(1, PolicyData.Dem("SELECT COUNT(*) FROM svDanhSach WHERE ID_sv = @sv AND Active = 1", "@sv", PolicyData.ID_sv(1)))
        End Using
    End Sub

    ' Two decisions of one student ticked under the name filter are both deleted, and no other decision.
    <Fact>
    Public Sub Leave_decisions_ticked_under_a_filter_are_all_deleted()
        PolicyData.Ensure()
        Dim frm = CType(MainWindow.OpenScreen(2290), frmQuyetDinhThoiHocList)
        ' The term comes from the screen's combo, or 1 when it shows nothing, so the inserted
        ' decisions fall in what the screen lists.
        Dim hk As Integer = If(frm.cmbHoc_Ky.Text = "", 1, CInt(frm.cmbHoc_Ky.Text))
        Dim ids As New List(Of Integer)
        ' Three decisions: the first for CS002, the other two for CS001, with different dates.
        For Each q In {({"104/QĐ-CĐ", "2026-10-02"}), ({"105/QĐ-CĐ", "2000-01-02"}), ({"106/QĐ-CĐ", "2000-01-01"})}
            Dim id_qd As Integer = UDB.InsertIdentity("INSERT INTO svQuyetDinhThoiHoc (So_qd, Ngay_qd, Loai_qd, Hoc_ky, Nam_hoc) VALUES (@so, @ngay, 2, @hk, @nh)", "@so", q(0), "@ngay", q(1), "@hk", hk, "@nh", frm.cmbNam_Hoc.Text)
            UDB.ExecuteSQL("INSERT INTO svQuyetDinhThoiHocChiTiet (ID_qd, ID_sv, ID_lop_cu) VALUES (@qd, @sv, @lop)", "@qd", id_qd, "@sv", PolicyData.ID_sv(If(ids.Count = 0, 1, 0)), "@lop", PolicyData.ID_lop1)
            ids.Add(id_qd)
        Next
        Try
            Using m As New Messages()
                PolicyData.ChonHe(frm.HeKhoaKhoaLop2)
                ' The filter box gets CS001's code, read from the database. Decisions 2 and 3 are
                ' ticked, and the delete must remove both while leaving CS002's.
                frm.txtHo_ten.Text = UDB.ExecuteScalar("SELECT Ma_sv FROM svHoSoSinhVien WHERE ID_sv = @sv", "@sv", PolicyData.ID_sv(0)).ToString
                Dim dv As DataView = frm.grdViewQuyetDinh.DataSource
                frm.grdViewQuyetDinh.CurrentCell = frm.grdViewQuyetDinh.Rows(0).Cells("Ma_sv")
                dv.Table.Select("ID_qd = " & ids(1))(0)("Chon") = True
                dv.Table.Select("ID_qd = " & ids(2))(0)("Chon") = True
                m.Answer = MsgBoxResult.Yes
                frm.cmdDelete.PerformClick()
            End Using
            ' Only ids(0) may remain among the three.
            Assert.Equal({ids(0)}, UDB.SelectTable("SELECT ID_qd FROM svQuyetDinhThoiHoc WHERE ID_qd IN (@a, @b, @c)", "@a", ids(0), "@b", ids(1), "@c", ids(2)).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))))
        Finally
            frm.Close()
            For Each id_qd In ids
                UDB.ExecuteSQL("DELETE FROM svQuyetDinhThoiHocChiTiet WHERE ID_qd = @qd", "@qd", id_qd)
                UDB.ExecuteSQL("DELETE FROM svQuyetDinhThoiHoc WHERE ID_qd = @qd", "@qd", id_qd)
            Next
        End Try
    End Sub

    ' A year with no decisions emptied the list and Mono's grid kept its current cell: the next year picked answered 'Index was out of range'.
    ' A term, type or end year picked keeps the focus through the search, so Delete empties it.
    <Fact>
    Public Sub Leave_decisions_are_listed_again_after_a_year_with_none_and_Delete_empties_a_picked_filter()
        PolicyData.Ensure()
        Dim frm = CType(MainWindow.OpenScreen(2290), frmQuyetDinhThoiHocList)
        Dim id_qd As Integer = UDB.InsertIdentity("INSERT INTO svQuyetDinhThoiHoc (So_qd, Ngay_qd, Loai_qd, Hoc_ky, Nam_hoc) VALUES ('102/QĐ-CĐ', '2026-10-01', 2, 1, @nh)", "@nh", frm.cmbNam_Hoc.Text)
        Try
            UDB.ExecuteSQL("INSERT INTO svQuyetDinhThoiHocChiTiet (ID_qd, ID_sv, ID_lop_cu) VALUES (@qd, @sv, @lop)", "@qd", id_qd, "@sv", PolicyData.ID_sv(0), "@lop", PolicyData.ID_lop1)
            Using m As New Messages()
                PolicyData.ChonHe(frm.HeKhoaKhoaLop2)
                frm.cmdSearch.PerformClick()
                ' The row count with decisions present. The next year has none, and going back
                ' must restore the same count.
                Dim so_dong As Integer = frm.grdViewQuyetDinh.Rows.Count
                Dim nam As Integer = frm.cmbNam_Hoc.SelectedValue
                frm.cmbNam_Hoc.SelectedValue = nam + 1
                Assert.Equal(0, frm.grdViewQuyetDinh.Rows.Count)
                frm.cmbNam_Hoc.SelectedValue = nam
                Assert.Equal(so_dong, frm.grdViewQuyetDinh.Rows.Count)
                ' For each combo: focus, pick index 2, DoEvents, then Delete to the active
                ' control. -1 shows the focus was kept and the combo emptied.
                For Each cmb In {frm.cmbHoc_Ky, frm.cmbLoai_QD, frm.cmbDen_nam_hoc}
                    cmb.Focus()
                    cmb.SelectedIndex = 2
                    Application.DoEvents()
                    Bam_Delete(frm.ActiveControl)
                    Assert.Equal(-1, cmb.SelectedIndex)
                Next
                Assert.Empty(m.Texts)
            End Using
        Finally
            frm.Close()
            UDB.ExecuteSQL("DELETE FROM svQuyetDinhThoiHocChiTiet WHERE ID_qd = @qd", "@qd", id_qd)
            UDB.ExecuteSQL("DELETE FROM svQuyetDinhThoiHoc WHERE ID_qd = @qd", "@qd", id_qd)
        End Try
    End Sub

    ' A stop-study decision keeps no new class (0) and the class list of a Hệ starts with "0": it was listed whatever Hệ was picked.
    <Fact>
    Public Sub A_stop_study_decision_is_listed_for_the_He_of_its_class_only()
        PolicyData.Ensure()
        ' A second system with one class in the same faculty.
        Dim id_he2 As Integer = UDB.InsertIdentity("INSERT INTO svHe (Ma_he, Ten_he) VALUES ('CSP5B', 'Trung cấp chính sách')")
        Dim id_lop As Integer = UDB.InsertIdentity("INSERT INTO svLop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, Nien_khoa) VALUES ('TCXH-K1A', @he, @khoa, 2025, '2025-2027')", "@he", id_he2, "@khoa", PolicyData.ID_khoa)
        Dim frm = CType(MainWindow.OpenScreen(2290), frmQuyetDinhThoiHocList)
        Dim id_qd As Integer = UDB.InsertIdentity("INSERT INTO svQuyetDinhThoiHoc (So_qd, Ngay_qd, Loai_qd, Hoc_ky, Nam_hoc) VALUES ('103/QĐ-CĐ', '2026-10-01', 2, 1, @nh)", "@nh", frm.cmbNam_Hoc.Text)
        Try
            ' The new class is 0 and the old class is the first test class.
            UDB.ExecuteSQL("INSERT INTO svQuyetDinhThoiHocChiTiet (ID_qd, ID_sv, ID_lop_cu, ID_lop_moi) VALUES (@qd, @sv, @lop, 0)", "@qd", id_qd, "@sv", PolicyData.ID_sv(0), "@lop", PolicyData.ID_lop1)
            Using m As New Messages()
                ' With the second system picked, the decision is not listed. Picked under the test
                ' system, it appears once.
                frm.HeKhoaKhoaLop2.cmbID_he.SelectedValue = id_he2
                frm.cmdSearch.PerformClick()
                Assert.Empty(CType(frm.grdViewQuyetDinh.DataSource, DataView).Table.Select("ID_qd = " & id_qd))
                PolicyData.ChonHe(frm.HeKhoaKhoaLop2)
                frm.cmdSearch.PerformClick()
                Assert.Single(CType(frm.grdViewQuyetDinh.DataSource, DataView).Table.Select("ID_qd = " & id_qd))
            End Using
        Finally
            frm.Close()
            UDB.ExecuteSQL("DELETE FROM svQuyetDinhThoiHocChiTiet WHERE ID_qd = @qd", "@qd", id_qd)
            UDB.ExecuteSQL("DELETE FROM svQuyetDinhThoiHoc WHERE ID_qd = @qd", "@qd", id_qd)
            UDB.ExecuteSQL("DELETE FROM svLop WHERE ID_lop = @l", "@l", id_lop)
            UDB.ExecuteSQL("DELETE FROM svHe WHERE ID_he = @he", "@he", id_he2)
        End Try
    End Sub

    ' A sheet of leave decisions whose second row has no date fails at that row: the first decision stays saved, and the screen tells its caller so.
    <Fact>
    Public Sub A_leave_decision_sheet_failing_part_way_tells_that_it_saved()
        PolicyData.Ensure()
        ' Text columns for the sheet's fields, then integer columns for the ids.
        Dim dt As New DataTable
        For Each c In {"Hoc_ky", "Nam_hoc", "So_qd", "Ngay_qd", "Noi_dung", "Loai_qd", "Ma_sv", "Ten_lop"}
            dt.Columns.Add(c)
        Next
        For Each c In {"ID_sv", "ID_lop_cu", "ID_lop_moi"}
            dt.Columns.Add(c, GetType(Integer))
        Next
        ' Row 1 is complete, for CS005 in the second class; row 2 is for CS004 and has no date.
        dt.Rows.Add("1", "2025-2026", "107/QĐ-CĐ", "01/10/2026", "Tự nguyện xin thôi học", "2", "CS005", "", PolicyData.ID_sv(4), PolicyData.ID_lop2, 0)
        dt.Rows.Add("1", "2025-2026", "108/QĐ-CĐ", "", "Tự nguyện xin thôi học", "2", "CS004", "", PolicyData.ID_sv(3), PolicyData.ID_lop2, 0)
        Try
            Using m As New Messages(), f As New frmQuyetDinhThoiHocImportExcel
                f.Show()
                f.grdViewQuyetDinh.DataSource = dt.DefaultView
                ' The save keeps the first decision and fails on the second, and Import reports
                ' True.
                f.cmdSave.PerformClick()
                Assert.Equal(1, PolicyData.Dem("SELECT COUNT(*) FROM svQuyetDinhThoiHoc WHERE So_qd IN ('107/QĐ-CĐ', '108/QĐ-CĐ')"))
                Assert.True(f.Import)
            End Using
        Finally
            UDB.ExecuteSQL("DELETE FROM svQuyetDinhThoiHocChiTiet WHERE ID_qd IN (SELECT ID_qd FROM svQuyetDinhThoiHoc WHERE So_qd IN ('107/QĐ-CĐ', '108/QĐ-CĐ'))")
            UDB.ExecuteSQL("DELETE FROM svQuyetDinhThoiHoc WHERE So_qd IN ('107/QĐ-CĐ', '108/QĐ-CĐ')")
            ' Both students of the second class are made active again.
            UDB.ExecuteSQL("UPDATE svDanhSach SET Active = 1 WHERE ID_lop = @lop", "@lop", PolicyData.ID_lop2)
        End Try
    End Sub

    <Fact>
    Public Sub Reward_decisions_are_made_with_their_students_printed_and_deleted()
        PolicyData.Ensure()
        Dim frm = CType(MainWindow.OpenScreen(228), frmKhenThuongList)
        Using m As New Messages()
            PolicyData.ChonHe(frm.HeKhoaKhoaLop1)
            ' The search dialog answers with CS001 and CS003. An empty save is refused; the fields
            ' are then filled, the students added and the decision saved.
            Using tim As New TimSinhVien(PolicyData.Ma(1, 3)),
                  kt As New KhiMo(Of frmKhenThuong)(Sub(f)
                                                         f.cmdSave.PerformClick()
                                                         Assert.Equal("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", m.Last)
                                                         f.cmbHoc_ky.SelectedValue = 1
                                                         f.txtSo_QD.Text = "55/QĐ-KT"
                                                         f.dtmNgay_QD.Checked = True
                                                         f.dtmNgay_QD.Value = New Date(2025, 12, 25)
                                                         Assert.Equal("25/12/2025", f.dtmNgay_QD.Text)
                                                         f.cmbID_cap.SelectedValue = PolicyData.ID_cap
                                                         f.cmbID_loai_kt.SelectedValue = PolicyData.ID_loai_kt
                                                         f.txtHinh_thuc.Text = "Giấy khen của Hiệu trưởng và tiền thưởng"
                                                         f.cmdAdd.PerformClick()
                                                         f.cmdSave.PerformClick()
                                                     End Sub)
                frm.cmdAdd.PerformClick()
                Assert.Empty(kt.Loi)
            End Using
            Dim id As Integer = CInt(UDB.ExecuteScalar("SELECT ID_khen_thuong FROM svKhenThuong WHERE So_QD = '55/QĐ-KT'"))
            ' Two students are on the decision, the grid shows 2, and filtering by the reward type
            ' keeps both.
            Assert.Equal(2, PolicyData.Dem("SELECT COUNT(*) FROM svKhenThuongSinhVien WHERE ID_khen_thuong = @id", "@id", id))
            Dim dv As DataView = frm.grdViewKhenthuong.DataSource
            Assert.Equal(2, dv.Count)
            frm.cmbID_loai_kt.SelectedValue = PolicyData.ID_loai_kt
            Assert.Equal(2, dv.Count)

            PolicyData.In_ra("DanhsachSinhVienQuyetDinhKhenThuong", 2, Sub() frm.cmdPrintDanhSach.PerformClick(), Nothing, {"Ho_ten", "Ten_lop", "Loai_khen_thuong", "Hinh_thuc"})
            PolicyData.In_ra("DanhsachSinhVienQuyetDinhKhenThuong", 2, Sub() frm.cmdPrintQD.PerformClick(), Nothing, {"Ho_ten", "Ten_lop", "Loai_khen_thuong", "Hinh_thuc"})

            ' Yes confirms the delete question.
            m.Answer = MsgBoxResult.Yes
            frm.cmdDelete.PerformClick()
            Assert.Equal(0, PolicyData.Dem("SELECT COUNT(*) FROM svKhenThuongSinhVien WHERE ID_khen_thuong = @id", "@id", id))
        End Using
    End Sub

    <Fact>
    Public Sub Discipline_decisions_are_made_with_their_students_printed_and_deleted()
        PolicyData.Ensure()
        Dim frm = CType(MainWindow.OpenScreen(229), frmKyLuatList)
        Using m As New Messages()
            PolicyData.ChonHe(frm.HeKhoaKhoaLop1)
            ' The search dialog answers with CS004 alone.
            Using tim As New TimSinhVien(PolicyData.Ma(4)),
                  kl As New KhiMo(Of frmKyLuat)(Sub(f)
                                                     f.cmdSave.PerformClick()
                                                     Assert.Equal("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", m.Last)
                                                     f.cmbHoc_ky.SelectedValue = 1
                                                     f.txtSo_QD.Text = "07/QĐ-KL"
                                                     f.dtmNgay_QD.Checked = True
                                                     f.cmbID_cap.SelectedValue = PolicyData.ID_cap
                                                     f.cmbID_hanh_vi.SelectedValue = PolicyData.ID_hanh_vi
                                                     f.cmbID_xu_ly.SelectedValue = PolicyData.ID_xu_ly
                                                     f.txtNoi_dung.Text = "Mang tài liệu vào phòng thi"
                                                     f.cmdAdd.PerformClick()
                                                     f.cmdSave.PerformClick()
                                                 End Sub)
                frm.cmdAdd.PerformClick()
                Assert.Empty(kl.Loi)
            End Using
            Dim id As Integer = CInt(UDB.ExecuteScalar("SELECT ID_ky_luat FROM svKyLuat WHERE So_QD = '07/QĐ-KL'"))
            Assert.Equal(1, PolicyData.Dem("SELECT COUNT(*) FROM svKyLuatSinhVien WHERE ID_ky_luat = @id", "@id", id))
            Dim dv As DataView = frm.grdViewLop.DataSource
            Assert.Equal(1, dv.Count)
            ' Sửa: the decision, not lifted, opens and saves its change.
            Using kl As New KhiMo(Of frmKyLuat)(Sub(f)
                                                     ' The existing decision opens with its date box
                                                     ' checked.
                                                     Assert.True(f.dtmNgay_QD.Checked)
                                                     f.txtNoi_dung.Text = "Sử dụng điện thoại di động trong phòng thi kết thúc học phần"
                                                     f.cmdSave.PerformClick()
                                                     f.Close()
                                                 End Sub)
                frm.cmdEdit.PerformClick()
                Assert.Equal(1, kl.Lan)
                Assert.Empty(kl.Loi)
            End Using
            Assert.Equal("Sử dụng điện thoại di động trong phòng thi kết thúc học phần", UDB.ExecuteScalar("SELECT Noi_dung FROM svKyLuat WHERE ID_ky_luat = @id", "@id", id))

            PolicyData.In_ra("DanhsachSinhVienQuyetDinhKyLuat", 1, Sub() frm.cmdIn_ds.PerformClick(), Nothing, {"Ho_ten", "Ten_lop", "Noi_dung"})
            PolicyData.In_ra("DanhsachSinhVienQuyetDinhKyLuat", 1, Sub() frm.cmdIn_QD.PerformClick(), Nothing, {"Ho_ten", "Ten_lop", "Noi_dung"})

            ' This screen's delete question is answered with Ok rather than Yes.
            m.Answer = MsgBoxResult.Ok
            frm.cmdDelete.PerformClick()
            Assert.Equal(0, PolicyData.Dem("SELECT COUNT(*) FROM svKyLuat WHERE ID_ky_luat = @id", "@id", id))
        End Using
    End Sub

    <Fact>
    Public Sub Discipline_is_lifted_from_the_list_and_then_said_to_be_lifted()
        PolicyData.Ensure()
        Dim frm = CType(MainWindow.OpenScreen(229), frmKyLuatList)
        ' The term and year come from the screen's combos, so the search lists this decision.
        Dim id As Integer = UDB.InsertIdentity("INSERT INTO svKyLuat (So_QD, Ngay_QD, Hoc_ky, Nam_hoc, ID_hanh_vi, ID_xu_ly, ID_cap) VALUES ('08/QĐ-KL', '2026-03-02', @hk, @nh, @hv, @xl, @cap)",
                                               "@hk", frm.cmbHoc_ky.SelectedValue, "@nh", frm.cmbNam_hoc.Text, "@hv", PolicyData.ID_hanh_vi, "@xl", PolicyData.ID_xu_ly, "@cap", PolicyData.ID_cap)
        UDB.ExecuteSQL("INSERT INTO svKyLuatSinhVien (ID_ky_luat, ID_sv) VALUES (@id, @sv)", "@id", id, "@sv", PolicyData.ID_sv(4))
        ' The student's birth date is not entered: the list still shows the decision.
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Ngay_sinh = NULL WHERE ID_sv = @sv", "@sv", PolicyData.ID_sv(4))
        Try
            Using m As New Messages()
                PolicyData.ChonHe(frm.HeKhoaKhoaLop1)
                ' Tìm kiếm lists the decision put in after the screen opened, as the picker may already stand on the system.
                frm.cmdSearch.PerformClick()
                ' The lift dialog checks the box, sets a date and saves.
                Using xoa As New KhiMo(Of frmKyLuatXoaAn)(Sub(f)
                                                              f.chkXoa.Checked = True
                                                              f.dtmNgay_xoa.Checked = True
                                                              f.dtmNgay_xoa.Value = New Date(2026, 5, 4)
                                                              f.cmdSave.PerformClick()
                                                          End Sub)
                    frm.cmdXoa_an_ky_luat.PerformClick()
                    Assert.Equal(1, xoa.Lan)
                    Assert.Empty(xoa.Loi)
                End Using
                ' The grid shows the decision as lifted, and the database row carries the date.
                Assert.True(CBool(CType(frm.grdViewLop.DataSource, DataView)(0)("Xoa_ky_luat")))
                Assert.Equal(1, PolicyData.Dem("SELECT COUNT(*) FROM svKyLuatSinhVien WHERE ID_ky_luat = @id AND Xoa_ky_luat AND Ngay_xoa = '2026-05-04'", "@id", id))
                ' A second lift on the same decision is refused with its message.
                frm.cmdXoa_an_ky_luat.PerformClick()
                Assert.Equal("Đã xóa án kỷ luật rồi !", m.Last)
            End Using
        Finally
            frm.Close()
            ' Restores the birth date Ensure gave the fifth student, whose month is 1 + 4 = 5.
            UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Ngay_sinh = @ns WHERE ID_sv = @sv", "@ns", New Date(2007, 5, 25), "@sv", PolicyData.ID_sv(4))
            UDB.ExecuteSQL("DELETE FROM svKyLuatSinhVien WHERE ID_ky_luat = @id", "@id", id)
            UDB.ExecuteSQL("DELETE FROM svKyLuat WHERE ID_ky_luat = @id", "@id", id)
        End Try
    End Sub
End Class
