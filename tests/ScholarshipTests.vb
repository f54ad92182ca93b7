Imports GarviLin.Machine
Imports UniStudent
Imports Xunit

''' <summary>
''' Term results of two classes (entered by SQL, as the marks program writes them), conduct marks, one
''' discipline, the scholarship levels and the regulation parameters (code 71) of the training system; used by the scholarship, award and support screens.
''' Class A: An 9,3 RL 95 (XS), Bình 8,3 RL 85 (GI), Cường 9,0 RL 92 reprimanded (GI), Dũng 7,0 with a failed course.
''' Class B: Em 7,5 RL 70 (KH), Giang 6,0 RL 60.
''' </summary>
Public Module ScholarshipData
    Public Const NAM_HOC As String = "2025-2026"
    Private mDone As Boolean

    ''' <summary>
    ''' Runs at most once per process, because mDone is set only after every statement has run. Each
    ''' statement is INSERT IGNORE, so rows already present are kept and a rerun after a failure
    ''' part-way through adds only the missing ones. MainWindow.Main() is called before any SQL, and
    ''' Mo later uses its return value as the MDI parent whose children are the open screens.
    ''' </summary>
    Public Sub Seed()
        If mDone Then Return
        MainWindow.Main()
        ConductData.Ensure()   ' the conduct grades
        ' Parents come before children: system, faculty, major, class, student, list, marks. The
        ' rows use ids from 7101 up, so tests can clean up by ID_sv BETWEEN 7101 AND 7106. For
        ' P7001 the marks 9.5 (3 credits) and 9 (2 credits) give (28.5 + 18) / 5 = 9.3, the
        ' TBCHT10 asserted later. P7004's 9 and 4 give 35 / 5 = 7.0, and its 4 is below the
        ' parameter value 5. The three levels read Tu_diem to Den_diem with a minimum conduct
        ' total: 9–10 with 90, 8–8.99 with 80, 7–7.99 with 65.
        Dim sql() As String = {
            "INSERT IGNORE INTO svHe (ID_he, Ma_he, Ten_he, Quy_che) VALUES (7101, 'CDP7', 'Cao đẳng P7', 71)",
            "INSERT IGNORE INTO svThamSoQuyChe (Quy_che, Ma_tham_so, Gia_tri) VALUES (71, 'TBCHT_lam_tron', 2), (71, 'Diem_RL_QD_LamTron', 2), " &
                "(71, 'Diem_hoc_phan_dat_xethocbong', 5), (71, 'Uu_tien_diem_hoc_tap', 1), (71, 'ThangDiem_XetHocBong', 0), (71, 'Xet_theo_nam', 0)",
            "INSERT IGNORE INTO svKhoa (ID_khoa, Ma_khoa, Ten_khoa) VALUES (7101, 'KP7', 'Khoa Kinh tế P7')",
            "INSERT IGNORE INTO svNganh (ID_nganh, Ma_nganh, Ten_nganh, ID_khoa) VALUES (7101, 'KTP7', 'Kế toán P7', 7101)",
            "INSERT IGNORE INTO svChuyenNganh (ID_chuyen_nganh, Ma_chuyen_nganh, Chuyen_nganh, ID_nganh) VALUES (7101, 'KTDN', 'Kế toán doanh nghiệp P7', 7101)",
            "INSERT IGNORE INTO svLop (ID_lop, Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_nganh, ID_chuyen_nganh, Nien_khoa) VALUES (7101, 'P7A', 7101, 7101, 2025, 7101, 7101, '2025-2028'), (7102, 'P7B', 7101, 7101, 2025, 7101, 7101, '2025-2028')",
            "INSERT IGNORE INTO svHoSoSinhVien (ID_sv, Ma_sv, Ho_ten, Ngay_sinh) VALUES (7101, 'P7001', 'Nguyễn Văn An', '2006-01-01'), (7102, 'P7002', 'Trần Thị Bình', '2006-02-02'), " &
                "(7103, 'P7003', 'Lê Văn Cường', '2006-03-03'), (7104, 'P7004', 'Phạm Văn Dũng', '2006-04-04'), (7105, 'P7005', 'Hoàng Thị Em', '2006-05-05'), (7106, 'P7006', 'Vũ Văn Giang', '2006-06-06')",
            "INSERT IGNORE INTO svDanhSach (ID_sv, ID_lop, Active) VALUES (7101, 7101, 1), (7102, 7101, 1), (7103, 7101, 1), (7104, 7101, 1), (7105, 7102, 1), (7106, 7102, 1)",
            "INSERT IGNORE INTO mkMonHoc (ID_mon, Ky_hieu, Ten_mon, So_hoc_trinh) VALUES (7101, 'KT1', 'Kinh tế vi mô', 3), (7102, 'TH1', 'Tin học', 2)",
            "INSERT IGNORE INTO mkDiem (ID_diem, ID_sv, ID_mon, Hoc_ky, Nam_hoc, TBCHP) VALUES " &
                "(7101, 7101, 7101, 1, '2025-2026', 9.5), (7102, 7101, 7102, 1, '2025-2026', 9), (7103, 7102, 7101, 1, '2025-2026', 8.5), (7104, 7102, 7102, 1, '2025-2026', 8), " &
                "(7105, 7103, 7101, 1, '2025-2026', 9), (7106, 7103, 7102, 1, '2025-2026', 9), (7107, 7104, 7101, 1, '2025-2026', 9), (7108, 7104, 7102, 1, '2025-2026', 4), " &
                "(7109, 7105, 7101, 1, '2025-2026', 7.5), (7110, 7105, 7102, 1, '2025-2026', 7.5), (7111, 7106, 7101, 1, '2025-2026', 6), (7112, 7106, 7102, 1, '2025-2026', 6)",
            "INSERT IGNORE INTO svDiemRenLuyen (ID_diem_rl, ID_sv, Hoc_ky, Nam_hoc, Diem) VALUES (7101, 7101, 1, '2025-2026', 95), (7102, 7102, 1, '2025-2026', 85), " &
                "(7103, 7103, 1, '2025-2026', 92), (7104, 7104, 1, '2025-2026', 75), (7105, 7105, 1, '2025-2026', 70), (7106, 7106, 1, '2025-2026', 60)",
            "INSERT IGNORE INTO svXuLy (ID_xu_ly, Ma_xu_ly, Xu_ly) VALUES (7101, 'KTR', 'Khiển trách')",
            "INSERT IGNORE INTO svKyLuat (ID_ky_luat, So_QD, Hoc_ky, Nam_hoc, ID_xu_ly) VALUES (7101, 'QĐ-P7', 1, '2025-2026', 7101)",
            "INSERT IGNORE INTO svKyLuatSinhVien (ID_ky_luat, ID_sv) VALUES (7101, 7103)",
            "INSERT IGNORE INTO svXepLoaiHocBong (ID_xep_loai_hb, Ma_xep_loai, Xep_loai, ID_he, Tu_diem, Den_diem, Tu_diem_ren_luyen, So_tien) VALUES " &
                "(7101, 'XS', 'Xuất sắc', 7101, 9, 10, 90, 2000000), (7102, 'GI', 'Giỏi', 7101, 8, 8.99, 80, 1500000), (7103, 'KH', 'Khá', 7101, 7, 7.99, 65, 1000000)",
            "INSERT IGNORE INTO svTinh (ID_tinh, Ma_tinh, Ten_tinh) VALUES (7101, 'P7T1', 'Tỉnh Một P7'), (7102, 'P7T2', 'Tỉnh Hai P7')",
            "INSERT IGNORE INTO svCapKhenThuongKyLuat (ID_cap, Ma_cap, Ten_cap) VALUES (7101, 'TRUONG', 'Cấp trường')"}
        ' Executes the statements in array order, so the foreign keys named by a later row already
        ' exist when it is inserted.
        For Each s In sql
            UDB.ExecuteSQL(s)
        Next
        mDone = True
    End Sub

    ''' <summary>Chooses the seeded training system, faculty and intake in a screen's selector.</summary>
    Public Sub ChonLop(ByVal h As HeKhoaKhoaLop)
        ' Sets the system, then the faculty, then the intake, in the order a user picks them.
        ' DoEvents then processes the queued messages, so the selector's change handlers have run
        ' before the caller clicks a list button.
        h.cmbID_he.SelectedValue = 7101
        h.cmbID_khoa.SelectedValue = 7101
        h.cmbKhoa_hoc.SelectedValue = 2025
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The first semester entry is always picked, which matches Hoc_ky 1 in the seeded rows.
    ''' FindStringExact returns -1 when NAM_HOC is not listed, and that clears the year selection
    ''' instead of throwing.
    ''' </summary>
    Public Sub ChonKy(ByVal cmbHoc_ky As ComboBox, ByVal cmbNam_hoc As ComboBox)
        cmbHoc_ky.SelectedIndex = 0
        cmbNam_hoc.SelectedIndex = cmbNam_hoc.FindStringExact(NAM_HOC)
    End Sub

    ''' <summary>Opens a function's screen fresh (closing an earlier copy) after seeding.</summary>
    Public Function Mo(ByVal FunctionID As Integer) As Form
        ' Seed is called first, so the data exists even when Mo is reached without a test
        ' constructor. Form.MdiChildren returns an array, so closing a child inside the loop does
        ' not disturb the iteration. Tags are compared as text, so an earlier copy of the same
        ' function is closed and the returned screen starts with default selections.
        Seed()
        For Each f In MainWindow.Main().MdiChildren
            If f.Tag IsNot Nothing AndAlso f.Tag.ToString = FunctionID.ToString Then f.Close()
        Next
        Return MainWindow.OpenScreen(FunctionID)
    End Function

    ''' <summary>The conduct grade of a total, read from the grade catalogue (the conduct tests' grades).</summary>
    Public Function XepLoaiRL(ByVal Diem As Double) As String
        ' Picks the catalogue row with the largest Tu_diem that is not above the total, the band
        ' the total falls into. Tests compare a screen's grade with this lookup rather than with a
        ' fixed text, so they keep passing if the catalogue's wording changes.
        Return UDB.ExecuteScalar("SELECT Xep_loai FROM svXepLoaiRenLuyen WHERE Tu_diem <= @d ORDER BY Tu_diem DESC LIMIT 1", "@d", Diem).ToString
    End Function

    ''' <summary>
    ''' Scans the view in its current sort and filter order and returns the first row whose Ma_sv
    ''' text matches. Nothing means the student is not listed, and TitleTests asserts exactly that
    ''' with Assert.Null.
    ''' </summary>
    Public Function Dong(ByVal dv As DataView, ByVal Ma_sv As String) As DataRow
        For Each r As DataRowView In dv
            If r("Ma_sv").ToString = Ma_sv Then Return r.Row
        Next
        Return Nothing
    End Function

    ''' <summary>Ticks the Chọn box of a student's row in a grid, as a user clicks it.</summary>
    Public Sub Tick(ByVal grd As DataGridView, ByVal Ma_sv As String)
        ' First throws if the grid has no column bound to Chon. The current cell is cleared before
        ' the write, so the tick box being set is not a cell that has an editor open. After
        ' committing, focus moves to another visible column of the same row, the way a user's
        ' click leaves it. An unknown code throws with the grid's name, so the test fails at the
        ' tick rather than at a later count.
        Dim cot = grd.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DataPropertyName = "Chon")
        For Each r As DataGridViewRow In grd.Rows
            If CType(r.DataBoundItem, DataRowView)("Ma_sv").ToString = Ma_sv Then
                grd.CurrentCell = Nothing
                r.Cells(cot.Index).Value = True
                KetThucSua(grd)
                Dim khac = grd.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible AndAlso c.Index <> cot.Index)
                grd.CurrentCell = r.Cells(khac.Index)
                Return
            End If
        Next
        Throw New Exception(Ma_sv & " not in " & grd.Name)
    End Sub

    ''' <summary>
    ''' Ticks by position instead of by student code, for grids whose rows carry no Ma_sv, such as
    ''' the class list or the province list. Unlike Tick, it leaves no current cell afterwards.
    ''' </summary>
    Public Sub TickRow(ByVal grd As DataGridView, ByVal Index As Integer)
        Dim cot = grd.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DataPropertyName = "Chon")
        grd.CurrentCell = Nothing
        grd.Rows(Index).Cells(cot.Index).Value = True
        KetThucSua(grd)
    End Sub

    ''' <summary>Ends the grid's row edit, as moving on to a button does.</summary>
    Private Sub KetThucSua(ByVal grd As DataGridView)
        ' EndEdit commits the cell value to the bound row view. EndCurrentEdit on the
        ' CurrencyManager for the same DataSource then ends the pending row edit, so code reading
        ' the DataTable behind the grid sees Chon = True.
        grd.EndEdit()
        CType(grd.BindingContext(grd.DataSource), CurrencyManager).EndCurrentEdit()
    End Sub

    ''' <summary>Runs Drive on the first shown form of type T (a dialog the screen opens modally), then closes it.</summary>
    Public Sub KhiMo(Of T As Form)(ByVal Drive As Action(Of T))
        ' Must be called before the click that opens the dialog, because the modal call blocks the
        ' test until the dialog closes. A Windows Forms timer ticks on the UI thread inside that
        ' modal loop, checking every 50 ms for a visible form of type T.
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                If f IsNot Nothing AndAlso f.Visible Then
                                    ' The timer is stopped before Drive runs, so a slow Drive or a
                                    ' nested modal dialog inside it cannot start the handler a
                                    ' second time.
                                    tm.Stop()
                                    Try
                                        Drive(f)
                                    Finally
                                        ' Closing in Finally ends the modal call, so the click
                                        ' that opened the dialog returns even when Drive throws.
                                        f.Close()
                                        tm.Dispose()
                                    End Try
                                End If
                            End Sub
        tm.Start()
    End Sub
End Module

''' <summary>
''' xUnit runs the tests of one collection one after another. These classes share the main window
''' and the same database rows, so running them in parallel would mix their screens and deletes.
''' </summary>
<Collection("UI")>
Public Class ScholarshipTests
    ''' <summary>
    ''' xUnit builds a new instance for each test. Seed's flag makes every call after the first
    ''' return at once.
    ''' </summary>
    Public Sub New()
        ScholarshipData.Seed()
    End Sub

    ''' <summary>
    ''' Opens the scholarship screen fresh and selects the seeded system, faculty, intake and the
    ''' term. It also selects the first option of cmbPhuongan, which the first test later finds
    ''' saved as Phuong_an_xet "1".
    ''' </summary>
    Private Function XetHocBong() As frmXetHocBong
        Dim frm = CType(ScholarshipData.Mo(241), frmXetHocBong)
        ScholarshipData.ChonLop(frm.HeKhoaKhoaLop1)
        ScholarshipData.ChonKy(frm.cmbHoc_ky, frm.cmbNam_hoc)
        frm.cmbPhuongan.SelectedIndex = 0
        Return frm
    End Function

    <Fact>
    Public Sub Scholarship_holders_of_a_term_are_chosen_by_marks_conduct_and_discipline_then_saved()
        ' Clears holders saved by an earlier run, so the Chưa xét list starts with all six seeded
        ' students.
        UDB.ExecuteSQL("DELETE FROM svDanhSachHocBong WHERE ID_sv BETWEEN 7101 AND 7106")
        ' The longer name and class names are set back at the end of the test, so other tests see
        ' the seeded names.
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Ho_ten = 'Nguyễn Thị Thanh Hương' WHERE ID_sv = 7102")
        UDB.ExecuteSQL("UPDATE svLop SET Ten_lop = 'CĐ24 Kế toán doanh nghiệp chất lượng cao 01' WHERE ID_lop = 7102")
        ' A class code of wide letters, to print on one line in the Lớp column.
        UDB.ExecuteSQL("UPDATE svLop SET Ten_lop = 'CD24MMT1' WHERE ID_lop = 7101")
        ' Six more classes, with no student, for this test only: the table of counts per class has 8 rows.
        UDB.ExecuteSQL("INSERT INTO svLop (Ten_lop, ID_he, ID_khoa, Khoa_hoc) VALUES " & String.Join(", ", Enumerable.Range(1, 6).Select(Function(i) "('P7L" & i & "', 7101, 7101, 2025)")))
        ' Worked levels: P7001 has 9.3 and 95, so XS. P7002 has 8.3 and 85, so GI. P7005 has 7.5
        ' and 70, so KH. P7006's 6.0 is below every level's Tu_diem. P7003's 9.0 and 92 meet XS
        ' but it is expected at GI.
        Dim frm = XetHocBong()
        Using m As New Messages()
            frm.optChua_xet.Checked = True
            ' Chưa xét is chosen before the search, so the list is built from the term's marks and
            ' not from saved holders.
            frm.cmdSeach.PerformClick()
            Dim dv As DataView = frm.grdView.DataSource
            Assert.Equal(6, dv.Count)
            Assert.Equal("XS", Dong(dv, "P7001")("Ma_xep_loai_HB"))
            Assert.Equal("GI", Dong(dv, "P7002")("Ma_xep_loai_HB"))
            Assert.Equal("GI", Dong(dv, "P7003")("Ma_xep_loai_HB"))   ' reprimand lowers XS to GI
            Assert.Equal("Khiển trách", Dong(dv, "P7003")("Xu_ly_ky_luat"))
            Assert.True(IsDBNull(Dong(dv, "P7004")("ID_xep_loai_HB")))   ' failed course
            Assert.Equal("KH", Dong(dv, "P7005")("Ma_xep_loai_HB"))
            Assert.True(IsDBNull(Dong(dv, "P7006")("ID_xep_loai_HB")))
            ' Equals So_tien of the XS level row 7101.
            Assert.Equal(2000000.0, CDbl(Dong(dv, "P7001")("HB_HT")))
            Assert.Equal(9.3, CDbl(Dong(dv, "P7001")("TBCHT10")))
            Assert.Equal(95.0, CDbl(Dong(dv, "P7001")("Tong_diem_rl")))
            Assert.True(frm.grdView.Columns.Contains("Diem_RL_QD"))   ' the converted conduct score is shown
            ' Both lists before the review print the four students who have a level: the first with each one's
            ' TBCMR, the second with the table of counts per class, whose field grows to hold its heads and 8 rows and
            ' so pushes the signatures onto a second page; a long class name prints whole in both tables.
            For Each mnu In {frm.cmdDanhSachTruocKhiXetCoDiemTBCMR, frm.cmdDanhSachTruocKhiXetCoPhanLoai}
                ' n starts at -1, so if the report dialog never appears the count assert fails
                ' with -1 rather than passing by chance.
                Dim n As Integer = -1, co As Boolean, cat_lop As String = Nothing
                ' Armed before the click at the end of this loop, because the report view is shown
                ' modally by that click.
                ScholarshipData.KhiMo(Of frmReportView)(
                    Sub(f)
                        ' Only the four students with a level are printed: P7001, P7002, P7003 and
                        ' P7005.
                        n = CType(f.C1Report1.DataSource.Recordset, DataView).Count
                        If mnu Is frm.cmdDanhSachTruocKhiXetCoDiemTBCMR Then
                            co = f.C1Report1.Sections(C1.C1Report.SectionTypeEnum.Detail).Fields.Cast(Of C1.C1Report.Field).Any(Function(x) x.Text = "TBCMR10")
                        Else
                            ' The 8 rows are the 2 seeded classes plus the 6 empty classes
                            ' inserted above. The navigator's "/ 2" shows that the grown table
                            ' pushed the signatures onto a second page.
                            co = CType(f.C1Report1.Fields("rptSubTongHopPhanLoai").Subreport.DataSource.Recordset, DataView).Count = 8 AndAlso
                                 f.C1Prev.ToolBars.Navigation.LblOfPages.Text = "/ 2"
                        End If
                        ' An empty result from Cat is what each print expects, for the class name
                        ' field here.
                        cat_lop = SearchStatsTests.Cat(f, "d_Ten_lop")
                    End Sub)
                mnu.PerformClick()
                Assert.Equal(4, n)
                Assert.True(co, mnu.Text)
                Assert.Equal("", cat_lop)
            Next
            ' The empty classes are removed before saving, so they take part only in the two
            ' printed lists.
            UDB.ExecuteSQL("DELETE FROM svLop WHERE Ten_lop LIKE 'P7L%'")

            ' Saves the four holders; no message of any kind is expected.
            frm.cmdProcess.PerformClick()
            Assert.Empty(m.Texts)
        End Using
        ' After saving, the screen has switched itself to the reviewed list.
        Assert.True(frm.optDa_xet.Checked)
        Dim saved = UDB.SelectTable("SELECT ID_sv, ID_xep_loai_hb, HB_HT, Phuong_an_xet FROM svDanhSachHocBong WHERE Hoc_ky = 1 AND Nam_hoc = '2025-2026' ORDER BY ID_sv")
        ' Exactly the four students with a level are stored, sorted by ID_sv; P7004 and P7006 are
        ' not stored.
        Assert.Equal({7101, 7102, 7103, 7105}, saved.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("ID_sv"))).ToArray())
        Assert.Equal("1", saved.Rows(0)("Phuong_an_xet"))
        Dim shown As DataView = frm.grdView.DataSource
        ' The grid now shows only the saved holders, and P7001 is first.
        Assert.Equal(4, shown.Count)
        Assert.Equal("P7001", shown(0)("Ma_sv"))
        Assert.Equal("4", frm.lblTong_sv.Text)
        ' Row 0 is P7001 (asserted above), whose conduct total is 95.
        Assert.Equal(ScholarshipData.XepLoaiRL(95), frm.grdView.Rows(0).Cells("Xep_loai_rl").Value.ToString)   ' An's conduct grade, as printed

        ' the printed list of holders and the term summary of their marks, a four-word name whole on its row
        Assert.Equal("", Ban_in(AddressOf frm.cmdPrintDuocCap.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "d_Ho_ten", "d_Ten_lop", "d_Xep_loai_rl", "d_Xep_loai_HB")) &
                         Ban_in(AddressOf frm.cmdDanhSachDuocHocBongXetCoDiemTBCMR.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "d_Ho_ten", "d_Ten_lop")) &
                         Ban_in(AddressOf frm.cmdPhanLoai.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "d_Ten_lop")))
        ' so and cat are filled inside the dialog callback, because the dialog is closed once that
        ' callback returns.
        Dim so As String = "", cat As String = Nothing
        Using m As New Messages()
            ' Armed before the summary button below opens its dialog modally. Each print inside
            ' the callback is itself awaited by Ban_in before the next step runs.
            ScholarshipData.KhiMo(Of frmTongHopHocKy)(
                Sub(dlg)
                    ScholarshipData.ChonLop(dlg.HeKhoaKhoaLop1)
                    ScholarshipData.ChonKy(dlg.cmbHoc_ky, dlg.cmbNam_hoc)
                    dlg.cmbPA_xet_hoc_bong.SelectedIndex = 0
                    dlg.cmdTongHop.PerformClick()
                    ' The record count of the summary is read before the dialog closes.
                    so = dlg.labSo_ban_ghi.Text
                    cat = Ban_in(AddressOf dlg.cmdInBangDiemChiTiet.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "d_Ho_ten"))
                    ' with the component marks shown, both sheets of the check list print too
                    dlg.chkHien_thi_diem_TP.Checked = True
                    cat &= Ban_in(AddressOf dlg.cmdBangDiemKiemTraTo1.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "d_Ho_ten")) &
                           Ban_in(AddressOf dlg.cmdBangDiemKiemTraTo2.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "d_Ho_ten"))
                End Sub)
            ' Opens the term summary dialog; the callback above runs while this call is blocked.
            frm.cmdTongHopDiemKy.PerformClick()
            Assert.Empty(m.Texts)
        End Using
        ' Restores the seeded names before the asserts, so a failing assert below does not leave
        ' the renamed values behind.
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Ho_ten = 'Trần Thị Bình' WHERE ID_sv = 7102")
        UDB.ExecuteSQL("UPDATE svLop SET Ten_lop = 'P7B' WHERE ID_lop = 7102")
        UDB.ExecuteSQL("UPDATE svLop SET Ten_lop = 'P7A' WHERE ID_lop = 7101")
        ' The summary holds the same four students who were saved as holders.
        Assert.Equal("4", so)
        Assert.Equal("", cat)
    End Sub

    <Fact>
    Public Sub A_number_of_places_keeps_the_best_and_ties_decide_with_more_or_fewer()
        ' Clears saved holders, so the search lists all six students again.
        UDB.ExecuteSQL("DELETE FROM svDanhSachHocBong WHERE ID_sv BETWEEN 7101 AND 7106")
        Dim frm = XetHocBong()
        Using m As New Messages()
            frm.optChua_xet.Checked = True
            frm.cmdSeach.PerformClick()
            ' The grid's DataSource is a view; its Table holds every listed row, and that table is
            ' what the selection routine receives.
            Dim dt As DataTable = frm.grdView.DataSource.Table
            Dim bll As New GarviLin.BLL.Business.DanhSachHocBong_BLL
            ' With the count, percentage and fund arguments all zero, every student with a level
            ' is kept: 4 of 6.
            Assert.Equal(4, bll.XetHocBong_Lite(dt, 0, 0, 0, False, False, 1, 0).Rows.Count)
            ' Two places go to 7101 (XS, 9.3) and 7103. 7103 is GI like 7102 but has 9.0 against
            ' 8.3, so it ranks above 7102.
            Dim hai = bll.XetHocBong_Lite(dt, 2, 0, 0, False, False, 1, 0)
            Assert.Equal({7101, 7103}, hai.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("ID_sv"))).ToArray())
            ' a fund of 4 000 000 pays An (2 000 000) and Cường (1 500 000); with "more" Bình too
            Assert.Equal(2, bll.XetHocBong_Lite(dt, 0, 0, 4000000, False, False, 1, 0).Rows.Count)
            Assert.Equal(3, bll.XetHocBong_Lite(dt, 0, 0, 4000000, True, False, 1, 0).Rows.Count)
            ' 50 % of 6 students
            Assert.Equal(3, bll.XetHocBong_Lite(dt, 0, 50, 0, False, False, 1, 0).Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Listing_again_after_going_to_the_last_column_shows_the_list()
        ' Clears saved holders, so the Chưa xét search lists all six students.
        UDB.ExecuteSQL("DELETE FROM svDanhSachHocBong WHERE ID_sv BETWEEN 7101 AND 7106")
        Dim frm = XetHocBong()
        Using m As New Messages()
            frm.optChua_xet.Checked = True
            frm.cmdSeach.PerformClick()
            ' The user goes to the last column: the grid scrolls sideways.
            frm.grdView.CurrentCell = frm.grdView.Rows(0).Cells(frm.grdView.Columns.Count - 1)
            frm.cmdSeach.PerformClick()
            ' The rebuilt grid must still have its columns and all six rows, not an empty scrolled
            ' view.
            Assert.True(frm.grdView.Columns.Contains("Ma_sv"))
            Assert.Equal(6, frm.grdView.Rows.Count)
        End Using
    End Sub

    ' 235 (another class), 251 (search again, as 252 and 221 build their lists) and 282 (list again) after going to the last column.
    <Fact>
    Public Sub Other_lists_rebuilt_after_going_to_the_last_column_do_not_end_the_program()
        ' Messages of exceptions that reach Application.ThreadException are collected instead of
        ' ending the run. The test then asserts that none were raised.
        Dim errors As New List(Of String)
        Dim h As System.Threading.ThreadExceptionEventHandler = Sub(s, e) errors.Add(e.Exception.Message)
        Dim last As Action(Of DataGridView) = Sub(g)
                                                  ' Takes the visible column with the largest
                                                  ' DisplayIndex, the rightmost one on screen; its
                                                  ' Index can differ from its display position.
                                                  ' DoEvents lets the grid scroll before the list is
                                                  ' rebuilt.
                                                  g.CurrentCell = g.Rows(0).Cells(g.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).Last().Index)
                                                  Application.DoEvents()
                                              End Sub
        ' Two separate classes, so picking the second one rebuilds the student grid while it is
        ' scrolled to its last column.
        Dim c1() As Integer = ConductData.NewClass("P7L235S"), c2() As Integer = ConductData.NewClass("P7L235T")
        ' The admission year 2071 is used only by this record, so the 282 screen finds it by that
        ' year and the Finally block deletes it by that year.
        UDB.ExecuteSQL("INSERT INTO svHoSoTuyenSinh (Ma_ho_so, Ho_ten, Nam_tuyen_sinh, ID_he_nhap_hoc) VALUES ('7101', 'Nguyễn Văn An', 2071, 7101)")
        ' The handler is attached only for the screen steps and removed in Finally, so exceptions
        ' in other tests are not collected here.
        AddHandler Application.ThreadException, h
        Try
            Dim f235 = CType(ScholarshipData.Mo(235), frmDiemThuongRenLuyen)
            f235.cmbHoc_ky.SelectedValue = 1
            f235.cmbNam_hoc.SelectedValue = 2024
            ConductData.PickClass(f235.trvLop, c1(0))
            last(f235.grdDanhSachSinhVien)
            ConductData.PickClass(f235.trvLop, c2(0))
            ' After the class is switched, the grid shows the second class's two students instead
            ' of failing.
            Assert.Equal(2, f235.grdDanhSachSinhVien.Rows.Count)
            f235.Close()
            Dim f251 = CType(ScholarshipData.Mo(251), frmTimKiemDonGian)
            f251.HeKhoaKhoaLop1.cmbID_he.SelectedValue = 7101
            ' Searches system 7101 for names containing this text, so the result grid has rows to
            ' scroll.
            f251.txtHo_ten.Text = "Văn"
            f251.cmdSearch.PerformClick()
            last(f251.grdViewKetQua)
            ' The same search is run again after scrolling; DoEvents lets any deferred grid work
            ' raise its exception before the screen closes.
            f251.cmdSearch.PerformClick()
            Application.DoEvents()
            f251.Close()
            Dim f282 = CType(ScholarshipData.Mo(282), frmTuyenSinhHoSoXetDuyet)
            ' Lists the admission record inserted above, then rebuilds that list after scrolling.
            f282.cmbNam_tuyen_sinh.SelectedValue = 2071
            f282.cmdSeach.PerformClick()
            last(f282.grdDanhSachThiSinh)
            f282.cmdSeach.PerformClick()
            Application.DoEvents()
            f282.Close()
        Finally
            RemoveHandler Application.ThreadException, h
            ' Runs even when a screen step throws, so the admission record does not reach later
            ' tests.
            UDB.ExecuteSQL("DELETE FROM svHoSoTuyenSinh WHERE Nam_tuyen_sinh = 2071")
        End Try
        Assert.Empty(errors)
    End Sub

    <Fact>
    Public Sub Wrong_amounts_and_saving_before_listing_are_refused()
        ' Both a number of places and an amount are entered before listing; the test expects this
        ' pair to be refused with the red-mark message.
        Dim frm = XetHocBong()
        Using m As New Messages()
            frm.optDa_xet.Checked = True
            frm.txtSo_xuat_hb.Text = "2"
            frm.txtSo_tien.Text = "1000"
            frm.optChua_xet.Checked = True
            frm.cmdSeach.PerformClick()
            Assert.Equal("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", m.Last)
            ' With the amount cleared and a non-numeric value typed in another amount box, the
            ' refusal changes to the not-a-number message.
            frm.txtSo_tien.Text = ""
            frm.txtXs.Text = "abc"
            frm.cmdSeach.PerformClick()
            Assert.Equal("Số tiền bạn nhập không phải là dạng số", m.Last)
        End Using
        ' A screen built with New and never listed, so saving before listing is refused.
        Dim frm2 As New frmXetHocBong
        Using m As New Messages()
            frm2.MdiParent = MainWindow.Main()
            frm2.Show()
            frm2.cmdProcess.PerformClick()
            Assert.Equal("Bạn phải lựa chọn danh sách chưa xét học bổng và liệt kê danh sách trước khi xét học bổng !", m.Last)
            frm2.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Removing_a_holder_deletes_the_saved_row()
        ' Two saved holders are inserted directly, each with a note, so the reviewed list has
        ' known contents.
        UDB.ExecuteSQL("DELETE FROM svDanhSachHocBong WHERE ID_sv BETWEEN 7101 AND 7106")
        UDB.ExecuteSQL("INSERT INTO svDanhSachHocBong (ID_sv, ID_xep_loai_hb, HB_HT, Hoc_ky, Nam_hoc, Phuong_an_xet, Ghi_chu) VALUES " &
                       "(7101, 7101, 2000000, 1, '2025-2026', '1', 'Phương án xét: 1.'), (7105, 7103, 1000000, 1, '2025-2026', '1', 'Phương án xét: 1.')")
        Dim frm = XetHocBong()
        ' Answer is set to Yes, so the delete confirmation is accepted.
        Using m As New Messages() With {.Answer = MsgBoxResult.Yes}
            frm.optDa_xet.Checked = True
            frm.cmdSeach.PerformClick()
            Dim dv As DataView = frm.grdView.DataSource
            Assert.Equal(2, dv.Count)
            ' The note of the saved rows is shown in the note box once the reviewed list is
            ' loaded.
            Assert.Equal("Phương án xét: 1.", frm.txtGhi_chu.Text)
            ScholarshipData.Tick(frm.grdView, "P7005")
            frm.cmdDelete.PerformClick()
        End Using
        ' Only P7005's row was deleted; P7001's saved row remains.
        Assert.Equal(1, CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhSachHocBong WHERE ID_sv BETWEEN 7101 AND 7106")))
    End Sub

    <Fact>
    Public Sub Shares_of_each_level_per_class_are_rounded_to_the_nearest_hundredth()
        ' Class A with three more students: 6 of its 7 holders are XS, 85,714 %.
        UDB.ExecuteSQL("DELETE FROM svDanhSachHocBong WHERE ID_sv BETWEEN 7101 AND 7106")
        ' These three extra students take ids 7195 to 7197, outside the 7101–7106 range other
        ' tests clear, and the Finally block removes them.
        UDB.ExecuteSQL("INSERT INTO svHoSoSinhVien (ID_sv, Ma_sv, Ho_ten, Ngay_sinh) VALUES (7195, 'P7095', 'Ngô Văn Hải', '2006-01-05'), (7196, 'P7096', 'Đặng Thị Lan', '2006-01-06'), (7197, 'P7097', 'Bùi Văn Minh', '2006-01-07')")
        UDB.ExecuteSQL("INSERT INTO svDanhSach (ID_sv, ID_lop, Active) VALUES (7195, 7101, 1), (7196, 7101, 1), (7197, 7101, 1)")
        ' One mark of 9 each in the 3-credit course.
        UDB.ExecuteSQL("INSERT INTO mkDiem (ID_diem, ID_sv, ID_mon, Hoc_ky, Nam_hoc, TBCHP) VALUES (7195, 7195, 7101, 1, '2025-2026', 9), (7196, 7196, 7101, 1, '2025-2026', 9), (7197, 7197, 7101, 1, '2025-2026', 9)")
        ' Every student of class 7101 is saved as level 7101 (XS) except 7104, saved as 7102. That
        ' is 6 XS of 7 holders, and 6 / 7 = 85.714… %, shown to the nearest hundredth as 85.71.
        UDB.ExecuteSQL("INSERT INTO svDanhSachHocBong (ID_sv, ID_xep_loai_hb, HB_HT, Hoc_ky, Nam_hoc, Phuong_an_xet) SELECT ID_sv, IF(ID_sv = 7104, 7102, 7101), 0, 1, '2025-2026', '1' FROM svDanhSach WHERE ID_lop = 7101")
        Dim pt As String = Nothing
        Try
            Dim frm = XetHocBong()
            Using m As New Messages()
                frm.optDa_xet.Checked = True
                frm.cmdSeach.PerformClick()
            End Using
            ' Reads PT_XS from the report data row of class 7101, not from the printed text.
            pt = Ban_in(AddressOf frm.cmdPhanLoai.PerformClick, "", Function(x) CType(x.C1Report1.DataSource.Recordset, DataView).Cast(Of DataRowView).First(Function(r) r("ID_lop").ToString = "7101")("PT_XS").ToString)
        Finally
            ' Runs even if listing or printing throws, so the extra students and holders do not
            ' leak into other tests.
            UDB.ExecuteSQL("DELETE FROM svDanhSachHocBong WHERE ID_sv BETWEEN 7101 AND 7106 OR ID_sv BETWEEN 7195 AND 7197")
            For Each t In {"mkDiem", "svDanhSach", "svHoSoSinhVien"}
                UDB.ExecuteSQL("DELETE FROM " & t & " WHERE ID_sv BETWEEN 7195 AND 7197")
            Next
        End Try
        Assert.Equal(85.71, CDbl(pt))
    End Sub

    <Fact>
    Public Sub Reviewed_list_of_another_faculty_holds_none_of_the_first_faculty()
        ' Clears saved holders, so saving starts from the six seeded students.
        UDB.ExecuteSQL("DELETE FROM svDanhSachHocBong WHERE ID_sv BETWEEN 7101 AND 7106")
        UDB.ExecuteSQL("INSERT IGNORE INTO svKhoa (ID_khoa, Ma_khoa, Ten_khoa) VALUES (7102, 'KQP7', 'Khoa Quản trị P7')")
        ' A class in the new faculty with no students, so that faculty has nothing reviewed.
        UDB.ExecuteSQL("INSERT IGNORE INTO svLop (ID_lop, Ten_lop, ID_he, ID_khoa, Khoa_hoc, Nien_khoa) VALUES (7103, 'P7C', 7101, 7102, 2025, '2025-2028')")
        Dim frm = XetHocBong()
        Using m As New Messages()
            frm.optChua_xet.Checked = True
            frm.cmdSeach.PerformClick()
            ' Saving leaves the screen on the reviewed list with the four holders of faculty 7101.
            frm.cmdProcess.PerformClick()
            Assert.Equal(4, CType(frm.grdView.DataSource, DataView).Count)
            ' Khoa B, with no student reviewed: Đã xét (checked by the saving) lists nobody
            frm.HeKhoaKhoaLop1.cmbID_khoa.SelectedValue = 7102
            frm.cmdSeach.PerformClick()
            ' Changing only the faculty and searching again must list none of faculty 7101's
            ' holders.
            Assert.Equal(0, CType(frm.grdView.DataSource, DataView).Count)
        End Using
        UDB.ExecuteSQL("DELETE FROM svLop WHERE ID_lop = 7103")
    End Sub

    <Fact>
    Public Sub Reviewed_list_of_another_system_takes_its_own_regulation()
        ' A second system with regulation 72, whose only parameter rounds the term average with
        ' value 0, against 2 for regulation 71.
        UDB.ExecuteSQL("INSERT IGNORE INTO svHe (ID_he, Ma_he, Ten_he, Quy_che) VALUES (7102, 'CDP7B', 'Cao đẳng P7 B', 72)")
        UDB.ExecuteSQL("INSERT IGNORE INTO svThamSoQuyChe (Quy_che, Ma_tham_so, Gia_tri) VALUES (72, 'TBCHT_lam_tron', 0)")
        UDB.ExecuteSQL("INSERT IGNORE INTO svLop (ID_lop, Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_nganh, ID_chuyen_nganh, Nien_khoa) VALUES (7190, 'P7D', 7102, 7101, 2025, 7101, 7101, '2025-2028')")
        UDB.ExecuteSQL("INSERT IGNORE INTO svHoSoSinhVien (ID_sv, Ma_sv, Ho_ten, Ngay_sinh) VALUES (7190, 'P7007', 'Đỗ Thị Hoa', '2006-07-07')")
        UDB.ExecuteSQL("INSERT IGNORE INTO svDanhSach (ID_sv, ID_lop, Active) VALUES (7190, 7190, 1)")
        ' Marks 8.5 (3 credits) and 8 (2 credits) give 41.5 / 5 = 8.3. With rounding value 0 this
        ' is shown as 8.
        UDB.ExecuteSQL("INSERT IGNORE INTO mkDiem (ID_diem, ID_sv, ID_mon, Hoc_ky, Nam_hoc, TBCHP) VALUES (7190, 7190, 7101, 1, '2025-2026', 8.5), (7191, 7190, 7102, 1, '2025-2026', 8)")
        UDB.ExecuteSQL("INSERT INTO svDanhSachHocBong (ID_sv, ID_xep_loai_hb, HB_HT, Hoc_ky, Nam_hoc, Phuong_an_xet) VALUES (7190, 7102, 1500000, 1, '2025-2026', '1')")
        Dim frm = XetHocBong()
        Using m As New Messages()
            frm.optChua_xet.Checked = True
            ' A first search on the seeded system is run before switching, so the reviewed list is
            ' then rebuilt for another system.
            frm.cmdSeach.PerformClick()
            frm.optDa_xet.Checked = True
            ' Hệ B, whose regulation rounds the term average to whole marks: 8,3 is 8
            frm.HeKhoaKhoaLop1.cmbID_he.SelectedValue = 7102
            frm.HeKhoaKhoaLop1.cmbID_khoa.SelectedValue = 7101
            frm.HeKhoaKhoaLop1.cmbKhoa_hoc.SelectedValue = 2025
            frm.cmdSeach.PerformClick()
            ' 8 rather than 8.3 shows that system 7102's regulation was read, not regulation 71's.
            Assert.Equal(8.0, CDbl(ScholarshipData.Dong(CType(frm.grdView.DataSource, DataView), "P7007")("TBCHT10")))
        End Using
        ' Removes this test's holder, list and class rows.
        UDB.ExecuteSQL("DELETE FROM svDanhSachHocBong WHERE ID_sv = 7190")
        UDB.ExecuteSQL("DELETE FROM svDanhSach WHERE ID_sv = 7190")
        UDB.ExecuteSQL("DELETE FROM svLop WHERE ID_lop = 7190")
    End Sub
End Class

<Collection("UI")>
Public Class TitleTests
    ''' <summary>
    ''' Seeds the shared data for each test instance, as in ScholarshipTests.
    ''' </summary>
    Public Sub New()
        ScholarshipData.Seed()
    End Sub

    <Fact>
    Public Sub Individual_titles_of_a_year_are_saved_and_make_a_reward()
        ' Clears earlier titles, so all eligible students are listed on the left.
        UDB.ExecuteSQL("DELETE FROM svDanhHieuThiDuaCaNhan WHERE ID_sv BETWEEN 7101 AND 7106")
        Dim frm = CType(ScholarshipData.Mo(242), frmXetDanhHieuThiDuaCaNhan)
        ScholarshipData.ChonLop(frm.HeKhoaKhoaLop1)
        ScholarshipData.ChonKy(frm.cmbHoc_ky, frm.cmbNam_hoc)
        ' The form name given here is the one later expected in m.Closed.
        Using m As New Messages("frmKhenThuong")
            frm.cmdProcess.PerformClick()
            Dim dv As DataView = frm.grdDanhSachSinhVien.DataSource
            ' Cường is disciplined, Giang too weak: four titles
            Assert.Equal(4, dv.Count)
            Assert.Equal("Sinh viên xuất sắc", Dong(dv, "P7001")("Danh_hieu"))
            Assert.Equal("Sinh viên giỏi", Dong(dv, "P7002")("Danh_hieu"))
            Assert.Equal("Sinh viên tiên tiến", Dong(dv, "P7005")("Danh_hieu"))
            Assert.Null(Dong(dv, "P7003"))
            ScholarshipData.Tick(frm.grdDanhSachSinhVien, "P7001")
            ScholarshipData.Tick(frm.grdDanhSachSinhVien, "P7002")
            ' Adding saves immediately. With Xet_theo_nam set to 0, the year titles are stored
            ' under Hoc_ky 0, as the count below checks.
            frm.btnAdd1.PerformClick()
            Assert.Equal("2", frm.txtSo_sv1.Text)
            Assert.Equal(2, CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhHieuThiDuaCaNhan WHERE ID_sv BETWEEN 7101 AND 7106 AND Hoc_ky = 0 AND Nam_hoc = '2025-2026'")))

            Dim xet As DataView = frm.grdDanhSachXet.DataSource
            ScholarshipData.Tick(frm.grdDanhSachXet, "P7001")
            ' Opens the reward form for the ticked holder; the test only checks that it was shown
            ' and closed.
            frm.ToolStripButton1.PerformClick()
            Assert.Contains("frmKhenThuong", m.Closed)
        End Using
        ' saved and listed again: saved students are on the right only, with the conduct total of their marks
        Using m As New Messages()
            ' Saving stores the conduct total from the seeded conduct marks: 95 for 7101.
            frm.cmdSave.PerformClick()
            Assert.Equal(95.0, CDbl(UDB.ExecuteScalar("SELECT Tong_diem_rl FROM svDanhHieuThiDuaCaNhan WHERE ID_sv = 7101 AND Hoc_ky = 0")))
            frm.cmdProcess.PerformClick()
            ' After listing again, the two saved students appear only on the right, leaving 2 of
            ' the 4 on the left.
            Assert.Equal(2, CType(frm.grdDanhSachSinhVien.DataSource, DataView).Count)
            Assert.Equal(2, CType(frm.grdDanhSachXet.DataSource, DataView).Count)
            Dim an = Dong(frm.grdDanhSachXet.DataSource, "P7001")
            Assert.Equal(95.0, CDbl(an("Tong_diem_rl")))
            Assert.Equal(ScholarshipData.XepLoaiRL(95), an("Xep_loai_rl").ToString)
            ' The saved list prints a class code of wide letters on its line.
            UDB.ExecuteSQL("UPDATE svLop SET Ten_lop = 'CD24MMT1' WHERE ID_lop = 7101")
            frm.cmdProcess.PerformClick()
            Dim cat = Ban_in(AddressOf frm.cmdPrint.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "d_Ho_ten", "d_Ten_lop"))
            UDB.ExecuteSQL("UPDATE svLop SET Ten_lop = 'P7A' WHERE ID_lop = 7101")
            Assert.Equal("", cat)
            ' Every student moved down, up, down and up again, their boxes clicked: each list shows its students (as on 244).
            ' A semester picked meanwhile: the year's titles are still saved and removed under semester 0.
            frm.cmbHoc_ky.SelectedIndex = 1
            ' The moves end with every student taken back up, so no title of the seven-student
            ' range remains.
            Chuyen_qua_lai(frm.grdDanhSachSinhVien, frm.grdDanhSachXet, AddressOf frm.btnAdd1.PerformClick, AddressOf frm.btnReMove1.PerformClick)
            Assert.Equal(0, CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhHieuThiDuaCaNhan WHERE ID_sv BETWEEN 7101 AND 7106")))
            ' By semester, on a new screen whose semester 01 is chosen (already shown from September to January): saved under semester 1.
            UDB.ExecuteSQL("UPDATE svThamSoQuyChe SET Gia_tri = 1 WHERE Quy_che = 71 AND Ma_tham_so = 'Xet_theo_nam'")
            Try
                ' Mo closes the earlier copy of this screen, so the new one reads its choices from
                ' scratch.
                frm = CType(ScholarshipData.Mo(242), frmXetDanhHieuThiDuaCaNhan)
                ScholarshipData.ChonLop(frm.HeKhoaKhoaLop1)
                ScholarshipData.ChonKy(frm.cmbHoc_ky, frm.cmbNam_hoc)
                frm.cmdProcess.PerformClick()
                ScholarshipData.Tick(frm.grdDanhSachSinhVien, "P7001")
                frm.btnAdd1.PerformClick()
                ' The title is now stored under semester 1 instead of 0.
                Assert.Equal(1, CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhHieuThiDuaCaNhan WHERE ID_sv = 7101 AND Hoc_ky = 1")))
            Finally
                UDB.ExecuteSQL("UPDATE svThamSoQuyChe SET Gia_tri = 0 WHERE Quy_che = 71 AND Ma_tham_so = 'Xet_theo_nam'")
                UDB.ExecuteSQL("DELETE FROM svDanhHieuThiDuaCaNhan WHERE ID_sv BETWEEN 7101 AND 7106")
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Whole_course_titles_are_listed_and_removed()
        ' Clears earlier titles, so the whole-course list starts full.
        UDB.ExecuteSQL("DELETE FROM svDanhHieuThiDuaCaNhan WHERE ID_sv BETWEEN 7101 AND 7106")
        Dim frm = CType(ScholarshipData.Mo(243), frmDanhHieuThiDuaCaNhanToanKhoa)
        ScholarshipData.ChonLop(frm.HeKhoaKhoaLop1)
        Using m As New Messages()
            frm.cmdProcess.PerformClick()
            Dim dv As DataView = frm.grdDanhSachSinhVien.DataSource
            Assert.Equal(4, dv.Count)
            ScholarshipData.Tick(frm.grdDanhSachSinhVien, "P7005")
            frm.btnAdd1.PerformClick()
            ' Whole-course titles are stored with an empty Nam_hoc, with no year attached.
            Assert.Equal(1, CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhHieuThiDuaCaNhan WHERE ID_sv = 7105 AND Nam_hoc = ''")))
            frm.cmdSave.PerformClick()
            frm.cmdProcess.PerformClick()
            Dim em = Dong(frm.grdDanhSachXet.DataSource, "P7005")
            ' 70 is P7005's seeded conduct total.
            Assert.Equal(70.0, CDbl(em("Tong_diem_rl")))
            Assert.Equal(ScholarshipData.XepLoaiRL(70), em("Xep_loai_rl").ToString)
            Dim xet As DataView = frm.grdDanhSachXet.DataSource
            ScholarshipData.Tick(frm.grdDanhSachXet, "P7005")
            frm.btnReMove1.PerformClick()
            Assert.Equal("Bạn đã xóa thành công danh hiệu thi đua cá nhân !", m.Last)
            ' As in 242: every student moved down, up, down and up again.
            Chuyen_qua_lai(frm.grdDanhSachSinhVien, frm.grdDanhSachXet, AddressOf frm.btnAdd1.PerformClick, AddressOf frm.btnReMove1.PerformClick)
        End Using
        ' After the last moves and removal, P7005 has no stored title.
        Assert.Equal(0, CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhHieuThiDuaCaNhan WHERE ID_sv = 7105")))
    End Sub

    <Fact>
    Public Sub Class_titles_follow_the_class_average_and_are_saved()
        ' A class code of wide letters, to print on one line in the Lớp column.
        UDB.ExecuteSQL("UPDATE svLop SET Ten_lop = 'CD24MMT1' WHERE ID_lop = 7101")
        ' Worked class averages: P7A is (9.3 + 8.3 + 9.0 + 7.0) / 4 = 8.4. P7B is (7.5 + 6.0) / 2
        ' = 6.75.
        Dim frm = Mo244()
        Using m As New Messages()
            frm.cmdSeach.PerformClick()
            Dim dv As DataView = frm.grdDanhSachLop.DataSource
            Assert.Equal(2, dv.Count)
            Assert.Equal("Tập thể lớp xuất sắc", dv(0)("Danh_hieu"))   ' P7A: 8,4
            Assert.Equal("Tập thể lớp tiên tiến", dv(1)("Danh_hieu"))  ' P7B: 6,75
            ' The award level and reason are chosen before adding, so they are stored with each
            ' ticked class.
            frm.cmbID_cap.SelectedValue = 7101
            frm.txtLy_do.Text = "Thành tích học tập tốt"
            ScholarshipData.TickRow(frm.grdDanhSachLop, 0)
            ScholarshipData.TickRow(frm.grdDanhSachLop, 1)
            frm.btnAdd1.PerformClick()
            frm.cmdSave.PerformClick()
            Assert.Equal("Đã cập nhật thành công danh sách lớp xét danh hiệu thi đua !", m.Last)
        End Using
        ' Printed after the Messages block closes; the class name is set back before the assert.
        Dim cat = Ban_in(AddressOf frm.cmdPrint.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "d_Ten_lop", "d_Ten_he", "d_Ly_do"))
        UDB.ExecuteSQL("UPDATE svLop SET Ten_lop = 'P7A' WHERE ID_lop = 7101")
        Assert.Equal("", cat)
        Dim saved = UDB.SelectTable("SELECT ID_lop, ID_danh_hieu, ID_cap, Ly_do FROM svDanhHieuThiDuaTapThe WHERE ID_lop IN (7101, 7102) ORDER BY ID_lop")
        ' One stored row per class, ordered by ID_lop, carrying the chosen level and reason.
        Assert.Equal(2, saved.Rows.Count)
        Assert.Equal(3, CInt(saved.Rows(0)("ID_danh_hieu")))
        Assert.Equal(7101, CInt(saved.Rows(1)("ID_cap")))
        Assert.Equal("Thành tích học tập tốt", saved.Rows(1)("Ly_do"))
    End Sub

    <Fact>
    Public Sub Classes_moved_down_back_up_and_down_again_show_in_each_list()
        Dim frm = Mo244()
        Using m As New Messages()
            frm.cmdSeach.PerformClick()
            frm.cmbID_cap.SelectedValue = 7101
            ' Uses the shared round-trip routine to move the two classes between the two lists;
            ' its own checks are the test.
            MainWindow.Chuyen_qua_lai(frm.grdDanhSachLop, frm.grdViewDSDanhHieu, AddressOf frm.btnAdd1.PerformClick, AddressOf frm.btnReMove1.PerformClick)
        End Using
    End Sub

    ''' <summary>244 opened anew on the two classes and the term, with no title stored for them.</summary>
    Private Function Mo244() As frmDanhHieuThiDuaTapThe
        ' Deletes the two classes' stored titles, so the search lists both on the left.
        UDB.ExecuteSQL("DELETE FROM svDanhHieuThiDuaTapThe WHERE ID_lop IN (7101, 7102)")
        Dim frm = CType(ScholarshipData.Mo(244), frmDanhHieuThiDuaTapThe)
        ScholarshipData.ChonLop(frm.HeKhoaKhoaLop1)
        ScholarshipData.ChonKy(frm.cmbHoc_ky, frm.cmbNam_hoc)
        Return frm
    End Function

    <Fact>
    Public Sub Class_titles_of_every_class_ticked_at_once_are_saved()
        Dim frm = Mo244()
        Using m As New Messages()
            frm.cmdSeach.PerformClick()
            frm.cmbID_cap.SelectedValue = 7101
            frm.txtLy_do.Text = "Thành tích học tập tốt"
            ' The current cell is put on row 0's Chọn cell before Chọn tất cả, so that row's
            ' editor is open when every box is ticked. Both classes must still be saved.
            frm.grdDanhSachLop.CurrentCell = frm.grdDanhSachLop.Rows(0).Cells(frm.grdDanhSachLop.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DataPropertyName = "Chon").Index)
            frm.optAll.Checked = True
            frm.btnAdd1.PerformClick()
            frm.cmdSave.PerformClick()
        End Using
        Assert.Equal(2, CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhHieuThiDuaTapThe WHERE ID_lop IN (7101, 7102)")))
    End Sub
End Class

<Collection("UI")>
Public Class SupportTests
    Public Sub New()
        ScholarshipData.Seed()
    End Sub

    ''' <summary>
    ''' Clears both seeded classes' registrations, then registers the given codes through the add
    ''' dialog. Nothing means Chọn tất cả instead of single ticks. The 245 screen is left open, and
    ''' the first support test takes it back as the active MDI child.
    ''' </summary>
    Private Sub DangKy(ByVal Ma_svs As String())
        UDB.ExecuteSQL("DELETE FROM svDanhSachHoTroHocPhi WHERE ID_sv BETWEEN 7101 AND 7106")
        Dim frm = CType(ScholarshipData.Mo(245), frmDanhSachHoTroHocPhiOnline)
        ScholarshipData.ChonLop(frm.HeKhoaKhoaLop1)
        Using m As New Messages()
            ' Armed before the Đăng ký click below, which opens the add dialog modally.
            ScholarshipData.KhiMo(Of frmDanhSachHoTroHocPhiAdd)(
                Sub(dlg)
                    ScholarshipData.ChonLop(dlg.HeKhoaKhoaLop1)
                    dlg.cmdList.PerformClick()
                    Dim dv As DataView = dlg.grdDanhSachSinhVien.DataSource
                    ' No codes: Chọn tất cả, with the grid's editor open on the first row's tick box, as the list leaves it.
                    If Ma_svs Is Nothing Then dlg.chkAllSV.Checked = True
                    ' If substitutes an empty array, so the loop is skipped when Ma_svs is
                    ' Nothing.
                    For Each ma_sv In If(Ma_svs, New String() {})
                        ScholarshipData.Tick(dlg.grdDanhSachSinhVien, ma_sv)
                    Next
                    ' A quota type and a province are required with each registration; the stored
                    ' province is checked by the first support test.
                    dlg.cmbID_loai_chi_tieu.SelectedValue = 2
                    dlg.cmbID_tinh_dau_thau.SelectedValue = 7101
                    dlg.cmdAdd.PerformClick()
                End Sub)
            frm.cmdDangKy.PerformClick()
            Assert.Equal("Đã thêm danh sách đăng ký hỗ trợ học phí thành công !", m.Last)
        End Using
    End Sub

    <Fact>
    Public Sub Tuition_support_applications_are_added_and_approved()
        ' Registers three students, one from class 7101 and two others, all under quota type 2 and
        ' province 7101.
        DangKy({"P7001", "P7002", "P7005"})
        Dim rows = UDB.SelectTable("SELECT ID_sv, ID_loai_chi_tieu, ID_tinh_dau_thau, Trang_thai FROM svDanhSachHoTroHocPhi WHERE ID_sv BETWEEN 7101 AND 7106 ORDER BY ID_sv")
        Assert.Equal(3, rows.Rows.Count)
        Assert.Equal("7101", rows.Rows(0)("ID_tinh_dau_thau"))

        ' A four-word name and an eight-character class code of wide letters, to print whole on their row.
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Ho_ten = 'Nguyễn Thị Thanh Hương' WHERE ID_sv = 7101")
        UDB.ExecuteSQL("UPDATE svLop SET Ten_lop = 'CD24MMT1' WHERE ID_lop = 7101")
        ' The screen DangKy left open is still the active MDI child, so its registered list is
        ' searched here.
        Dim frm = CType(MainWindow.Main().ActiveMdiChild, frmDanhSachHoTroHocPhiOnline)
        Using m As New Messages()
            frm.cmdSearchDK.PerformClick()
            Dim dv As DataView = frm.grdViewSinhVienHoTroHPDangKy.DataSource
            Assert.Equal(3, dv.Count)
            Assert.Equal("Chưa duyệt", dv(0)("Ten_trang_thai"))
            Assert.Equal("Tỉnh Một P7", dv(0)("Ten_tinh_dau_thau"))
            ScholarshipData.Tick(frm.grdViewSinhVienHoTroHPDangKy, "P7001")
            ScholarshipData.Tick(frm.grdViewSinhVienHoTroHPDangKy, "P7005")
            ' no decision number: refused
            frm.txtSo_QD.Text = ""
            ' With no decision number, approving is refused with the red-mark message.
            frm.cmdDuyet_dang_ky.PerformClick()
            Assert.Equal("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", m.Last)
            frm.txtSo_QD.Text = "15/QĐ-P7"
            frm.dtmNgay_qd.Checked = True
            ScholarshipData.ChonKy(frm.cmbHoc_ky, frm.cmbNam_hoc)
            frm.radDuDK.Checked = True
            ' Only the two ticked rows are approved; P7002 stays at Chưa duyệt.
            frm.cmdDuyet_dang_ky.PerformClick()
            Assert.Equal("Đã xét duyệt 2 sinh viên đủ điều kiện hỗ trợ học phí thành công !", m.Last)
            Dim dv2 As DataView = frm.grdViewSinhVienHoTroHPDangKy.DataSource
            Assert.Equal("Đủ điều kiện", Dong(dv2, "P7001")("Ten_trang_thai"))
            Assert.Equal("15/QĐ-P7", Dong(dv2, "P7005")("So_quyet_dinh"))
        End Using
        ' Checks in the table that exactly the two ticked students are approved, with the
        ' approver's name recorded.
        Assert.Equal(2, CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhSachHoTroHocPhi WHERE ID_sv BETWEEN 7101 AND 7106 AND Trang_thai = 1 AND Nguoi_duyet = 'admin'")))
        ' The names are set back after printing and before the assert, so a failing print check
        ' does not leave them changed.
        Dim cat = Ban_in(AddressOf frm.cmdPrintTongHop.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "Tieu_de1", "d_Ho_ten", "d_Ten_lop", "d_Ten_loai_chi_tieu")) &
                  Ban_in(AddressOf frm.cmdPrintChiTiet.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "d_Ho_ten", "d_Ten_lop", "d_Ten_loai_chi_tieu"))
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Ho_ten = 'Nguyễn Văn An' WHERE ID_sv = 7101")
        UDB.ExecuteSQL("UPDATE svLop SET Ten_lop = 'P7A' WHERE ID_lop = 7101")
        Assert.Equal("", cat)
    End Sub

    <Fact>
    Public Sub Choosing_every_listed_student_registers_the_first_one_too()
        ' All six seeded students of the two classes are registered, including the first row,
        ' whose tick box had its editor open.
        DangKy(Nothing)
        Assert.Equal(6, CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhSachHoTroHocPhi WHERE ID_sv BETWEEN 7101 AND 7106")))
    End Sub

    <Fact>
    Public Sub Quota_types_get_their_provinces_and_registration_periods_are_kept()
        Dim frm = CType(ScholarshipData.Mo(245), frmDanhSachHoTroHocPhiOnline)
        ScholarshipData.ChonLop(frm.HeKhoaKhoaLop1)
        Using m As New Messages()
            ' Armed before the quota-type button opens the province dialog. Only the row for the
            ' second province is ticked, by its position in the dialog's view.
            ScholarshipData.KhiMo(Of frmLoaiChiTieuTinh)(
                Sub(dlg)
                    Dim dv As DataView = dlg.grdViewTinh.DataSource
                    For i = 0 To dv.Count - 1
                        If dv(i)("Ten_tinh").ToString = "Tỉnh Hai P7" Then ScholarshipData.TickRow(dlg.grdViewTinh, i)
                    Next
                    dlg.cmdSave.PerformClick()
                End Sub)
            frm.cmdLoaiChiTieuTinh.PerformClick()
            Assert.Equal("Đã cập nhật thành công !", m.Last)
            ' The asserts show the save applied to quota type 1: the ticked province is linked and
            ' the seeded first province is not.
            Assert.Equal(1, CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svLoaiChiTieuTinh WHERE ID_loai_chi_tieu = 1 AND ID_tinh = '7102'")))
            Assert.Equal(0, CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svLoaiChiTieuTinh WHERE ID_loai_chi_tieu = 1 AND ID_tinh = '7101'")))

            ScholarshipData.KhiMo(Of frmDanhSachHoTroHocPhiThoiGianDangKy)(
                Sub(dlg)
                    ScholarshipData.ChonKy(dlg.cmbHoc_ky, dlg.cmbNam_hoc)
                    ' Saving with the from-date unchecked must be refused; the final asserts check
                    ' that message among all the texts shown.
                    dlg.dtpTu_ngay1.Checked = False
                    dlg.cmdSave.PerformClick()
                    dlg.dtpTu_ngay1.Checked = True
                    dlg.dtpDen_ngay1.Checked = True
                    dlg.dtpTu_ngay1.Value = New Date(2025, 9, 1)
                    dlg.dtpDen_ngay1.Value = New Date(2025, 9, 30)
                    ' The to-date box shows day/month/year.
                    Assert.Equal("30/09/2025", dlg.dtpDen_ngay1.Text)
                    dlg.chkCho_dang_ky.Checked = True
                    dlg.cmbTu_khoa_hoc.SelectedValue = 2025
                    dlg.cmbDen_khoa_hoc.SelectedValue = 2025
                    dlg.cmdSave.PerformClick()
                End Sub)
            frm.cmdLich_dang_ky.PerformClick()
            Assert.Contains("Bạn phải chọn từ ngày, đến ngày !", m.Texts)
            Assert.Equal("Đã thêm thành công !", m.Last)
        End Using
        ' Reads the period stored for semester 1 of the year; the time part of Tu_ngay is ignored
        ' through .Date.
        Dim lich = UDB.SelectTable("SELECT Tu_ngay, Cho_dang_ky, Tu_khoa_hoc FROM svNganh2QuyDinhDangKy WHERE Hoc_ky = 1 AND Nam_hoc = '2025-2026'")
        Assert.Equal(New Date(2025, 9, 1), CDate(lich.Rows(0)("Tu_ngay")).Date)
        Assert.True(CBool(lich.Rows(0)("Cho_dang_ky")))
        Assert.Equal(2025, CInt(lich.Rows(0)("Tu_khoa_hoc")))
    End Sub

    ' A code typed into the Mã SV box lists its student; the box emptied lists everyone again with the
    ' count, and Tìm kiếm with the caret in the box shows no message.
    <Fact>
    Public Sub Emptying_the_code_box_lists_every_application_again()
        UDB.ExecuteSQL("DELETE FROM svDanhSachHoTroHocPhi WHERE ID_sv BETWEEN 7101 AND 7106")
        ' Three pending registrations, so the filtered and full counts differ: 1 against 3.
        UDB.ExecuteSQL("INSERT INTO svDanhSachHoTroHocPhi (ID_sv, Thu_tu_uu_tien, ID_loai_chi_tieu, Trang_thai) VALUES (7101, 1, 1, 0), (7102, 1, 1, 0), (7105, 1, 1, 0)")
        Dim frm = CType(ScholarshipData.Mo(245), frmDanhSachHoTroHocPhiOnline)
        ScholarshipData.ChonLop(frm.HeKhoaKhoaLop1)
        Using m As New Messages()
            frm.cmdSearchDK.PerformClick()
            ' Typing a code narrows the list to that one student.
            Go(frm.txtMa_ten_sv, frm.grdViewSinhVienHoTroHPDangKy, "P7001", "P7002")
            Assert.Equal(1, frm.grdViewSinhVienHoTroHPDangKy.RowCount)
            frm.txtMa_ten_sv.Clear()
            Assert.Equal(3, frm.grdViewSinhVienHoTroHPDangKy.RowCount)
            Assert.Equal("3", frm.labSo_ban_ghi.Text)
            ' Searching again with the box empty lists everyone without any message, as the
            ' empty-texts assert checks.
            frm.cmdSearchDK.PerformClick()
            Assert.Empty(m.Texts)
        End Using
        frm.Close()
    End Sub

    ' A quota type picked, then Delete (it goes to the focused control, the form sees it first): the combo is emptied and
    ' every application is listed again.
    <Fact>
    Public Sub Delete_after_picking_a_quota_type_lists_every_application_again()
        UDB.ExecuteSQL("DELETE FROM svDanhSachHoTroHocPhi WHERE ID_sv BETWEEN 7101 AND 7106")
        ' Two registrations per quota type, so picking type 2 leaves 2 and clearing the filter
        ' lists all 4.
        UDB.ExecuteSQL("INSERT INTO svDanhSachHoTroHocPhi (ID_sv, Thu_tu_uu_tien, ID_loai_chi_tieu, Trang_thai) VALUES (7101, 1, 1, 0), (7102, 1, 1, 0), (7103, 1, 2, 0), (7105, 1, 2, 0)")
        Dim frm = CType(ScholarshipData.Mo(245), frmDanhSachHoTroHocPhiOnline)
        ScholarshipData.ChonLop(frm.HeKhoaKhoaLop1)
        Using m As New Messages()
            frm.cmdSearchDK.PerformClick()
            ' The combo is given focus first, so the Delete key goes to it as the active control.
            frm.cmbID_loai_chi_tieu.Focus()
            frm.cmbID_loai_chi_tieu.SelectedValue = 2
            Assert.Equal("2", frm.labSo_ban_ghi.Text)
            Bam_Delete(frm.ActiveControl)
            Assert.Equal(-1, frm.cmbID_loai_chi_tieu.SelectedIndex)
            Assert.Equal("4", frm.labSo_ban_ghi.Text)
            Assert.Empty(m.Texts)
        End Using
        frm.Close()
    End Sub

    ' Opens 245's Đăng ký dialog with the seeded students' applications given (ID_sv, Thu_tu_uu_tien, ID_loai_chi_tieu,
    ' Trang_thai), lists the classes' students, takes the steps and closes it; the messages shown.
    Private Function Trong_DangKy(ByVal Don As String, ByVal Buoc As Action(Of frmDanhSachHoTroHocPhiAdd)) As List(Of String)
        UDB.ExecuteSQL("DELETE FROM svDanhSachHoTroHocPhi WHERE ID_sv BETWEEN 7101 AND 7106")
        ' Don is appended as raw SQL after VALUES, so each tuple must list the four columns in the
        ' order named.
        UDB.ExecuteSQL("INSERT INTO svDanhSachHoTroHocPhi (ID_sv, Thu_tu_uu_tien, ID_loai_chi_tieu, Trang_thai) VALUES " & Don)
        Dim frm = CType(ScholarshipData.Mo(245), frmDanhSachHoTroHocPhiOnline)
        ' The dialog callback is armed before the Đăng ký click, and it closes the dialog itself
        ' after the steps run.
        Using m As New Messages(), dk As New KhiMo(Of frmDanhSachHoTroHocPhiAdd)(Sub(f)
                                                                                    ScholarshipData.ChonLop(f.HeKhoaKhoaLop1)
                                                                                    f.cmdList.PerformClick()
                                                                                    Buoc(f)
                                                                                    f.Close()
                                                                                End Sub)
            frm.cmdDangKy.PerformClick()
            frm.Close()
            ' The list of texts is taken before the Using disposes the message catcher and the
            ' dialog hook.
            Return m.Texts
        End Using
    End Function

    ' The Đăng ký dialog: a quota type picked keeps the focus through the filter, so Delete empties it and lists every application again.
    <Fact>
    Public Sub Registration_Delete_after_picking_a_quota_type_lists_every_application_again()
        Dim So As New List(Of String)
        Assert.Empty(Trong_DangKy("(7101, 1, 1, 0), (7102, 1, 1, 0), (7103, 1, 2, 0), (7105, 1, 2, 0)",
                                  Sub(f)
                                      ' Type 1 is picked before type 2, so the filter runs twice
                                      ' before Delete; DoEvents lets each change be handled.
                                      For Each loai In {1, 2}
                                          f.cmbID_loai_chi_tieu.Focus()
                                          f.cmbID_loai_chi_tieu.SelectedValue = loai
                                          Application.DoEvents()
                                      Next
                                      So.Add(f.txtSo_sv_dt_hp.Text)
                                      Bam_Delete(f.ActiveControl)
                                      So.Add(f.cmbID_loai_chi_tieu.SelectedIndex & "/" & f.txtSo_sv_dt_hp.Text)
                                  End Sub))
        ' Type 2 leaves 2 registrations (7103, 7105); Delete clears the combo to -1 and lists all
        ' 4.
        Assert.Equal({"2", "-1/4"}, So)
    End Sub

    ' The class's registrations approved, the registered list's filter leaves it empty; Thêm then lists its two
    ' new registrations with their count, and Xóa đăng ký takes one off, with no raw message.
    <Fact>
    Public Sub Registration_Add_and_Remove_list_their_students_when_the_others_are_approved()
        Dim So As New List(Of String)
        ' Exactly these two messages are expected, the add and the remove success texts, with no
        ' error text between them.
        Assert.Equal({"Đã thêm danh sách đăng ký hỗ trợ học phí thành công !", "Đã xóa danh sách đăng ký hỗ trợ học phí thành công !"},
                     Trong_DangKy("(7101, 1, 1, 1), (7105, 1, 1, 1)",
                                  Sub(f)
                                      f.cmbID_loai_chi_tieu.SelectedValue = 1
                                      ScholarshipData.Tick(f.grdDanhSachSinhVien, "P7002")
                                      ScholarshipData.Tick(f.grdDanhSachSinhVien, "P7003")
                                      f.cmdAdd.PerformClick()
                                      So.Add(f.txtSo_sv_dt_hp.Text & "/" & f.grdViewDanhSachDoiTuongHP.RowCount)
                                      ScholarshipData.Tick(f.grdViewDanhSachDoiTuongHP, "P7003")
                                      f.cmdRemove.PerformClick()
                                      So.Add(f.txtSo_sv_dt_hp.Text & "/" & f.grdViewDanhSachDoiTuongHP.RowCount)
                                  End Sub))
        ' Two added students give 2 rows; removing P7003 leaves 1.
        Assert.Equal({"2/2", "1/1"}, So)
    End Sub

    <Fact>
    Public Sub Living_cost_support_is_approved_by_month_for_supported_students()
        UDB.ExecuteSQL("DELETE FROM svDanhSachHoTroHocPhi WHERE ID_sv BETWEEN 7101 AND 7106")
        UDB.ExecuteSQL("DELETE FROM svDanhSachHoTroSinhHoatPhi WHERE ID_sv BETWEEN 7101 AND 7106")
        ' Living-cost support is listed from approved tuition registrations: 7101 and 7105 have
        ' status 1, while 7106 has 2 and is left out.
        UDB.ExecuteSQL("INSERT INTO svDanhSachHoTroHocPhi (ID_sv, Thu_tu_uu_tien, ID_loai_chi_tieu, Trang_thai) VALUES (7101, 1, 1, 1), (7105, 1, 4, 1), (7106, 1, 4, 2)")
        ' A four-word name and an eight-character class code of wide letters, to print whole on their row.
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Ho_ten = 'Nguyễn Thị Thanh Hương' WHERE ID_sv = 7101")
        UDB.ExecuteSQL("UPDATE svLop SET Ten_lop = 'CD24MMT1' WHERE ID_lop = 7101")
        Dim frm = CType(ScholarshipData.Mo(246), frmDanhSachDuyetHoTroSinhHoatPhi)
        ScholarshipData.ChonLop(frm.HeKhoaKhoaLop1)
        ScholarshipData.ChonKy(frm.cmbHoc_ky, frm.cmbNam_hoc)
        Using m As New Messages()
            ' Months 9 to 12 give four months of support per student.
            frm.cmbTu_thang.SelectedValue = CByte(9)
            frm.cmbDen_thang.SelectedValue = CByte(12)
            frm.cmdList.PerformClick()
            Assert.Empty(m.Texts)
            Dim dv As DataView = frm.grdViewDanhSachDangKyChiTieu.DataSource
            Assert.Equal(2, dv.Count)   ' Giang was not approved for tuition support
            ' 5 is the sum of the two seeded courses' credits, 3 + 2.
            Assert.Equal(5.0, CDbl(Dong(dv, "P7001")("So_tin_chi_dk")))
            ' Chọn tất cả with the grid's editor open on the first row's tick box, as the list leaves it.
            frm.chkAllSV.Checked = True
            frm.cmdAdd.PerformClick()
            Assert.Equal("Đã thêm danh sách hỗ trợ sinh hoạt phí thành công !", m.Last)
            Dim da As DataView = frm.grdViewDanhSachHoTroSHP.DataSource
            Assert.Equal(2, da.Count)
            ' Four months, 9 through 12.
            Assert.Equal(4, CInt(Dong(da, "P7001")("So_thang_huong")))
            Assert.True(CBool(Dong(da, "P7005")("Thang10")))
        End Using
        ' One stored row per student per month: 2 students × 4 months = 8.
        Assert.Equal(8, CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhSachHoTroSinhHoatPhi WHERE ID_sv BETWEEN 7101 AND 7106")))
        ' The two detail prints tick each student's months.
        Dim cat = Ban_in(AddressOf frm.cmdBaoCaoTongHopTheoLop.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "d_Ho_ten", "d_Ten_lop", "d_Ten_loai_chi_tieu", "h_So_thang_huong")) &
                  Ban_in(AddressOf frm.cmdBaoCaoChiTietSinhVien.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "d_Ho_ten", "d_Ten_lop", "d_Ten_loai_chi_tieu")) &
                  Ban_in(AddressOf frm.cmdBaoCaoChiTietSinhVienMau2.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "d_Ho_ten", "d_Ten_lop", "2Thang9", "2Thang10", "2Thang11", "2Thang12"))
        ' Each month head prints whole: the landscape list with months 1 to 8, mẫu 2 with five months, 8 to 12.
        Dim Thang = Function(Tu As Integer, Den As Integer, In_ra As ToolStripMenuItem)
                        frm.cmbTu_thang.SelectedValue = CByte(Tu)
                        frm.cmbDen_thang.SelectedValue = CByte(Den)
                        frm.cmdList.PerformClick()
                        Return Ban_in(AddressOf In_ra.PerformClick, "", Function(x) SearchStatsTests.Cat(x, Enumerable.Range(Tu, Den - Tu + 1).Select(Function(i) "2Thang" & i).Concat({"d_Ho_ten", "d_Ten_loai_chi_tieu", "h_Ten_loai_chi_tieu", "h_Ký"}).ToArray()))
                    End Function
        cat &= Thang(1, 8, frm.cmdBaoCaoChiTietSinhVien) & Thang(8, 12, frm.cmdBaoCaoChiTietSinhVienMau2)
        ' Lists months 9 to 12 again and sets back the seeded name and class before the asserts.
        frm.cmbTu_thang.SelectedValue = CByte(9)
        frm.cmbDen_thang.SelectedValue = CByte(12)
        frm.cmdList.PerformClick()
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Ho_ten = 'Nguyễn Văn An' WHERE ID_sv = 7101")
        UDB.ExecuteSQL("UPDATE svLop SET Ten_lop = 'P7A' WHERE ID_lop = 7101")
        Assert.Equal("", cat)
        Assert.Equal(2, CType(frm.C1Report1.DataSource.Recordset, DataView).Count)
        ' The month field prints an x only when that month's flag is set.
        Assert.Equal("=IIF(Thang10,""x"","""")", frm.C1Report1.Fields("1Thang10").Text)
        Using m As New Messages()
            ' Chọn tất cả of the approved list, then Hủy duyệt, takes every student off.
            frm.chkAllHP.Checked = True
            frm.cmdRemove.PerformClick()
            Assert.Equal("Đã xóa 2 sinh viên hỗ trợ sinh hoạt phí thành công !", m.Last)
            Assert.Equal(0, CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhSachHoTroSinhHoatPhi WHERE ID_sv BETWEEN 7101 AND 7106")))
            ' A start month after the end month is refused with the month message.
            frm.cmbTu_thang.SelectedValue = CByte(11)
            frm.cmbDen_thang.SelectedValue = CByte(9)
            frm.cmdList.PerformClick()
            Assert.Equal("Bạn phải chọn từ tháng, đến tháng !", m.Last)
        End Using
    End Sub
End Class
