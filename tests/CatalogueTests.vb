Imports GarviLin.Catalogue
Imports GarviLin.Machine
Imports UniStudent
Imports Xunit

<Collection("UI")>
Public Class CatalogueTests
    ''' <summary>Adds a row through the screen's own buttons; returns the messages shown.</summary>
    Private Function Them(ByVal frm As frmDMBase, ByVal ParamArray gia_tri() As Object) As List(Of String)
        ' Messages is disposed at End Using, after Texts has been returned, so the list holds
        ' every message shown during this add; an empty list means the save showed nothing.
        Using m As New Messages()
            frm.cmdAdd.PerformClick()
            ' Arguments come as name/value pairs, so i steps by two up to Length - 2. ("Ma_he",
            ' "CQX", "Ten_he", "X") has Length 4, so i is 0 then 2. A trailing unpaired name is
            ' skipped, and an empty array runs no pass.
            For i As Integer = 0 To gia_tri.Length - 2 Step 2
                Dim o As Control = frm.O_nhap(CStr(gia_tri(i)))
                ' A combo box is set through SelectedValue so that a key such as id_tinh or nha
                ' picks its row; any other control gets the value as text.
                If TypeOf o Is ComboBox Then CType(o, ComboBox).SelectedValue = gia_tri(i + 1) Else o.Text = CStr(gia_tri(i + 1))
            Next
            frm.cmdSave.PerformClick()
            ' Lets pending window messages run after the save, before Dang_sua is read.
            Application.DoEvents()
            ' When Dang_sua is still set after the save, cmdCancel is clicked so that the next
            ' call begins its add from cmdAdd again.
            If frm.Dang_sua Then frm.cmdCancel.PerformClick()
            Return m.Texts
        End Using
    End Function

    <Fact>
    Public Sub Training_systems_are_added_checked_and_read_by_the_class_screen()
        Dim frm = CType(MainWindow.OpenScreen(271), frmDMBase)
        Assert.Empty(Them(frm, "Ma_he", "CQX", "Ten_he", "Chính quy"))
        Assert.Empty(Them(frm, "Ma_he", "VLVHX", "Ten_he", "Vừa làm vừa học"))
        ' Adding code CQX a second time must give exactly one message, because Single throws on
        ' none or several.
        Assert.Contains("đã có", Them(frm, "Ma_he", "CQX", "Ten_he", "Trùng mã").Single())
        ' An empty Ten_he must be refused with a single message.
        Assert.Contains("Bạn chưa nhập", Them(frm, "Ma_he", "LT", "Ten_he", "").Single())
        ' The class screen's list of training systems reads the same table.
        Dim ds = New GarviLin.BLL.Business.DanhMuc_BLL().LoadDanhMuc("Select ID_he,Ten_he from svHe")
        ' Both names added above must come back from this separate DanhMuc_BLL query on svHe.
        Assert.Equal(2, ds.Select("Ten_he IN ('Chính quy', 'Vừa làm vừa học')").Length)
        frm.Close()
    End Sub

    ''' <summary>
    ''' Adds a row through a fresh catalogue screen, points a record of another table at it (Sql_dung, @ID), and
    ''' deletes it: refused. A second row that nothing uses is deleted.
    ''' </summary>
    Private Sub Dong_dang_dung_khong_xoa_duoc(ByVal FunctionID As Integer, ByVal Sql_dung As String, ByVal Dung() As Object, ByVal Khong_dung() As Object)
        ' Any open screen whose Tag matches FunctionID is closed so that OpenScreen builds a fresh
        ' one; otherwise it returns the open instance, as the Assert.Same below shows.
        For Each f In MainWindow.Main().MdiChildren
            If f.Tag IsNot Nothing AndAlso f.Tag.ToString = FunctionID.ToString Then f.Close()
        Next
        Dim frm = CType(MainWindow.OpenScreen(FunctionID), frmDMBase)
        Assert.Empty(Them(frm, Dung))
        ' The current row's value in column Cot_khoa is bound to @ID, so the other table's new
        ' record refers to the row just added.
        UDB.ExecuteSQL(Sql_dung, "@ID", frm.Dong_hien_tai(frm.Cot_khoa))
        ' Answering Yes to the confirmation lets the delete go on to the in-use check.
        Using m As New Messages() With {.Answer = MsgBoxResult.Yes}
            frm.cmdDelete.PerformClick()
            Assert.Contains("vì đang được sử dụng", m.Texts.Single())
        End Using
        Assert.Empty(Them(frm, Khong_dung))
        ' The key is read before the delete, while the unused row is still current.
        Dim id = frm.Dong_hien_tai(frm.Cot_khoa)
        Using m As New Messages() With {.Answer = MsgBoxResult.Yes}
            frm.cmdDelete.PerformClick()
        End Using
        ' No row of table Bang may still carry the captured key.
        Assert.Equal(0, CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM " & frm.Bang & " WHERE " & frm.Cot_khoa & " = @ID", "@ID", id)))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Wards_reward_types_and_dorm_rooms_in_use_are_kept_and_unused_ones_deleted()
        MainWindow.Main()
        ' The new building's identity is passed as the ID_nha_ktx combo value for both rooms.
        Dim nha = UDB.InsertIdentity("INSERT INTO svToaNhaKyTucXa(Ma_nha, Ten_nha) VALUES ('P9N', 'Nhà P9')")
        Dong_dang_dung_khong_xoa_duoc(27995, "INSERT INTO svNoiNgoaiTru(ID_sv, Tu_ngay, ID_phuong) VALUES (0, NOW(), @ID)",
                                      {"Ma_phuong", "P9A", "Ten_phuong", "Phường Một"}, {"Ma_phuong", "P9B", "Ten_phuong", "Phường Hai"})
        Dong_dang_dung_khong_xoa_duoc(2794, "INSERT INTO svKhenThuong(So_QD, Hoc_ky, Nam_hoc, ID_loai_kt) VALUES ('P9KT', 1, '2025-2026', @ID)",
                                      {"Ma_loai_kt", "P9A", "Loai_khen_thuong", "Giấy khen P9"}, {"Ma_loai_kt", "P9B", "Loai_khen_thuong", "Bằng khen P9"})
        Dong_dang_dung_khong_xoa_duoc(27994, "INSERT INTO svNoiNgoaiTru(ID_sv, Tu_ngay, ID_phong_ktx) VALUES (0, NOW(), @ID)",
                                      {"So_phong_ktx", "101", "ID_nha_ktx", nha, "ID_tang", "1"}, {"So_phong_ktx", "102", "ID_nha_ktx", nha, "ID_tang", "1"})
    End Sub

    <Fact>
    Public Sub Allowance_sums_typed_with_thousands_dots_are_stored_whole()
        Dim frm = CType(MainWindow.OpenScreen(2792), frmDMBase)
        ' Dots are thousands separators here: "280.000" must be stored as 280000 and "1.500.000"
        ' as 1500000, so the GROUP_CONCAT ordered by code reads "280000,1500000".
        Assert.Empty(Them(frm, "Ma_dt_hb", "Q9A", "Ten_dt_hb", "Trợ cấp Q9A", "So_tien", "280.000"))
        Assert.Empty(Them(frm, "Ma_dt_hb", "Q9B", "Ten_dt_hb", "Trợ cấp Q9B", "So_tien", "1.500.000"))
        Assert.Equal("280000,1500000", UDB.ExecuteScalar("SELECT GROUP_CONCAT(So_tien ORDER BY Ma_dt_hb) FROM svDoiTuongHocBong WHERE Ma_dt_hb LIKE 'Q9_'").ToString)
        frm.Close()
    End Sub

    <Fact>
    Public Sub A_faculty_with_advisers_is_not_deleted()
        MainWindow.Main()
        Dong_dang_dung_khong_xoa_duoc(272, "INSERT INTO tkbGiaoVien(Ho_ten, ID_khoa) VALUES ('Ngô Văn Tư', @ID)",
                                      {"Ma_khoa", "Q9A", "Ten_khoa", "Khoa Q9A"}, {"Ma_khoa", "Q9B", "Ten_khoa", "Khoa Q9B"})
    End Sub

    <Fact>
    Public Sub A_province_with_districts_is_not_deleted_and_rights_limit_the_buttons()
        Dim tinh = CType(MainWindow.OpenScreen(276), frmDMBase)
        Assert.Empty(Them(tinh, "Ma_tinh", "01", "Ten_tinh", "Hà Nội"))
        Dim id_tinh = UDB.ExecuteScalar("SELECT ID_tinh FROM svTinh WHERE Ma_tinh='01'")
        Dim huyen = CType(MainWindow.OpenScreen(277), frmDMBase)
        ' Choosing id_tinh in the district's ID_tinh combo makes the province in use.
        Assert.Empty(Them(huyen, "Ma_huyen", "001", "Ten_huyen", "Ba Đình", "ID_tinh", id_tinh))
        ' Makes tinh the active screen again before its delete button is clicked.
        tinh.Activate()
        Using m As New Messages() With {.Answer = MsgBoxResult.Yes}
            tinh.cmdDelete.PerformClick()
            Assert.StartsWith("Không xóa được 'Hà Nội'", m.Texts.Single())
        End Using
        huyen.Close() : tinh.Close()
        ' A branch added in 273 is in the branch list of 274, brought forward from the menu.
        Dim cn = CType(MainWindow.OpenScreen(274), frmDMBase)
        Assert.Empty(Them(CType(MainWindow.OpenScreen(273), frmDMBase), "Ma_nganh", "CNTTX", "Ten_nganh", "Công nghệ thông tin"))
        ' Reopening function 274 returns the same form, and its ID_nganh combo must already list
        ' the branch saved through 273.
        Assert.Same(cn, MainWindow.OpenScreen(274))
        Dim nganh = CType(cn.O_nhap("ID_nganh"), ComboBox)
        Assert.Contains("Công nghệ thông tin", nganh.Items.Cast(Of Object).Select(Function(r) nganh.GetItemText(r)))
        ' All catalogue screens are closed before the rights check.
        For Each f In MainWindow.Main().MdiChildren.OfType(Of frmDMBase)() : f.Close() : Next
        Dim user As New GarviLin.Entity.Entity.Users
        ' The user holds a single right on 276, with only Them set.
        user.Quyen.Add(New GarviLin.Entity.Entity.Quyen With {.ID_quyen = 276, .Them = 1})
        Using chi_them As New frmDMTinh(276, user)
            chi_them.Show()
            Assert.True(chi_them.cmdAdd.Enabled)
            ' Without edit or delete rights, both of those buttons must stay disabled.
            Assert.False(chi_them.cmdEdit.Enabled OrElse chi_them.cmdDelete.Enabled)
        End Using
    End Sub
End Class
