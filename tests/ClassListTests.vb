Imports GarviLin.Machine
Imports UniStudent
Imports Xunit

''' <summary>Prints of a screen as the user starts them: the preview each one opens, with the titles of 263.</summary>
Public Module Ban_in_man_hinh
    Public Sub Tieu_de_263()
        UDB.ExecuteSQL("DELETE FROM BaoCaoTieuDe")
        UDB.ExecuteSQL("INSERT INTO BaoCaoTieuDe (ID_dv, UserID, Tieu_de_ten_bo, Tieu_de_ten_truong, Tieu_de_chuc_danh1, Tieu_de_nguoi_ky1, Tieu_de_noi_ky)" &
                       " VALUES ('', 0, 'Bộ Lao động', 'Trường Cao đẳng P4', 'HIỆU TRƯỞNG', 'Lê Văn Ký', 'Hà Nội')")
    End Sub

    ''' <summary>
    ''' Runs a print and reads its preview while it shows (Mau, or doc), then closes it; fails on any message but
    ''' the one allowed.
    ''' </summary>
    Public Function Ban_in(ByVal act As Action, Optional ByVal Cho_phep As String = "", Optional ByVal doc As Func(Of frmReportView, String) = Nothing) As String
        Dim kq As String = Nothing
        Dim tm As New Timer With {.Interval = 40}
        AddHandler tm.Tick, Sub()
                                Dim xem = Application.OpenForms.OfType(Of frmReportView)().FirstOrDefault(Function(x) x.Visible)
                                If xem Is Nothing Then Return
                                tm.Stop()
                                kq = If(doc, AddressOf Mau)(xem)
                                xem.Close()
                            End Sub
        Using m As New Messages()
            tm.Start()
            act()
            tm.Dispose()
            Assert.Empty(m.Texts.Where(Function(t) t <> Cho_phep))
        End Using
        Assert.NotNull(kq)
        Return kq
    End Function

    ''' <summary>The layout the preview shows, its number of rows and the school's title on it.</summary>
    Public Function Mau(ByVal xem As frmReportView) As String
        Dim rs As Object = xem.C1Report1.DataSource.Recordset
        If TypeOf rs Is DataTable Then rs = CType(rs, DataTable).DefaultView
        Dim f = xem.C1Report1.Fields
        Return xem.C1Prev.Document.DocumentName & ":" & If(rs Is Nothing, 0, CType(rs, DataView).Count) & ":" & If(f.Contains("Tieu_de_Ten_truong"), f("Tieu_de_Ten_truong").Text, "")
    End Function
End Module

''' <summary>
''' Class lists (221), off-budget students (222), documents handed in (223) and
''' given back (224), class officers (225), driven through the program's screens.
''' </summary>
<Collection("UI")>
Public Class ClassListTests
    Private Shared mID_he, mID_khoa, mID_cn, mLopA, mLopB As Integer
    Private Shared mDem As Integer = 0
    ' A class name of the column's full 100 characters (svLop.Ten_lop).
    Private Const Lop_100 As String = "CĐ26 Kế toán doanh nghiệp sản xuất, thương mại và dịch vụ định hướng ứng dụng chất lượng cao (lớp 2)"

    ' A training system, faculty, specialisation and two classes of one cohort, made once.
    Private Shared Sub Seed()
        Db.Connect()
        If mLopA > 0 Then Exit Sub
        mID_he = UDB.InsertIdentity("INSERT INTO svHe (Ma_he, Ten_he, STT) VALUES ('P4CD', 'Cao đẳng P4', 1)")
        mID_khoa = UDB.InsertIdentity("INSERT INTO svKhoa (Ma_khoa, Ten_khoa) VALUES ('P4K', 'Khoa Kế toán - Tài chính - Ngân hàng')")
        Dim ID_nganh As Integer = UDB.InsertIdentity("INSERT INTO svNganh (Ma_nganh, Ten_nganh, ID_khoa) VALUES ('P4N', 'Kế toán', @K)", "@K", mID_khoa)
        mID_cn = UDB.InsertIdentity("INSERT INTO svChuyenNganh (Ma_chuyen_nganh, Chuyen_nganh, ID_nganh) VALUES ('P4CN', 'Kế toán doanh nghiệp', @N)", "@N", ID_nganh)
        mLopA = Lop("P4-KT1")
        mLopB = Lop("P4-KT2")
    End Sub

    Private Shared Function Lop(ByVal Ten_lop As String) As Integer
        Return UDB.InsertIdentity("INSERT INTO svLop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, Nien_khoa) VALUES (@T, @H, @K, 2026, @CN, '2026-2029')",
                                  "@T", Ten_lop, "@H", mID_he, "@K", mID_khoa, "@CN", mID_cn)
    End Function

    ' A student in a class (0 Nam, 1 Nữ); the code is unique in the run.
    Private Shared Function SinhVien(ByVal ID_lop As Integer, ByVal Ho_ten As String, ByVal ID_gioi_tinh As Integer) As Integer
        mDem += 1
        Dim ID_sv As Integer = UDB.InsertIdentity("INSERT INTO svHoSoSinhVien (Ma_sv, Ho_ten, Ngay_sinh, ID_gioi_tinh) VALUES (@M, @T, @N, @G)",
                                                  "@M", "P4SV" & mDem.ToString("000"), "@T", Ho_ten, "@N", New Date(2007, 3, mDem Mod 28 + 1), "@G", ID_gioi_tinh)
        UDB.ExecuteSQL("INSERT INTO svDanhSach (ID_sv, ID_lop, Active) VALUES (@S, @L, 1)", "@S", ID_sv, "@L", ID_lop)
        Return ID_sv
    End Function

    Private Shared Function Lop_cua(ByVal ID_sv As Integer) As String
        Dim dt As DataTable = UDB.SelectTable("SELECT ID_lop FROM svDanhSach WHERE ID_sv = @S AND Active = 1 ORDER BY ID_lop", "@S", ID_sv)
        Return String.Join(",", dt.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
    End Function

    ' Picks a class node of a screen's class tree, as a click does.
    Private Shared Sub Chon_lop(ByVal trv As TreeViewLop, ByVal ID_lop As Integer)
        Dim node As TreeNode = Tat_ca(trv.trvLop.Nodes).First(Function(n) n.Level = 4 AndAlso n.Tag.ToString.Split("#"c)(4) = ID_lop.ToString)
        trv.trvLop.SelectedNode = Nothing
        trv.trvLop.SelectedNode = node
        Application.DoEvents()
    End Sub

    ' "Chọn tất cả", then "In thẻ SV": the card screen, shown in the main window.
    Private Shared Function Man_hinh_the(ByVal frm As frmDanhSachLop) As frmInTheSinhVien
        frm.chkAll.Checked = True
        frm.cmdPrintThe.PerformClick()
        Dim the = UniStudent.My.MyProject.Forms.frmMain.MdiChildren.OfType(Of frmInTheSinhVien)().Last
        the.MdiParent = MainWindow.Main()
        the.Show()
        Application.DoEvents()
        Return the
    End Function

    Private Shared Function Tat_ca(ByVal nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        Dim ds As New List(Of TreeNode)
        For Each n As TreeNode In nodes
            ds.Add(n)
            ds.AddRange(Tat_ca(n.Nodes))
        Next
        Return ds
    End Function

    ' Runs act on the first dialog of type T that shows (modal dialogs block the test's call).
    Private Shared Function Khi_mo(Of T As Form)(ByVal act As Action(Of T)) As Timer
        Dim tm As New Timer With {.Interval = 40}
        AddHandler tm.Tick, Sub()
                                Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                If f IsNot Nothing Then
                                    tm.Stop()
                                    Try
                                        act(f)
                                    Catch ex As Exception
                                        f.Close()
                                    End Try
                                End If
                            End Sub
        tm.Start()
        Return tm
    End Function

    ' Ticks a student's row through the grid's cell, as a click does (the screens end the grid's
    ' edit before they read Chon).
    Private Shared Sub Tick(ByVal grd As DataGridView, ByVal Ma_sv As String)
        Dat_o(grd, "Ma_sv", Ma_sv, "Chon", True)
    End Sub

    ' Sets the cell of column Cot (by its DataPropertyName) in the row whose Khoa column holds Gia_tri.
    Private Shared Sub Dat_o(ByVal grd As DataGridView, ByVal Khoa As String, ByVal Gia_tri As Object, ByVal Cot As String, ByVal Value As Object)
        Dim col = grd.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DataPropertyName = Cot)
        Dim dv As DataView = CType(grd.DataSource, DataView)
        For i As Integer = 0 To dv.Count - 1
            If dv(i)(Khoa).ToString = Gia_tri.ToString Then
                ' The current cell is moved to a text cell of the row first: ending the grid's edit
                ' (as the screens do) writes the current cell's shown value back.
                Dim txt = grd.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible AndAlso TypeOf c Is DataGridViewTextBoxColumn AndAlso c.DataPropertyName <> Cot)
                grd.CurrentCell = grd.Rows(i).Cells(txt.Index)
                grd.Rows(i).Cells(col.Index).Value = Value
                dv(i).EndEdit()
            End If
        Next
    End Sub

    Private Shared Function Ma(ByVal ID_sv As Integer) As String
        Return UDB.ExecuteScalar("SELECT Ma_sv FROM svHoSoSinhVien WHERE ID_sv = @S", "@S", ID_sv).ToString
    End Function

    <Fact>
    Public Sub Class_list_shows_the_students_of_the_class_picked_in_the_tree()
        Seed()
        Dim a1 = SinhVien(mLopA, "Nguyễn Văn An", 0)
        Dim a2 = SinhVien(mLopA, "Trần Thị Bình", 1)
        SinhVien(mLopB, "Lê Văn Cường", 0)
        Dim frm = CType(MainWindow.OpenScreen(221), frmDanhSachLop)
        Try
            Using m As New Messages()
            Chon_lop(frm.trvLop, mLopA)
            Dim dv = CType(frm.grdDanhSachSinhVien.DataSource, DataView)
            Dim names = dv.Cast(Of DataRowView).Select(Function(r) r("Ho_ten").ToString).ToList
            Assert.Contains("Nguyễn Văn An", names)
            Assert.Contains("Trần Thị Bình", names)
            Assert.DoesNotContain("Lê Văn Cường", names)
            Assert.Equal(dv.Count.ToString, frm.txtSo_sv.Text)
            Assert.Equal(CInt(frm.txtNam.Text) + CInt(frm.txtNu.Text), dv.Count)
            ' Sorted by name (Ten, then Ho): An before Bình.
            Assert.True(names.IndexOf("Nguyễn Văn An") < names.IndexOf("Trần Thị Bình"))
            ' The name box filters the list.
            frm.txtHo_ten.Text = "Bình"
            Assert.Equal(1, dv.Count)
            frm.txtHo_ten.Text = ""
            Assert.Empty(m.Texts)
            End Using
        Finally
            frm.Close()
        End Try
    End Sub

    ' 221 before a class is picked: "Chuyển lớp" and, at a site with practice groups, "Cập nhật tổ" have no list to work on.
    <Fact>
    Public Sub Class_list_buttons_before_a_class_is_picked_do_nothing()
        Seed()
        Dim don_vi As String = mdlCommon.gDon_vi_su_dung
        mdlCommon.gDon_vi_su_dung = "ZALRELIO"
        Dim frm = CType(MainWindow.OpenScreen(221), frmDanhSachLop)
        Try
            Using m As New Messages()
                frm.cmdRemove.PerformClick()
                frm.cmdUpdateToThucHanh.PerformClick()
                Assert.Empty(m.Texts)
            End Using
        Finally
            mdlCommon.gDon_vi_su_dung = don_vi
            frm.Close()
        End Try
    End Sub

    ' 221: each list of the print menu shows the class's students with the school's title; the cards show the ticked one.
    <Fact>
    Public Sub Class_list_prints_each_list_of_its_menu_and_the_cards_of_the_ticked_students()
        Seed()
        Tieu_de_263()
        Dim ID_lop = Lop("P4-IN1")
        Dim s1 = SinhVien(ID_lop, "Uông Văn Út", 0)
        SinhVien(ID_lop, "Vi Thị Vân", 1)
        Dim frm = CType(MainWindow.OpenScreen(221), frmDanhSachLop)
        Try
            Chon_lop(frm.trvLop, ID_lop)
            Dim ds = {frm.cmdPrint_DSSV, frm.cmdPrint_DSNoiSinh, frm.cmdPrint_DSSoBD, frm.cmdPrint_DSTongDiem, frm.cmdPrint_DSNhanHoSo, frm.cmdPrint_DSSo_dang_ba}
            Assert.Equal({"DanhSachSinhVien:2:Trường Cao đẳng P4", "Danhsachsinhviennoisinh:2:Trường Cao đẳng P4", "DanhsachSinhVienSBD:2:Trường Cao đẳng P4",
                          "DanhsachSinhVienTongDiem:2:Trường Cao đẳng P4", "DanhSachSinhVienNhanHoSo:2:Trường Cao đẳng P4", "SoDangBa:2:Trường Cao đẳng P4"},
                         ds.Select(Function(b) Ban_in(AddressOf b.PerformClick)).ToArray)
            ' Nobody ticked: no cards, and the list stays whole to tick.
            Array.ForEach({frm.cmdPrint_InTheSV_Mattruoc, frm.cmdPrint_InTheSV_Mattruoc, frm.cmdPrint_InTheSV_MatSau, frm.cmdPrint_InTheSV_MatSau}, Sub(b) b.PerformClick())
            Assert.Equal(2, frm.grdDanhSachSinhVien.Rows.Count)
            Tick(frm.grdDanhSachSinhVien, Ma(s1))
            Assert.Equal("TheSinhVien:1:Trường Cao đẳng P4", Ban_in(AddressOf frm.cmdPrint_InTheSV_Mattruoc.PerformClick))
            Assert.Equal("TheSinhVienMatSau:1:", Ban_in(AddressOf frm.cmdPrint_InTheSV_MatSau.PerformClick))
        Finally
            frm.Close()
        End Try
    End Sub

    ' 221 at a site that fetches the students' photos: when the photo cannot be had, each certificate shows the failure and
    ' opens no empty report.
    <Fact>
    Public Sub Class_list_certificates_whose_photo_cannot_be_fetched_show_the_failure_and_open_no_report()
        Seed()
        Dim ID_lop = Lop("P4-ANH")
        Dim s1 = SinhVien(ID_lop, "Hà Văn Ảnh", 0)
        UDB.ExecuteSQL("UPDATE htThamSoHeThong SET Gia_tri = 'http://127.0.0.1:1/' WHERE ID_tham_so = 'URL_file_anh'")
        Dim frm = CType(MainWindow.OpenScreen(221), frmDanhSachLop)
        Dim don_vi As String = mdlCommon.gDon_vi_su_dung
        mdlCommon.gDon_vi_su_dung = "BELVITIX"
        Try
            Chon_lop(frm.trvLop, ID_lop)
            Tick(frm.grdDanhSachSinhVien, Ma(s1))
            Using m As New Messages("frmReportView")
                frm.cmdPrint_GiayChungNhanSinhVien.PerformClick()
                frm.cmdPrint_GiayXacNhanVayVon.PerformClick()
                frm.cmdPrint_ve_xe.PerformClick()
                Assert.Empty(m.Closed)
                Assert.Equal(3, m.Texts.Count)
            End Using
        Finally
            mdlCommon.gDon_vi_su_dung = don_vi
            UDB.ExecuteSQL("UPDATE htThamSoHeThong SET Gia_tri = '' WHERE ID_tham_so = 'URL_file_anh'")
            frm.Close()
        End Try
    End Sub

    ' 221: a three-word name, the parents' names, place of birth and residence and the conduct grade of the list's first
    ' student in Sổ đăng bạ, an 8-digit SBD and the branch in the SBD list, the SBD in the score list, a three-word Họ đệm,
    ' the given name Nguyên, a long place of birth, residence and class name in the other lists, of one class and of several,
    ' print whole on their row, and the class's lines under the title (a 100-character class) whole; a birth date stored
    ' with its clock time prints as a date, in the lists and on the card; the certificates print the school's line
    ' "TRƯỜNG … XÁC NHẬN" and the class line whole.
    <Fact>
    Public Sub Class_list_prints_long_names_places_and_an_exam_number_whole()
        Seed()
        Tieu_de_263()
        Dim ID_lop = Lop(Lop_100)
        Dim ID_tinh = UDB.InsertIdentity("INSERT INTO svTinh (Ten_tinh) VALUES ('Hải Dương')")
        Dim ID_huyen = UDB.InsertIdentity("INSERT INTO svHuyen (Ten_huyen, ID_tinh) VALUES ('Cẩm Giàng', @T)", "@T", ID_tinh)
        Dim ID_truong = SinhVien(ID_lop, "Nguyễn Hoàng Trường", 0)
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET SBD = '02012345', Ngay_sinh = '2007-08-20 18:40:49', ID_tinh_ns = @T, ID_huyen_tt = @H, Ho_khau_tt = 'Thôn Đông, xã Cẩm Giàng, huyện Cẩm Giàng, Hải Dương', Ho_ten_cha = 'Nguyễn Hoàng Sơn'," &
                       " Ho_ten_me = 'Trần Thị Thanh Hương', Nganh_tuyen_sinh = 'Công nghệ thông tin' WHERE ID_sv = @S", "@T", ID_tinh, "@H", ID_huyen, "@S", ID_truong)
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Noi_sinh = 'Thôn Đông, xã Cẩm Giàng, huyện Cẩm Giàng, Hải Dương' WHERE ID_sv = @S", "@S", SinhVien(ID_lop, "Nguyễn Thị Thanh Nguyên", 1))
        UDB.ExecuteSQL("INSERT INTO svDiemRenLuyen (ID_sv, Hoc_ky, Nam_hoc, Diem) SELECT ID_sv, 1, '2026-2027', 55 FROM svDanhSach WHERE ID_lop = @L", "@L", ID_lop)
        ' A conduct grade of the test's own, just under the mark.
        Dim ID_xl = UDB.InsertIdentity("INSERT INTO svXepLoaiRenLuyen (Ma_xep_loai, Xep_loai, Tu_diem, Den_diem) VALUES ('P4TB', 'Trung bình P4', 54.5, 55.5)")
        Dim frm = CType(MainWindow.OpenScreen(221), frmDanhSachLop)
        Try
            Chon_lop(frm.trvLop, ID_lop)
            Assert.Equal("Trung bình P4,Trung bình P4", Ban_in(AddressOf frm.cmdPrint_DSSo_dang_ba.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "d_Ho_ten", "d_Noi_sinh_day_du", "d_Ho_khau_tt", "d_Ho_ten_cha", "d_Ho_ten_me", "d_Xep_loai") &
                             String.Join(",", CType(x.C1Report1.DataSource.Recordset, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("Xep_loai")))))
            Assert.Equal("", Ban_in(AddressOf frm.cmdPrint_DSSoBD.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "d_SBD", "d_Nganh_tuyen_sinh", "d_Ten", "Tieu_de2")) &
                             Ban_in(AddressOf frm.cmdPrint_DSTongDiem.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "d_SBD", "d_Ho", "d_Ten")) &
                             Ban_in(AddressOf frm.cmdPrint_DSSV.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "d_Ho", "d_Ten", "d_Noi_sinh", "d_Ngay_sinh", "Tieu_de2")) &
                             Ban_in(AddressOf frm.cmdPrint_DSNoiSinh.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "d_Ho", "d_Ten", "d_Ngay_sinh", "d_Noi_sinh", "d_Ho_khau_tt", "Tieu_de3")) &
                             Ban_in(AddressOf frm.cmdPrint_DSNhanHoSo.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "d_Ho", "d_Ten", "d_Ten_lop", "Tieu_de2")))
            ' The classes of the specialisation.
            frm.trvLop.trvLop.SelectedNode = Tat_ca(frm.trvLop.trvLop.Nodes).First(Function(n) n.Level = 4 AndAlso n.Tag.ToString.Split("#"c)(4) = ID_lop.ToString).Parent
            Application.DoEvents()
            Assert.Equal("DanhSachSinhVienNhieuLop", Ban_in(AddressOf frm.cmdPrint_DSSV.PerformClick, "", Function(x) Mau(x).Split(":"c)(0) & SearchStatsTests.Cat(x, "d_Ho", "d_Ten", "d_Noi_sinh", "d_Ten_lop")) &
                             Ban_in(AddressOf frm.cmdPrint_DSNoiSinh.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "d_Ho", "d_Ten", "d_Ten_lop", "d_Noi_sinh", "d_Ho_khau_tt")) &
                             Ban_in(AddressOf frm.cmdPrint_DSTongDiem.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "d_Ho", "d_Ten", "d_Ten_lop")))
            ' The card joins the birth date to its caption, as a date too.
            Tick(frm.grdDanhSachSinhVien, Ma(ID_truong))
            Assert.Equal("Ngày sinh: 20/08/2007", Ban_in(AddressOf frm.cmdPrint_InTheSV_Mattruoc.PerformClick, "",
                                                         Function(x) C1.C1Report.C1Report.TextOf(x.C1Report1.Fields("d_Ngay_sinh"), CType(x.C1Report1.DataSource.Recordset, DataView)(0), Nothing, 1, 1)))
            ' The certificates' national motto fits its box; the school's line the screen hands them prints, and the class line whole.
            Assert.Equal(Enumerable.Repeat("TRƯỜNG CAO ĐẲNG P4 XÁC NHẬN", 3),
                         {frm.cmdPrint_GiayChungNhanSinhVien, frm.cmdPrint_GiayXacNhanVayVon, frm.cmdPrint_ve_xe}.Select(Function(b) Ban_in(AddressOf b.PerformClick, "",
                             Function(x) If(x.C1Report1.Fields.Contains("Tieu_de2"), x.C1Report1.Fields("Tieu_de2").Text, "") & SearchStatsTests.Cat(x, "Quoc_hieu", "Tieu_de2", "d3"))))
        Finally
            frm.Close()
            UDB.ExecuteSQL("DELETE FROM svXepLoaiRenLuyen WHERE ID_xep_loai = @X", "@X", ID_xl)
            UDB.ExecuteSQL("DELETE FROM svHuyen WHERE ID_huyen = @H", "@H", ID_huyen)
            UDB.ExecuteSQL("DELETE FROM svTinh WHERE ID_tinh = @T", "@T", ID_tinh)
        End Try
    End Sub

    <Fact>
    Public Sub Adding_a_student_puts_a_new_record_in_the_class_with_its_documents_and_Delete_empties_a_picked_system()
        Seed()
        ' A document of the system, asked of the class's cohort.
        Dim ID_giay_to = UDB.InsertIdentity("INSERT INTO svLoaiGiayTo (Ma_giay_to, Ten_giay_to, ID_he, STT, Bat_buoc, Nhom) VALUES ('P4HB', 'Học bạ THPT', @H, 1, 1, 1)", "@H", mID_he)
        UDB.ExecuteSQL("INSERT INTO svLoaiGiayToKhoaHoc (Khoa_hoc, ID_giay_to) VALUES (2026, @G)", "@G", ID_giay_to)
        SinhVien(mLopB, "Phạm Văn Dũng", 0)
        Dim frm = CType(MainWindow.OpenScreen(221), frmDanhSachLop)
        Try
            ' The second class of the tree: the dialog keeps it.
            Chon_lop(frm.trvLop, mLopB)
            Dim before = CType(frm.grdDanhSachSinhVien.DataSource, DataView).Count
            Dim Sau_Delete As New List(Of Integer)
            Using m As New Messages()
                ' First an empty name: the dialog stays and says what is missing; then the full entry.
                Dim tm = Khi_mo(Of frmDanhsachLopThemSinhVien)(
                    Sub(d)
                        ' A major or system picked keeps the focus through the reload of the documents, so Delete empties it.
                        Dim p = d.HeKhoaKhoaLop1
                        For Each c In {New With {.cmb = p.cmbID_chuyen_nganh, .v = mID_cn}, New With {.cmb = p.cmbID_he, .v = mID_he}}
                            c.cmb.Focus()
                            MainWindow.Bam_Delete(c.cmb)
                            c.cmb.SelectedValue = c.v
                            Application.DoEvents()
                            MainWindow.Bam_Delete(d.ActiveControl)
                            Sau_Delete.Add(c.cmb.SelectedIndex)
                        Next
                        p.cmbID_he.SelectedValue = mID_he
                        p.cmbKhoa_hoc.SelectedValue = 2026
                        p.cmbID_lop.SelectedValue = mLopB
                        d.txtMa_sv.Text = "P4MOI01"
                        d.cmdSave.PerformClick()
                        Application.DoEvents()
                        Assert.True(d.Visible)
                        d.txtHo_Ten.Text = "Võ Thị Em"
                        d.dtmNgay_sinh.Checked = True
                        d.dtmNgay_sinh.Value = New Date(2007, 5, 16)
                        Assert.Equal("16/05/2007", d.dtmNgay_sinh.Text)
                        d.cmbID_gioi_tinh.SelectedValue = 1
                        Dim gt = CType(d.grdViewGiayTo.DataSource, DataView)
                        For i As Integer = 0 To gt.Count - 1
                            If gt(i)("Ten_giay_to").ToString = "Học bạ THPT" Then gt(i)("Chon") = True
                        Next
                        d.cmdSave.PerformClick()
                    End Sub)
                frm.cmdAdd.PerformClick()
                tm.Dispose()
                Assert.Equal({-1, -1}, Sau_Delete)
                Assert.Equal("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", m.Texts(0))
                Assert.StartsWith("Đã bổ sung thành công sinh viên :Võ Thị Em", m.Last)
            End Using
            Dim dv = CType(frm.grdDanhSachSinhVien.DataSource, DataView)
            Assert.Equal(before + 1, dv.Count)
            Dim ID_sv = CInt(UDB.ExecuteScalar("SELECT ID_sv FROM svHoSoSinhVien WHERE Ma_sv = 'P4MOI01'"))
            Assert.Equal(mLopB.ToString, Lop_cua(ID_sv))
            Assert.Equal(1, CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svHoSoNop N INNER JOIN svLoaiGiayTo G ON G.ID_giay_to = N.ID_giay_to WHERE N.ID_sv = @S AND G.Ma_giay_to = 'P4HB'", "@S", ID_sv)))
            ' The date of enrolment is set before the record is written, so it is stored with it.
            Assert.False(IsDBNull(UDB.ExecuteScalar("SELECT Ngay_nhap_hoc FROM svHoSoSinhVien WHERE ID_sv = @S", "@S", ID_sv)))
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Removing_ticked_students_records_the_decision_and_takes_them_off_the_class()
        Seed()
        Dim s1 = SinhVien(mLopB, "Đỗ Văn Giang", 0)
        Dim s2 = SinhVien(mLopB, "Hồ Thị Hoa", 1)
        Dim frm = CType(MainWindow.OpenScreen(221), frmDanhSachLop)
        Try
            Chon_lop(frm.trvLop, mLopB)
            Using m As New Messages()
                ' Nothing ticked: the screen says so.
                frm.cmdDel.PerformClick()
                Assert.Equal("Bạn hãy chọn sinh viên để xóa khỏi lớp !", m.Last)
                Tick(frm.grdDanhSachSinhVien, Ma(s1))
                Tick(frm.grdDanhSachSinhVien, Ma(s2))
                m.Answer = MsgBoxResult.Yes
                Dim tm = Khi_mo(Of frmDanhSachLopXoaSinhVien)(
                    Sub(d)
                        d.txtSo_QD.Text = "P4-QD-01"
                        d.dtmNgay_qd.Checked = True
                        d.txtLy_do.Text = "Xóa tên theo đơn"
                        d.cmdSave.PerformClick()
                    End Sub)
                frm.cmdDel.PerformClick()
                tm.Dispose()
                Assert.Equal("Bạn đã xóa thành công sinh viên khỏi danh sách lớp !", m.Last)
            End Using
            Assert.Equal("", Lop_cua(s1))
            Assert.Equal("", Lop_cua(s2))
            Dim ID_qd = CInt(UDB.ExecuteScalar("SELECT ID_qd FROM svQuyetDinhThoiHoc WHERE So_qd = 'P4-QD-01' AND Loai_qd = 6"))
            Assert.Equal(2, CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svQuyetDinhThoiHocChiTiet WHERE ID_qd = @Q AND ID_lop_cu = @L", "@Q", ID_qd, "@L", mLopB)))
            Dim dv = CType(frm.grdDanhSachSinhVien.DataSource, DataView)
            Assert.DoesNotContain(dv.Cast(Of DataRowView), Function(r) CInt(r("ID_sv")) = s1)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Moving_ticked_students_puts_them_in_the_chosen_class()
        Seed()
        Dim s1 = SinhVien(mLopA, "Kiều Văn Khánh", 0)
        Dim s2 = SinhVien(mLopA, "Lý Thị Lan", 1)
        Dim frm = CType(MainWindow.OpenScreen(221), frmDanhSachLop)
        Try
            Chon_lop(frm.trvLop, mLopA)
            Tick(frm.grdDanhSachSinhVien, Ma(s1))
            Tick(frm.grdDanhSachSinhVien, Ma(s2))
            Using m As New Messages()
                m.Answer = MsgBoxResult.Yes
                Dim tm = Khi_mo(Of frmDanhSachLopChuyenLop)(
                    Sub(d)
                        ' No class chosen first: the dialog asks for one.
                        d.cmdSave.PerformClick()
                        d.cmbID_lop.SelectedValue = mLopB
                        d.cmdSave.PerformClick()
                    End Sub)
                frm.cmdRemove.PerformClick()
                tm.Dispose()
                Assert.Contains("Bạn hãy chọn lớp chuyển đến !", m.Texts)
                Assert.Equal("Bạn đã chuyển lớp thành công !", m.Last)
            End Using
            Assert.Equal(mLopB.ToString, Lop_cua(s1))
            Assert.Equal(mLopB.ToString, Lop_cua(s2))
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub The_record_opened_from_the_list_saves_its_changes()
        Seed()
        Dim s1 = SinhVien(mLopA, "Mai Văn Minh", 0)
        Dim frm = CType(MainWindow.OpenScreen(221), frmDanhSachLop)
        Try
            Chon_lop(frm.trvLop, mLopA)
            Dim dv = CType(frm.grdDanhSachSinhVien.DataSource, DataView)
            Dim row = dv.Cast(Of DataRowView).ToList.FindIndex(Function(r) CInt(r("ID_sv")) = s1)
            frm.grdDanhSachSinhVien.CurrentCell = frm.grdDanhSachSinhVien.Rows(row).Cells("Ma_sv")
            frm.cmdView.PerformClick()
            ' The list opens the record in the program's default main window (frmMain).
            ' The list opens the record in the program's default main window (frmMain), which the
            ' tests never show; the record is shown in the test's main window instead.
            Dim hs = UniStudent.My.MyProject.Forms.frmMain.MdiChildren.OfType(Of frmHoSoSinhVien)().Last
            hs.MdiParent = MainWindow.Main()
            hs.Show()
            Application.DoEvents()
            Try
                Assert.Equal("Mai Văn Minh", hs.txtHo_ten.Text)
                Assert.Equal("P4-KT1", hs.lblTen_lop.Text)
                Using m As New Messages()
                    hs.txtHo_ten.Text = ""
                    hs.cmdSave.PerformClick()
                    Assert.Equal("Bạn phải nhập họ tên sinh viên !", m.Last)
                    hs.txtHo_ten.Text = "Mai Văn Mạnh"
                    hs.txtDienthoai_canhan.Text = "0912345678"
                    hs.cmdSave.PerformClick()
                    Assert.Equal("Đã cập nhật hồ sơ sinh viên thành công !", m.Last)
                End Using
            Finally
                hs.Close()
            End Try
            Dim dr = UDB.SelectTable("SELECT Ho_ten, Dienthoai_canhan FROM svHoSoSinhVien WHERE ID_sv = @S", "@S", s1).Rows(0)
            Assert.Equal("Mai Văn Mạnh", dr("Ho_ten"))
            Assert.Equal("0912345678", dr("Dienthoai_canhan"))
        Finally
            frm.Close()
        End Try
    End Sub
    <Fact>
    Public Sub Off_budget_students_move_between_the_two_lists_and_are_printed()
        Seed()
        Tieu_de_263()
        Dim ID_lop = Lop(Lop_100)
        Dim s1 = SinhVien(ID_lop, "Công Tằng Tôn Nữ Thị Phương Thảo", 1)
        Dim s2 = SinhVien(ID_lop, "Ôn Thị Oanh", 1)
        Dim frm = CType(MainWindow.OpenScreen(222), frmDanhSachSinhVienNgoaiNganSach)
        Try
            Using m As New Messages()
                frm.HeKhoaKhoaLop1.cmbID_he.SelectedValue = mID_he
                frm.HeKhoaKhoaLop1.cmbID_khoa.SelectedValue = mID_khoa
                frm.HeKhoaKhoaLop1.cmbKhoa_hoc.SelectedValue = 2026
                frm.HeKhoaKhoaLop1.cmbID_chuyen_nganh.SelectedValue = mID_cn
                frm.HeKhoaKhoaLop1.cmbID_lop.SelectedValue = ID_lop
                frm.cmdSeach.PerformClick()
                Tick(frm.grdViewDanhSach, Ma(s1))
                Tick(frm.grdViewDanhSach, Ma(s2))
                frm.btnAdd.PerformClick()
                Assert.Empty(m.Texts)
            End Using
            Dim chon = CType(frm.grdViewSinhVienDaChon.DataSource, DataView)
            Assert.Equal(2, chon.Count)
            ' A long name and class name print whole on their row, and the line of the long faculty and class under the title.
            Assert.Equal("DanhSachSinhVienNgoaiNganSach:2:Trường Cao đẳng P4", Ban_in(AddressOf frm.cmdPrint.PerformClick, "", Function(x) Mau(x) & SearchStatsTests.Cat(x, "d_Ho_ten", "d_Ten_lop", "Tieu_de2")))
            Assert.True(CBool(UDB.ExecuteScalar("SELECT Ngoai_ngan_sach FROM svHoSoSinhVien WHERE ID_sv = @S", "@S", s2)))
            ' Taking one back off the list.
            Tick(frm.grdViewSinhVienDaChon, Ma(s2))
            frm.btnDel.PerformClick()
            Assert.False(CBool(UDB.ExecuteScalar("SELECT Ngoai_ngan_sach FROM svHoSoSinhVien WHERE ID_sv = @S", "@S", s2)))
            Assert.Equal(1, CType(frm.grdViewSinhVienDaChon.DataSource, DataView).Count)
            ' With no class picked, the layout of several classes (a bound list lets its pick go at the second try).
            frm.HeKhoaKhoaLop1.cmbID_lop.SelectedIndex = -1
            frm.HeKhoaKhoaLop1.cmbID_lop.SelectedIndex = -1
            Assert.Equal("DanhSachSinhVienNgoaiNganSachNhieuLop:1:Trường Cao đẳng P4", Ban_in(AddressOf frm.cmdPrint.PerformClick, "", Function(x) Mau(x) & SearchStatsTests.Cat(x, "d_Ho_ten", "d_Ten_lop", "Tieu_de2")))
        Finally
            frm.Close()
        End Try
    End Sub

    Private Shared Function Giay_to(ByVal Ma_giay_to As String, ByVal Ten_giay_to As String) As Integer
        Dim v = UDB.ExecuteScalar("SELECT ID_giay_to FROM svLoaiGiayTo WHERE Ma_giay_to = @M", "@M", Ma_giay_to)
        If v IsNot Nothing Then Return CInt(v)
        Return UDB.InsertIdentity("INSERT INTO svLoaiGiayTo (Ma_giay_to, Ten_giay_to, ID_he, STT, Bat_buoc, Nhom) VALUES (@M, @T, @H, 2, 1, 2)",
                                  "@M", Ma_giay_to, "@T", Ten_giay_to, "@H", mID_he)
    End Function

    <Fact>
    Public Sub Documents_handed_in_are_saved_for_the_ticked_students_and_printed()
        Seed()
        Tieu_de_263()
        Dim ID_gks = Giay_to("P4GKS", "Giấy khai sinh")
        Dim ID_lop = Lop("P4-GT1")
        Dim s1 = SinhVien(ID_lop, "Phan Văn Phúc", 0)
        Dim s2 = SinhVien(ID_lop, "Quách Thị Quyên", 1)
        Dim frm = CType(MainWindow.OpenScreen(223), frmGiayToNhan)
        Try
            Using m As New Messages()
                Chon_lop(frm.trvLop, ID_lop)
                Assert.Equal("2", frm.lblSo_sv.Text)
                ' Nobody ticked: the screen says so.
                frm.btnAdd1.PerformClick()
                Assert.Equal("Bạn chưa chọn sinh viên nào !", m.Last)
                ' Moving in the student grid reloads the document lists, so the document comes last.
                Tick(frm.grdDanhSachSinhVien, Ma(s1))
                Tick(frm.grdDanhSachSinhVien, Ma(s2))
                Dat_o(frm.grdGiayToConThieu, "ID_giay_to", ID_gks, "Chon", True)
                frm.btnAdd1.PerformClick()
                Assert.Equal("Bạn đã nộp thành công !", m.Last)
            End Using
            Assert.Equal(2, CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svHoSoNop WHERE ID_giay_to = @G AND ID_sv IN (@A, @B)", "@G", ID_gks, "@A", s1, "@B", s2)))
            ' The current student's handed-in list shows it, and it is no longer missing.
            Dim nop = CType(frm.grdGiayToNop.DataSource, DataView)
            Assert.Contains(nop.Cast(Of DataRowView), Function(r) CInt(r("ID_giay_to")) = ID_gks)
            Assert.DoesNotContain(CType(frm.grdGiayToConThieu.DataSource, DataView).Cast(Of DataRowView), Function(r) CInt(r("ID_giay_to")) = ID_gks)
            ' The current student's receipt, the list of what is missing and the summary.
            Assert.Equal("PhieuNopHoSo:1:Trường Cao đẳng P4:Giấy khai sinh", Ban_in(AddressOf frm.cmdNop.PerformClick, "",
                         Function(x) Mau(x) & ":" & CType(x.C1Report1.Fields("rptSub1").Subreport.DataSource.Recordset, DataTable).Rows(0)("Ten_giay_to").ToString))
            Assert.StartsWith("RpGiayToThieu:", Ban_in(AddressOf frm.cmdPrint_gt_tra.PerformClick))
            Dim gks As Func(Of frmReportView, String) = Function(x) String.Join(",", CType(CType(x.C1Prev.Document, C1.C1Report.C1Report.ReportDocument).Report.DataSource.Recordset, DataView).Cast(Of DataRowView).Select(Function(r) r("GT_" & ID_gks).ToString))
            Assert.Equal("V,V", Ban_in(AddressOf frm.PrintTH.PerformClick, "", gks))
            ' The paper taken back from both, the summary printed again marks it missing.
            Using m As New Messages()
                m.Answer = MsgBoxResult.Yes
                Dim i_gks = CType(frm.grdGiayToNop.DataSource, DataView).Cast(Of DataRowView).ToList.FindIndex(Function(r) CInt(r("ID_giay_to")) = ID_gks)
                frm.grdGiayToNop.CurrentCell = frm.grdGiayToNop.Rows(i_gks).Cells(0)
                frm.btnReMove1.PerformClick()
                Assert.Equal("Bạn đã hủy thành công !", m.Last)
            End Using
            Assert.Equal("T,T", Ban_in(AddressOf frm.PrintTH.PerformClick, "", gks))
        Finally
            frm.Close()
        End Try
    End Sub

    ' 223: the list of missing papers prints a long name and a paper such as 'Bằng tốt nghiệp trung học phổ thông' whole on its
    ' row; the summary prints the title with a 100-character class, the name and the class whole, a birth date stored with
    ' its clock time as a date, its rows' numbers 1, 2 under TT, and the first signer on the right under the place line, the
    ' second on the left, as the seeded layouts have them.
    <Fact>
    Public Sub Missing_papers_print_the_name_and_the_paper_whole()
        Seed()
        Giay_to("P4BTNT", "Bằng tốt nghiệp trung học phổ thông")
        Dim ID_lop = Lop(Lop_100)
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Ngay_sinh = '2007-08-20 18:40:49' WHERE ID_sv = @S", "@S", SinhVien(ID_lop, "Công Tằng Tôn Nữ Thị Phương Thảo", 1))
        SinhVien(ID_lop, "Phan Thị Xuân", 1)
        UDB.ExecuteSQL("DELETE FROM BaoCaoTieuDe")
        UDB.ExecuteSQL("INSERT INTO BaoCaoTieuDe (ID_dv, UserID, Tieu_de_ten_truong, Tieu_de_chuc_danh1, Tieu_de_nguoi_ky1, Tieu_de_chuc_danh2, Tieu_de_nguoi_ky2, Tieu_de_noi_ky)" &
                       " VALUES ('', 0, 'Trường Cao đẳng P4', 'HIỆU TRƯỞNG', 'Lê Văn Ký', 'NGƯỜI LẬP BIỂU', 'Trần Thị Lập', 'Thừa Thiên Huế')")
        Dim frm = CType(MainWindow.OpenScreen(223), frmGiayToNhan)
        Try
            Chon_lop(frm.trvLop, ID_lop)
            Assert.Equal("", Ban_in(AddressOf frm.cmdPrint_gt_tra.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "d_Ho_ten", "d_Ten_lop", "d_Ten_giay_to")))
            ' The summary: its title, Họ đệm, birth date and class; TT on the rows as laid out; the signers from left to right,
            ' and whether the place line stands over the rightmost.
            Assert.Equal("20/08/2007:1,2:NGƯỜI LẬP BIỂU,HIỆU TRƯỞNG:True", Ban_in(AddressOf frm.PrintTH.PerformClick, "",
                         Function(x)
                             Dim rp = CType(x.C1Prev.Document, C1.C1Report.C1Report.ReportDocument).Report
                             Dim tt = rp.BuildPages(rp.PrintableArea()).SelectMany(Function(p) p).Where(Function(o) o.Field.Name = "CT_1")
                             Dim ky = {rp.Fields("Tieu_de_chuc_danh1"), rp.Fields("Tieu_de_chuc_danh2")}.OrderBy(Function(f) f.Left)
                             Return SearchStatsTests.Cat(x, "Tieu_de1", "CT_4", "CT_6", "CT_8") & C1.C1Report.C1Report.TextOf(rp.Fields("CT_6"), CType(rp.DataSource.Recordset, DataView)(0), Nothing, 1, 1) &
                                 ":" & String.Join(",", tt.Select(Function(o) C1.C1Report.C1Report.TextOf(o.Field, o.Record, rp.DataSource.Rows(), 1, 1))) &
                                 ":" & String.Join(",", ky.Select(Function(f) f.Text)) & ":" & (rp.Fields("Tieu_de_noi_ky").Left = ky.Last().Left)
                         End Function))
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Documents_given_back_are_saved_with_their_date_and_the_slip_printed()
        Seed()
        Tieu_de_263()
        Dim ID_gks = Giay_to("P4GKS", "Giấy khai sinh")
        Dim ID_lop = Lop("P4-GT2")
        Dim s1 = SinhVien(ID_lop, "Rơ Mah Ruy", 0)
        UDB.ExecuteSQL("INSERT INTO svHoSoNop (ID_sv, ID_giay_to, Ghi_chu_nop) VALUES (@S, @G, 'Bản chính')", "@S", s1, "@G", ID_gks)
        Dim frm = CType(MainWindow.OpenScreen(224), frmGiayToTra)
        Try
            Using m As New Messages()
                Chon_lop(frm.trvLop, ID_lop)
                Dim dv = CType(frm.grdHoSoNop.DataSource, DataView)
                Assert.Equal(1, dv.Count)
                Dat_o(frm.grdHoSoNop, "ID_giay_to", ID_gks, "Da_tra", True)
                Dat_o(frm.grdHoSoNop, "ID_giay_to", ID_gks, "Ghi_chu_tra", "Trả khi thôi học")
                frm.cmdSave.PerformClick()
                Assert.Equal("Bạn đã lưu trả thành công !", m.Last)
            End Using
            Dim dr = UDB.SelectTable("SELECT Da_tra, Ngay_tra, Ghi_chu_tra, Ghi_chu_nop FROM svHoSoNop WHERE ID_sv = @S", "@S", s1).Rows(0)
            Assert.True(CBool(dr("Da_tra")))
            Assert.Equal(frm.dtpNgay_tra.Value.Date, CDate(dr("Ngay_tra")).Date)
            Assert.Equal("Trả khi thôi học", dr("Ghi_chu_tra"))
            Assert.Equal("Bản chính", dr("Ghi_chu_nop"))
            Assert.Equal("PhieuTraHoSo:1:Trường Cao đẳng P4", Ban_in(AddressOf frm.cmdPrint.PerformClick))
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Returning_every_document_returns_the_current_row_too()
        Seed()
        Dim ID_lop = Lop("P4-GT3")
        Dim s1 = SinhVien(ID_lop, "Y Bih Niê", 1)
        For Each g In {Giay_to("P4HB", "Học bạ"), Giay_to("P4BTN", "Bằng tốt nghiệp")}
            UDB.ExecuteSQL("INSERT INTO svHoSoNop (ID_sv, ID_giay_to) VALUES (@S, @G)", "@S", s1, "@G", g)
        Next
        Dim frm = CType(MainWindow.OpenScreen(224), frmGiayToTra)
        Try
            Using m As New Messages()
                Chon_lop(frm.trvLop, ID_lop)
                frm.grdHoSoNop.CurrentCell = frm.grdHoSoNop.Rows(0).Cells(frm.grdHoSoNop.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DataPropertyName = "Da_tra").Index)
                frm.optAll.Checked = True
                frm.cmdSave.PerformClick()
                Assert.Equal("Bạn đã lưu trả thành công !", m.Last)
            End Using
            Assert.Equal(2, CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svHoSoNop WHERE ID_sv = @S AND Da_tra = 1", "@S", s1)))
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Class_officers_are_added_printed_and_deleted()
        Seed()
        Tieu_de_263()
        Dim ID_cd = UDB.InsertIdentity("INSERT INTO svChucDanh (Ma_chuc_danh, Chuc_danh) VALUES ('P4LT', 'Lớp phó học tập')")
        Dim ID_lop = Lop("P4-CB1")
        Dim s1 = SinhVien(ID_lop, "Nguyễn Hoàng Trường", 0)
        Dim s2 = SinhVien(ID_lop, "Tạ Thị Tâm", 1)
        Dim frm = CType(MainWindow.OpenScreen(225), frmCanBoLopList)
        Try
            Using m As New Messages()
                Chon_lop(frm.trvLop, ID_lop)
                Assert.Equal("2", frm.txtTong_so.Text)
                Tick(frm.grdDanhSachSinhVien, Ma(s1))
                Tick(frm.grdDanhSachSinhVien, Ma(s2))
                Dim tm = Khi_mo(Of frmCanBoLop)(
                    Sub(d)
                        ' No title chosen: the dialog marks it.
                        d.cmbChucDanh.SelectedIndex = -1
                        d.cmdSave.PerformClick()
                        d.cmbChucDanh.SelectedValue = ID_cd
                        d.cmbTu_nam.SelectedValue = 2026
                        d.cmbDen_nam.SelectedValue = 2027
                        d.cmdSave.PerformClick()
                        d.Close()
                    End Sub)
                frm.cmdAdd.PerformClick()
                tm.Dispose()
                Assert.Equal("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", m.Texts(0))
                Assert.Equal("Bạn đã cập nhật chức danh thành công !", m.Last)
            End Using
            Dim cb = CType(frm.grdViewLop.DataSource, DataView)
            Assert.Equal(2, cb.Count)
            Assert.Equal("Lớp phó học tập", cb(0)("Chuc_danh"))
            Assert.Equal(2026, CInt(cb(0)("Nam_bat_dau")))
            ' A three-word name and a three-word title print whole on their row.
            Assert.Equal("DanhsachSinhVienCanBoLop:2:Trường Cao đẳng P4", Ban_in(AddressOf frm.cmdPrintList.PerformClick, "", Function(x) Mau(x) & SearchStatsTests.Cat(x, "d_Ho_ten", "d_Chuc_danh")))
            ' Deleting the first one.
            Using m As New Messages()
                m.Answer = MsgBoxResult.Yes
                Dat_o(frm.grdViewLop, "ID_sv", cb(0)("ID_sv"), "Chon", True)
                frm.cmdDelete.PerformClick()
                Assert.Equal("Bạn đã xóa chức danh của các sinh viên đã chọn !", m.Last)
            End Using
            Assert.Equal(1, CType(frm.grdViewLop.DataSource, DataView).Count)
            Assert.Equal(1, CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svCanBoLop WHERE ID_sv IN (@A, @B)", "@A", s1, "@B", s2)))
        Finally
            frm.Close()
        End Try
    End Sub
    ' Sửa with another Từ năm, and Thêm of another student of the class in the dialog: the officer's row takes the
    ' new years and title (nothing was changed before), and the added student is saved with them.
    <Fact>
    Public Sub Editing_a_class_officer_saves_the_new_start_year()
        Seed()
        Dim ID_cd = UDB.InsertIdentity("INSERT INTO svChucDanh (Ma_chuc_danh, Chuc_danh) VALUES ('P4BT', 'Bí thư')")
        Dim ID_lop = Lop("P4-CB2")
        Dim s1 = SinhVien(ID_lop, "Vi Văn Vũ", 0)
        Dim s2 = SinhVien(ID_lop, "Đinh Thị Duyên", 1)
        UDB.ExecuteSQL("INSERT INTO svCanBoLop (ID_sv, ID_chuc_danh, Nam_bat_dau, Nam_ket_thuc) VALUES (@S, @C, 2025, 2026)", "@S", s1, "@C", ID_cd)
        Dim frm = CType(MainWindow.OpenScreen(225), frmCanBoLopList)
        Try
            Using m As New Messages()
                Chon_lop(frm.trvLop, ID_lop)
                Tick(frm.grdViewLop, Ma(s1))
                Dim tm = Khi_mo(Of frmCanBoLop)(
                    Sub(d)
                        Using tim As New TimSinhVien(s2.ToString)
                            d.cmdAdd.PerformClick()
                        End Using
                        d.cmbChucDanh.SelectedValue = ID_cd
                        d.cmbTu_nam.SelectedValue = 2026
                        d.cmbDen_nam.SelectedValue = 2027
                        d.cmdSave.PerformClick()
                        d.Close()
                    End Sub)
                frm.cmdEdit.PerformClick()
                tm.Dispose()
                Assert.Equal("Bạn đã cập nhật chức danh thành công !", m.Last)
            End Using
            Assert.Equal("2026-2027", UDB.ExecuteScalar("SELECT CONCAT(Nam_bat_dau, '-', Nam_ket_thuc) FROM svCanBoLop WHERE ID_sv = @S", "@S", s1).ToString)
            Assert.Equal(1, CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svCanBoLop WHERE ID_sv = @S", "@S", s1)))
            Assert.Equal(1, CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svCanBoLop WHERE ID_sv = @S AND ID_chuc_danh = @C AND Nam_bat_dau = 2026", "@S", s2, "@C", ID_cd)))
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub With_custom_fields_the_class_list_shows_the_fields_chosen_for_it()
        Seed()
        SinhVien(mLopA, "Uông Văn Út", 0)
        ' A class with a student who left it (Dang_hoc 0).
        Dim ID_lop = Lop("P4-TB1")
        SinhVien(ID_lop, "Lò Văn Học", 0)
        UDB.ExecuteSQL("UPDATE svDanhSach SET Active = 0 WHERE ID_sv = @S", "@S", SinhVien(ID_lop, "Lò Văn Nghỉ", 0))
        UDB.ExecuteSQL("UPDATE htThamSoHeThong SET Gia_tri = '1' WHERE ID_tham_so = 'Hien_thi_truong_thong_tin_tuy_bien'")
        Dim frm As frmDanhSachLop = Nothing
        Try
            frm = CType(MainWindow.OpenScreen(221), frmDanhSachLop)
            Using m As New Messages()
                Chon_lop(frm.trvLop, mLopA)
                Assert.Empty(m.Texts)
            End Using
            Dim cols = frm.grdDanhSachSinhVien.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.DataPropertyName).ToList
            Assert.Equal({"Chon", "Ma_sv", "Ho_ten", "Ngay_sinh", "Gioi_tinh", "Ten_lop", "Noi_sinh", "Dienthoai_canhan"}, cols)
            Dim dv = CType(frm.grdDanhSachSinhVien.DataSource, DataView)
            Assert.Contains(dv.Cast(Of DataRowView), Function(r) r("Ho_ten").ToString = "Uông Văn Út")
            ' The side panel lists the groups' fields with the shown ones ticked.
            Dim nodes = Tat_ca(frm.TruongHienThi.trvFields.Nodes).ToList
            Assert.True(nodes.First(Function(n) n.Text = "Mã sinh viên").Checked)
            Assert.False(nodes.First(Function(n) n.Text = "Email").Checked)
            ' "Chọn trường hiển thị": Email ticked with the mouse and saved shows in the class's list.
            Dim tm = Khi_mo(Of frmHienThiTruong)(
                Sub(d)
                    Dim email = Tat_ca(d.trvFields.Nodes).First(Function(n) n.Text = "Email")
                    email.Checked = True
                    GetType(TreeView).GetMethod("OnAfterCheck", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(d.trvFields, {New TreeViewEventArgs(email, TreeViewAction.ByMouse)})
                    d.cmdSave.PerformClick()
                End Sub)
            frm.TruongHienThi.cmdTruongSTT.PerformClick()
            tm.Dispose()
            Chon_lop(frm.trvLop, mLopA)
            Assert.Contains("Email", frm.grdDanhSachSinhVien.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.DataPropertyName))
            ' A name that matches no one, then the class picked again: its list is loaded again.
            frm.txtHo_ten.Text = "Không có ai"
            Chon_lop(frm.trvLop, mLopA)
            ' "Đang học": a name typed narrows the studying students; the one who left stays out of the list and counts.
            Chon_lop(frm.trvLop, ID_lop)
            frm.txtHo_ten.Text = "Lò Văn"
            dv = CType(frm.grdDanhSachSinhVien.DataSource, DataView)
            Assert.Equal({"Lò Văn Học"}, dv.Cast(Of DataRowView).Select(Function(r) r("Ho_ten").ToString))
            Assert.Equal("1", frm.txtSo_sv.Text)
        Finally
            UDB.ExecuteSQL("UPDATE htThamSoHeThong SET Gia_tri = '0' WHERE ID_tham_so = 'Hien_thi_truong_thong_tin_tuy_bien'")
            If frm IsNot Nothing Then frm.Close()
        End Try
    End Sub
    <Fact>
    Public Sub Importing_an_Excel_list_adds_new_students_and_updates_known_ones()
        Seed()
        Dim ID_lop = Lop("P4-EX1")
        Dim s1 = SinhVien(ID_lop, "Vũ Văn Vinh", 0)
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "p4_import_" & Guid.NewGuid.ToString("N") & ".xlsx")
        Using p As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
            Dim ws = p.Workbook.Worksheets.Add("DanhSach")
            Dim rows = {New String() {"Ma_sv", "Ho_ten", "Ngay_sinh", "Gioi_tinh", "Noi_sinh", "Dienthoai_canhan", "Email", "Ghi_chu_hoso"},
                        New String() {Ma(s1), "Vũ Văn Vĩnh", "15/04/2005", "Nam", "", "0988000111", "vinh@example.com", ""},
                        New String() {"P4EX02", "Xa Thị Xuân", "03/11/2004", "Nữ", "", "", "", "Chuyển đến"}}
            For r As Integer = 0 To rows.Length - 1
                For c As Integer = 0 To rows(r).Length - 1
                    ws.Cells(r + 1, c + 1).Value = rows(r)(c)
                Next
            Next
            p.Save()
        End Using
        ' A province on file: a blank birthplace matches none of them.
        Dim ID_tinh = UDB.InsertIdentity("INSERT INTO svTinh (Ten_tinh) VALUES ('Bắc Ninh')")
        Dim frm = CType(MainWindow.OpenScreen(221), frmDanhSachLop)
        Try
            Chon_lop(frm.trvLop, ID_lop)
            Using m As New Messages()
                ' The file dialog is skipped: the file name is set as the dialog would set it.
                Dim tm = Khi_mo(Of frmDanhSachLopImportExcel)(
                    Sub(d)
                        GetType(frmDanhSachLopImportExcel).GetField("xlsFileName", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(d, file)
                        FillCombo(d.cmbChonFile, New GarviLin.UniLibrary.ExportToExcel().GetSheetNameTable(file).DefaultView, "SheetName", "SheetName1")
                        d.cmbChonFile.SelectedIndex = 0
                        d.cmdSave.PerformClick()
                    End Sub)
                frm.cmdImportExcel.PerformClick()
                tm.Dispose()
                Assert.Equal("Đã thêm mới 1 sinh viên và cập nhật 1 sinh viên thành công !", m.Last)
            End Using
            Dim dv = CType(frm.grdDanhSachSinhVien.DataSource, DataView)
            Dim names = dv.Cast(Of DataRowView).Select(Function(r) r("Ho_ten").ToString).ToList
            Assert.Contains("Vũ Văn Vĩnh", names)
            Assert.Contains("Xa Thị Xuân", names)
            Assert.Equal("0988000111", UDB.ExecuteScalar("SELECT Dienthoai_canhan FROM svHoSoSinhVien WHERE ID_sv = @S", "@S", s1).ToString)
            Assert.Equal(New Date(2005, 4, 15), CDate(UDB.ExecuteScalar("SELECT Ngay_sinh FROM svHoSoSinhVien WHERE ID_sv = @S", "@S", s1)))
            Assert.Equal(New Date(2004, 11, 3), CDate(UDB.ExecuteScalar("SELECT Ngay_sinh FROM svHoSoSinhVien WHERE Ma_sv = 'P4EX02'")))
            Assert.Equal(0, CInt(UDB.ExecuteScalar("SELECT ID_tinh_ns FROM svHoSoSinhVien WHERE Ma_sv = 'P4EX02'")))
        Finally
            frm.Close()
            IO.File.Delete(file)
            UDB.ExecuteSQL("DELETE FROM svTinh WHERE ID_tinh = @T", "@T", ID_tinh)
        End Try
    End Sub
    ''' <summary>A list sheet whose header row leaves a cell empty: every value stays under its own header.</summary>
    <Fact>
    Public Sub Import_sheet_keeps_values_under_their_headers_past_an_empty_header_cell()
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "p4_gap_" & Guid.NewGuid.ToString("N") & ".xlsx")
        Using p As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
            Dim ws = p.Workbook.Worksheets.Add("DanhSach")
            ws.Cells(1, 1).Value = "Ma_sv" : ws.Cells(1, 2).Value = "Ho_ten" : ws.Cells(1, 4).Value = "Email"
            ws.Cells(2, 1).Value = "P4GAP1" : ws.Cells(2, 2).Value = "Lò Văn Gấp" : ws.Cells(2, 3).Value = "ghi chú" : ws.Cells(2, 4).Value = "gap@example.com"
            p.Save()
        End Using
        Try
            Dim dt = New GarviLin.UniLibrary.ExportToExcel().GetDataTable(file, "DanhSach", 1)
            Assert.Equal("Lò Văn Gấp", dt.Rows(0)("Ho_ten"))
            Assert.Equal("gap@example.com", dt.Rows(0)("Email"))
        Finally
            IO.File.Delete(file)
        End Try
    End Sub
    ''' <summary>221's list exported to Excel: birth dates are dates shown dd/MM/yyyy, texts are text.</summary>
    <Fact>
    Public Sub Exported_class_list_keeps_dates_and_texts_in_their_formats()
        Seed()
        Dim ID_lop = Lop("P4-XL1")
        SinhVien(ID_lop, "Hà Văn Hải", 0)
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "p4_export_" & Guid.NewGuid.ToString("N") & ".xlsx")
        Dim frm = CType(MainWindow.OpenScreen(221), frmDanhSachLop)
        Try
            Chon_lop(frm.trvLop, ID_lop)
            Dim grd = frm.grdDanhSachSinhVien
            Call New GarviLin.UniLibrary.ExportToExcel With {.Hien_thi_tien_trinh = False}.ExportFromDataGridViewToExcel(grd, FileName1:=file)
            Using p As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                Dim ws = p.Workbook.Worksheets(1)
                Dim cot = Function(Ten As String) ws.Cells(1, 1, 1, ws.Dimension.End.Column).First(Function(c) c.Text = grd.Columns(Ten).HeaderText).Start.Column
                Assert.Equal(grd.Rows(0).Cells("Ngay_sinh").FormattedValue.ToString, ws.Cells(2, cot("Ngay_sinh")).Text)
                Assert.Equal("@", ws.Cells(2, cot("Ho_ten")).Style.Numberformat.Format)
            End Using
            ' A mark with a decimal comma keeps its decimals.
            Using f As New Form, g As New DataGridView With {.Name = "grdDiem"}
                Dim dt As New DataTable
                dt.Columns.Add("Diem", GetType(Double))
                dt.Rows.Add(18.5)
                f.Controls.Add(g)
                g.DataSource = dt
                f.Show()
                Call New GarviLin.UniLibrary.ExportToExcel With {.Hien_thi_tien_trinh = False}.ExportFromDataGridViewToExcel(g, FileName1:=file)
            End Using
            Using p As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                Assert.Equal("#,##0.00", p.Workbook.Worksheets(1).Cells(2, 1).Style.Numberformat.Format)
            End Using
        Finally
            frm.Close()
            IO.File.Delete(file)
        End Try
    End Sub
    <Fact>
    Public Sub Messages_and_student_cards_take_the_class_list_and_the_cards_are_printed()
        Seed()
        Tieu_de_263()
        ' A school on two lines, a class of 100 characters, a five-word name, an address of 127 characters and one of 300.
        UDB.ExecuteSQL("UPDATE BaoCaoTieuDe SET Tieu_de_ten_truong = 'Trường Cao đẳng Kỹ thuật Thừa Thiên Huế'")
        Dim ID_lop = Lop(Lop_100)
        Dim Dia_chi = "Số nhà 27, kiệt 45 đường Nguyễn Sinh Cung, tổ dân phố 12, khu vực 3, phường Vỹ Dạ, thành phố Huế, tỉnh Thừa Thiên Huế, Việt Nam"
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Dia_chi_tt = @d WHERE ID_sv = @S", "@d", Dia_chi, "@S", SinhVien(ID_lop, "Nguyễn Thị Phương Thảo Nguyên", 0))
        Dim Dia_chi_dai = String.Join(", ", Enumerable.Repeat(Dia_chi, 3)).Substring(0, 300)
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Dia_chi_tt = @d WHERE ID_sv = @S", "@d", Dia_chi_dai, "@S", SinhVien(ID_lop, "Âu Thị Ánh", 1))
        Dim frm = CType(MainWindow.OpenScreen(221), frmDanhSachLop)
        Try
            Chon_lop(frm.trvLop, ID_lop)
            ' The message window opens on the class's students.
            Using m As New Messages("frmSendSMS")
                frm.cmdSMS.PerformClick()
                Assert.Equal({"frmSendSMS"}, m.Closed)
                Assert.Empty(m.Texts)
            End Using
            ' Student cards: "Chọn tất cả" takes every student of the class, the grid's current row too.
            Dim the = Man_hinh_the(frm)
            Try
                Dim dv = CType(the.grdDanhSachSinhVien.DataSource, DataView)
                Assert.Equal(2, dv.Count)
                Assert.Equal("Âu Thị Ánh", dv(0)("Ho_ten"))
                ' A sheet of cards: the ticked student's card, with the school's title of 263 on it; front and back,
                ' every card's fields within its slot.
                Dim Cat_the As Func(Of frmReportView, String) = Function(x) SearchStatsTests.Cat(CType(x.C1Prev.Document, C1.C1Report.C1Report.ReportDocument).Report, Function(f) f.Subreport Is Nothing)
                Dim the1 As Func(Of frmReportView, String) =
                    Function(x)
                        Dim r = CType(x.C1Report1.Fields("Subreport1").Subreport.DataSource.Recordset, DataTable).Rows(0)
                        Return x.C1Prev.Document.DocumentName & ":" & r("Ho_ten").ToString & ":" & r("Tieu_de_ten_truong").ToString & Cat_the(x)
                    End Function
                Assert.Equal("TheSinhVienMain:ÂU THỊ ÁNH:TRƯỜNG CAO ĐẲNG KỸ THUẬT THỪA THIÊN HUẾ", Ban_in(AddressOf the.cmdPrint_InTheSV_Mattruoc.PerformClick, "Bạn đã in xong thẻ HSSV !", the1))
                ' On the back the address has four lines: the one of 300 characters is cut there, and the card stays in its slot.
                Assert.Equal("d_Dia_chi_tt(cao):Địa chỉ: " & Dia_chi_dai & " ", Ban_in(AddressOf the.cmdPrint_InTheSV_MatSau.PerformClick, "Bạn đã in xong thẻ HSSV !", Cat_the))
            Finally
                the.Close()
            End Try
        Finally
            frm.Close()
        End Try
    End Sub

    ' After the cards are printed, a student is unticked and another row clicked; the next print takes the new choice.
    <Fact>
    Public Sub Cards_printed_again_after_a_student_is_unticked_take_the_new_choice()
        Seed()
        Tieu_de_263()
        Dim ID_lop = Lop("P4-TN2")
        SinhVien(ID_lop, "Âu Văn An", 0)
        SinhVien(ID_lop, "Bùi Thị Bé", 1)
        Dim frm = CType(MainWindow.OpenScreen(221), frmDanhSachLop)
        Try
            Chon_lop(frm.trvLop, ID_lop)
            Dim the = Man_hinh_the(frm)
            Try
                Dim grd = the.grdDanhSachSinhVien
                Dim ten As Func(Of frmReportView, String) = Function(x) String.Join(",", {"Subreport1", "Subreport2"}.SelectMany(Function(s) CType(x.C1Report1.Fields(s).Subreport.DataSource.Recordset, DataTable).Rows.Cast(Of DataRow)).Select(Function(r) r("Ho_ten")))
                Assert.Equal("ÂU VĂN AN,BÙI THỊ BÉ", Ban_in(AddressOf the.cmdPrint_InTheSV_Mattruoc.PerformClick, "Bạn đã in xong thẻ HSSV !", ten))
                ' The second student's box is clicked off (an open checkbox edit), then the first row is clicked.
                Bam_o_chon(grd, 1, 0, False)
                grd.CurrentCell = grd.Rows(0).Cells(1)
                Assert.Equal("ÂU VĂN AN", Ban_in(AddressOf the.cmdPrint_InTheSV_Mattruoc.PerformClick, "Bạn đã in xong thẻ HSSV !", ten))
                ' The last box is clicked off too: the print asks for a choice, and the list stays to choose from.
                Bam_o_chon(grd, 0, 0, False)
                Using m As New Messages()
                    the.cmdPrint_InTheSV_Mattruoc.PerformClick()
                    Assert.Equal("Bạn phải chọn HSSV trên danh sách !", m.Last)
                End Using
                Assert.Equal(2, grd.Rows.Count)
                ' Only the second student is ticked again: the print leaves the first row unticked, so the next print is the same.
                Bam_o_chon(grd, 1, 0, True)
                grd.CurrentCell = grd.Rows(0).Cells(1)
                Assert.Equal("BÙI THỊ BÉ", Ban_in(AddressOf the.cmdPrint_InTheSV_Mattruoc.PerformClick, "Bạn đã in xong thẻ HSSV !", ten))
                Assert.Equal("BÙI THỊ BÉ", Ban_in(AddressOf the.cmdPrint_InTheSV_Mattruoc.PerformClick, "Bạn đã in xong thẻ HSSV !", ten))
            Finally
                the.Close()
            End Try
        Finally
            frm.Close()
        End Try
    End Sub

    ' 221: the student cards of the print menu leave the ticks as the user clicked them, on the current row or the next.
    <Fact>
    Public Sub Student_cards_leave_the_ticks_as_they_were()
        Seed()
        Tieu_de_263()
        Dim ID_lop = Lop("P4-IN2")
        SinhVien(ID_lop, "Uông Văn Út", 0)
        SinhVien(ID_lop, "Vi Thị Vân", 1)
        Dim frm = CType(MainWindow.OpenScreen(221), frmDanhSachLop)
        Try
            Chon_lop(frm.trvLop, ID_lop)
            Dim g = frm.grdDanhSachSinhVien
            Dim Chon = g.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DataPropertyName = "Chon")
            ' A click on a row's tick box: the grid's edit and the row's stay open.
            Dim Bam As Action(Of Integer) = Sub(i)
                                                Bam_o_chon(g, i, Chon.Index, Not CBool(g.Rows(i).Cells(Chon.Index).Value))
                                                g.EndEdit()
                                            End Sub
            Bam(0)
            Assert.Equal("TheSinhVien:1:Trường Cao đẳng P4", Ban_in(AddressOf frm.cmdPrint_InTheSV_Mattruoc.PerformClick))
            Bam(0)
            Bam(1)
            Assert.Equal("TheSinhVien:1:Trường Cao đẳng P4", Ban_in(AddressOf frm.cmdPrint_InTheSV_Mattruoc.PerformClick))
            Assert.Equal("TheSinhVienMatSau:1:", Ban_in(AddressOf frm.cmdPrint_InTheSV_MatSau.PerformClick))
            Assert.Equal("Vi Thị Vân", String.Join(",", CType(g.DataSource, DataView).Table.Select("Chon = True").Select(Function(r) r("Ho_ten"))))
            ' A name typed in the name box still narrows the list after the cards are printed.
            frm.txtHo_ten.Text = "Vân"
            Ban_in(AddressOf frm.cmdPrint_InTheSV_MatSau.PerformClick)
            Assert.Equal(1, CType(g.DataSource, DataView).Count)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Graduation_records_take_the_marks_of_the_ticked_students()
        Seed()
        Dim ID_lop = Lop("P4-HT1")
        Dim s1 = SinhVien(ID_lop, "Hà Văn Hải", 0)
        SinhVien(ID_lop, "Đinh Thị Hoa", 1)
        Dim ID_mon = UDB.InsertIdentity("INSERT INTO mkMonHoc (Ky_hieu, Ten_mon, So_hoc_trinh) VALUES ('P4HT', 'Kinh tế vi mô', 3)")
        UDB.ExecuteSQL("INSERT INTO mkDiem (ID_sv, ID_mon, Hoc_ky, Nam_hoc, Lan_hoc, Diem_kiem_tra, Diem_thi) VALUES (@S, @M, 1, '2026-2027', 1, 8, 9)", "@S", s1, "@M", ID_mon)
        Dim frm = CType(MainWindow.OpenScreen(221), frmDanhSachLop)
        Try
            Chon_lop(frm.trvLop, ID_lop)
            Tick(frm.grdDanhSachSinhVien, Ma(s1))
            Using m As New Messages()
                frm.cmdPrint_DSHoSoTotNghiep.PerformClick()
                Assert.Empty(m.Texts)
            End Using
            ' The mark sheet it reads: 30% test and 70% exam.
            Dim d As New GarviLin.MarkCore.Business.DiemSinhVien(mID_he, s1, 0)
            Assert.Equal(8.7, CDbl(d.Load_BangDiemToanKhoa()(0)("TBCMH_max")))
            Assert.Equal(8.7, d.DiemTongKet.TBCHT10)
        Finally
            frm.Close()
        End Try
    End Sub
End Class
