Imports GarviLin.Machine
Imports UniStudent
Imports Xunit

''' <summary>
''' Admissions (group 8): function 281 lists, adds, edits and deletes the applicants' files;
''' function 282 reviews and admits them and moves the admitted ones to enrolment.
''' </summary>
<Collection("UI")>
Public Class AdmissionsTests
    Implements IDisposable
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so every test reads the current year
    ''' here and makes its own system, class, branch and document type in the constructor below.
    ''' </summary>
    Private ReadOnly mNam As Integer = Now.Year
    ''' <summary>
    ''' Set only in the constructor; Dispose deletes everything that points at these ids, so a test
    ''' that adds rows under this system or branch leaves nothing behind.
    ''' </summary>
    Private ReadOnly mID_he, mID_nganh, mID_giay_to As Integer

    ''' <summary>A training system with a class (the lists show the systems of classes), a branch and one document type.</summary>
    Public Sub New()
        ' Closes screens earlier tests left open in the main window, so each screen this test
        ' opens starts from its own load and not from a copy already on screen.
        For Each f In MainWindow.Main().MdiChildren
            f.Close()
        Next
        ' Six hex characters of a new GUID make the codes and names unique on every run, so
        ' leftovers from another run never clash with this one.
        Dim sTen As String = "TS" & Guid.NewGuid().ToString("N").Substring(0, 6)
        ' Ma_he is the bare code and Ten_he is "Hệ " plus that code; the first test compares the
        ' list's system column against this same pair.
        mID_he = UDB.InsertIdentity("INSERT INTO svHe (Ma_he, Ten_he) VALUES (@Ma, @Ten)", "@Ma", sTen, "@Ten", "Hệ " & sTen)
        ' A class of the new system, with its own department and specialisation inserted inline
        ' for it; the lists show systems through their classes, so a system with no class would
        ' not be offered.
        UDB.ExecuteSQL("INSERT INTO svLop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh) VALUES (@Ten, @ID_he, @k, 2026, @cn)", "@Ten", "Lớp " & sTen, "@ID_he", mID_he,
                       "@k", UDB.InsertIdentity("INSERT INTO svKhoa (Ma_khoa, Ten_khoa) VALUES (@Ma, @Ma)", "@Ma", sTen),
                       "@cn", UDB.InsertIdentity("INSERT INTO svChuyenNganh (Ma_chuyen_nganh, Chuyen_nganh) VALUES (@Ma, @Ma)", "@Ma", sTen))
        ' The branch the files are entered under, reviewed against and admitted to; its id is what
        ' the asserts compare with ID_nganh_nhap_hoc and ID_Nganh_Trung_Tuyen.
        mID_nganh = UDB.InsertIdentity("INSERT INTO svNganh (Ma_nganh, Ten_nganh) VALUES (@Ma, @Ten)", "@Ma", sTen, "@Ten", "Ngành " & sTen)
        ' One document type for the system, with STT 1; the add form's document grid then has it
        ' as its first row, which FillFile ticks.
        mID_giay_to = UDB.InsertIdentity("INSERT INTO svLoaiGiayTo (Ten_giay_to, ID_he, STT) VALUES ('Học bạ', @ID_he, 1)", "@ID_he", mID_he)
    End Sub

    ''' <summary>Takes out what the test put in, so that other tests find the catalogues as they left them.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The documents handed in are deleted first, through the files of this system, because the
        ' next statement removes the files that the subquery reads.
        UDB.ExecuteSQL("DELETE FROM svHoSoNopTuyenSinh WHERE ID_ho_so IN (SELECT ID_ho_so FROM svHoSoTuyenSinh WHERE ID_he_nhap_hoc = @ID_he)", "@ID_he", mID_he)
        ' Rows naming the system go before the class and the system they refer to, with svHe last.
        For Each sLenh As String In {"DELETE FROM svHoSoTuyenSinh WHERE ID_he_nhap_hoc = @ID_he", "DELETE FROM svHoSoSinhVien WHERE ID_he_nhap_hoc = @ID_he",
                         "DELETE FROM svXetTuyenSinh WHERE ID_he = @ID_he", "DELETE FROM svKhoanThuNhapHoc WHERE ID_he = @ID_he",
                         "DELETE FROM svLoaiGiayTo WHERE ID_he = @ID_he", "DELETE FROM svLop WHERE ID_he = @ID_he", "DELETE FROM svHe WHERE ID_he = @ID_he"}
            ' Each statement takes the same single parameter, the system id.
            UDB.ExecuteSQL(sLenh, "@ID_he", mID_he)
        Next
        ' The branch has no system column, so it goes by its own id.
        UDB.ExecuteSQL("DELETE FROM svNganh WHERE ID_nganh = @ID_nganh", "@ID_nganh", mID_nganh)
    End Sub

    ''' <summary>Runs Action once on the dialog named Name when it shows (the caller then opens it modally).</summary>
    Private Shared Function OnDialog(ByVal Name As String, ByVal Action As Action(Of Form)) As Timer
        ' A WinForms timer ticks on the UI thread, so it keeps firing while a modal dialog runs
        ' its own message loop and the caller's PerformClick has not yet returned.
        Dim t As New Timer With {.Interval = 50}
        ' Every 50 ms the handler looks for the dialog; until it is found the tick does nothing.
        AddHandler t.Tick, Sub()
                               ' Only a visible form counts, so a form of that name that is
                               ' created but not yet shown is passed over.
                               Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Name = Name AndAlso x.Visible)
                               If f Is Nothing Then Exit Sub
                               ' Stopped before Action runs, because Action clicks buttons that
                               ' show message boxes and pump messages; a tick during that would
                               ' find the dialog still visible and run Action a second time.
                               t.Stop()
                               Action(f)
                           End Sub
        ' Must start before the click that opens the dialog, since that click blocks until the
        ' dialog closes.
        t.Start()
        ' The caller disposes the timer through Using, which stops it if the dialog never showed.
        Return t
    End Function

    ''' <summary>
    ''' Fills every field the add form requires, for this test's system and branch; Tong goes into
    ''' the first subject box, so with one subject the saved Diem1 and Tong_diem both equal it.
    ''' </summary>
    Private Sub FillFile(ByVal f As frmTuyenSinhHoSoAdd, ByVal Ho_ten As String, ByVal Tong As String)
        f.txtHo_ten.Text = Ho_ten
        ' Checked makes the date picker count as filled; unchecked, the date would read as not
        ' given.
        f.dtmNgay_sinh.Checked = True
        f.dtmNgay_sinh.Value = New Date(2008, 5, 1)
        f.cmbID_gioi_tinh.SelectedValue = 1
        f.txtDia_chi_Bao_tin.Text = "Hà Nội"
        ' The system is chosen before the branch so that the documents of this system fill the
        ' document grid.
        f.cmbID_he.SelectedValue = mID_he
        f.cmbID_chuyen_nganh.SelectedValue = mID_nganh
        ' Given with a decimal comma, as "21,5"; the first test expects 21.5 back in both Diem1
        ' and Tong_diem.
        f.txtmon_1.Text = Tong
        ' Ticks row 0, column 0 of the documents grid, which is the only document type of the
        ' system; the first test finds one svHoSoNopTuyenSinh row for it.
        MainWindow.Bam_o_chon(f.grdViewGiayTo, 0, 0, True)
    End Sub

    ''' <summary>
    ''' Only the files of this test's system, in insertion order, so row 0 is the first file added
    ''' and row 1 the second.
    ''' </summary>
    Private Function Files() As DataTable
        ' Other files of the same year in the database do not appear here, since the filter is on
        ' ID_he_nhap_hoc.
        Return UDB.SelectTable("SELECT * FROM svHoSoTuyenSinh WHERE ID_he_nhap_hoc = @ID_he ORDER BY ID_ho_so", "@ID_he", mID_he)
    End Function

    ''' <summary>Two files added through the add form, with their documents.</summary>
    Private Sub AddTwoFiles(ByVal m As Messages)
        ' Screen 281 is the list; its Add button opens the add form modally, which the OnDialog
        ' action fills and closes.
        Dim list = CType(MainWindow.OpenScreen(281), frmTuyenSinhHoSoList)
        ' The action saves two files in one session of the add form, then exits; the names are
        ' given in lower case and the first test expects them saved in title case.
        Using t = OnDialog("frmTuyenSinhHoSoAdd", Sub(f)
                                                      Dim frm = CType(f, frmTuyenSinhHoSoAdd)
                                                      ' The year is typed as text before each file, so
                                                      ' both files get mNam whatever the box holds after
                                                      ' the first save.
                                                      frm.cmbNam_tuyen_sinh.Text = mNam.ToString
                                                      FillFile(frm, "trần thị bình", "21,5")
                                                      frm.cmdSave.PerformClick()
                                                      frm.cmbNam_tuyen_sinh.Text = mNam.ToString
                                                      FillFile(frm, "lê văn cường", "12")
                                                      frm.cmdSave.PerformClick()
                                                      frm.cmdExit.PerformClick()
                                                  End Sub)
            ' Blocks until the action's cmdExit closes the add form; the Using then disposes the
            ' timer.
            list.cmdAdd.PerformClick()
        End Using
        ' Closing the list here means later tests open a fresh one.
        list.Close()
    End Sub

    ''' <summary>282 on the year, training system and branch of the files.</summary>
    Private Function OpenReview() As frmTuyenSinhHoSoXetDuyet
        ' Screen 282 is the review; the year, system and branch chosen here match what FillFile
        ' gave the files, so they are what it lists.
        Dim frm = CType(MainWindow.OpenScreen(282), frmTuyenSinhHoSoXetDuyet)
        ' Set by value, so the year list must already hold mNam, which holds once files of that
        ' year exist.
        frm.cmbNam_tuyen_sinh.SelectedValue = mNam
        frm.cmbID_he.SelectedValue = mID_he
        frm.cmbID_chuyen_nganh.SelectedValue = mID_nganh
        Return frm
    End Function

    ''' <summary>
    ''' Opens the list on the year of the files; the system is not chosen, so callers filter it
    ''' further if needed.
    ''' </summary>
    Private Function OpenList() As frmTuyenSinhHoSoList
        Dim list = CType(MainWindow.OpenScreen(281), frmTuyenSinhHoSoList)
        list.cmbNam_tuyen_sinh.SelectedValue = mNam
        ' Lets the list's reload after the year change finish before the caller reads its grid or
        ' labels.
        Application.DoEvents()
        Return list
    End Function

    ''' <summary>
    ''' Files added through the add form are saved with their documents and can then be viewed,
    ''' edited and deleted from the list.
    ''' </summary>
    <Fact>
    Public Sub List_adds_edits_and_deletes_files_with_their_documents()
        Using m As New Messages()
            AddTwoFiles(m)
            ' One success message for each of the two saves.
            Assert.Equal(2, m.Texts.Where(Function(s) s = "Đã cập nhật thành công hồ sơ thí sinh!").Count)
            Dim dt = Files()
            ' The lower-case names given in FillFile come back capitalised word by word.
            Assert.Equal({"Trần Thị Bình", "Lê Văn Cường"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("Ho_ten").ToString).ToArray)
            ' The typed "21,5" was read as 21.5 and not as 215 or 21.
            Assert.Equal(21.5, CDbl(dt.Rows(0)("Diem1")))
            Assert.Equal(21.5, CDbl(dt.Rows(0)("Tong_diem")))
            ' Ma_ho_so of the second file is one more than the first's, so the codes are given in
            ' sequence.
            Assert.Equal(CInt(dt.Rows(0)("Ma_ho_so")) + 1, CInt(dt.Rows(1)("Ma_ho_so")))
            ' The document ticked in FillFile was stored with the first file: exactly one row for
            ' that file and document type.
            Assert.Equal(1, CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svHoSoNopTuyenSinh WHERE ID_ho_so = @ID AND ID_giay_to = @GT", "@ID", dt.Rows(0)("ID_ho_so"), "@GT", mID_giay_to)))

            ' The list of the year shows both; edit the second one.
            Dim list = OpenList()
            ' The grid is bound to a DataView once a year has been chosen; the assertion's message
            ' shows the messages seen and the year box's state when it fails.
            Dim dv = CType(list.grdDanhSachThiSinh.DataSource, DataView)
            Assert.True(dv IsNot Nothing, String.Join("|", m.Texts) & list.cmbNam_tuyen_sinh.Items.Count & "/" & list.cmbNam_tuyen_sinh.Text)
            ' The year may hold files of other systems; filtering on this test's system leaves its
            ' own two.
            dv.RowFilter = "id_he_nhap_hoc = " & mID_he
            Assert.Equal(2, dv.Count)
            ' The list's Ten_he column carries the system name the constructor gave, "Hệ " plus
            ' Ma_he.
            Assert.Equal("Hệ " & UDB.ExecuteScalar("SELECT Ma_he FROM svHe WHERE ID_he = @ID", "@ID", mID_he).ToString, dv(1)("Ten_he"))
            ' Makes the second file current, so cmdView opens that file in the add form.
            list.grdDanhSachThiSinh.CurrentCell = list.grdDanhSachThiSinh.Rows(1).Cells("Ho_ten")
            Dim shown As String = ""
            Dim gt As Boolean
            ' Records the name and the document tick the form shows, renames the file and saves
            ' it.
            Using t = OnDialog("frmTuyenSinhHoSoAdd", Sub(f)
                                                          Dim frm = CType(f, frmTuyenSinhHoSoAdd)
                                                          shown = frm.txtHo_ten.Text
                                                          ' Reads the first document row's Chon from the
                                                          ' form's grid, to show that the document saved with
                                                          ' the file comes back ticked.
                                                          gt = CBool(CType(frm.grdViewGiayTo.DataSource, DataView)(0)("Chon"))
                                                          frm.txtHo_ten.Text = "lê văn cường anh"
                                                          frm.cmdSave.PerformClick()
                                                          frm.cmdExit.PerformClick()
                                                      End Sub)
                ' Blocks until the edit form is closed by the action above.
                list.cmdView.PerformClick()
            End Using
            ' The form opened on the file made current, shown with its saved capitalisation.
            Assert.Equal("Lê Văn Cường", shown)
            Assert.True(gt)
            ' Editing an existing file gives a different message from adding one.
            Assert.Equal("Hồ sơ đã được cập nhật!", m.Last)
            Assert.Equal("Lê Văn Cường Anh", Files().Rows(1)("Ho_ten"))

            ' Delete the first one, ticked in the list filtered by its system.
            list.cmbID_he.SelectedValue = mID_he
            ' Choosing the system on the list leaves its two files, which the count label shows.
            Assert.Equal("2", list.lblSo_ho_so.Text)
            list.grdDanhSachThiSinh.CurrentCell = list.grdDanhSachThiSinh.Rows(1).Cells("Ho_ten")
            ' Ticks column 0 of row 0, the first file, for deletion.
            list.grdDanhSachThiSinh.Item(0, 0).Value = True
            ' Answered No: no message follows the question.
            m.Answer = MsgBoxResult.No
            ' Answered No, the question is the last message and nothing is deleted.
            list.cmdDel.PerformClick()
            Assert.Equal("Bạn có muốn xóa các hồ sơ đã chọn khỏi danh sách không?", m.Last)
            ' Both the current cell and the tick are set again, so the Yes run does not depend on
            ' what the No run left in the grid.
            list.grdDanhSachThiSinh.CurrentCell = list.grdDanhSachThiSinh.Rows(1).Cells("Ho_ten")
            list.grdDanhSachThiSinh.Item(0, 0).Value = True
            m.Answer = MsgBoxResult.Yes
            ' Answered Yes this time; the message reports one file deleted.
            list.cmdDel.PerformClick()
            Assert.Contains("Đã xóa thành công 1 hồ sơ", m.Texts)
            Assert.Equal(1, Files().Rows.Count)
            ' The deleted file is the first one added, and its documents go with it.
            Assert.Equal(0, CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svHoSoNopTuyenSinh WHERE ID_ho_so = @ID", "@ID", dt.Rows(0)("ID_ho_so"))))
            list.Close()
        End Using
    End Sub

    ''' <summary>
    ''' The add form refuses to save with the name empty, and no file reaches the table.
    ''' </summary>
    <Fact>
    Public Sub Add_form_refuses_a_file_without_the_required_fields()
        Using m As New Messages()
            ' The form's message is checked after the list is closed, through m.Last.
            Dim list = CType(MainWindow.OpenScreen(281), frmTuyenSinhHoSoList)
            Using t = OnDialog("frmTuyenSinhHoSoAdd", Sub(f)
                                                          Dim frm = CType(f, frmTuyenSinhHoSoAdd)
                                                          frm.cmbID_he.SelectedValue = mID_he
                                                          ' Only the system is chosen and the name is emptied;
                                                          ' the other required fields are left as the form
                                                          ' opens.
                                                          frm.txtHo_ten.Text = ""
                                                          frm.cmdSave.PerformClick()
                                                          frm.cmdExit.PerformClick()
                                                      End Sub)
                list.cmdAdd.PerformClick()
            End Using
            list.Close()
            ' StartsWith, since the message goes on after this sentence.
            Assert.StartsWith("Để thêm thí sinh vào hệ thống, bạn cần điền đầy đủ các thông tin bắt buộc!", m.Last)
            ' Nothing was saved for this system.
            Assert.Equal(0, Files().Rows.Count)
        End Using
    End Sub

    ''' <summary>
    ''' The list's three prints take every value whole, with long names, a ten-digit phone, a long
    ''' school name and the chosen system.
    ''' </summary>
    <Fact>
    Public Sub List_prints_the_files_of_the_year()
        Dim list As frmTuyenSinhHoSoList
        ' The list variable outlives this Using, so the prints below run after m is disposed.
        Using m As New Messages("frmReportView")
            AddTwoFiles(m)
            ' A 10-digit phone, a system, a source, and a four-word name, a place of birth, an address and a branch longer than their columns.
            Dim idNguon = UDB.InsertIdentity("INSERT INTO svNguonTuyenSinh (Nguon_tuyen_sinh) VALUES ('Đăng ký online')")
            ' A province for the place of birth, inserted only for this test.
            Dim idTinh = UDB.InsertIdentity("INSERT INTO svTinh (Ten_tinh) VALUES ('Thừa Thiên Huế')")
            UDB.ExecuteSQL("UPDATE svHe SET Ten_he = 'Cao đẳng chính quy' WHERE ID_he = @ID_he", "@ID_he", mID_he)
            UDB.ExecuteSQL("UPDATE svNganh SET Ten_nganh = 'Công nghệ thông tin' WHERE ID_nganh = @ID_nganh", "@ID_nganh", mID_nganh)
            ' Gives both files the phone, source, birthplace and address, and makes the second
            ' file's name four words long; the REPLACE leaves the first name as it is.
            UDB.ExecuteSQL("UPDATE svHoSoTuyenSinh SET Dienthoai_canhan = '0911000001', ID_nguon_tuyen_sinh = @n, ID_tinh_ns = @t, Dia_chi_tt = 'Lục Nam, Bắc Giang'," &
                           " Ho_ten = REPLACE(Ho_ten, 'Lê Văn Cường', 'Nguyễn Thị Thanh Hương') WHERE ID_he_nhap_hoc = @ID_he", "@n", idNguon, "@t", idTinh, "@ID_he", mID_he)
            ' The list is opened, on the year of the files, only after the updates, so it reads
            ' them.
            list = OpenList()
            ' The source and province go once the list is open, leaving the catalogues as the test
            ' found them.
            UDB.ExecuteSQL("DELETE FROM svNguonTuyenSinh WHERE ID_nguon_tuyen_sinh = @n", "@n", idNguon)
            UDB.ExecuteSQL("DELETE FROM svTinh WHERE ID_tinh = @t", "@t", idTinh)
        End Using
        ' The documents handed in, per file of the chosen system, and both lists print each of their values whole on its row, within the page,
        ' under a school's name as long as a real one.
        Tieu_de_263()
        ' A long school name for the report header, to check that the prints keep it whole.
        UDB.ExecuteSQL("UPDATE BaoCaoTieuDe SET Tieu_de_ten_truong = 'TRƯỜNG CAO ĐẲNG KỸ THUẬT THỪA THIÊN HUẾ'")
        ' The prints run on the list filtered to this test's system.
        list.cmbID_he.SelectedValue = mID_he
        ' Each print's result is joined into one string compared with "", so any non-empty result
        ' from any of the three fails the one assertion and shows in its message; the function
        ' passed names the report fields.
        Assert.Equal("", Ban_in(AddressOf list.cmdTongHopGiayTo.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "Tieu_de_Ten_truong", "d_Ho_ten", "d_Ten_nganh")) &
                         Ban_in(AddressOf list.cmdPrint_HSTuyenSinh.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "Tieu_de_Ten_truong", "d_Ho_ten", "d_Ngay_sinh", "d_Noi_sinh", "d_Dia_chi_tt", "d_Dienthoai_canhan", "d_Ten_he", "d_Ten_nganh", "d_Nguon_tuyen_sinh")) &
                         Ban_in(AddressOf list.cmdPrint_TongHopHoSo.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "Tieu_de_Ten_truong", "d_Ho_ten", "d_Ngay_sinh", "d_Ten_he", "d_Ten_nganh")))
        ' Closed only after all three prints.
        list.Close()
    End Sub

    ''' <summary>
    ''' Without a year chosen, the list refuses both to print and to search.
    ''' </summary>
    <Fact>
    Public Sub List_asks_for_a_year_before_printing_and_searching()
        ' A file of this year exists, so a list that had kept data from earlier would have
        ' something to print.
        UDB.ExecuteSQL("INSERT INTO svHoSoTuyenSinh (Ho_ten, ID_he_nhap_hoc, Nam_tuyen_sinh) VALUES ('Lê Văn An', @h, @y)", "@h", mID_he, "@y", mNam)
        Using m As New Messages()
            ' A list searched and closed before leaves nothing to print in the one opened anew.
            OpenList().Close()
            ' A new list, with no year chosen.
            Dim list = CType(MainWindow.OpenScreen(281), frmTuyenSinhHoSoList)
            ' The print refuses because the table has no data and asks for a year.
            list.cmdPrint_HSTuyenSinh.PerformClick()
            Assert.Equal("Bảng chưa có dữ liệu để xuất! Bạn cần chọn năm tuyển sinh để lấy dữ liệu!", m.Last)
            ' Searching without a year asks for one first.
            list.cmdSeach.PerformClick()
            ' The text has two spaces where the form's message has them.
            Assert.Equal("Bạn cần phải  chọn năm tuyển sinh trước!", m.Last)
            list.Close()
        End Using
    End Sub

    ''' <summary>
    ''' The list filters by name and the review by score as the text is typed.
    ''' </summary>
    <Fact>
    Public Sub List_and_review_filter_as_a_name_and_a_score_are_typed()
        Using m As New Messages()
            AddTwoFiles(m)
            Dim list = OpenList()
            list.cmbID_he.SelectedValue = mID_he
            ' Typed into the name box of the list filtered by this system.
            Go(list.txtHo_ten, list.grdDanhSachThiSinh, "Trần Thị Bình", "Cường")
            ' One of the two files is left.
            Assert.Equal("1", list.lblSo_ho_so.Text)
            list.Close()
            Dim frm = OpenReview()
            ' The review listing this system and branch filters by the score typed.
            Go(frm.txtTong_diem, frm.grdDanhSachThiSinh, "Lê Văn Cường", "15")
            ' Of the two scores, 21,5 and 12, one is left.
            Assert.Equal(1, CType(frm.grdDanhSachThiSinh.DataSource, DataView).Count)
            frm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' The review reads a saved cut-off, and one typed again with a decimal comma, as 21.6.
    ''' </summary>
    <Fact>
    Public Sub Review_reads_a_cut_off_with_a_decimal_comma()
        Using m As New Messages()
            AddTwoFiles(m)
            ' A saved cut-off of 21.6 by total score for this year, system and branch, just above
            ' the 21.5 of the better file.
            UDB.ExecuteSQL("INSERT INTO svXetTuyenSinh (Nam_tuyen_sinh, ID_he, ID_chuyen_nganh, Hinh_thuc_xet_tuyen, Tong_diem) VALUES (@Nam, @ID_he, @ID_cn, 'Xét theo tổng điểm', 21.6)", "@Nam", mNam, "@ID_he", mID_he, "@ID_cn", mID_nganh)
            Dim frm = OpenReview()
            Assert.Equal("Xét theo tổng điểm", frm.cmbPhuong_an_xet.Text)
            ' The saved cut-off 21,6, then the same typed anew: the file scoring 21,5 is left out.
            Assert.Equal(0, CType(frm.grdDanhSachThiSinh.DataSource, DataView).Count)
            ' Emptied first, so the typed text replaces the saved one instead of adding to it.
            frm.txtTong_diem.Text = ""
            ' Typed as "21,6"; read as 21.6, it leaves out both 21,5 and 12.
            Go(frm.txtTong_diem, frm.grdDanhSachThiSinh, "Lê Văn Cường", "21,6")
            ' If the comma were dropped or the text ignored, the count would differ.
            Assert.Equal(0, CType(frm.grdDanhSachThiSinh.DataSource, DataView).Count)
            frm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Admitting files saves the cut-off, lists the admitted ones, prints them, moves them to
    ''' enrolment once, cancels them and prints the notice with the branch's fees.
    ''' </summary>
    <Fact>
    Public Sub Review_admits_files_records_the_cut_off_and_moves_them_to_enrolment()
        Using m As New Messages()
            AddTwoFiles(m)
            ' A system as long as the office's, a four-word name and a place of birth longer than their columns, printed whole in the lists below.
            UDB.ExecuteSQL("UPDATE svHe SET Ten_he = 'Cao đẳng chính quy' WHERE ID_he = @ID_he", "@ID_he", mID_he)
            ' A province for the place of birth, deleted after the prints.
            Dim idTinh = UDB.InsertIdentity("INSERT INTO svTinh (Ten_tinh) VALUES ('Thừa Thiên Huế')")
            ' Only the first file gets the long name, birthplace and notice address; the WHERE
            ' picks it by its saved name.
            UDB.ExecuteSQL("UPDATE svHoSoTuyenSinh SET Ho_ten = 'Nguyễn Thị Thanh Hương', ID_tinh_ns = @t, Dia_chi_bao_tin = 'Thôn Đông, xã Cẩm Giàng, huyện Cẩm Giàng, tỉnh Hải Dương, gửi qua bưu điện văn hóa xã Cẩm Giàng'" &
                           " WHERE Ho_ten = 'Trần Thị Bình' AND ID_he_nhap_hoc = @ID_he", "@t", idTinh, "@ID_he", mID_he)
            ' Opened after the updates, so it reads the long values.
            Dim frm = OpenReview()
            ' Index 1 is the method the saved cut-off record is later checked against, by total
            ' score.
            frm.cmbPhuong_an_xet.SelectedIndex = 1
            ' With 15 as cut-off, 21,5 passes and 12 does not.
            frm.txtTong_diem.Text = "15"
            ' Lets the filter on the typed cut-off run before the grid is read.
            Application.DoEvents()
            ' Only the file scoring 15 or more is listed; admit it.
            Dim dv = CType(frm.grdDanhSachThiSinh.DataSource, DataView)
            ' One file left, the one renamed above.
            Assert.Equal(1, dv.Count)
            Assert.Equal("Nguyễn Thị Thanh Hương", dv(0)("Ho_ten"))
            ' Ticks the Chon column of that row, found by name, not by a fixed index.
            Bam_o_chon(frm.grdDanhSachThiSinh, 0, frm.grdDanhSachThiSinh.Columns("Chon").Index, True)
            ' Answers Yes to the question the admit button asks.
            m.Answer = MsgBoxResult.Yes
            ' Admits the ticked file and saves the cut-off used.
            frm.cmdAdd.PerformClick()
            ' Contains and not Last, since other messages may follow.
            Assert.Contains("Đã phê duyệt thành công 1 hồ sơ!", m.Texts)
            ' Searching again rebinds both grids (a filtered grid keeps no cell of a hidden row).
            frm.cmdSeach.PerformClick()
            ' No message from the search may carry that index error.
            Assert.DoesNotContain("Index was out of range", String.Join("|", m.Texts))
            Dim dt = Files()
            ' Only the first file is admitted, and to this test's branch.
            Assert.True(CBool(dt.Rows(0)("Trung_tuyen")))
            ' ID_Nganh_Trung_Tuyen holds the branch of admission.
            Assert.Equal(mID_nganh, CInt(dt.Rows(0)("ID_Nganh_Trung_Tuyen")))
            Assert.False(CBool(dt.Rows(1)("Trung_tuyen")))
            Assert.Equal(1, CType(frm.grdDanhSachTrungTuyen.DataSource, DataView).Count)
            Tieu_de_263()
            UDB.ExecuteSQL("UPDATE BaoCaoTieuDe SET Tieu_de_ten_truong = 'TRƯỜNG CAO ĐẲNG KỸ THUẬT THỪA THIÊN HUẾ'")
            Assert.Equal("", Ban_in(AddressOf frm.cmdPrint_HSTuyenSinh.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "Tieu_de_Ten_truong", "d_Ho_ten", "d_Ngay_sinh", "d_Noi_sinh", "d_Ten_he", "d_Nganh_Trung_Tuyen")) &
                             Ban_in(AddressOf frm.cmdPrint_TongHopHoSo.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "Tieu_de_Ten_truong", "d_Ho_ten", "d_Ngay_sinh")))
            UDB.ExecuteSQL("DELETE FROM svTinh WHERE ID_tinh = @t", "@t", idTinh)
            ' The cut-off was recorded for this system with the method and score used.
            Dim xt = UDB.SelectTable("SELECT * FROM svXetTuyenSinh WHERE ID_he = @ID_he", "@ID_he", mID_he)
            Assert.Equal("Xét theo tổng điểm", xt.Rows(0)("Hinh_thuc_xet_tuyen"))
            ' The typed "15" was saved as 15.
            Assert.Equal(15.0, CDbl(xt.Rows(0)("Tong_diem")))

            ' The admission details dialog lists the cut-off.
            Dim rows As Integer = -1
            ' Counts the rows of the admission details dialog for this system, then closes the
            ' dialog so the click returns.
            Using t = OnDialog("frmThongTinXetTuyen", Sub(f)
                                                          ' Other systems' cut-offs may be listed too; only
                                                          ' this system's are counted.
                                                          rows = CType(CType(f, frmThongTinXetTuyen).grdThongTinXetTuyen.DataSource, DataView).Cast(Of DataRowView).Count(Function(r) CInt(r("ID_he")) = mID_he)
                                                          f.Close()
                                                      End Sub)
                ' Blocks until the action closes the dialog.
                frm.cmdViewXetTuyen.PerformClick()
            End Using
            ' The one cut-off saved above.
            Assert.Equal(1, rows)

            ' Moving the admitted files makes one student record, once.
            frm.cmdChuyenDuLieuTrungTuyen.PerformClick()
            ' Clicked twice; the student table still has one record, so a second move does not add
            ' another.
            frm.cmdChuyenDuLieuTrungTuyen.PerformClick()
            Assert.Equal("Đã chuyển dữ liệu thành công !", m.Last)
            ' The student records of this system, read straight from the table.
            Dim sv = UDB.SelectTable("SELECT * FROM svHoSoSinhVien WHERE ID_he_nhap_hoc = @ID_he", "@ID_he", mID_he)
            Assert.Equal(1, sv.Rows.Count)
            Assert.Equal("Nguyễn Thị Thanh Hương", sv.Rows(0)("Ho_ten"))
            Assert.Equal(mID_nganh, CInt(sv.Rows(0)("ID_nganh_nhap_hoc")))
            ' Not yet received at enrolment (212): no receiver.
            Assert.Equal("", sv.Rows(0)("UserName_tiep_nhan").ToString)

            ' Cancelling the admission puts it back on the applicants' list.
            Bam_o_chon(frm.grdDanhSachTrungTuyen, 0, frm.grdDanhSachTrungTuyen.Columns("Chon").Index, True)
            ' Cancels the admission of the file ticked in the admitted grid.
            frm.cmdDel.PerformClick()
            Assert.Contains("Đã hủy trúng tuyến thành công 1 hồ sơ!", m.Texts)
            ' The file is no longer admitted and its branch of admission is reset to 0.
            Assert.False(CBool(Files().Rows(0)("Trung_tuyen")))
            Assert.Equal(0, CInt(Files().Rows(0)("ID_Nganh_Trung_Tuyen")))

            ' Admitted again, the notice tab prints its admission notice with the fees of the branch; a long address, venue and fees print whole,
            ' five of them, one with a name on three lines, each row with its borders, and the signer below them.
            Dim khoan = {"Học phí học kỳ 1 theo Nghị định 81/2021/NĐ-CP của Chính phủ về cơ chế thu, quản lý học phí đối với cơ sở giáo dục, kể cả lệ phí nhập học",
                         "Bảo hiểm y tế", "Bảo hiểm thân thể", "Khám sức khỏe", "Đồng phục"}
            ' Five fees for this system, branch and school year, each of 4500000; the school year
            ' is written as the year, a dash and the next year.
            For i As Integer = 0 To 4
                ' STT runs 1 to 5, in the order of the names above.
                UDB.ExecuteSQL("INSERT INTO svKhoanThuNhapHoc (ID_he, ID_nganh, Nam_hoc, STT, Ten_khoan_thu, So_tien) VALUES (@ID_he, @ID_nganh, @Nam_hoc, @STT, @Ten, 4500000)",
                               "@ID_he", mID_he, "@ID_nganh", mID_nganh, "@Nam_hoc", mNam & "-" & (mNam + 1), "@STT", i + 1, "@Ten", khoan(i))
            Next
            ' Admits the first file again through the business layer, not the screen.
            Dim bll As New GarviLin.BLL.Business.HoSoTuyenSinh_BLL
            ' Both trailing arguments are 1.
            bll.Update_Approved_HoSoTuyenSinh(CInt(Files().Rows(0)("ID_ho_so")), 1, 1)
            ' Tab 1 holds the admission notices, with their own year and system boxes.
            frm.TabControl1.SelectedIndex = 1
            frm.cmbNam_tuyen_sinh1.SelectedValue = mNam
            frm.cmbID_he1.SelectedValue = mID_he
            ' The course, place, time and entry date are what the notice asks for before printing.
            frm.txtKhoa_hoc.Text = "K" & mNam
            frm.txtDia_diem.Text = "Hội trường A, cơ sở 2, số 73 đường Nguyễn Huệ, phường Vĩnh Ninh, thành phố Huế, tỉnh Thừa Thiên Huế"
            frm.txtThoi_gian.Text = "8 giờ"
            ' Checked, the entry date counts as chosen.
            frm.dtmNgay_nhap.Checked = True
            ' The notice grid lists the one admitted file.
            Dim dn = CType(frm.grdViewGiayBaoNhaohoc.DataSource, DataView)
            Assert.Equal(1, dn.Count)
            ' The current cell is put on the name before the Chon cell of the same row is ticked.
            frm.grdViewGiayBaoNhaohoc.CurrentCell = frm.grdViewGiayBaoNhaohoc.Item("Ho_ten", 0)
            frm.grdViewGiayBaoNhaohoc.Item("Chon", 0).Value = True
            ' One assertion for the notice's long address, place and fees, and the signer fields.
            Assert.Equal("", Ban_in(AddressOf frm.cmdInGiayBao.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "d_Dia_chi_bao_tin", "d_Dia_diem", "d_STT", "d_Ten_khoan_thu", "d_So_tien", "Tieu_de_noi_ky", "Tieu_de_chuc_danh1", "Tieu_de_nguoi_ky1")))
            ' The business layer also reads back the five fees for the same system, branch and
            ' school year.
            Assert.Equal(5, New GarviLin.BLL.Business.BienLaiThu_BLL().Load_DanhsachKhoanThuNhapHoc_Tuyensinh(mID_he, mID_nganh, mNam & "-" & (mNam + 1)).Rows.Count)
            frm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' With both files admitted, notices print for all of them, and the course box stays clear of
    ''' the entry date.
    ''' </summary>
    <Fact>
    Public Sub Notices_are_printed_for_the_admitted_with_the_course_typed_in_its_box()
        Using m As New Messages("frmReportView")
            AddTwoFiles(m)
            For Each r As DataRow In Files().Rows
                Call New GarviLin.BLL.Business.HoSoTuyenSinh_BLL().Update_Approved_HoSoTuyenSinh(CInt(r("ID_ho_so")), 1, 1)
            Next
            ' The main window's size is kept, to be put back at the end.
            Dim size = MainWindow.Main().Size
            ' The layout is checked at 1366 by 768.
            MainWindow.Main().Size = New Size(1366, 768)
            Dim frm = CType(MainWindow.OpenScreen(282), frmTuyenSinhHoSoXetDuyet)
            frm.TabControl1.SelectedIndex = 1
            Application.DoEvents()
            ' The course box is not under the entry date's label or box.
            Assert.False(frm.txtKhoa_hoc.Bounds.IntersectsWith(frm.Label11.Bounds) OrElse frm.txtKhoa_hoc.Bounds.IntersectsWith(frm.dtmNgay_nhap.Bounds))
            ' Filled after the layout check, since the check needs only the tab shown.
            frm.cmbNam_tuyen_sinh1.SelectedValue = mNam
            frm.cmbID_he1.SelectedValue = mID_he
            frm.txtKhoa_hoc.Text = "K" & mNam
            frm.txtDia_diem.Text = "Cơ sở 1"
            frm.txtThoi_gian.Text = "8 giờ"
            frm.dtmNgay_nhap.Checked = True
            ' The current cell is put on Chon before the check-all option is set.
            frm.grdViewGiayBaoNhaohoc.CurrentCell = frm.grdViewGiayBaoNhaohoc.Item("Chon", 0)
            ' Ticks every file in the notice grid.
            frm.optCheckAll_GoiNhapHoc.Checked = True
            ' Prints the notices for both files.
            frm.cmdInGiayBao.PerformClick()
            ' One notice for each of the two.
            Assert.Equal(2, m.Closed.FindAll(Function(n) n = "frmReportView").Count)
            ' The military notice for the first only: the list keeps showing both.
            MainWindow.Bam_o_chon(frm.grdViewGiayBaoNhaohoc, 1, 0, False)
            ' One more report closes after the row-1 tick is cleared, for the one file still
            ' ticked.
            frm.cmdPrint_QS.PerformClick()
            ' The two notices plus the one military notice.
            Assert.Equal(3, m.Closed.FindAll(Function(n) n = "frmReportView").Count)
            ' Clearing the tick leaves both rows in the grid.
            Assert.Equal(2, frm.grdViewGiayBaoNhaohoc.Rows.Count)
            frm.Close()
            ' Puts back the size read at the start.
            MainWindow.Main().Size = size
        End Using
    End Sub

    ' 282 opened a second time shows no 'Object reference not set' boxes.
    <Fact>
    Public Sub Review_opens_again_with_no_message()
        ' Opening and closing 282 twice must show no message at all.
        Using m As New Messages()
            ' The first opening.
            OpenReview().Close()
            OpenReview().Close()
            ' Empty means no message of any kind from either opening.
            Assert.Empty(m.Texts)
        End Using
    End Sub

    ''' <summary>
    ''' Admitting asks for a system and a branch, and printing notices asks for each missing detail.
    ''' </summary>
    <Fact>
    Public Sub Review_asks_for_the_system_branch_and_notice_details()
        Using m As New Messages()
            AddTwoFiles(m)
            Dim frm = CType(MainWindow.OpenScreen(282), frmTuyenSinhHoSoXetDuyet)
            frm.cmbNam_tuyen_sinh.SelectedValue = mNam
            ' Index -1 leaves the system empty.
            frm.cmbID_he.SelectedIndex = -1
            frm.cmdAdd.PerformClick()
            ' The system is asked for first.
            Assert.Equal("Bạn phải chọn hệ!", m.Last)
            frm.cmbID_he.SelectedValue = mID_he
            ' With the system chosen and the branch emptied, the branch is asked for next.
            frm.cmbID_chuyen_nganh.SelectedIndex = -1
            frm.cmdAdd.PerformClick()
            Assert.Equal("Bạn phải chọn chuyên ngành!", m.Last)
            ' With no course, place, time or date given, one message lists all four.
            frm.cmdInGiayBao.PerformClick()
            ' Each line ends with a line break, the last one too.
            Assert.Equal("Bạn cần nhập khóa học!" & vbNewLine & "Bạn cần nhập địa điểm!" & vbNewLine & "Bạn cần nhập thời gian!" & vbNewLine & "Bạn cần chọn ngày nhập!" & vbNewLine, m.Last)
            ' Nothing was admitted by the refused clicks.
            Assert.Equal(0, Files().Rows.Cast(Of DataRow).Count(Function(r) CBool(r("Trung_tuyen"))))
            frm.Close()
        End Using
    End Sub
    ''' <summary>The staged rows (svHoSoSinhVienTemp, filled by the enrolment import screen) become applicants' files.</summary>
    <Fact>
    Public Sub Import_moves_the_staged_rows_into_files_of_the_chosen_system_and_year()
        ' Staged rows are kept per user, so the test works on the rows of the current user only.
        Dim uid As Integer = mdlCommon.gobjUser.UserID
        ' Clears this user's staged rows left from earlier, so the grid holds exactly the three
        ' below.
        UDB.ExecuteSQL("DELETE FROM svHoSoSinhVienTemp WHERE UserID = @U", "@U", uid)
        ' Three staged rows, each with the branch, a birth date and a total of 20.
        For Each ten In {"Phạm Minh Đức", "Vũ Thị Lan", "Trịnh Văn Bỏ"}
            UDB.ExecuteSQL("INSERT INTO svHoSoSinhVienTemp (UserID, Ho_ten, Ngay_sinh, ID_gioi_tinh, ID_nganh_nhap_hoc, Tong_diem) VALUES (@U, @Ten, @Ns, 1, @Nganh, 20)",
                           "@U", uid, "@Ten", ten, "@Ns", New Date(2008, 1, 2), "@Nganh", mID_nganh)
        Next
        Using m As New Messages()
            Dim list = CType(MainWindow.OpenScreen(281), frmTuyenSinhHoSoList)
            Dim shown As Integer = -1
            ' In the import dialog, removes one row, saves once without a system or year to get
            ' the refusal, then saves for real.
            Using t = OnDialog("frmTuyenSinhHoSoImport", Sub(f)
                                                             Dim frm = CType(f, frmTuyenSinhHoSoImport)
                                                             ' The grid's view holds the staged rows of this
                                                             ' user.
                                                             Dim dv = CType(frm.grdDanhSachSinhVien.DataSource, DataView)
                                                             ' Kept for the assertion that all three were shown.
                                                             shown = dv.Count
                                                             ' The one ticked is taken off the list before the rest are saved.
                                                             MainWindow.Bam_o_chon(frm.grdDanhSachSinhVien, Enumerable.Range(0, dv.Count).First(Function(i) dv(i)("Ho_ten").ToString = "Trịnh Văn Bỏ"), 0, True)
                                                             ' Answers Yes to the deletion question.
                                                             m.Answer = MsgBoxResult.Yes
                                                             ' Takes the ticked row off the list.
                                                             frm.cmdDelete.PerformClick()
                                                             ' Saved with no system or year chosen, which is
                                                             ' refused.
                                                             frm.cmdSave.PerformClick()
                                                             ' The system and year the files get.
                                                             frm.cmbID_he.SelectedValue = mID_he
                                                             frm.cmbNam_tuyen_sinh.Text = mNam.ToString
                                                             ' Saves the two rows left.
                                                             frm.cmdSave.PerformClick()
                                                             frm.cmdClose.PerformClick()
                                                         End Sub)
                list.cmdImportExcel.PerformClick()
            End Using
            list.Close()
            ' All three staged rows were shown.
            Assert.Equal(3, shown)
            ' The refusal of the first save, among the messages.
            Assert.Contains("Bạn phải chọn hệ đào tạo, năm tuyển sinh  !", m.Texts)
            ' The last message reports two moved.
            Assert.Equal("Bạn đã chuyển dữ liệu 2 thí sinh thành công !", m.Last)
        End Using
        Dim dt = Files()
        ' Only the two rows kept become files, in insertion order.
        Assert.Equal({"Phạm Minh Đức", "Vũ Thị Lan"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("Ho_ten").ToString).ToArray)
        ' Each carries the year typed, the staged branch and the staged total.
        Assert.True(dt.Rows.Cast(Of DataRow).All(Function(r) CInt(r("Nam_tuyen_sinh")) = mNam AndAlso CInt(r("ID_nganh_nhap_hoc")) = mID_nganh AndAlso CDbl(r("Tong_diem")) = 20))
        ' The user's staged rows are emptied after the move.
        Assert.Equal(0, CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svHoSoSinhVienTemp WHERE UserID = @U", "@U", uid)))
    End Sub
    ''' <summary>With the unit code ZENNONIX, 282's import takes every applicant written under the header of the template it offers.</summary>
    <Fact>
    Public Sub Zennonix_import_takes_every_applicant_of_the_filled_template()
        ' A unique name in the temp folder, so runs never share the file.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "p8_mau_" & Guid.NewGuid.ToString("N") & ".xlsx")
        ' The template the screen offers, written out as a file.
        IO.File.WriteAllBytes(file, Global.UniStudent.My.Resources.Resources.DanhSachTuyenSinhCCLLCTMau)
        ' Three names written under the template's header.
        Dim ten = {"Hoàng Văn Thắng", "Đinh Thị Hoa", "Vương Văn Long"}
        Using p As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
            Dim ws = p.Workbook.Worksheets(1)
            ' The last used row of the first sheet; the names go below it, in column 3.
            Dim dong = ws.Dimension.End.Row
            For i = 0 To 2
                ' Row dong+1 to dong+3 get the three names.
                ws.Cells(dong + 1 + i, 3).Value = ten(i)
            Next
            ' Saved before the import reads the file.
            p.Save()
        End Using
        ' The year list of 282 holds the years of the files already there.
        Call New GarviLin.BLL.Business.HoSoTuyenSinh_BLL().Insert_HoSoTuyenSinh_Import_HVCTKQHCM(New GarviLin.Entity.Entity.HoSoTuyenSinh With {.Ho_ten = "Phan Văn Cũ", .Nam_tuyen_sinh = mNam, .id_he_nhap_hoc = mID_he})
        ' The unit code is kept and put back in Finally, so other tests see it as before.
        Dim don_vi As String = mdlCommon.gDon_vi_su_dung
        ' With this code, screen 282 opens the ZENNONIX review.
        mdlCommon.gDon_vi_su_dung = "ZENNONIX"
        ' Read inside the dialog's action, checked after it closes.
        Dim oCursor As Cursor = Nothing
        Try
            Using m As New Messages()
                ' The ZENNONIX review opens on this year and system.
                Dim frm = CType(MainWindow.OpenScreen(282), frmTuyenSinhHoSoXetDuyetZENNONIX)
                frm.cmbNam_tuyen_sinh.SelectedValue = mNam
                frm.cmbID_he.SelectedValue = mID_he
                ' The file dialog is skipped: the file name is set as the dialog would set it.
                Using t = OnDialog("frmDanhSachTuyenSinhImportZENNONIX", Sub(f)
                                                                     ' The dialog form, found by the name given to
                                                                     ' OnDialog.
                                                                     Dim d = CType(f, frmTuyenSinhImportZENNONIX)
                                                                     ' Saved before a sheet is chosen: only the message, and the cursor comes back.
                                                                     d.cmdSave.PerformClick()
                                                                     ' The cursor after the refused save.
                                                                     oCursor = d.Cursor
                                                                     ' Sets the private field the form reads as the file
                                                                     ' name, in place of the file dialog.
                                                                     GetType(frmTuyenSinhImportZENNONIX).GetField("xlsFileName", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(d, file)
                                                                     ' The sheet names of the file fill the sheet list.
                                                                     FillCombo(d.cmbChonFile, New GarviLin.UniLibrary.ExportToExcel().GetSheetNameTable(file).DefaultView, "SheetName", "SheetName1")
                                                                     d.cmbChonFile.SelectedIndex = 0
                                                                     ' Saves from the first sheet.
                                                                     d.cmdSave.PerformClick()
                                                                 End Sub)
                    frm.cmdImportHoSo.PerformClick()
                End Using
                ' All three written names are added and none updated.
                Assert.Contains("Đã thêm mới 3 học viên và cập nhật 0 học viên thành công !", m.Texts)
                ' The refused save left the cursor as Default.
                Assert.Equal(Cursors.Default, oCursor)
                frm.Close()
            End Using
        Finally
            ' Restored and the temp file removed even when an assertion fails.
            mdlCommon.gDon_vi_su_dung = don_vi
            IO.File.Delete(file)
        End Try
        ' The file added first, then the three names, in insertion order.
        Assert.Equal({"Phan Văn Cũ"}.Concat(ten), Files().Rows.Cast(Of DataRow).Select(Function(r) r("Ho_ten").ToString))
    End Sub
    ''' <summary>With the unit code ZENNONIX, 282 opens the review by status: eligible, not eligible, to the council.</summary>
    <Fact>
    Public Sub Zennonix_review_sets_the_status_and_moves_the_eligible()
        ' The same business object inserts all three files.
        Dim bll As New GarviLin.BLL.Business.HoSoTuyenSinh_BLL
        For Each ten In {"Đỗ Văn Hùng", "Ngô Thị Mai", "Lý Văn Nam"}
            ' Each file has this year, system and unit.
            bll.Insert_HoSoTuyenSinh_Import_HVCTKQHCM(New GarviLin.Entity.Entity.HoSoTuyenSinh With {.Ho_ten = ten, .Nam_tuyen_sinh = mNam, .id_he_nhap_hoc = mID_he, .Don_vi = "Sở Nội vụ", .Nguoi_tiep_nhan = "admin"})
        Next
        ' Kept and put back in Finally.
        Dim don_vi As String = mdlCommon.gDon_vi_su_dung
        mdlCommon.gDon_vi_su_dung = "ZENNONIX"
        Try
            ' Reports of the form named here are counted in m.Closed.
            Using m As New Messages("frmReportView")
                Dim frm = CType(MainWindow.OpenScreen(282), frmTuyenSinhHoSoXetDuyetZENNONIX)
                frm.cmbNam_tuyen_sinh.SelectedValue = mNam
                ' The search runs on the year before the system is chosen.
                frm.cmdSeach.PerformClick()
                frm.cmbID_he.SelectedValue = mID_he
                Dim dv = CType(frm.grdDanhSachThiSinh.DataSource, DataView)
                ' The three files of this system.
                Assert.Equal(3, dv.Count)
                ' Nothing ticked: the approve button asks for a pick.
                frm.cmdPheDuyetHSDuDK.PerformClick()
                Assert.Equal("Bạn hãy chọn thí sinh để phê duyệt !", m.Last)
                Dim grd = frm.grdDanhSachThiSinh
                ' Ticks row 0 by the Chon column's index.
                MainWindow.Bam_o_chon(grd, 0, grd.Columns("Chon").Index, True)
                frm.cmdPheDuyetHSDuDK.PerformClick()
                Assert.Equal("Đã phê duyệt 1 thí sinh đủ điều kiện thành công !", m.Last)
                MainWindow.Bam_o_chon(grd, 1, grd.Columns("Chon").Index, True)
                ' Row 1 is sent to the council instead.
                frm.cmdPheDuyetHSXinHoiDong.PerformClick()
                Assert.Equal("Đã phê duyệt 1 thí sinh xin ý kiến hội đồng thành công !", m.Last)
                ' Adding 0 makes Trung_tuyen read as a number, so the statuses come back as 1 for
                ' eligible, 2 for the council and 0 for the file left alone, in insertion order.
                Assert.Equal({1, 2, 0}, UDB.SelectTable("SELECT Trung_tuyen + 0 FROM svHoSoTuyenSinh WHERE ID_he_nhap_hoc = @ID_he ORDER BY ID_ho_so", "@ID_he", mID_he).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray)

                ' Only the eligible are listed under that status and moved to enrolment.
                frm.cmbTrang_thai_xet.SelectedIndex = 1
                ' The view is read again, since the status change gives the grid another source.
                dv = CType(frm.grdDanhSachThiSinh.DataSource, DataView)
                Assert.Equal("Đỗ Văn Hùng", dv.Cast(Of DataRowView).Single()("Ho_ten"))
                Assert.Equal("Đủ điều kiện", dv(0)("Ten_trang_thai"))
                ' Answers Yes to the move question.
                m.Answer = MsgBoxResult.Yes
                ' Moves the eligible file to enrolment.
                frm.cmdChuyenDuLieuTrungTuyen.PerformClick()
                Assert.Equal("Đã chuyển dữ liệu thành công !", m.Last)
                ' One student record for this system.
                Assert.Equal(1, CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svHoSoSinhVien WHERE ID_he_nhap_hoc = @ID_he", "@ID_he", mID_he)))
                ' Each print opens one report.
                frm.cmdPrint_HSTuyenSinh.PerformClick()
                frm.cmdPrint_TongHopHoSo.PerformClick()
                ' The two prints give two closed reports.
                Assert.Equal(2, m.Closed.Count)
                frm.Close()
                ' Opened again, it shows no message.
                MainWindow.OpenScreen(282).Close()
                ' The last message is still the move's, so reopening showed none.
                Assert.Equal("Đã chuyển dữ liệu thành công !", m.Last)
            End Using
        Finally
            ' Restored even when an assertion fails.
            mdlCommon.gDon_vi_su_dung = don_vi
        End Try
    End Sub
    ''' <summary>281, 282 and, with the unit code ZENNONIX, 282: a year, system, branch, unit or status picked with the mouse keeps the focus through the list's reload or filter, so Delete empties it.</summary>
    <Fact>
    Public Sub Filters_picked_with_the_mouse_are_emptied_by_Delete()
        ' Files for this year and the one before, one admitted and one not in each, so each filter
        ' has more than one value to pick.
        For Each nam In {mNam - 1, mNam}
            ' The unit name is used below as the text picked in the unit box.
            UDB.ExecuteSQL("INSERT INTO svHoSoTuyenSinh (Ho_ten, ID_he_nhap_hoc, ID_nganh_nhap_hoc, ID_Nganh_Trung_Tuyen, Nam_tuyen_sinh, Trung_tuyen, Don_vi) VALUES" &
                           " ('Lê Văn An', @h, @n, @n, @y, 1, 'Sở Y tế'), ('Mai Thị Hoa', @h, @n, @n, @y, 0, 'Sở Y tế')", "@h", mID_he, "@n", mID_nganh, "@y", nam)
        Next
        ' Focuses a combo, picks a value, lets the reload run, presses Delete on the form's active
        ' control and expects the combo emptied.
        Dim Xoa = Sub(frm As Form, cmb As ComboBox, Gia_tri As Object)
                      ' Focused first, as a mouse pick would leave it.
                      cmb.Focus()
                      ' Text values are found with FindStringExact; other values are set through
                      ' SelectedValue.
                      If TypeOf Gia_tri Is String Then cmb.SelectedIndex = cmb.FindStringExact(Gia_tri) Else cmb.SelectedValue = Gia_tri
                      ' Lets the reload or filter that the pick starts run before Delete.
                      Application.DoEvents()
                      ' Delete goes to whatever is active; if the reload moved the focus, the
                      ' combo keeps its value and the assertion fails.
                      MainWindow.Bam_Delete(frm.ActiveControl)
                      ' Prefixing the name makes a failure show which combo kept its value.
                      Assert.Equal(cmb.Name & " -1", cmb.Name & " " & cmb.SelectedIndex)
                  End Sub
        ' Kept and put back in Finally.
        Dim don_vi As String = mdlCommon.gDon_vi_su_dung
        Using m As New Messages()
            Dim list = CType(MainWindow.OpenScreen(281), frmTuyenSinhHoSoList)
            ' A year is chosen so the system and branch boxes have values to pick.
            list.cmbNam_tuyen_sinh.SelectedValue = mNam
            ' Each combo of the list, the year last.
            Xoa(list, list.cmbID_he, mID_he)
            Xoa(list, list.cmbID_chuyen_nganh, mID_nganh)
            ' The year before, emptied last.
            Xoa(list, list.cmbNam_tuyen_sinh, mNam - 1)
            list.Close()
            ' The review's first tab has the same three boxes.
            Dim frm = CType(MainWindow.OpenScreen(282), frmTuyenSinhHoSoXetDuyet)
            frm.cmbNam_tuyen_sinh.SelectedValue = mNam
            Xoa(frm, frm.cmbID_he, mID_he)
            Xoa(frm, frm.cmbID_chuyen_nganh, mID_nganh)
            Xoa(frm, frm.cmbNam_tuyen_sinh, mNam - 1)
            ' The notice tab has its own year, system and branch boxes.
            frm.TabControl1.SelectedIndex = 1
            frm.cmbNam_tuyen_sinh1.SelectedValue = mNam
            Xoa(frm, frm.cmbID_he1, mID_he)
            Xoa(frm, frm.cmbID_chuyen_nganh1, mID_nganh)
            Xoa(frm, frm.cmbNam_tuyen_sinh1, mNam - 1)
            frm.Close()
            ' The ZENNONIX review adds the unit and status boxes.
            mdlCommon.gDon_vi_su_dung = "ZENNONIX"
            Try
                Dim z = CType(MainWindow.OpenScreen(282), frmTuyenSinhHoSoXetDuyetZENNONIX)
                z.cmbNam_tuyen_sinh.SelectedValue = mNam
                ' Searched first, so the unit and status boxes are filled.
                z.cmdSeach.PerformClick()
                Xoa(z, z.cmbID_he, mID_he)
                ' Picked by text, through FindStringExact.
                Xoa(z, z.cmbDonVi, "Sở Y tế")
                ' The status name, also picked by text.
                Xoa(z, z.cmbTrang_thai_xet, "Đủ điều kiện")
                ' The year, emptied last.
                Xoa(z, z.cmbNam_tuyen_sinh, mNam - 1)
                z.Close()
            Finally
                ' Restored even when an assertion fails.
                mdlCommon.gDon_vi_su_dung = don_vi
            End Try
        End Using
    End Sub
    ''' <summary>The KDCN sheet import, for a year other than the one shown at load: numbers made with a three-letter HB prefix, an empty graduation year, that year's subject group and a district and school with an apostrophe.</summary>
    <Fact>
    Public Sub Kdcn_import_codes_the_rows_for_the_year_chosen()
        ' The year before the current one, so it differs from the year the form shows when it
        ' loads.
        Dim nam As Integer = mNam - 1
        ' The subject group A00 for the import year; its id is the one the expected rows carry.
        Dim id_cu = UDB.InsertIdentity("INSERT INTO svTuyenSinhToHopXetTuyen (ID_nganh_tuyen_sinh, Nam_tuyen_sinh, Ma_to_hop) VALUES (@n, @y, 'A00')", "@n", mID_nganh, "@y", nam)
        ' A00 also for the current year, so a group taken from the wrong year shows a different
        ' id.
        UDB.ExecuteSQL("INSERT INTO svTuyenSinhToHopXetTuyen (ID_nganh_tuyen_sinh, Nam_tuyen_sinh, Ma_to_hop) VALUES (@n, @y, 'A00')", "@n", mID_nganh, "@y", mNam)
        ' A district and school with an apostrophe, doubled in the literal, to match the sheet's
        ' unescaped text.
        Dim id_truong = UDB.InsertIdentity("INSERT INTO svTruongTHPT (Ma_truong_THPT, Ten_truong_THPT, Ma_tinh_THPT, Ten_tinh_THPT, Ma_huyen_THPT, Ten_huyen_THPT)" &
                                           " VALUES ('4005T1', 'THPT Ea H''leo', '40', 'Đắk Lắk', '4005', 'Huyện Ea H''leo')")
        ' Columns named as the sheet's headers; the grid gets this table as though read from the
        ' sheet.
        Dim dt As New DataTable
        ' All columns are strings, so values arrive as the sheet would give them.
        For Each c In {"HOTEN", "SOCMT", "NAMTN", "MANGANH", "KHOI", "TINH", "HUYEN", "TRUONG"}
            dt.Columns.Add(c)
        Next
        Dim ma_nganh = UDB.ExecuteScalar("SELECT Ma_nganh FROM svNganh WHERE ID_nganh = @n", "@n", mID_nganh).ToString
        ' An empty graduation year, stored as 0 in the expected row.
        dt.Rows.Add("Y Khiêm Niê", "066090000001", "", ma_nganh, "A00", "Đắk Lắk", "Ea H'leo", "THPT Ea H'leo")
        ' The same district and school, with 2024 as graduation year.
        dt.Rows.Add("H'Hen Niê", "066090000002", "2024", ma_nganh, "A00", "Đắk Lắk", "Ea H'leo", "THPT Ea H'leo")
        Try
            ' The form is opened directly, not through OpenScreen.
            Using m As New Messages(), f As New frmImportHoSoTuyenSinhKDCN
                ' Shown so its load runs before the boxes are set.
                f.Show()
                ' The year is set after load, to the one other than the year shown.
                f.cmbNam_tuyen_sinh.SelectedValue = nam
                ' The code prefix; the cleanup finds the rows by this HBK prefix.
                f.txtDauMa.Text = "HBK"
                ' One sheet name, chosen below, so the save finds a sheet chosen.
                f.cmbChonFile.Items.Add("Sheet1")
                f.cmbChonFile.SelectedIndex = 0
                ' The table replaces what the form would read from the file.
                f.grdViewDiem.DataSource = dt
                ' Imports both rows.
                f.cmdSave.PerformClick()
                Assert.Equal("Đã nhập thành công hồ sơ tuyển sinh", m.Last)
            End Using
            ' For a year whose last two digits are 25, this gives "30" and "25" then "2", so k is
            ' 30252 and the first expected code is 3025290001.
            Dim k As String = (nam Mod 100 + 5).ToString & (nam Mod 100).ToString("00") & "2"
            ' Each expected row joins the code, graduation year, group id, district code and
            ' school id with spaces; the rows come back in insertion order.
            Assert.Equal({k & "90001 0 " & id_cu & " 4005 " & id_truong, k & "90002 2024 " & id_cu & " 4005 " & id_truong},
                         UDB.SelectTable("SELECT Ma_sinh_vien, Nam_tot_nghiep, ID_to_hop_xet_tuyen, Ma_huyen_THPT, ID_truong_THPT FROM svHoSoTuyenSinhKDCN WHERE So_ho_so LIKE 'HBK%' ORDER BY ID_ho_so").Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
        Finally
            ' Cleans the files and KDCN rows by the HBK prefix, whether the import ran or not.
            UDB.ExecuteSQL("DELETE FROM svHoSoTuyenSinh WHERE Ma_ho_so LIKE 'HBK%'")
            UDB.ExecuteSQL("DELETE FROM svHoSoTuyenSinhKDCN WHERE So_ho_so LIKE 'HBK%'")
            ' The groups of both years are deleted through the branch.
            UDB.ExecuteSQL("DELETE FROM svTuyenSinhToHopXetTuyen WHERE ID_nganh_tuyen_sinh = @n", "@n", mID_nganh)
            UDB.ExecuteSQL("DELETE FROM svTruongTHPT WHERE ID_truong_THPT = @t", "@t", id_truong)
        End Try
    End Sub
End Class
