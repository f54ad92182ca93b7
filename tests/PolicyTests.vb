Imports GarviLin.Machine
Imports UniStudent
Imports Xunit

''' <summary>
''' Data of the policy tests, entered once per run: a training system with two classes of one
''' faculty and five students, and the catalogue rows the screens choose from.
''' </summary>
Public Module PolicyData
    Public ID_he, ID_khoa, ID_lop1, ID_lop2 As Integer
    Public ID_sv As New List(Of Integer)
    Public ID_dt1, ID_dt2, ID_hb1, ID_hb2, ID_nha, ID_phong1, ID_phong2, ID_phuong As Integer

    Public Sub Ensure()
        MainWindow.Main()
        If ID_he > 0 Then Exit Sub
        ID_he = UDB.InsertIdentity("INSERT INTO svHe (Ma_he, Ten_he) VALUES ('CSP5', 'Cao đẳng chính sách')")
        ID_khoa = UDB.InsertIdentity("INSERT INTO svKhoa (Ma_khoa, Ten_khoa) VALUES ('KCS', 'Khoa Công tác xã hội')")
        ID_lop1 = UDB.InsertIdentity("INSERT INTO svLop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, Nien_khoa) VALUES ('CTXH-K1A', @he, @khoa, 2025, '2025-2028')", "@he", ID_he, "@khoa", ID_khoa)
        ID_lop2 = UDB.InsertIdentity("INSERT INTO svLop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, Nien_khoa) VALUES ('CTXH-K1B', @he, @khoa, 2025, '2025-2028')", "@he", ID_he, "@khoa", ID_khoa)
        Dim ten As String() = {"Nguyễn Văn An", "Trần Thị Bình", "Lê Văn Cường", "Phạm Thị Dung", "Hoàng Văn Em"}
        For i As Integer = 0 To ten.Length - 1
            Dim id As Integer = UDB.InsertIdentity("INSERT INTO svHoSoSinhVien (Ma_sv, Ho_ten, Ngay_sinh, ID_gioi_tinh, Ten_truong_THPT, Nam_tot_nghiep, Xep_loai_tot_nghiep) " &
                                                   "VALUES (@ma, @ten, @ns, @gt, 'THPT Chu Văn An', '2025', 'Khá')",
                                                   "@ma", "CS00" & (i + 1).ToString, "@ten", ten(i), "@ns", New Date(2007, 1 + i, 10), "@gt", i Mod 2)
            UDB.ExecuteSQL("INSERT INTO svDanhSach (ID_sv, ID_lop, Active) VALUES (@sv, @lop, 1)", "@sv", id, "@lop", If(i < 3, ID_lop1, ID_lop2))
            ID_sv.Add(id)
        Next
        ID_dt1 = UDB.InsertIdentity("INSERT INTO svDoiTuong (Ma_dt, Ten_dt, Phan_tram_mien_giam) VALUES ('CS1', 'Con thương binh', 100)")
        ID_dt2 = UDB.InsertIdentity("INSERT INTO svDoiTuong (Ma_dt, Ten_dt, Phan_tram_mien_giam) VALUES ('CS2', 'Hộ nghèo', 70)")
        ID_hb1 = UDB.InsertIdentity("INSERT INTO svDoiTuongHocBong (Ma_dt_hb, Ten_dt_hb, So_tien) VALUES ('TC1', 'Trợ cấp xã hội', 140000)")
        ID_hb2 = UDB.InsertIdentity("INSERT INTO svDoiTuongHocBong (Ma_dt_hb, Ten_dt_hb, So_tien) VALUES ('TC2', 'Trợ cấp dân tộc nội trú', 1490000)")
        ID_nha = UDB.InsertIdentity("INSERT INTO svToaNhaKyTucXa (Ma_nha, Ten_nha, So_tang) VALUES ('A', 'Nhà A', 5)")
        ID_phong1 = UDB.InsertIdentity("INSERT INTO svPhongKyTucXa (ID_nha_ktx, ID_tang, So_phong_ktx, Suc_chua) VALUES (@nha, 1, '101', 8)", "@nha", ID_nha)
        ID_phong2 = UDB.InsertIdentity("INSERT INTO svPhongKyTucXa (ID_nha_ktx, ID_tang, So_phong_ktx, Suc_chua) VALUES (@nha, 2, '201', 8)", "@nha", ID_nha)
        ID_phuong = UDB.InsertIdentity("INSERT INTO svPhuong (Ma_phuong, Ten_phuong) VALUES ('P1', 'Phường Láng Hạ')")
    End Sub

    ''' <summary>Chooses the test training system in a screen's class picker (both classes).</summary>
    Public Sub ChonHe(ByVal picker As HeKhoaKhoaLop)
        picker.cmbID_he.SelectedValue = ID_he
        Application.DoEvents()
    End Sub

    ''' <summary>The test students without allowance types (each test starts from there).</summary>
    Public Sub Bo_tro_cap()
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET ID_doi_tuong_TC = 0 WHERE Ma_sv LIKE 'CS00%'")
    End Sub

    Public Function Dem(ByVal sql As String, ParamArray args() As Object) As Integer
        Return CInt(UDB.ExecuteScalar(sql, args))
    End Function

    ''' <summary>Ticks the rows of a view whose Ma_sv is one of the codes.</summary>
    Public Sub Danh_dau(ByVal dv As DataView, ParamArray Ma_sv() As String)
        For Each r As DataRowView In dv
            r("Chon") = Ma_sv.Contains(r("Ma_sv").ToString)
        Next
    End Sub
End Module

<Collection("UI")>
Public Class PolicyTests
    <Fact>
    Public Sub Policy_groups_are_set_numbered_removed_and_printed()
        PolicyData.Ensure()
        Dim frm = CType(MainWindow.OpenScreen(226), frmDoiTuongChinhSach)
        Using m As New Messages("frmReportView")
            PolicyData.ChonHe(frm.HeKhoaKhoaLop1)
            frm.cmdSeach.PerformClick()
            Dim dvChua As DataView = frm.grdDanhSachSinhVien.DataSource
            Assert.Equal(5, dvChua.Count)
            PolicyData.Danh_dau(dvChua, "CS001", "CS004")
            frm.cmbID_doi_tuong.SelectedValue = PolicyData.ID_dt1
            frm.btnAdd1.PerformClick()
            Assert.Equal(3, CType(frm.grdDanhSachSinhVien.DataSource, DataView).Count)
            Dim dvCo As DataView = frm.grdDanhSachSinhVienToiDuong.DataSource
            Assert.Equal(2, dvCo.Count)
            Assert.Equal(2, PolicyData.Dem("SELECT COUNT(*) FROM svDoiTuongChinhSach WHERE ID_dt = @dt AND Hoc_ky = @hk", "@dt", PolicyData.ID_dt1, "@hk", CInt(frm.cmbHoc_ky.SelectedValue)))

            frm.txtSo_QD.Text = "15/QĐ-CĐ"
            frm.cmdUpdate_So_QD.PerformClick()
            Assert.Equal(2, PolicyData.Dem("SELECT COUNT(*) FROM svDoiTuongChinhSach WHERE So_QD = '15/QĐ-CĐ'"))

            frm.cmdPrint_DanhSachDoiTuongTheoLop.PerformClick()
            Assert.Contains("frmReportView", m.Closed)

            dvCo = frm.grdDanhSachSinhVienToiDuong.DataSource
            PolicyData.Danh_dau(dvCo, "CS004")
            frm.btnReMove1.PerformClick()
            Assert.Equal("Bạn đã xóa thành công!", m.Last)
            Assert.Equal(1, CType(frm.grdDanhSachSinhVienToiDuong.DataSource, DataView).Count)
            Assert.Equal(4, CType(frm.grdDanhSachSinhVien.DataSource, DataView).Count)
        End Using
    End Sub

    <Fact>
    Public Sub Policy_groups_refuse_an_empty_choice()
        PolicyData.Ensure()
        Dim frm = CType(MainWindow.OpenScreen(226), frmDoiTuongChinhSach)
        Using m As New Messages()
            PolicyData.ChonHe(frm.HeKhoaKhoaLop1)
            frm.cmdSeach.PerformClick()
            frm.btnReMove1.PerformClick()
            Assert.Equal("Bạn chưa chọn dòng nào để xóa!", m.Last)
            frm.txtSo_QD.Text = ""
            frm.cmdUpdate_So_QD.PerformClick()
            Assert.Equal("Bạn phải nhập số quyết đinh!", m.Last)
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
        Using m As New Messages("frmReportView")
            PolicyData.ChonHe(frm.HeKhoaKhoaLop1)
            frm.cmdSeach.PerformClick()
            Dim dvChua As DataView = frm.grdDanhSachSinhVien.DataSource
            Assert.Equal(5, dvChua.Count)
            PolicyData.Danh_dau(dvChua, "CS002", "CS005")
            frm.cmbDoi_tuong_hb.SelectedValue = PolicyData.ID_hb1
            frm.btnAdd1.PerformClick()
            Assert.Equal(2, PolicyData.Dem("SELECT COUNT(*) FROM svHoSoSinhVien WHERE ID_doi_tuong_TC = @hb", "@hb", PolicyData.ID_hb1))
            frm.cmdSeach.PerformClick()
            Assert.Equal(2, CType(frm.grdDanhSachSinhVienToiDuong.DataSource, DataView).Count)
            Assert.Equal(3, CType(frm.grdDanhSachSinhVien.DataSource, DataView).Count)

            frm.cmdPrint_DanhSachTheoLop.PerformClick()
            Assert.Contains("frmReportView", m.Closed)

            m.Answer = MsgBoxResult.Yes
            PolicyData.Danh_dau(frm.grdDanhSachSinhVienToiDuong.DataSource, "CS005")
            frm.btnReMove1.PerformClick()
            Assert.Equal(1, PolicyData.Dem("SELECT COUNT(*) FROM svHoSoSinhVien WHERE ID_doi_tuong_TC = @hb", "@hb", PolicyData.ID_hb1))
        End Using
    End Sub

    <Fact>
    Public Sub Allowance_lists_by_term_are_added_copied_removed_and_printed()
        PolicyData.Ensure()
        ' Students of the allowance type, as the allowance-groups screen (227) sets them.
        PolicyData.Bo_tro_cap()
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET ID_doi_tuong_TC = @hb WHERE Ma_sv IN ('CS001', 'CS003', 'CS004')", "@hb", PolicyData.ID_hb2)
        Dim frm = CType(MainWindow.OpenScreen(2295), frmDanhSachTroCap)
        Using m As New Messages("frmReportView")
            frm.cmbHoc_ky.SelectedValue = 1
            PolicyData.ChonHe(frm.HeKhoaKhoaLop1)
            frm.cmdSeach.PerformClick()
            Dim dvChua As DataView = frm.grdDanhSachSinhVien.DataSource
            Assert.Equal(5, dvChua.Count)
            frm.cmbDoi_tuong_hb.SelectedValue = PolicyData.ID_hb2
            Assert.Equal(3, CType(frm.grdDanhSachSinhVien.DataSource, DataView).Count)
            frm.txtSotien_trocap.Text = ""
            frm.btnAdd1.PerformClick()
            Assert.Equal("Bạn phải nhập số tiền trợ cấp", m.Last)
            PolicyData.Danh_dau(frm.grdDanhSachSinhVien.DataSource, "CS001", "CS003", "CS004")
            frm.txtSotien_trocap.Text = "1490000"
            frm.txtPhantram_trocap.Text = "100"
            frm.btnAdd1.PerformClick()
            Dim nam_hoc As String = frm.cmbNam_hoc.Text
            Assert.True(3 = PolicyData.Dem("SELECT COUNT(*) FROM svDanhSachTroCap WHERE ID_dt_hb = @hb AND Hoc_ky = 1 AND Nam_hoc = @nh AND Sotien_trocap = 1490000",
                                           "@hb", PolicyData.ID_hb2, "@nh", nam_hoc), String.Join(" | ", m.Texts))
            frm.cmdSeach.PerformClick()
            Assert.Equal(3, CType(frm.grdDanhSachSinhVienTroCap.DataSource, DataView).Count)
            Assert.Equal(0, CType(frm.grdDanhSachSinhVien.DataSource, DataView).Count)

            frm.cmdTong_hop_mau2.PerformClick()
            Assert.Contains("frmReportView", m.Closed)

            m.Answer = MsgBoxResult.Yes
            frm.cmdCopy.PerformClick()
            Assert.True(3 = PolicyData.Dem("SELECT COUNT(*) FROM svDanhSachTroCap WHERE ID_dt_hb = @hb AND Hoc_ky = 2 AND Nam_hoc = @nh", "@hb", PolicyData.ID_hb2, "@nh", nam_hoc), String.Join(" | ", m.Texts))

            PolicyData.Danh_dau(frm.grdDanhSachSinhVienTroCap.DataSource, "CS003")
            frm.btnReMove1.PerformClick()
            Assert.Equal(2, PolicyData.Dem("SELECT COUNT(*) FROM svDanhSachTroCap WHERE Hoc_ky = 1 AND Nam_hoc = @nh", "@nh", nam_hoc))
        End Using
    End Sub

    <Fact>
    Public Sub Boarding_allowance_is_worked_out_saved_copied_and_removed()
        PolicyData.Ensure()
        Dim frm = CType(MainWindow.OpenScreen(2301), frmDanhSachHuongTroCapNoiTru)
        Using m As New Messages("frmReportView")
            frm.cmbHoc_ky.SelectedValue = 1
            PolicyData.ChonHe(frm.HeKhoaKhoaLop1)
            frm.cmdSeach.PerformClick()
            Dim dvChua As DataView = frm.grdDanhSachSinhVien.DataSource
            Assert.Equal(5, dvChua.Count)
            frm.cmbDoi_tuong_hb.SelectedValue = PolicyData.ID_hb2
            Assert.Equal("1490000", frm.txtMuc_huong_tro_cap_thang.Text)
            frm.txtMuc_huong_tro_cap_thang.Text = ""
            frm.btnAdd1.PerformClick()
            Assert.Equal(0, PolicyData.Dem("SELECT COUNT(*) FROM svDanhSachHuongTroCapNoiTru"))
            PolicyData.Danh_dau(frm.grdDanhSachSinhVien.DataSource, "CS002", "CS005")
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

            frm.cmdPrint_DanhSachTheoLop.PerformClick()
            Assert.Contains("frmReportView", m.Closed)

            m.Answer = MsgBoxResult.Yes
            frm.cmdCopy.PerformClick()
            Assert.Equal(2, PolicyData.Dem("SELECT COUNT(*) FROM svDanhSachHuongTroCapNoiTru WHERE Hoc_ky = 2 AND Nam_hoc = @nh", "@nh", nam_hoc))
            frm.cmbHoc_ky.SelectedValue = 1
            frm.cmdSeach.PerformClick()
            PolicyData.Danh_dau(frm.grdDanhSachHuongTroCapNoiTru.DataSource, "CS005")
            frm.btnReMove1.PerformClick()
            Assert.Equal(1, PolicyData.Dem("SELECT COUNT(*) FROM svDanhSachHuongTroCapNoiTru WHERE Hoc_ky = 1 AND Nam_hoc = @nh", "@nh", nam_hoc))
        End Using
    End Sub
End Class
