Imports System.IO
Imports System.Reflection
Imports GarviLin.Machine
Imports OfficeOpenXml
Imports UniStudent
Imports Xunit

''' <summary>
''' Enrolment (group 1, functions 211 to 218): import of students from Excel through the staging list, the
''' enrolment call with the documents handed in, classes, class assignment, student codes and photos,
''' on a training system, faculty, major and classes of the test's own put in by SQL.
''' </summary>
<Collection("UI")>
Public Class EnrolmentTests

    ''' <summary>
    ''' Holds the codes and identity keys of one set of reference rows: a training system, a
    ''' faculty, a major, a specialisation and two classes. Every test builds its own rows on these,
    ''' and TaoDuLieu creates them once and shares them through mDuLieu.
    ''' </summary>
    Private Class DuLieu
        Public Ma As String
        ''' <summary>
        ''' The ID_ fields take the identities that InsertIdentity returns and are passed on as
        ''' foreign keys. Khoa_hoc is the course year written on both classes; TaoDuLieu keeps it
        ''' between 60 and 89.
        ''' </summary>
        Public ID_he, ID_khoa, ID_nganh, ID_cn, ID_lop1, ID_lop2, Khoa_hoc As Integer
        ''' <summary>
        ''' Ten_he is also copied into every record ThemSinhVien writes, as He_nhap_hoc. Ten_lop1
        ''' and Ten_lop2 are Ma followed by A or B; the 214 test reuses Ten_lop1 as a name already
        ''' taken in the same major.
        ''' </summary>
        Public Ten_he, Ten_lop1, Ten_lop2 As String
    End Class

    ''' <summary>
    ''' Shared for the whole run, so the reference rows are inserted only once. A test that changes
    ''' one of them, as the 212 print test renames the training system, has to set it back, because
    ''' every later test reuses the same object.
    ''' </summary>
    Private Shared mDuLieu As DuLieu

    ''' <summary>
    ''' Later calls return the cached set untouched. The first call inserts the rows parent first:
    ''' faculty before major, major before specialisation, and all of them before the two classes.
    ''' Each insert takes the identity returned by the one before it as its key.
    ''' </summary>
    Private Shared Function TaoDuLieu() As DuLieu
        ' This early return also skips MainWindow.Main, so only the first call reaches it.
        If mDuLieu IsNot Nothing Then Return mDuLieu
        ' Called before any insert, so the first test to ask for data also has the main window
        ' ready for OpenScreen.
        MainWindow.Main()
        Dim d As New DuLieu
        ' Ma is "P3" plus the time of day down to the millisecond; at 14:05:09.123 it is
        ' "P3140509123". Codes, names and LIKE patterns all contain it, which keeps this run's
        ' rows apart from rows already in the database.
        d.Ma = "P3" & Date.Now.ToString("HHmmssfff")
        ' Mod binds tighter than +, so this is 60 + (second Mod 30), a value from 60 to 89. At
        ' second 47 it gives 60 + 17 = 77. Other tests use Khoa_hoc + 1, + 2 and + 100 for classes
        ' that must not share this year.
        d.Khoa_hoc = 60 + Date.Now.Second Mod 30
        d.Ten_he = "Cao đẳng " & d.Ma
        ' The name and value pairs after the SQL fill its @ parameters in turn. The integer
        ' returned becomes the new row's key.
        d.ID_he = UDB.InsertIdentity("INSERT INTO svHe(Ma_he, Ten_he) VALUES (@m, @t)", "@m", d.Ma, "@t", d.Ten_he)
        d.ID_khoa = UDB.InsertIdentity("INSERT INTO svKhoa(Ma_khoa, Ten_khoa) VALUES (@m, @t)", "@m", d.Ma, "@t", "Khoa CNTT " & d.Ma)
        ' The major points to the faculty through ID_khoa. Its name "Tin học " & Ma is the same
        ' text ThemSinhVien writes as Nganh_tuyen_sinh.
        d.ID_nganh = UDB.InsertIdentity("INSERT INTO svNganh(Ma_nganh, Ten_nganh, ID_khoa) VALUES (@m, @t, @k)", "@m", d.Ma, "@t", "Tin học " & d.Ma, "@k", d.ID_khoa)
        ' The specialisation points to the major. The 212, 214 and 215 tests pick it by ID_cn.
        d.ID_cn = UDB.InsertIdentity("INSERT INTO svChuyenNganh(Ma_chuyen_nganh, Chuyen_nganh, ID_nganh) VALUES (@m, @t, @n)", "@m", d.Ma, "@t", "Lập trình " & d.Ma, "@n", d.ID_nganh)
        d.Ten_lop1 = d.Ma & "A" : d.Ten_lop2 = d.Ma & "B"
        ' One statement serves both classes. Each class gets a quota of 40 in So_sv, which the 212
        ' placement test later expects unchanged.
        Dim sqlLop = "INSERT INTO svLop(Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_nganh, ID_chuyen_nganh, Nien_khoa, So_sv) VALUES (@t, @h, @k, @kh, @n, @c, '2026-2029', 40)"
        ' Both classes share the system, faculty, course year, major and specialisation, so a
        ' filter on any of these lists both.
        d.ID_lop1 = UDB.InsertIdentity(sqlLop, "@t", d.Ten_lop1, "@h", d.ID_he, "@k", d.ID_khoa, "@kh", d.Khoa_hoc, "@n", d.ID_nganh, "@c", d.ID_cn)
        d.ID_lop2 = UDB.InsertIdentity(sqlLop, "@t", d.Ten_lop2, "@h", d.ID_he, "@k", d.ID_khoa, "@kh", d.Khoa_hoc, "@n", d.ID_nganh, "@c", d.ID_cn)
        ' The cache is set only after every insert has succeeded. If one of them throws, the next
        ' call starts again with a new Ma.
        mDuLieu = d
        Return d
    End Function

    ' A student of the test's training system, not yet in a class (Nam_nhap_hoc: admission year).
    Private Shared Function ThemSinhVien(ByVal d As DuLieu, ByVal Ho_ten As String, ByVal Gioi_tinh As Integer, Optional ByVal Ma_sv As String = "", Optional ByVal Nam As Integer = 0) As Integer
        ' Only SBD is derived: Ma, then the name's length, then the gender code. A name of 11
        ' characters with gender 1 gives Ma & "111", so two students with the same name length and
        ' gender share an SBD. Ma_sv defaults to an empty string rather than NULL, and the
        ' admission year to 0. The birth date and the score of 21.5 are the same for every
        ' student. The new ID_sv is returned.
        Return UDB.InsertIdentity("INSERT INTO svHoSoSinhVien(Ma_sv, SBD, Ho_ten, Ngay_sinh, ID_gioi_tinh, ID_he_nhap_hoc, He_nhap_hoc, ID_nganh_nhap_hoc, Nganh_tuyen_sinh, Nam_nhap_hoc, Tong_diem)" &
                                  " VALUES (@m, @s, @t, @n, @g, @h, @th, @ng, @tn, @nam, 21.5)",
                                  "@m", Ma_sv, "@s", d.Ma & Ho_ten.Length & Gioi_tinh, "@t", Ho_ten, "@n", New Date(2007, 5, 9), "@g", Gioi_tinh,
                                  "@h", d.ID_he, "@th", d.Ten_he, "@ng", d.ID_nganh, "@tn", "Tin học " & d.Ma, "@nam", Nam)
    End Function

    ''' <summary>
    ''' Links a student to a class with an active svDanhSach row. The 214 delete test needs such a
    ''' row to see the delete refused, and 216 and 218 find their students through their class.
    ''' </summary>
    Private Shared Sub VaoLop(ByVal ID_sv As Integer, ByVal ID_lop As Integer)
        UDB.ExecuteSQL("INSERT INTO svDanhSach(ID_sv, ID_lop, Active) VALUES (@s, @l, 1)", "@s", ID_sv, "@l", ID_lop)
    End Sub

    ' Runs act, while a timer drives the modal dialog T once it shows.
    Private Shared Sub KhiHien(Of T As Form)(ByVal drive As Action(Of T), ByVal act As Action)
        ' Set inside the tick handler and read after act returns; this is how the method knows the
        ' dialog was actually seen.
        Dim done As Boolean = False
        ' A Windows Forms timer ticks on the UI thread's message loop. It fires only while act is
        ' pumping messages, as a modal dialog's loop does, and then at most every 40 ms.
        Dim tm As New Timer With {.Interval = 40}
        AddHandler tm.Tick, Sub()
                                ' Takes the first open form of type T. If another such form is
                                ' already open, it may be driven instead of the new one.
                                Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault()
                                ' drive can pump messages itself, through message boxes or nested
                                ' dialogs. The done flag and the Stop keep a later tick from
                                ' driving the same form a second time.
                                If Not done AndAlso f IsNot Nothing AndAlso f.Visible Then
                                    done = True
                                    tm.Stop()
                                    ' drive runs while act is still blocked inside the dialog. It
                                    ' has to close the dialog, or press a button that does, or act
                                    ' never returns.
                                    drive(f)
                                End If
                            End Sub
        ' Started before act, because act blocks until the dialog it opens is closed.
        tm.Start()
        Try
            act()
        Finally
            ' Stopped and disposed in Finally, so a failing act leaves no timer that could drive
            ' dialogs of a later test.
            tm.Stop()
            tm.Dispose()
        End Try
        ' Checked after act has returned. A dialog that never appeared fails the test with T's
        ' name instead of passing silently.
        Assert.True(done, GetType(T).Name & " did not show")
    End Sub

    Private Shared Function Scalar(ByVal sql As String, ParamArray args() As Object) As String
        ' If turns a Nothing result (no row) into "". A NULL column comes back as DBNull, whose
        ' ToString is also "". The photo test relies on this when it expects "" for a student
        ' without a photo.
        Return If(UDB.ExecuteScalar(sql, args), "").ToString
    End Function

    ' ---------------------------------------------------------------- 211

    Private Shared Function TaoExcel(ByVal rows As Object()()) As String
        ' Ticks makes the name unique for each call in the temp folder. The file is not deleted
        ' here.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "p3import" & Date.Now.Ticks & ".xlsx")
        Using p As New ExcelPackage()
            Dim ws = p.Workbook.Worksheets.Add("DanhSach")
            ' Row 0 of rows is the header line the import matches columns by. Rows may have
            ' different lengths, and only their own cells are written.
            For r As Integer = 0 To rows.Length - 1
                For c As Integer = 0 To rows(r).Length - 1
                    ' EPPlus cells are 1-based, so row r, column c goes to cell (r + 1, c + 1).
                    ' Values keep their .NET type, so a date given as "05/09/2007" is a text cell,
                    ' not a date cell.
                    ws.Cells(r + 1, c + 1).Value = rows(r)(c)
                Next
            Next
            ' Written out inside the Using, before the package is disposed.
            p.SaveAs(New FileInfo(path))
        End Using
        Return path
    End Function

    ' Opens the file in the import screen as its Open button does after the file dialog, on its first sheet.
    Private Shared Sub MoFile(ByVal frm As frmChuyenDuLieu, ByVal path As String, ByVal Font As String)
        ' Reflection sets the form's private field. If no instance field of that name exists,
        ' GetField returns Nothing and SetValue throws a NullReferenceException.
        GetType(frmChuyenDuLieu).GetField("xlsFile", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(frm, path)
        ' Names the encoding the sheet's text is converted from. Most tests pass "Unicode"; the
        ' sheet-picking test passes "TCVN3 (ABC)".
        frm.cmbFont.Text = Font
        ' Reads the workbook's sheet names from the file just set. Its SheetName and SheetName1
        ' columns go to FillCombo as the combo's two columns.
        Dim sheets = New GarviLin.UniLibrary.ExportToExcel().GetSheetNameTable(path)
        FillCombo(frm.cmbChonSheet, sheets.DefaultView, "SheetName", "SheetName1")
        ' The first sheet is selected. A Truoc action can change this before the update runs.
        frm.cmbChonSheet.SelectedIndex = 0
    End Sub

    ' 211's update from Excel on the file, after Truoc on the opened dialog if given: the message it ends with.
    Private Shared Function CapNhat(ByVal path As String, ByVal Font As String, Optional ByVal Truoc As Action(Of frmChuyenDuLieu) = Nothing) As String
        ' Screen 211 opens as the staging list. The import dialog itself is opened only by its
        ' cmdImport button, inside KhiHien below.
        Dim list As frmChuyenDuLieuList = CType(MainWindow.OpenScreen(211), frmChuyenDuLieuList)
        Try
            ' The Messages scope spans the whole dialog, so the message the update ends with is
            ' still there when Last is read.
            Using m As New Messages()
                KhiHien(Of frmChuyenDuLieu)(Sub(f)
                                                MoFile(f, path, Font)
                                                If Truoc IsNot Nothing Then Truoc(f)
                                                ' The update runs first and Close comes after it.
                                                ' Closing ends the modal loop, which lets
                                                ' cmdImport.PerformClick return.
                                                f.cmdUpdate.PerformClick()
                                                f.Close()
                                            End Sub, Sub() list.cmdImport.PerformClick())
                ' The value is taken before the Using disposes and before Finally closes the list.
                Return m.Last
            End Using
        Finally
            ' Runs even when an assertion inside drive throws, so a failing test does not leave
            ' screen 211 open for the next one.
            list.Close()
        End Try
    End Function

    ' Opens the file as MoFile does, then imports.
    Private Shared Sub NhapFile(ByVal frm As frmChuyenDuLieu, ByVal path As String, ByVal Font As String)
        MoFile(frm, path, Font)
        ' Imports into the staging table, where CapNhat's cmdUpdate writes to the student records
        ' instead.
        frm.cmdImportData.PerformClick()
    End Sub

    <Fact>
    Public Sub Import_brings_Excel_rows_through_the_staging_list_into_student_records_and_lists_the_failed_rows()
        ' The sheet's third data row has a day and month that make no valid date under dd/MM. It
        ' is the row expected among the failures and missing from the staging list.
        Dim d = TaoDuLieu()
        Dim path = TaoExcel({New Object() {"Ma_sv", "Ho_ten", "Ngay_sinh", "ID_gioi_tinh", "SBD", "Lop", "Email"},
                             New Object() {"", "Nguyễn Văn Nhập " & d.Ma, "05/09/2007", "0", d.Ma & "N1", "K60", "an@x.vn"},
                             New Object() {"", "Trần Thị Học " & d.Ma, "12/01/2007", "1", d.Ma & "N2", "K60", ""},
                             New Object() {"", "Lê Sai Ngày " & d.Ma, "31/02/2007", "0", d.Ma & "N3", "K60", ""}})
        Dim list As frmChuyenDuLieuList = CType(MainWindow.OpenScreen(211), frmChuyenDuLieuList)
        ' The form name given to Messages is the one asserted in m.Closed below. Answer Yes is set
        ' before the import starts, so the question asked during it gets that answer.
        Using m As New Messages("frmChuyenDuLieuErr")
            m.Answer = MsgBoxResult.Yes
            KhiHien(Of frmChuyenDuLieu)(Sub(f) NhapFile(f, path, "Unicode"), Sub() list.cmdImport.PerformClick())
            ' Shows that the list of failed rows was opened and closed during the import.
            Assert.Contains("frmChuyenDuLieuErr", m.Closed)
            Assert.Contains("Bạn đã nhập khẩu dữ liệu tạm !", m.Texts)
        End Using
        ' The staging grid's view now holds the imported rows; only their names are compared.
        Dim dv As DataView = CType(list.grdDanhSachSinhVien.DataSource, DataView)
        Dim ten = dv.Cast(Of DataRowView).Select(Function(r) r("Ho_ten").ToString).ToList
        Assert.Contains("Nguyễn Văn Nhập " & d.Ma, ten)
        Assert.Contains("Trần Thị Học " & d.Ma, ten)
        Assert.DoesNotContain("Lê Sai Ngày " & d.Ma, ten)

        ' With no training system chosen nothing moves; with it (and the year) the rows become students.
        Using m As New Messages()
            ' The year comes from this combo; it is 2026 in the records checked below.
            list.cmbNam_nhap_hoc.Text = "2026"
            ' SelectedIndex -1 leaves no training system, and the save must refuse.
            list.HeKhoaKhoaLop1.cmbID_he.SelectedIndex = -1
            list.cmdSave.PerformClick()
            Assert.Equal("Bạn phải chọn trình độ đào tạo !", m.Last)
            ' Picked by value; the second save then moves the two staged rows.
            list.HeKhoaKhoaLop1.cmbID_he.SelectedValue = d.ID_he
            list.cmdSave.PerformClick()
            Assert.Equal("Bạn đã chuyển dữ liệu thành công !", m.Last)
        End Using
        ' The LIKE pattern "%" & Ma finds the names ending in this run's code. Ordering by SBD
        ' puts N1 (the first sheet row) at index 0 and N2 at index 1.
        Dim dt = UDB.SelectTable("SELECT * FROM svHoSoSinhVien WHERE Ho_ten LIKE @t ORDER BY SBD", "@t", "%" & d.Ma)
        Assert.Equal(2, dt.Rows.Count)
        ' The text "05/09/2007" is read day first, so the stored date has day 5 and month 9.
        Assert.Equal(New Date(2007, 9, 5), CDate(dt.Rows(0)("Ngay_sinh")))
        Assert.Equal(d.ID_he, CInt(dt.Rows(0)("ID_he_nhap_hoc")))
        ' The second row's year comes from the combo, not from the sheet, and its gender code "1"
        ' is stored as 1.
        Assert.Equal(2026, CInt(dt.Rows(1)("Nam_nhap_hoc")))
        Assert.Equal(1, CInt(dt.Rows(1)("ID_gioi_tinh")))
        ' The moved rows leave the staging table, so none of this run's names remain in it.
        Assert.Equal("0", Scalar("SELECT COUNT(*) FROM svHoSoSinhVienTemp WHERE Ho_ten LIKE @t", "@t", "%" & d.Ma))
        list.Close()
    End Sub

    <Fact>
    Public Sub Update_from_Excel_changes_the_records_found_by_student_code_and_keeps_blank_cells()
        Dim d = TaoDuLieu()
        ' Gets Ma & "U1" as its code, which is the key the sheet's row is matched by.
        Dim id = ThemSinhVien(d, "Tạ Cập Nhật", 0, d.Ma & "U1")
        ' The old values are set first, so the update can be seen to replace one of them and keep
        ' the other.
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Email = 'cu@x.vn', Dienthoai_canhan = '0900' WHERE ID_sv = @s", "@s", id)
        ' The Dienthoai_canhan cell is blank, and the date is text in dd/MM/yyyy.
        Dim path = TaoExcel({New Object() {"Ma_sv", "Email", "Dienthoai_canhan", "Ngay_sinh"},
                             New Object() {d.Ma & "U1", "moi@x.vn", "", "15/04/2005"}})
        Assert.Equal("Bạn đã cập nhật dữ liệu thành công !", CapNhat(path, "Unicode"))
        ' The sheet's Email replaces the old one.
        Assert.Equal("moi@x.vn", Scalar("SELECT Email FROM svHoSoSinhVien WHERE ID_sv = @s", "@s", id))
        ' The blank phone cell leaves the old "0900" in place.
        Assert.Equal("0900", Scalar("SELECT Dienthoai_canhan FROM svHoSoSinhVien WHERE ID_sv = @s", "@s", id))
        ' The date text is read day first, giving day 15 and month 4.
        Assert.Equal(New Date(2005, 4, 15), CDate(UDB.ExecuteScalar("SELECT Ngay_sinh FROM svHoSoSinhVien WHERE ID_sv = @s", "@s", id)))
    End Sub

    ' A row whose statement fails is told of, not reported as updated.
    <Fact>
    Public Sub Update_from_Excel_tells_of_the_rows_it_could_not_write()
        Dim d = TaoDuLieu()
        ' The student the sheet's single row points to by code.
        ThemSinhVien(d, "Tạ Khoa Lỗi", 0, d.Ma & "U3")
        ' The staging list has a faculty name column; the student record has none, so the row's update fails.
        Dim path = TaoExcel({New Object() {"Ma_sv", "Khoa_nhap_hoc"},
                             New Object() {d.Ma & "U3", "Khoa CNTT " & d.Ma}})
        ' Only the beginning of the message is compared; its count is 1, for the sheet's one row.
        Assert.StartsWith("Có 1 dòng dữ liệu cập nhật không thành công", CapNhat(path, "Unicode"))
    End Sub

    ' A sheet picked after the preview is turned from its font into Unicode too.
    <Fact>
    Public Sub Update_from_Excel_converts_the_sheet_picked_after_the_preview()
        Dim d = TaoDuLieu()
        ' Gets code Ma & "U4"; both sheets below point to it.
        Dim id = ThemSinhVien(d, "Tạ Đổi Trang", 0, d.Ma & "U4")
        ' "Nguyễn Văn Đức" in TCVN3, on two sheets.
        Dim Tcvn3 = "Nguy" & ChrW(&HD4) & "n V" & ChrW(&HA8) & "n " & ChrW(&HA7) & ChrW(&HF8) & "c"
        ' Built by hand rather than with TaoExcel, because TaoExcel writes only one sheet.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "p3sheets" & Date.Now.Ticks & ".xlsx")
        Using p As New ExcelPackage()
            ' Both sheets hold the same row, so the expected name comes out whichever sheet is
            ' written, as long as its text is converted.
            For Each Ten In {"Trang1", "Trang2"}
                Dim ws = p.Workbook.Worksheets.Add(Ten)
                ws.Cells(1, 1).Value = "Ma_sv" : ws.Cells(1, 2).Value = "Ho_ten"
                ws.Cells(2, 1).Value = d.Ma & "U4" : ws.Cells(2, 2).Value = Tcvn3
            Next
            p.SaveAs(New FileInfo(path))
        End Using
        ' CapNhat runs the Truoc action after opening the file and before cmdUpdate.
        Assert.Equal("Bạn đã cập nhật dữ liệu thành công !", CapNhat(path, "TCVN3 (ABC)", Sub(f)
                                                                                              ' Opens the preview, and the next line closes it.
                                                                                              ' The sheet is picked only afterwards, so the
                                                                                              ' conversion has to reach a sheet chosen after a
                                                                                              ' preview.
                                                                                              f.cmdViewData.PerformClick()
                                                                                              Application.OpenForms.OfType(Of frmChuyenDuLieuView)().First().Close()
                                                                                              f.cmbChonSheet.SelectedIndex = 1
                                                                                          End Sub))
        ' The record's name is read back already converted.
        Assert.Equal("Nguyễn Văn Đức", Scalar("SELECT Ho_ten FROM svHoSoSinhVien WHERE ID_sv = @s", "@s", id))
    End Sub

    <Fact>
    Public Sub Import_turns_TCVN3_and_VNI_text_into_Unicode()
        ' A table built in memory. Convert_font is called directly, without any screen.
        Dim dt As New DataTable
        dt.Columns.Add("Ho_ten", GetType(String))
        ' An integer column next to the text one. The calls below must still return True on a
        ' table that also has a non-text column.
        dt.Columns.Add("So", GetType(Integer))
        ' "Nguyễn Văn Đức" in TCVN3 (bytes shown as Windows-1252) and "Trường Hà Nội" in VNI Windows.
        dt.Rows.Add("Nguy" & ChrW(&HD4) & "n V" & ChrW(&HA8) & "n " & ChrW(&HA7) & ChrW(&HF8) & "c", 1)
        ' Convert_font changes the table in place and reports by its return value. True is
        ' expected for the encoding names it knows.
        Assert.True(GarviLin.UniLibrary.Convert_font("TCVN3 (ABC)", dt))
        Assert.Equal("Nguyễn Văn Đức", dt.Rows(0)("Ho_ten"))
        ' The same cell is reused for the second encoding, overwriting the text converted above.
        dt.Rows(0)("Ho_ten") = "Tr" & ChrW(&HF6) & ChrW(&HF4) & ChrW(&HF8) & "ng Ha" & ChrW(&HF8) & " No" & ChrW(&HE4) & "i QUYE" & ChrW(&HC1) & "T"
        Assert.True(GarviLin.UniLibrary.Convert_font("VNI Windows", dt))
        Assert.Equal("Trường Hà Nội QUYẾT", dt.Rows(0)("Ho_ten"))
        ' An encoding name it does not know gives False.
        Assert.False(GarviLin.UniLibrary.Convert_font("Wingdings", dt))
    End Sub

    ' ---------------------------------------------------------------- 212, 213

    <Fact>
    Public Sub Enrolment_call_records_the_registration_and_the_documents_handed_in_and_prints_them()
        Dim d = TaoDuLieu()
        ' Each 212 test gives its students an admission year that no other test in this class uses
        ' (2016 to 2030), so the year filter lists only them.
        Dim Nam As Integer = 2020
        Dim idA = ThemSinhVien(d, "Phạm Gọi An", 0, "", Nam)
        Dim idB = ThemSinhVien(d, "Nguyễn Thị Thanh Nguyên", 1, "", Nam)
        ' A training system as long as a real one (the summary's title wraps), on the system's list and on A's record.
        Dim He = "Cao đẳng vừa làm vừa học liên thông từ Trung cấp"
        ' Set back to d.Ten_he at the end of the test, because later tests share this training
        ' system through mDuLieu.
        UDB.ExecuteSQL("UPDATE svHe SET Ten_he = @t WHERE ID_he = @h", "@t", He, "@h", d.ID_he)
        ' B has the 11-digit phone and the smaller SBD, so B sorts first in the printed lists.
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Nganh_tuyen_sinh = 'Công nghệ thông tin', Dienthoai_canhan = '09123456789', SBD = '02012345' WHERE ID_sv = @s", "@s", idB)
        ' A has the 10-digit phone. A's He_nhap_hoc becomes the long name, matching the renamed
        ' system.
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Dienthoai_canhan = '0912345678', SBD = '02012346', He_nhap_hoc = @t WHERE ID_sv = @s", "@t", He, "@s", idA)
        ' B's receipts: two paid (2 000 000 in all), one cancelled and one paid back, which do not count; A has none.
        UDB.ExecuteSQL("INSERT INTO svBienLaiThu(So_phieu, ID_sv, Loai, So_tien_thu_chi, Ngay_thu, Huy_phieu) VALUES ('PT1', @s, 1, 1500000, '2026-09-03', 0)," &
                       " ('PT2', @s, 1, 500000, '2026-09-04', 0), ('PT3', @s, 1, 700000, '2026-09-04', 1), ('PC1', @s, 0, 300000, '2026-09-05', 0)", "@s", idB)
        ' The admission files that became A and B: B's fee was paid, A's not.
        UDB.ExecuteSQL("INSERT INTO svHoSoTuyenSinh(Ho_ten, ID_sv, Nop_le_phi) VALUES ('Phạm Gọi An', @a, 0), ('Nguyễn Thị Thanh Nguyên', @b, 1)", "@a", idA, "@b", idB)
        ' Two documents for the test's system, both mandatory, in groups 1 and 2. Only the first
        ' is ticked below, so exactly one svHoSoNop row is expected for A.
        Dim idGT1 = UDB.InsertIdentity("INSERT INTO svLoaiGiayTo(Ma_giay_to, Ten_giay_to, ID_he, STT, Bat_buoc, Nhom) VALUES ('HB', 'Học bạ THPT', @h, 1, 1, 1)", "@h", d.ID_he)
        Dim idGT2 = UDB.InsertIdentity("INSERT INTO svLoaiGiayTo(Ma_giay_to, Ten_giay_to, ID_he, STT, Bat_buoc, Nhom) VALUES ('KS', 'Giấy khai sinh', @h, 2, 1, 2)", "@h", d.ID_he)
        ' Screen 212 comes back as the enrolment call form; its list stays empty until a year is
        ' chosen and cmdRefresh is pressed.
        Dim frm As frmGoiNhapHocHoSo = CType(MainWindow.OpenScreen(212), frmGoiNhapHocHoSo)
        Using m As New Messages()
            frm.cmbNam_nhap_hoc.Text = Nam.ToString
            frm.cmdRefresh.PerformClick()
            Dim dv As DataView = CType(frm.grdDanhSachSinhVien.DataSource, DataView)
            ' Only A and B have the year 2020.
            Assert.Equal(2, dv.Count)
            ' A's index in the view, used as a grid row index. This works because the grid shows
            ' the rows in the view's order.
            Dim i = dv.Cast(Of DataRowView).ToList.FindIndex(Function(r) CInt(r("ID_sv")) = idA)
            ' A column's cells of A and B, as the grid shows them.
            Dim O = Function(cot As String) {idA, idB}.Select(Function(s) frm.grdDanhSachSinhVien.Rows(dv.Cast(Of DataRowView).ToList.FindIndex(Function(r) CInt(r("ID_sv")) = s)).Cells(cot).FormattedValue.ToString)
            ' Số tiền: what the student paid on the receipts, empty with none.
            Assert.Equal({"", "2000000"}, O("So_tien"))
            ' Nộp lệ phí: as ticked on the admission file.
            Assert.Equal({"False", "True"}, O("Nop_le_phi"))
            ' Making a cell of A's row current loads A into the entry controls and fills the
            ' documents grid.
            frm.grdDanhSachSinhVien.CurrentCell = frm.grdDanhSachSinhVien.Rows(i).Cells("Ho_ten")
            ' The record's training system picks the documents to hand in.
            Dim gt As DataView = CType(frm.grdViewGiayTo.DataSource, DataView)
            Assert.Equal(2, gt.Count)
            ' With no level of education the call is refused.
            frm.cmbTrinhDo.SelectedIndex = -1
            frm.cmbTrinhDo.Text = ""
            frm.cmdSave.PerformClick()
            Assert.Equal("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", m.Last)
            ' cmbNganh is set by the major's code (d.Ma), not by its ID.
            frm.cmbTrinhDo.SelectedIndex = 0
            frm.cmbNganh.SelectedValue = d.Ma
            ' Unticked so the save prints nothing.
            frm.chkIn_phieu.Checked = False
            ' Read again rather than reusing gt, so the tick lands in the view the grid shows
            ' after the combos changed.
            gt = CType(frm.grdViewGiayTo.DataSource, DataView)
            ' Chon is set on the DataRow itself, not through a grid cell, so no cell edit has to
            ' be committed.
            gt.Cast(Of DataRowView).First(Function(r) CInt(r("ID_giay_to")) = idGT1).Row("Chon") = True
            frm.cmdSave.PerformClick()
            Assert.Equal("Thu giấy tờ thành công!", m.Last)
        End Using
        ' The save marks A as registered.
        Assert.Equal("1", Scalar("SELECT Dang_ky_hoc FROM svHoSoSinhVien WHERE ID_sv = @s", "@s", idA))
        Assert.Equal("1", Scalar("SELECT COUNT(*) FROM svHoSoNop WHERE ID_sv = @s AND ID_giay_to = @g", "@s", idA, "@g", idGT1))
        ' The unticked second document leaves no row.
        Assert.Equal("0", Scalar("SELECT COUNT(*) FROM svHoSoNop WHERE ID_sv = @s AND ID_giay_to = @g", "@s", idA, "@g", idGT2))
        ' The student's receipt, the two lists and the summary of documents, with the school's title of 263, as long as a real one.
        Tieu_de_263()
        Dim Truong = "TRƯỜNG CAO ĐẲNG KỸ THUẬT THỪA THIÊN HUẾ"
        ' Has no WHERE, so every BaoCaoTieuDe row gets the school title the prints below expect.
        UDB.ExecuteSQL("UPDATE BaoCaoTieuDe SET Tieu_de_ten_truong = @t", "@t", Truong)
        ' A is registered now; optAll lists registered students too.
        frm.optAll.Checked = True
        Dim ds As DataView = CType(frm.grdDanhSachSinhVien.DataSource, DataView)
        frm.grdDanhSachSinhVien.CurrentCell = frm.grdDanhSachSinhVien.Rows(ds.Cast(Of DataRowView).ToList.FindIndex(Function(r) CInt(r("ID_sv")) = idA)).Cells("Ho_ten")
        Assert.Equal("PhieuGoiNhapHoc:1:" & Truong, Ban_in(AddressOf frm.cmdPrintPhieu.PerformClick, "", Function(x) Mau(x) & SearchStatsTests.Cat(x, "Tieu_de_Ten_truong", "d_He_nhap_hoc")))
        ' A four-word name and a three-word branch print whole on their row, and an 8-digit SBD, the given name "Nguyên" and the
        ' receiver "Quản trị hệ thống" too; in mẫu 2 a 10- and an 11-digit phone and the enrolment date (stored with its clock time) too.
        ' B's Số tiền (B's SBD comes first), A's empty.
        Assert.Equal("PhieuGoiNhapHocDanhSach:2:" & Truong & "2000000,", Ban_in(AddressOf frm.cmdPrintDanSachMau1.PerformClick, "", Function(x) Mau(x) & SearchStatsTests.Cat(x, "d_SBD", "d_Ho_dem", "d_Ten", "d_Nganh_tuyen_sinh", "d_Ten_lop", "d_UserName_tiep_nhan", "d_So_tien") &
            String.Join(",", CType(x.C1Report1.DataSource.Recordset, DataTable).DefaultView.Cast(Of DataRowView).Select(Function(r) C1.C1Report.C1Report.TextOf(x.C1Report1.Fields("d_So_tien"), r, Nothing, 1, 1)))))
        Assert.Equal("PhieuGoiNhapHocDanhSachMau2:2:" & Truong, Ban_in(AddressOf frm.cmdPrintDanSachMau2.PerformClick, "", Function(x) Mau(x) & SearchStatsTests.Cat(x, "d_SBD", "d_Ho_ten", "d_He_nhap_hoc", "d_Nganh_tuyen_sinh", "d_Ten_lop", "d_Ngay_nhap_hoc", "d_Dienthoai_canhan")))
        ' The summary follows the search system picked here.
        frm.cmbID_he_search.SelectedValue = d.ID_he
        Assert.Equal("TongHopNopGiayTo", Ban_in(AddressOf frm.cmdPrintTongHop.PerformClick, "", Function(x) x.C1Prev.Document.DocumentName & SearchStatsTests.Cat(x, "Tieu_de_Ten_truong", "Tieu_de1", "d_SBD", "d_Ho_ten", "d_Nganh_tuyen_sinh")))
        frm.Close()
        ' Puts the short name back for the tests that follow. This is skipped if an assertion
        ' above fails.
        UDB.ExecuteSQL("UPDATE svHe SET Ten_he = @t WHERE ID_he = @h", "@t", d.Ten_he, "@h", d.ID_he)
    End Sub

    <Fact>
    Public Sub Enrolment_call_of_the_last_student_not_yet_registered_stores_its_documents()
        Dim d = TaoDuLieu()
        ' Two students of 2019, both not yet registered.
        ThemSinhVien(d, "Mai Cuối An", 0, "", 2019)
        ThemSinhVien(d, "Mai Cuối Bảo", 1, "", 2019)
        ' Every student of 2019 gets this Xếp loại. The filter picked below selects by it.
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Xep_loai_tot_nghiep = 'Khá' WHERE Nam_nhap_hoc = 2019")
        ' Optional (Bat_buoc 0), in group 3, and deleted in Finally, so later tests of the shared
        ' system do not list it.
        Dim idGT = UDB.InsertIdentity("INSERT INTO svLoaiGiayTo(Ma_giay_to, Ten_giay_to, ID_he, STT, Bat_buoc, Nhom) VALUES ('CB', 'Căn cước', @h, 3, 0, 3)", "@h", d.ID_he)
        Dim frm As frmGoiNhapHocHoSo = CType(MainWindow.OpenScreen(212), frmGoiNhapHocHoSo)
        Try
            frm.cmbNam_nhap_hoc.Text = "2019"
            frm.cmdRefresh.PerformClick()
            ' Lists only the students not yet registered.
            frm.optChua.Checked = True
            ' A second filter, on the Xếp loại the save then changes to Giỏi.
            frm.cmbTrinhDo_search.SelectedIndex = 1
            Dim dv As DataView = CType(frm.grdDanhSachSinhVien.DataSource, DataView)
            ' The last row of the view. Once it is registered, it is no longer listed under
            ' optChua.
            frm.grdDanhSachSinhVien.CurrentCell = frm.grdDanhSachSinhVien.Rows(dv.Count - 1).Cells("Ho_ten")
            ' The ID is read before the save, while the row is still in the view.
            Dim id = CInt(dv(dv.Count - 1)("ID_sv"))
            frm.cmbTrinhDo.SelectedIndex = 0
            frm.chkIn_phieu.Checked = False
            ' No current cell is left in the documents grid, so no cell edit is open while Chon is
            ' set on its row.
            frm.grdViewGiayTo.CurrentCell = Nothing
            CType(frm.grdViewGiayTo.DataSource, DataView).Cast(Of DataRowView).First(Function(r) CInt(r("ID_giay_to")) = idGT).Row("Chon") = True
            Using m As New Messages()
                frm.cmdSave.PerformClick()
                ' The whole list of messages is compared, so this one message must be the only one
                ' shown during the save.
                Assert.Equal({"Thu giấy tờ thành công!"}, m.Texts)
            End Using
            Assert.Equal("1", Scalar("SELECT COUNT(*) FROM svHoSoNop WHERE ID_sv = @s AND ID_giay_to = @g", "@s", id, "@g", idGT))
        Finally
            frm.Close()
            ' Deleted even if an assertion fails.
            UDB.ExecuteSQL("DELETE FROM svLoaiGiayTo WHERE ID_giay_to = @g", "@g", idGT)
        End Try
    End Sub

    <Fact>
    Public Sub Enrolment_call_clears_an_emptied_note_and_keeps_a_paper_given_back()
        Dim d = TaoDuLieu()
        ' Has no Ma_sv and the admission year 2021, which only this test uses.
        Dim id = ThemSinhVien(d, "Đỗ Trả Cúc", 1, "", 2021)
        Dim idGT = UDB.InsertIdentity("INSERT INTO svLoaiGiayTo(Ma_giay_to, Ten_giay_to, ID_he, STT, Bat_buoc, Nhom) VALUES ('BS', 'Bằng tốt nghiệp', @h, 4, 0, 4)", "@h", d.ID_he)
        ' An earlier handing-in of this document: it has a note and is already given back (Da_tra
        ' 1, with the date and the person).
        UDB.ExecuteSQL("INSERT INTO svHoSoNop (ID_sv, ID_giay_to, Ghi_chu_nop, Da_tra, Ngay_tra, Nguoi_tra) VALUES (@s, @g, 'Bản sao', 1, '2026-01-05', 'admin')", "@s", id, "@g", idGT)
        Dim frm As frmGoiNhapHocHoSo = CType(MainWindow.OpenScreen(212), frmGoiNhapHocHoSo)
        Try
            frm.cmbNam_nhap_hoc.Text = "2021"
            frm.cmdRefresh.PerformClick()
            ' Row 0 is this test's only student for 2021.
            frm.grdDanhSachSinhVien.CurrentCell = frm.grdDanhSachSinhVien.Rows(0).Cells("Ho_ten")
            frm.cmbTrinhDo.SelectedIndex = 0
            frm.chkIn_phieu.Checked = False
            ' Cleared for the same reason as in the test before: no cell edit is open while the
            ' row is changed.
            frm.grdViewGiayTo.CurrentCell = Nothing
            ' The paper's note emptied; the paper was given back in 224.
            Dim r = CType(frm.grdViewGiayTo.DataSource, DataView).Cast(Of DataRowView).First(Function(x) CInt(x("ID_giay_to")) = idGT)
            ' The existing note is shown in the grid before it is emptied.
            Assert.Equal("Bản sao", r("Ghi_chu_nop"))
            ' An empty string, not NULL. The row read back must show "".
            r.Row("Ghi_chu_nop") = ""
            Using m As New Messages()
                frm.cmdSave.PerformClick()
                Assert.Equal({"Thu giấy tờ thành công!"}, m.Texts)
            End Using
            Dim n = UDB.SelectTable("SELECT Ghi_chu_nop, Da_tra FROM svHoSoNop WHERE ID_sv = @s AND ID_giay_to = @g", "@s", id, "@g", idGT).Rows(0)
            ' ToString turns a NULL into "" as well, so this passes whether the emptied note is
            ' stored as "" or as NULL.
            Assert.Equal("", n("Ghi_chu_nop").ToString)
            ' The save kept the given-back flag.
            Assert.True(CBool(n("Da_tra")))
        Finally
            frm.Close()
            UDB.ExecuteSQL("DELETE FROM svLoaiGiayTo WHERE ID_giay_to = @g", "@g", idGT)
        End Try
    End Sub

    <Fact>
    Public Sub Enrolment_call_search_to_a_date_lists_the_students_received_that_day()
        Dim d = TaoDuLieu()
        Dim id = ThemSinhVien(d, "Lý Ngày Nhận", 0, "", 2030)
        ' The reception time is set to 10:30 on the day the filter uses as both its start and its
        ' end, so the filter has to include times after the start of that day.
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Dang_ky_hoc = 1, UserName_tiep_nhan = 'admin', Ngay_nhap_hoc = @n WHERE ID_sv = @s", "@n", New Date(2026, 9, 3, 10, 30, 0), "@s", id)
        Dim frm As frmGoiNhapHocHoSo = CType(MainWindow.OpenScreen(212), frmGoiNhapHocHoSo)
        Try
            ' Whether the system has documents depends on the tests run before: a box about it is answered.
            Using m As New Messages()
                frm.cmbNam_nhap_hoc.Text = "2030"
                frm.cmdRefresh.PerformClick()
                frm.dtpNhap_hoc_tu_ngay.Value = New Date(2026, 9, 3)
                ' Each date picker's value is set before it is ticked, so the filter takes effect
                ' with the right date.
                frm.dtpNhap_hoc_tu_ngay.Checked = True
                frm.dtpNhap_hoc_den_ngay.Value = New Date(2026, 9, 3)
                frm.dtpNhap_hoc_den_ngay.Checked = True
                frm.optAll.Checked = True
                ' Only this test's student for 2030 has that reception day.
                Assert.Equal(1, CType(frm.grdDanhSachSinhVien.DataSource, DataView).Count)
            End Using
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Enrolment_call_places_students_in_the_class_until_it_is_full()
        Dim d = TaoDuLieu()
        Dim ids = {ThemSinhVien(d, "Lâm Xếp Một", 0, "", 2018), ThemSinhVien(d, "Lâm Xếp Hai", 1, "", 2018)}
        ' Its own class with a quota of 40 in So_sv, checked after the placements.
        Dim lop = UDB.InsertIdentity("INSERT INTO svLop(Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_nganh, ID_chuyen_nganh, Nien_khoa, So_sv) VALUES (@t, @h, @k, @kh, @n, @c, '2026-2029', 40)",
                                     "@t", d.Ma & "X", "@h", d.ID_he, "@k", d.ID_khoa, "@kh", d.Khoa_hoc, "@n", d.ID_nganh, "@c", d.ID_cn)
        ' The unit whose students must have paid before they are placed: both have a receipt; a third has only a cancelled one and one
        ' paid back, and is refused.
        Dim idC = ThemSinhVien(d, "Lâm Chưa Nộp", 0, "", 2018)
        ' PT4 and PT5 are valid receipts for the first two students. C has only a cancelled
        ' receipt (Huy_phieu 1) and a payout (Loai 0).
        UDB.ExecuteSQL("INSERT INTO svBienLaiThu(So_phieu, ID_sv, Loai, So_tien_thu_chi, Huy_phieu) VALUES ('PT4', @a, 1, 800000, 0), ('PT5', @b, 1, 800000, 0)," &
                       " ('PT6', @c, 1, 800000, 1), ('PC2', @c, 0, 800000, 0)", "@a", ids(0), "@b", ids(1), "@c", idC)
        ' The in-memory unit and the stored parameter are both saved before the change, and both
        ' are restored in Finally.
        Dim don_vi As String = mdlCommon.gDon_vi_su_dung
        Dim tham_so = Scalar("SELECT Gia_tri FROM htThamSoHeThong WHERE ID_tham_so = 'Don_vi_su_dung'")
        ' The form may read either the in-memory unit or the stored parameter, so both are set to
        ' the same value.
        mdlCommon.gDon_vi_su_dung = "IXVIZO"
        UDB.ExecuteSQL("UPDATE htThamSoHeThong SET Gia_tri = 'IXVIZO' WHERE ID_tham_so = 'Don_vi_su_dung'")
        Dim frm As frmGoiNhapHocHoSo = CType(MainWindow.OpenScreen(212), frmGoiNhapHocHoSo)
        Try
            Using m As New Messages()
                frm.cmbNam_nhap_hoc.Text = "2018"
                frm.cmdRefresh.PerformClick()
                frm.optAll.Checked = True
                Dim ds As DataView = CType(frm.grdDanhSachSinhVien.DataSource, DataView)
                ' Under this unit the grid shows the Da_nop_tien column.
                Assert.True(frm.grdDanhSachSinhVien.Columns("Da_nop_tien").Visible)
                ' The column is read in the order first, second, C: the two paid and C did not.
                Assert.Equal({True, True, False}, {ids(0), ids(1), idC}.Select(Function(s) CBool(frm.grdDanhSachSinhVien.Rows(ds.Cast(Of DataRowView).ToList.FindIndex(Function(r) CInt(r("ID_sv")) = s)).Cells("Da_nop_tien").Value)))
                ' The two paid students come first, and C last.
                For Each id In ids.Concat({idC})
                    Dim dv As DataView = CType(frm.grdDanhSachSinhVien.DataSource, DataView)
                    frm.grdDanhSachSinhVien.CurrentCell = frm.grdDanhSachSinhVien.Rows(dv.Cast(Of DataRowView).ToList.FindIndex(Function(r) CInt(r("ID_sv")) = id)).Cells("Ho_ten")
                    frm.cmbTrinhDo.SelectedIndex = 0
                    frm.cmbNganh.SelectedValue = d.Ma
                    frm.cmbChuyenNganh.SelectedValue = d.ID_cn
                    frm.cmbKhoa_hoc.Text = d.Khoa_hoc.ToString
                    ' Placed into this test's own class by ID, with chkPhanLop ticked so the save
                    ' also places the student.
                    frm.cmbID_lop.SelectedValue = lop
                    frm.chkPhanLop.Checked = True
                    frm.chkIn_phieu.Checked = False
                    frm.cmdSave.PerformClick()
                    ' Each paid student's save succeeds; C's is refused with the fee message.
                    Assert.Equal(If(id = idC, "Sinh viên này chưa đóng học phí nhập học nên chưa thể phân lớp được, yêu cầu sinh viên phải nộp tiền trước khi phân lớp !", "Thu giấy tờ thành công!"), m.Last)
                Next
            End Using
        Finally
            frm.Close()
            ' Restored after frm.Close, so the closing form still sees the changed unit.
            mdlCommon.gDon_vi_su_dung = don_vi
            UDB.ExecuteSQL("UPDATE htThamSoHeThong SET Gia_tri = @g WHERE ID_tham_so = 'Don_vi_su_dung'", "@g", tham_so)
        End Try
        ' Two students linked to the class: only the paid ones.
        Assert.Equal("2", Scalar("SELECT COUNT(*) FROM svDanhSach WHERE ID_lop = @l", "@l", lop))
        ' The quota column stays at 40; placing students does not change it.
        Assert.Equal("40", Scalar("SELECT So_sv FROM svLop WHERE ID_lop = @l", "@l", lop))
    End Sub

    <Fact>
    Public Sub Enrolment_call_asks_for_the_course_to_place_and_its_papers_show_every_missing_document()
        Dim d = TaoDuLieu()
        ' A training system of its own with three mandatory documents, each in a group of its own.
        Dim Ten_he = "Trung cấp " & d.Ma
        ' A system of its own, so the documents below are its only ones and none from other tests
        ' are mixed in.
        Dim he = UDB.InsertIdentity("INSERT INTO svHe(Ma_he, Ten_he) VALUES (@m, @t)", "@m", d.Ma & "T", "@t", Ten_he)
        ' Three mandatory documents, Giấy 1 to Giấy 3. STT and group are both k, so each is in a
        ' group of its own. The IDs are kept in order in gt.
        Dim gt = {1, 2, 3}.Select(Function(k) UDB.InsertIdentity("INSERT INTO svLoaiGiayTo(Ma_giay_to, Ten_giay_to, ID_he, STT, Bat_buoc, Nhom) VALUES (@m, @t, @h, @k, 1, @k)",
                                                                 "@m", "T" & k, "@t", "Giấy " & k, "@h", he, "@k", k)).ToArray
        Dim id = ThemSinhVien(d, "Tô Thiếu Hai", 0, "", 2027)
        ' The student is moved to the new system, so selecting the student lists that system's
        ' three documents.
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET ID_he_nhap_hoc = @h, He_nhap_hoc = @t WHERE ID_sv = @s", "@h", he, "@t", Ten_he, "@s", id)
        Dim frm As frmGoiNhapHocHoSo = CType(MainWindow.OpenScreen(212), frmGoiNhapHocHoSo)
        Try
            Using m As New Messages()
                frm.cmbNam_nhap_hoc.Text = "2027"
                frm.cmdRefresh.PerformClick()
                frm.grdDanhSachSinhVien.CurrentCell = frm.grdDanhSachSinhVien.Rows(0).Cells("Ho_ten")
                frm.cmbTrinhDo.SelectedIndex = 0
                frm.cmbNganh.SelectedValue = d.Ma
                frm.chkIn_phieu.Checked = False
                ' Placement with the major picked but no course: refused.
                frm.cmbChuyenNganh.SelectedValue = d.ID_cn
                frm.grdViewGiayTo.CurrentCell = Nothing
                CType(frm.grdViewGiayTo.DataSource, DataView).Cast(Of DataRowView).First(Function(r) CInt(r("ID_giay_to")) = gt(0)).Row("Chon") = True
                frm.chkPhanLop.Checked = True
                frm.cmdSave.PerformClick()
                Assert.Equal("Bạn phải chọn đến chuyên ngành và khóa học lớp để phân lớp", m.Last)
                ' The refused save stored nothing, not even the ticked document.
                Assert.Equal("0", Scalar("SELECT COUNT(*) FROM svHoSoNop WHERE ID_sv = @s", "@s", id))
                ' With placement unticked, the same entry and the same tick are saved.
                frm.chkPhanLop.Checked = False
                frm.cmdSave.PerformClick()
                Assert.Equal("Thu giấy tờ thành công!", m.Last)
            End Using
            ' The receipt asks for both missing documents, though one only was handed in.
            frm.optAll.Checked = True
            frm.grdDanhSachSinhVien.CurrentCell = frm.grdDanhSachSinhVien.Rows(0).Cells("Ho_ten")
            ' The receipt's subreport lists the missing documents. With Giấy 1 handed in, only
            ' Giấy 2 and Giấy 3 remain.
            Assert.Equal("Giấy 2,Giấy 3", Ban_in(AddressOf frm.cmdPrintPhieu.PerformClick, "",
                Function(x) String.Join(",", CType(x.C1Report1.Fields("rptSub2").Subreport.DataSource.Recordset, DataView).Cast(Of DataRowView).Select(Function(r) r("Ten_giay_to_thieu")))))
            ' The summary takes the documents of the system searched, while the entry shows another one.
            Using m As New Messages()
                frm.cmbID_he_search.SelectedValue = he
                ' The entry shows the test's first system while the search names the new one. Any
                ' box this raises is answered inside the Messages scope.
                frm.cmbID_he.SelectedValue = d.ID_he
            End Using
            ' For each of the three documents, reads its GT_ column in the summary's first row, or
            ' "-" if the column is missing. "X,Thiếu,Thiếu" means the first was handed in and the
            ' other two are missing.
            Assert.Equal("X,Thiếu,Thiếu", Ban_in(AddressOf frm.cmdPrintTongHop.PerformClick, "",
                Function(x) String.Join(",", gt.Select(Function(g) If(CType(x.mdtData, DataView).Table.Columns.Contains("GT_" & g), CType(x.mdtData, DataView)(0)("GT_" & g).ToString, "-")))))
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Enrolment_call_Delete_and_Edit_before_loading_stay_up_and_a_received_student_without_entry_date_shows_its_own_system()
        Dim d = TaoDuLieu()
        ' B, received with no entry date, has a training system and a major other than A's.
        Dim Ten_he = "Liên thông " & d.Ma
        Dim he = UDB.InsertIdentity("INSERT INTO svHe(Ma_he, Ten_he) VALUES (@m, @t)", "@m", d.Ma & "L", "@t", Ten_he)
        ' A second major in the test's faculty, with code "B" & Ma. Its name is written on B
        ' below.
        UDB.ExecuteSQL("INSERT INTO svNganh(Ma_nganh, Ten_nganh, ID_khoa) VALUES (@m, @t, @k)", "@m", "B" & d.Ma, "@t", "Kế toán B " & d.Ma, "@k", d.ID_khoa)
        Dim ids = {ThemSinhVien(d, "Vũ Nhận Có Ngày", 0, "", 2023), ThemSinhVien(d, "Vũ Nhận Không Ngày", 1, "", 2023)}
        ' A is received with a reception date.
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Dang_ky_hoc = 1, UserName_tiep_nhan = 'admin', Ngay_nhap_hoc = '2026-09-03' WHERE ID_sv = @a", "@a", ids(0))
        ' B is received with no date and has the new system and the new major.
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Dang_ky_hoc = 1, UserName_tiep_nhan = 'admin', Ngay_nhap_hoc = NULL, ID_he_nhap_hoc = @h, He_nhap_hoc = @th, Nganh_tuyen_sinh = @n WHERE ID_sv = @b",
                       "@h", he, "@th", Ten_he, "@n", "Kế toán B " & d.Ma, "@b", ids(1))
        Dim frm As frmGoiNhapHocHoSo = CType(MainWindow.OpenScreen(212), frmGoiNhapHocHoSo)
        Try
            Using m As New Messages()
                ' Cancel registration and edit before the list is loaded: nothing to act on.
                frm.cmdDel.PerformClick()
                frm.cmdEdit.PerformClick()
                frm.cmbNam_nhap_hoc.Text = "2023"
                frm.cmdRefresh.PerformClick()
                frm.optAll.Checked = True
                Dim dv As DataView = CType(frm.grdDanhSachSinhVien.DataSource, DataView)
                ' A is selected first and B last. B's details have to replace A's in the entry
                ' controls.
                For Each id In ids
                    frm.grdDanhSachSinhVien.CurrentCell = frm.grdDanhSachSinhVien.Rows(dv.Cast(Of DataRowView).ToList.FindIndex(Function(r) CInt(r("ID_sv")) = id)).Cells("Ho_ten")
                Next
            End Using
            ' The system combo shows B's own system, not A's.
            Assert.Equal(Ten_he, frm.cmbID_he.Text)
            Assert.Equal("Kế toán B " & d.Ma, frm.cmbNganh.Text)
            ' No date is taken over from A: the save asks for one.
            Assert.False(frm.dtpNgay_nhap_hoc.Checked)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Enrolment_call_stores_the_first_major_of_the_list_when_it_is_picked()
        Dim d = TaoDuLieu()
        ' Has no major name of its own, so the major the save writes comes from the combo.
        Dim id = ThemSinhVien(d, "Hà Ngành Đầu", 0, "", 2017)
        ' A major whose code sorts before the student's, so the list's first item is another major.
        UDB.ExecuteSQL("INSERT INTO svNganh(Ma_nganh, Ten_nganh, ID_khoa) VALUES (@m, @t, @k)", "@m", "A" & d.Ma, "@t", "Kế toán " & d.Ma, "@k", d.ID_khoa)
        Dim frm As frmGoiNhapHocHoSo = CType(MainWindow.OpenScreen(212), frmGoiNhapHocHoSo)
        ' The combo's first row is read when the form opens, before any student is loaded.
        Dim dau As String = CType(frm.cmbNganh.DataSource, DataTable).Rows(0)("ID_nganh").ToString
        Try
            Using m As New Messages()
                frm.cmbNam_nhap_hoc.Text = "2017"
                frm.cmdRefresh.PerformClick()
                frm.grdDanhSachSinhVien.CurrentCell = frm.grdDanhSachSinhVien.Rows(0).Cells("Ho_ten")
                frm.cmbTrinhDo.SelectedIndex = 0
                ' The first item is picked by index.
                frm.cmbNganh.SelectedIndex = 0
                frm.chkIn_phieu.Checked = False
                frm.cmdSave.PerformClick()
                Assert.Equal("Thu giấy tờ thành công!", m.Last)
            End Using
        Finally
            frm.Close()
        End Try
        ' The major ID stored is the ID of the list's first row.
        Assert.Equal(dau, Scalar("SELECT ID_nganh_nhap_hoc FROM svHoSoSinhVien WHERE ID_sv = @s", "@s", id))
    End Sub

    <Fact>
    Public Sub Enrolment_call_takes_the_first_major_picked_from_the_list_after_a_student_of_it()
        Dim d = TaoDuLieu()
        Dim frm As frmGoiNhapHocHoSo = CType(MainWindow.OpenScreen(212), frmGoiNhapHocHoSo)
        ' The combo's first row. Its name is given to the first student and its ID is expected on
        ' the second.
        Dim dau As DataRow = CType(frm.cmbNganh.DataSource, DataTable).Rows(0)
        ' The first student has the list's first major, the next one has none.
        Dim ids = {ThemSinhVien(d, "Hà Trước Một", 0, "", 2016), ThemSinhVien(d, "Hà Sau Hai", 1, "", 2016)}
        ' MySQL's IF gives the first student the first major's name and the second an empty name,
        ' in one statement.
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Nganh_tuyen_sinh = IF(ID_sv = @a, @t, '') WHERE ID_sv IN (@a, @b)", "@a", ids(0), "@b", ids(1), "@t", dau("Ten_nganh"))
        Try
            Using m As New Messages()
                frm.cmbNam_nhap_hoc.Text = "2016"
                frm.cmdRefresh.PerformClick()
                Dim dv As DataView = CType(frm.grdDanhSachSinhVien.DataSource, DataView)
                ' Selecting the first student sets the combo to the first major. The second
                ' student then has no major.
                For Each id In ids
                    frm.grdDanhSachSinhVien.CurrentCell = frm.grdDanhSachSinhVien.Rows(dv.Cast(Of DataRowView).ToList.FindIndex(Function(r) CInt(r("ID_sv")) = id)).Cells("Ho_ten")
                Next
                ' A click on the first item of the open list, as Mono's list takes it.
                frm.cmbNganh.DroppedDown = True
                ' Reflection reads the combo's private list control. If no such field exists,
                ' GetField returns Nothing and the next line throws.
                Dim lst As Object = GetType(ComboBox).GetField("listbox_ctrl", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm.cmbNganh)
                ' Calls the list's protected OnMouseUp with a left-button click at (5, 5), a point
                ' inside the first item's row.
                lst.GetType().GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lst, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
                ' The click shows the first major in the combo.
                Assert.Equal(dau("Ten_nganh").ToString, frm.cmbNganh.Text)
                frm.chkIn_phieu.Checked = False
                frm.cmdSave.PerformClick()
                Assert.Equal("Thu giấy tờ thành công!", m.Last)
            End Using
        Finally
            frm.Close()
        End Try
        ' The second student's record gets the first major's ID.
        Assert.Equal(dau("ID_nganh").ToString, Scalar("SELECT ID_nganh_nhap_hoc FROM svHoSoSinhVien WHERE ID_sv = @s", "@s", ids(1)))
    End Sub

    <Fact>
    Public Sub Enrolment_call_adds_an_applicant_who_then_shows_in_its_list()
        Dim d = TaoDuLieu()
        Dim Ten As String = "Đinh Thêm Mới " & d.Ma
        Dim frm As frmGoiNhapHocHoSo = CType(MainWindow.OpenScreen(212), frmGoiNhapHocHoSo)
        Using m As New Messages()
            KhiHien(Of frmThemSinhVienDangKyTuyenSinh)(Sub(f)
                                                           ' The first save, with every field empty, must be
                                                           ' refused.
                                                           f.cmdSave.PerformClick()
                                                           Assert.Equal("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", m.Last)
                                                           f.txtHo_Ten.Text = Ten
                                                           f.dtmNgay_sinh.Checked = True
                                                           f.dtmNgay_sinh.Value = New Date(2008, 2, 23)
                                                           ' The date picker shows the date in dd/MM/yyyy.
                                                           Assert.Equal("23/02/2008", f.dtmNgay_sinh.Text)
                                                           f.txtTongDiem.Text = "20"
                                                           f.cmbHe.SelectedValue = d.ID_he
                                                           ' Only the specialisation is picked; the major
                                                           ' checked below is derived from it.
                                                           f.cmbChuyenNganh.SelectedValue = d.ID_cn
                                                           f.cmdSave.PerformClick()
                                                       End Sub, Sub() frm.cmdThemSinhVien.PerformClick())
            ' The message carries the applicant's name right after the colon.
            Assert.Contains("Đã bổ xung thành công sinh viên :" & Ten, m.Texts)
        End Using
        Dim dt = UDB.SelectTable("SELECT ID_he_nhap_hoc, ID_nganh_nhap_hoc, Nam_nhap_hoc FROM svHoSoSinhVien WHERE Ho_ten = @t", "@t", Ten)
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(d.ID_he, CInt(dt.Rows(0)("ID_he_nhap_hoc")))
        ' The specialisation's major (d.ID_nganh) is what gets stored.
        Assert.Equal(d.ID_nganh, CInt(dt.Rows(0)("ID_nganh_nhap_hoc")))
        Dim dv As DataView = CType(frm.grdDanhSachSinhVien.DataSource, DataView)
        ' Checked on the table behind the view, so a filter on the view cannot hide the new row.
        Assert.Contains(Ten, dv.Table.Rows.Cast(Of DataRow).Select(Function(r) r("Ho_ten").ToString))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Fees_function_says_fees_are_taken_in_UniFees()
        ' Screen 213 is reached through the menu item, not through OpenScreen.
        MainWindow.Main()
        Using m As New Messages()
            MainWindow.MenuItem(213).PerformClick()
            ' Lets the message queued by the click run before the last message is read.
            Application.DoEvents()
            Assert.Equal("Chức năng này thu ở phần quản lý học phí UniFees", m.Last)
        End Using
    End Sub

    ' ---------------------------------------------------------------- 214

    <Fact>
    Public Sub Classes_are_added_changed_and_deleted_and_a_class_with_students_is_kept()
        Dim d = TaoDuLieu()
        Dim list As frmLopList = CType(MainWindow.OpenScreen(214), frmLopList)
        ' The class name carries this run's code, so the class is found by name afterwards.
        Dim Ten As String = d.Ma & "C"
        Using m As New Messages()
            KhiHien(Of frmLop)(Sub(f)
                                   f.cmbID_he.SelectedValue = d.ID_he
                                   f.cmbID_khoa.SelectedValue = d.ID_khoa
                                   f.cmbID_nganh.SelectedValue = d.ID_nganh
                                   f.cmbID_chuyen_nganh.SelectedValue = d.ID_cn
                                   f.txtKhoa_hoc.Text = d.Khoa_hoc.ToString
                                   f.txtTen_lop.Text = Ten
                                   ' The quota typed on the new class.
                                   f.txtSo_SV.Text = "35"
                                   f.cmdSave.PerformClick()
                                   f.Close()
                               End Sub, Sub() list.cmdAdd.PerformClick())
            Assert.Contains("Bạn đã thêm thành công một lớp !", m.Texts)
        End Using
        ' The ID is found by the unique name; every step below uses it.
        Dim ID_lop = CInt(Scalar("SELECT ID_lop FROM svLop WHERE Ten_lop = @t", "@t", Ten))
        ' The specialisation picked in the dialog was stored on the class.
        Assert.Equal(d.ID_cn.ToString, Scalar("SELECT ID_chuyen_nganh FROM svLop WHERE ID_lop = @l", "@l", ID_lop))
        Dim dv As DataView = CType(list.grdViewLop.DataSource, DataView)
        ' Before each action, selects the test's class in the grid.
        Dim Chon = Sub(id As Integer)
                       ' The list shows the classes of the node picked in the tree: pick this training system's.
                       list.trvLop.trvLop.SelectedNode = Nothing
                       ' The top-level nodes carry the system's ID as text in Tag.
                       list.trvLop.trvLop.SelectedNode = list.trvLop.trvLop.Nodes.Cast(Of TreeNode).First(Function(n) CStr(n.Tag) = d.ID_he.ToString)
                       ' Picking a node can rebind the grid to a new view, so dv is read again.
                       dv = CType(list.grdViewLop.DataSource, DataView)
                       Dim i = dv.Cast(Of DataRowView).ToList.FindIndex(Function(r) CInt(r("ID_lop")) = id)
                       ' The current cell is put in the first visible column. Making a cell in a
                       ' hidden column current throws InvalidOperationException.
                       list.grdViewLop.CurrentCell = list.grdViewLop.Rows(i).Cells(list.grdViewLop.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index)
                   End Sub
        Chon(ID_lop)
        Using m As New Messages()
            KhiHien(Of frmLop)(Sub(f)
                                   ' Only the name changes; the class keeps its major.
                                   f.txtTen_lop.Text = Ten & "X"
                                   f.cmdSave.PerformClick()
                                   f.Close()
                               End Sub, Sub() list.cmdEdit.PerformClick())
            Assert.Contains("Đã cập nhật thành công !", m.Texts)
        End Using
        Assert.Equal(Ten & "X", Scalar("SELECT Ten_lop FROM svLop WHERE ID_lop = @l", "@l", ID_lop))
        ' A new name that another class of the same major already has is refused.
        Chon(ID_lop)
        Using m As New Messages()
            KhiHien(Of frmLop)(Sub(f)
                                   ' Ten_lop1 belongs to a class of the same specialisation, which
                                   ' the save must refuse.
                                   f.txtTen_lop.Text = d.Ten_lop1
                                   f.cmdSave.PerformClick()
                                   f.Close()
                               End Sub, Sub() list.cmdEdit.PerformClick())
            Assert.Contains("Tên lớp này đã tồn tại trong chuyên ngành!", m.Texts)
        End Using
        ' The refused rename left the earlier name.
        Assert.Equal(Ten & "X", Scalar("SELECT Ten_lop FROM svLop WHERE ID_lop = @l", "@l", ID_lop))
        ' "Ra trường" takes the system's classes off the list of classes studying; in the graduated list "Vào trường" takes them back.
        Using m As New Messages()
            For Each Ra_truong In {False, True}
                ' The first pass works on the studying list and the second on the graduated one.
                list.chkRa_truong.Checked = Ra_truong
                Chon(ID_lop)
                ' On the studying list cmdOut moves the system's classes out; on the graduated
                ' list cmdIn brings them back. Either way the shown list is left empty.
                If Ra_truong Then list.cmdIn.PerformClick() Else list.cmdOut.PerformClick()
                Assert.Equal(0, CType(list.grdViewLop.DataSource, DataView).Count)
            Next
            ' Back to the studying list, so Chon finds the class again.
            list.chkRa_truong.Checked = False
            ' Exactly two messages, in the order of the two passes.
            Assert.Equal({"Đã cho ra trường thành công !", "Đã cho nhập trường thành công !"}, m.Texts)
        End Using
        ' A class with a student is not deleted; an empty one is.
        VaoLop(ThemSinhVien(d, "Đỗ Có Lớp", 0), ID_lop)
        Chon(ID_lop)
        Using m As New Messages()
            ' Yes answers the delete's confirmation.
            m.Answer = MsgBoxResult.Yes
            list.cmdDelete.PerformClick()
            Assert.Equal("Lớp đã có sinh viên. Bạn không thể xóa !", m.Last)
            ' With the link gone the class is empty, and the second delete goes through.
            UDB.ExecuteSQL("DELETE FROM svDanhSach WHERE ID_lop = @l", "@l", ID_lop)
            list.cmdDelete.PerformClick()
            Assert.Equal("Đã xóa thành công !", m.Last)
        End Using
        Assert.Equal("0", Scalar("SELECT COUNT(*) FROM svLop WHERE ID_lop = @l", "@l", ID_lop))
        list.Close()
    End Sub

    ' ---------------------------------------------------------------- 215

    ' A system, faculty, course year or major picked for the class list keeps the focus through the filter, so Delete
    ' empties it and lists every class again (a class of no system, faculty or major shows the filter at work).
    <Fact>
    Public Sub Class_assignment_Delete_after_picking_a_class_filter_lists_every_class_again()
        Dim d = TaoDuLieu()
        ' The class has no system, faculty or major (0) and its own course year. Filtering on any
        ' of these combos drops it, which shows that the filter cut the list.
        UDB.ExecuteSQL("INSERT INTO svLop(Ten_lop, ID_he, ID_khoa, Khoa_hoc) VALUES (@t, 0, 0, @kh)", "@t", d.Ma & "Y", "@kh", d.Khoa_hoc + 100)
        Dim frm As frmPhanLop = CType(MainWindow.OpenScreen(215), frmPhanLop)
        Using m As New Messages()
            ' The full number of classes before any filter.
            Dim n As Integer = frm.grdDsLopChon.RowCount
            ' Each item pairs a combo with the value this test's classes have. The loop repeats
            ' the same steps for system, faculty, course year and specialisation.
            For Each c In {New With {.cmb = frm.cmbHe, .Gia_tri = d.ID_he}, New With {.cmb = frm.cmbKhoa, .Gia_tri = d.ID_khoa},
                           New With {.cmb = frm.cmbKhoaHoc, .Gia_tri = d.Khoa_hoc}, New With {.cmb = frm.cmbCN, .Gia_tri = d.ID_cn}}
                ' The combo is focused before its value is set, so it is the active control when
                ' Delete is sent.
                c.cmb.Focus()
                c.cmb.SelectedValue = c.Gia_tri
                Application.DoEvents()
                ' The filter cut the list; the combo's name in the message tells which step
                ' failed.
                Assert.True(frm.grdDsLopChon.RowCount < n, c.cmb.Name)
                ' Delete is sent to whatever control is active now, so it reaches the combo only
                ' if the filter left the focus there.
                Bam_Delete(frm.ActiveControl)
                ' Delete cleared the combo.
                Assert.Equal(-1, c.cmb.SelectedIndex)
                ' With the combo cleared, the full list is back.
                Assert.Equal(n, frm.grdDsLopChon.RowCount)
            Next
            ' None of the steps showed a message.
            Assert.Empty(m.Texts)
        End Using
        frm.Close()
        ' The extra class is removed so it does not count in later filters.
        UDB.ExecuteSQL("DELETE FROM svLop WHERE Ten_lop = @t", "@t", d.Ma & "Y")
    End Sub

    <Fact>
    Public Sub Class_assignment_puts_the_chosen_students_into_the_chosen_classes_in_turn()
        Dim d = TaoDuLieu()
        ' The three names end in Ma & "PL", the search key used below.
        Dim ids = {ThemSinhVien(d, "Hồ Phân Một " & d.Ma & "PL", 0), ThemSinhVien(d, "Hồ Phân Hai " & d.Ma & "PL", 1), ThemSinhVien(d, "Hồ Phân Ba " & d.Ma & "PL", 0)}
        ' A class of no system, for a course year that has no class of the test's system.
        UDB.ExecuteSQL("INSERT INTO svLop(Ten_lop, ID_he, ID_khoa, Khoa_hoc) VALUES (@t, 0, 0, @kh)", "@t", d.Ma & "Z", "@kh", d.Khoa_hoc + 100)
        Dim frm As frmPhanLop = CType(MainWindow.OpenScreen(215), frmPhanLop)
        Using m As New Messages()
            frm.cmbF1.SelectedValue = "Ho_ten"
            frm.cmbOpera.Text = "like"
            ' Both Text and SelectedIndex are set, so the operator is set whichever of them the
            ' search reads.
            frm.cmbOpera.SelectedIndex = frm.cmbOpera.FindStringExact("like")
            frm.cmbValue.Text = d.Ma & "PL"
            frm.cmdSearch.PerformClick()
            Dim dv As DataView = CType(frm.grdViewDanhSach.DataSource, DataView)
            ' Only this test's three applicants match.
            Assert.Equal(3, dv.Count)
            ' A click on the tick of the first class, the current row, is seen (nobody is chosen, so nobody is placed),
            ' and a search after "Chọn tất cả" and "Chọn >>" lists the applicants again.
            frm.btnAdd1.PerformClick()
            frm.grdDsLopChon.Focus()
            Bam_o_chon(frm.grdDsLopChon, 0, 0, True)
            frm.cmdProcess.PerformClick()
            ' Nobody is chosen, yet the save still reports success.
            Assert.Equal("Đã cập nhật thành công danh sách sinh viên !", m.Last)
            frm.cmdSearch.PerformClick()
            ' Ticks every listed applicant, so btnAdd1 moves all three.
            frm.optAll1.Checked = True
            frm.btnAdd1.PerformClick()
            Assert.Equal("3", frm.lblSo_sv_chon.Text)
            frm.cmdSearch.PerformClick()
            ' Searching again lists the three applicants in the source list again.
            Assert.Equal("3", frm.lblSo_sv.Text)
            ' No class chosen: nothing is assigned.
            frm.cmdProcess.PerformClick()
            Assert.Equal("Bạn phải chọn ít nhất một lớp trên danh sách để phân !", m.Last)
            ' The system, a course year with none of its classes, then the test's course year lists the classes
            ' again, and their ticks are clicked. A second Phân lớp, on the emptied chosen list, runs too.
            frm.cmbHe.SelectedValue = d.ID_he
            ' A course year in which the test's system has no class.
            frm.cmbKhoaHoc.SelectedValue = d.Khoa_hoc + 100
            ' Back to the test's course year, so its two classes are listed again.
            frm.cmbKhoaHoc.SelectedValue = d.Khoa_hoc
            Assert.Equal("Bạn phải chọn ít nhất một lớp trên danh sách để phân !", m.Last)   ' the picks show no box
            frm.grdDsLopChon.Focus()
            Dim lop As DataView = CType(frm.grdDsLopChon.DataSource, DataView)
            ' Only the test's two classes are ticked. The loop searches the view for them, so
            ' their position does not matter.
            For i As Integer = 0 To lop.Count - 1
                If CInt(lop(i)("ID_lop")) = d.ID_lop1 OrElse CInt(lop(i)("ID_lop")) = d.ID_lop2 Then Bam_o_chon(frm.grdDsLopChon, i, 0, True)
            Next
            ' The three chosen applicants are shared out over the two ticked classes.
            frm.cmdProcess.PerformClick()
            Assert.Equal("Đã cập nhật thành công danh sách sinh viên !", m.Last)
            frm.grdDsLopChon.Focus()
            ' The second Phân lớp runs on the chosen list the first one emptied.
            Bam_o_chon(frm.grdDsLopChon, 0, 0, True)
            frm.cmdProcess.PerformClick()
            Assert.Equal("Đã cập nhật thành công danh sách sinh viên !", m.Last)
        End Using
        ' The extra class is deleted before the check, which looks only at svDanhSach.
        UDB.ExecuteSQL("DELETE FROM svLop WHERE Ten_lop = @t", "@t", d.Ma & "Z")
        ' Counts the test's three students per class, largest first.
        Dim dt = UDB.SelectTable("SELECT ID_lop, COUNT(*) AS n FROM svDanhSach WHERE ID_sv IN (@a, @b, @c) GROUP BY ID_lop ORDER BY n DESC", "@a", ids(0), "@b", ids(1), "@c", ids(2))
        Assert.Equal(2, dt.Rows.Count)
        ' The shared-out result: two students in one class and one in the other. No student is
        ' left out and none is counted twice.
        Assert.Equal(2, CInt(dt.Rows(0)("n")))
        Assert.Equal(1, CInt(dt.Rows(1)("n")))
        frm.Close()
    End Sub

    ' "Tìm theo" Giới tính, then Đăng ký học on the result before, "=" and a picked value list their applicants.
    <Fact>
    Public Sub Class_assignment_search_by_gender_and_registration_lists_the_applicants_of_the_picked_value()
        Dim d = TaoDuLieu()
        ThemSinhVien(d, "Vũ Nam " & d.Ma & "GT", 0)
        ' The only student ticked as registered below, and female (code 1).
        Dim idNu = ThemSinhVien(d, "Vũ Nữ " & d.Ma & "GT", 1)
        ThemSinhVien(d, "Vũ Nữ Hai " & d.Ma & "GT", 1)
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Dang_ky_hoc = 1 WHERE ID_sv = @s", "@s", idNu)
        Dim frm As frmPhanLop = CType(MainWindow.OpenScreen(215), frmPhanLop)
        frm.chkOld.Checked = True
        Using m As New Messages()
            ' Each item gives the field, the value shown in the list, and this test's expected
            ' count. The second search runs on the first one's result.
            For Each c In {({"ID_gioi_tinh", "Nữ", "2"}), ({"Dang_ky_hoc", "Đã đăng ký học", "1"})}
                frm.cmbF1.SelectedValue = c(0)
                frm.cmbOpera.SelectedIndex = frm.cmbOpera.FindStringExact("=")
                ' The value is picked by its displayed text, not by typing.
                frm.cmbValue.SelectedIndex = frm.cmbValue.FindStringExact(c(1))
                frm.cmdSearch.PerformClick()
                Assert.Empty(m.Texts)
                Dim dv As DataView = CType(frm.grdViewDanhSach.DataSource, DataView)
                ' Only rows with this test's suffix are counted: 2 women, then 1 registered woman.
                Assert.Equal(c(2), dv.Cast(Of DataRowView).Where(Function(r) r("Ho_ten").ToString.EndsWith(d.Ma & "GT")).Count.ToString)
                ' Every row is female and has the searched value 1. In the second pass this shows
                ' the gender filter of the first search still applies.
                Assert.True(dv.Cast(Of DataRowView).All(Function(r) CInt(r("ID_gioi_tinh")) = 1 AndAlso CInt(r(c(0))) = 1))
            Next
        End Using
        frm.Close()
    End Sub

    ' "Tìm theo" Ngày sinh and then Tổng điểm on the result before, typed as under vi-VN (dd/MM/yyyy, decimal comma), list the applicant of that value.
    <Fact>
    Public Sub Class_assignment_search_by_a_typed_date_and_score_lists_the_applicant_of_that_value()
        Dim d = TaoDuLieu()
        ThemSinhVien(d, "Đào Một " & d.Ma & "NS", 0)
        Dim id = ThemSinhVien(d, "Đào Hai " & d.Ma & "NS", 1)
        ' Only the second student gets this birth date and score.
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Ngay_sinh = '2006-12-31', Tong_diem = 20.5 WHERE ID_sv = @s", "@s", id)
        Dim frm As frmPhanLop = CType(MainWindow.OpenScreen(215), frmPhanLop)
        frm.chkOld.Checked = True
        Using m As New Messages()
            ' The date is typed as dd/MM/yyyy and the score with a decimal comma.
            For Each c In {({"Ngay_sinh", "31/12/2006"}), ({"Tong_diem", "20,5"})}
                frm.cmbF1.SelectedValue = c(0)
                frm.cmbOpera.SelectedIndex = frm.cmbOpera.FindStringExact("=")
                ' Typed into the combo's text rather than picked from its list.
                frm.cmbValue.Text = c(1)
                frm.cmdSearch.PerformClick()
                Assert.Empty(m.Texts)
                Dim dv As DataView = CType(frm.grdViewDanhSach.DataSource, DataView)
                ' Among this test's rows, exactly the changed student matches each value.
                Assert.Equal({id}, dv.Cast(Of DataRowView).Where(Function(r) r("Ho_ten").ToString.EndsWith(d.Ma & "NS")).Select(Function(r) CInt(r("ID_sv"))))
            Next
        End Using
        frm.Close()
    End Sub

    ' 211 and 215 Xóa delete the row whose box was ticked last, its tick still in the grid's editor.
    <Fact>
    Public Sub Delete_takes_the_row_ticked_last()
        Dim d = TaoDuLieu()
        Dim id = ThemSinhVien(d, "Hồ Xóa " & d.Ma & "XO", 0)
        ' A staging row owned by the logged-in user, found by name in screen 211's list.
        UDB.ExecuteSQL("INSERT INTO svHoSoSinhVienTemp (UserID, Ho_ten, Ngay_sinh, ID_gioi_tinh) VALUES (@U, @T, '2008-01-02', 1)", "@U", gobjUser.UserID, "@T", "Hồ Tạm " & d.Ma)
        Dim frm As frmPhanLop = CType(MainWindow.OpenScreen(215), frmPhanLop)
        ' Both screens stay open while each deletes its ticked row.
        Dim list As frmChuyenDuLieuList = CType(MainWindow.OpenScreen(211), frmChuyenDuLieuList)
        Using m As New Messages()
            ' Yes answers both deletes' confirmations.
            m.Answer = MsgBoxResult.Yes
            frm.cmbF1.SelectedValue = "Ho_ten"
            frm.cmbOpera.SelectedIndex = frm.cmbOpera.FindStringExact("like")
            frm.cmbValue.Text = d.Ma & "XO"
            frm.cmdSearch.PerformClick()
            ' The tick is set on row 0, and Xóa is pressed without moving to another cell.
            Bam_o_chon(frm.grdViewDanhSach, 0, 0, True)
            frm.cmdDelete.PerformClick()
            Dim dv As DataView = CType(list.grdDanhSachSinhVien.DataSource, DataView)
            ' The staging row is found by name, since other staged rows may come before it.
            Bam_o_chon(list.grdDanhSachSinhVien, dv.Cast(Of DataRowView).ToList.FindIndex(Function(r) r("Ho_ten").ToString = "Hồ Tạm " & d.Ma), 0, True)
            list.cmdDelete.PerformClick()
        End Using
        frm.Close()
        list.Close()
        ' The student record is gone.
        Assert.Equal("0", Scalar("SELECT COUNT(*) FROM svHoSoSinhVien WHERE ID_sv = @s", "@s", id))
        ' The staging row is gone too.
        Assert.Equal("0", Scalar("SELECT COUNT(*) FROM svHoSoSinhVienTemp WHERE Ho_ten = @t", "@t", "Hồ Tạm " & d.Ma))
    End Sub

    ' 215: after Xóa, the other ticked applicant goes on to the chosen list with "Chọn >>".
    <Fact>
    Public Sub Class_assignment_moves_the_ticked_applicants_after_a_delete()
        Dim d = TaoDuLieu()
        Dim id = ThemSinhVien(d, "Hồ Xóa " & d.Ma & "XC", 0)
        ThemSinhVien(d, "Hồ Giữ " & d.Ma & "XC", 1)
        Dim frm As frmPhanLop = CType(MainWindow.OpenScreen(215), frmPhanLop)
        Using m As New Messages()
            frm.cmbF1.SelectedValue = "Ho_ten"
            frm.cmbOpera.SelectedIndex = frm.cmbOpera.FindStringExact("like")
            frm.cmbValue.Text = d.Ma & "XC"
            frm.cmdSearch.PerformClick()
            Dim dv As DataView = CType(frm.grdViewDanhSach.DataSource, DataView)
            ' The row to delete is found by ID, since the search order is not fixed.
            Bam_o_chon(frm.grdViewDanhSach, dv.Cast(Of DataRowView).ToList.FindIndex(Function(r) CInt(r("ID_sv")) = id), 0, True)
            frm.cmdDelete.PerformClick()
            ' dv is the view taken before the delete, and one row is left in it.
            Assert.Equal(1, dv.Count)
            Bam_o_chon(frm.grdViewDanhSach, 0, 0, True)
            ' EndEdit commits the tick before the move.
            frm.grdViewDanhSach.EndEdit()
            frm.btnAdd1.PerformClick()
            Assert.Empty(m.Texts)
            ' Exactly one applicant was moved, and with no message.
            Assert.Equal("1", frm.lblSo_sv_chon.Text)
        End Using
        frm.Close()
    End Sub

    ' The ticks of the student lists show as the user sets them: "Chọn tất cả", a tick clicked on or off once
    ' the current cell moves on, and the chosen students' ticks until their own "Chọn tất cả" clears them.
    <Fact>
    Public Sub Class_assignment_shows_the_ticks_of_the_students()
        Dim d = TaoDuLieu()
        ThemSinhVien(d, "Đỗ Tích Một " & d.Ma & "TT", 0)
        ThemSinhVien(d, "Đỗ Tích Hai " & d.Ma & "TT", 1)
        Dim frm As frmPhanLop = CType(MainWindow.OpenScreen(215), frmPhanLop)
        frm.cmbF1.SelectedValue = "Ho_ten"
        frm.cmbOpera.SelectedIndex = frm.cmbOpera.FindStringExact("like")
        frm.cmbValue.Text = d.Ma & "TT"
        frm.cmdSearch.PerformClick()
        ' The middle of a row's tick box, as the grid paints it.
        Dim Hop = Function(g As DataGridView, Dong As Integer) As String
                      ' Column 0 is the tick column of both student grids and of the sort-field
                      ' grids.
                      Dim r = g.GetCellDisplayRectangle(0, Dong, False)
                      Using b As New Bitmap(g.Width, g.Height)
                          g.DrawToBitmap(b, New Rectangle(0, 0, g.Width, g.Height))
                          ' The block runs from 4 pixels before the middle to 4 after it, in each
                          ' direction. For a cell with X 0 and width 30, x goes from 11 to 19.
                          Return String.Join(" ", From x In Enumerable.Range(r.X + r.Width \ 2 - 4, 9) From y In Enumerable.Range(r.Y + r.Height \ 2 - 4, 9) Select b.GetPixel(x, y).ToArgb)
                      End Using
                  End Function
        Dim ds = frm.grdViewDanhSach
        ' Row 1 before anything is ticked.
        Dim Trong = Hop(ds, 1)
        frm.optAll1.Checked = True
        ' The same row after "Chọn tất cả" ticks every row.
        Dim Tich = Hop(ds, 1)
        Assert.NotEqual(Trong, Tich)
        ' A sort field's tick too stays drawn once the current cell moves.
        Bam_o_chon(frm.grdHoSo, 1, 0, True)
        ' The current cell moves to another row, and the tick must stay drawn.
        frm.grdHoSo.CurrentCell = frm.grdHoSo.Rows(0).Cells(1)
        Assert.Equal(Tich, Hop(frm.grdHoSo, 1))
        For Each Gia_tri In {False, True}
            ' The tick is cleared first and set again second. Each time the current cell moves
            ' before the box is read.
            Bam_o_chon(ds, 1, 0, Gia_tri)
            ds.CurrentCell = ds.Rows(0).Cells(1)
            Assert.Equal(If(Gia_tri, Tich, Trong), Hop(ds, 1))
        Next
        frm.btnAdd1.PerformClick()
        Dim chon = frm.grdViewDanhSachChon
        ' A moved student's tick shows in the chosen list.
        Assert.Equal(Tich, Hop(chon, 1))
        frm.optAll2.Checked = True
        ' Ticking and then unticking "Chọn tất cả" clears every chosen tick.
        frm.optAll2.Checked = False
        chon.CurrentCell = chon.Rows(1).Cells(1)
        ' Row 0 is read after the current cell moved to row 1.
        Assert.Equal(Trong, Hop(chon, 0))
        ' Every student, and every sort field, moved over and back twice, their boxes clicked: each list shows its rows (as on 244).
        Chuyen_qua_lai(chon, ds, AddressOf frm.btnReMove1.PerformClick, AddressOf frm.btnAdd1.PerformClick)
        Chuyen_qua_lai(frm.grdHoSo, frm.grdHoSoSx, AddressOf frm.btnAdd.PerformClick, AddressOf frm.btnRemove.PerformClick)
        frm.Close()
    End Sub

    ' ---------------------------------------------------------------- 216

    <Fact>
    Public Sub Student_codes_are_given_in_name_order_by_the_rule_and_a_list_with_codes_is_refused()
        Dim d = TaoDuLieu()
        ' A class with course year Khoa_hoc + 1, so the search finds only its two students.
        Dim lop = UDB.InsertIdentity("INSERT INTO svLop(Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_nganh, ID_chuyen_nganh, Nien_khoa) VALUES (@t, @h, @k, @kh, @n, @c, '2026-2029')",
                                     "@t", d.Ma & "M", "@h", d.ID_he, "@k", d.ID_khoa, "@kh", d.Khoa_hoc + 1, "@n", d.ID_nganh, "@c", d.ID_cn)
        ' B is inserted before A, so the order of the codes cannot come from insertion.
        Dim idB = ThemSinhVien(d, "Ngô Bảo", 0) : VaoLop(idB, lop)
        Dim idA = ThemSinhVien(d, "Lý An", 1) : VaoLop(idA, lop)
        Dim frm As frmLapMaSinhVien = CType(MainWindow.OpenScreen(216), frmLapMaSinhVien)
        Using m As New Messages()
            frm.HeKhoaKhoaLop1.cmbID_he.SelectedValue = d.ID_he
            frm.HeKhoaKhoaLop1.cmbID_khoa.SelectedValue = d.ID_khoa
            frm.HeKhoaKhoaLop1.cmbKhoa_hoc.SelectedValue = d.Khoa_hoc + 1
            frm.cmdSearch.PerformClick()
            ' The search found the class's two students.
            Assert.Equal("2", frm.lblNum.Text)
            frm.txtPhan_dau.Text = d.Ma
            frm.txtDo_dai_ma.Text = "3"
            ' Prefix Ma, length 3, start 1: the first code is Ma & "001" and the second Ma &
            ' "002".
            frm.txtBat_dau.Text = "1"
            frm.cmdProcess.PerformClick()
            Assert.Equal("Đã cập nhật, phân mã sinh viên thành công", m.Last)
            ' A gets 001 although inserted second.
            Assert.Equal(d.Ma & "001", Scalar("SELECT Ma_sv FROM svHoSoSinhVien WHERE ID_sv = @s", "@s", idA))
            Assert.Equal(d.Ma & "002", Scalar("SELECT Ma_sv FROM svHoSoSinhVien WHERE ID_sv = @s", "@s", idB))
            ' A second run on the same students, who already have codes.
            frm.cmdProcess.PerformClick()
            Assert.Equal("Bạn phải xóa mã sv trước khi lập mã !", m.Last)
        End Using
        frm.Close()
    End Sub

    ' ---------------------------------------------------------------- 218

    <Fact>
    Public Sub Photos_are_read_from_image_files_named_by_student_code()
        Dim d = TaoDuLieu()
        ' A class with course year Khoa_hoc + 2, so the update reaches only these four students.
        Dim lop = UDB.InsertIdentity("INSERT INTO svLop(Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_nganh, ID_chuyen_nganh, Nien_khoa) VALUES (@t, @h, @k, @kh, @n, @c, '2026-2029')",
                                     "@t", d.Ma & "P", "@h", d.ID_he, "@k", d.ID_khoa, "@kh", d.Khoa_hoc + 2, "@n", d.ID_nganh, "@c", d.ID_cn)
        ' One folder per run, named with Ma.
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "p3anh" & d.Ma)
        IO.Directory.CreateDirectory(dir)
        ' Three students with a photo in the folder, one without.
        Dim idCo As New List(Of Integer)
        For i As Integer = 1 To 3
            ' Each file is named "SV" & the student's code. The first two are JPEG and the third
            ' is BMP, so both formats must be read.
            idCo.Add(ThemSinhVien(d, "Mai Có Ảnh " & i, 1, d.Ma & "IMG" & i)) : VaoLop(idCo.Last, lop)
            Using b As New Bitmap(4, 6)
                b.Save(IO.Path.Combine(dir, "SV" & d.Ma & "IMG" & i & If(i = 3, ".bmp", ".jpg")), If(i = 3, Imaging.ImageFormat.Bmp, Imaging.ImageFormat.Jpeg))
            End Using
        Next
        ' IMG9 has no file in the folder, so its photo stays empty.
        Dim idKhong = ThemSinhVien(d, "Mai Không Ảnh", 0, d.Ma & "IMG9") : VaoLop(idKhong, lop)
        Dim frm As frmCapNhatAnh = CType(MainWindow.OpenScreen(218), frmCapNhatAnh)
        Using m As New Messages()
            frm.cmbID_he.SelectedValue = d.ID_he
            frm.cmbID_khoa.SelectedValue = d.ID_khoa
            frm.cmbKhoa_hoc.SelectedValue = d.Khoa_hoc + 2
            ' The prefix "SV" matches the files' names.
            frm.txtKy_tu_dau.Text = "SV"
            ' An empty path must be refused.
            frm.txtPathName.Text = ""
            frm.cmdProcess.PerformClick()
            Assert.Equal("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", m.Last)
            ' The folder is picked in the folder dialog, as the "..." button opens it.
            frm.FolderBrowser.SelectedPath = dir
            ' Like KhiHien, but it finds the dialog by namespace, since the folder dialog is no
            ' form of the application.
            Dim tm As New Timer With {.Interval = 40}
            AddHandler tm.Tick, Sub()
                                    ' Any visible form from the System.Windows.Forms namespace
                                    ' gets its AcceptButton pressed, which confirms the selected
                                    ' folder.
                                    For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible AndAlso x.GetType.Namespace = "System.Windows.Forms").ToList()
                                        tm.Stop()
                                        f.AcceptButton.PerformClick()
                                    Next
                                End Sub
            tm.Start()
            ' Opens the folder dialog modally. The timer above confirms it.
            frm.btnFile.PerformClick()
            ' Disposed once the dialog has closed, so it does not keep pressing buttons in later
            ' dialogs.
            tm.Dispose()
            frm.cmdProcess.PerformClick()
            Assert.Equal("Đã cập nhật xong thư mục ảnh !", m.Last)
        End Using
        ' Three photos were read.
        Assert.Equal("3", frm.labTong1.Text)
        For Each id In idCo
            ' LENGTH(Anh) is not NULL for each student with a file.
            Assert.NotEqual("", Scalar("SELECT LENGTH(Anh) FROM svHoSoSinhVien WHERE ID_sv = @s", "@s", id))
        Next
        ' A NULL photo gives LENGTH NULL, which Scalar returns as "".
        Assert.Equal("", Scalar("SELECT LENGTH(Anh) FROM svHoSoSinhVien WHERE ID_sv = @s", "@s", idKhong))
        frm.Close()
    End Sub
End Class
