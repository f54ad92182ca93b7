Imports GarviLin.Catalogue
Imports GarviLin.Machine
Imports UniStudent
Imports Xunit

<Collection("UI")>
Public Class CatalogueTests
    ''' <summary>Adds a row through the screen's own buttons; returns the messages shown.</summary>
    Private Function Them(ByVal frm As frmDMBase, ByVal ParamArray gia_tri() As Object) As List(Of String)
        Using m As New Messages()
            frm.cmdAdd.PerformClick()
            For i As Integer = 0 To gia_tri.Length - 2 Step 2
                Dim o As Control = frm.O_nhap(CStr(gia_tri(i)))
                If TypeOf o Is ComboBox Then CType(o, ComboBox).SelectedValue = gia_tri(i + 1) Else o.Text = CStr(gia_tri(i + 1))
            Next
            frm.cmdSave.PerformClick()
            Application.DoEvents()
            If frm.Dang_sua Then frm.cmdCancel.PerformClick()
            Return m.Texts
        End Using
    End Function

    <Fact>
    Public Sub Training_systems_are_added_checked_and_read_by_the_class_screen()
        Dim frm = CType(MainWindow.OpenScreen(271), frmDMBase)
        Assert.Empty(Them(frm, "Ma_he", "CQX", "Ten_he", "Chính quy"))
        Assert.Empty(Them(frm, "Ma_he", "VLVHX", "Ten_he", "Vừa làm vừa học"))
        Assert.Contains("đã có", Them(frm, "Ma_he", "CQX", "Ten_he", "Trùng mã").Single())
        Assert.Contains("Bạn chưa nhập", Them(frm, "Ma_he", "LT", "Ten_he", "").Single())
        ' The class screen's list of training systems reads the same table.
        Dim ds = New GarviLin.BLL.Business.DanhMuc_BLL().LoadDanhMuc("Select ID_he,Ten_he from svHe")
        Assert.Equal(2, ds.Select("Ten_he IN ('Chính quy', 'Vừa làm vừa học')").Length)
        frm.Close()
    End Sub

    <Fact>
    Public Sub A_province_with_districts_is_not_deleted_and_rights_limit_the_buttons()
        Dim tinh = CType(MainWindow.OpenScreen(276), frmDMBase)
        Assert.Empty(Them(tinh, "Ma_tinh", "01", "Ten_tinh", "Hà Nội"))
        Dim id_tinh = UDB.ExecuteScalar("SELECT ID_tinh FROM svTinh WHERE Ma_tinh='01'")
        Dim huyen = CType(MainWindow.OpenScreen(277), frmDMBase)
        Assert.Empty(Them(huyen, "Ma_huyen", "001", "Ten_huyen", "Ba Đình", "ID_tinh", id_tinh))
        tinh.Activate()
        Using m As New Messages() With {.Answer = MsgBoxResult.Yes}
            tinh.cmdDelete.PerformClick()
            Assert.StartsWith("Không xóa được 'Hà Nội'", m.Texts.Single())
        End Using
        huyen.Close() : tinh.Close()
        ' A branch added in 273 is in the branch list of 274, brought forward from the menu.
        Dim cn = CType(MainWindow.OpenScreen(274), frmDMBase)
        Assert.Empty(Them(CType(MainWindow.OpenScreen(273), frmDMBase), "Ma_nganh", "CNTTX", "Ten_nganh", "Công nghệ thông tin"))
        Assert.Same(cn, MainWindow.OpenScreen(274))
        Dim nganh = CType(cn.O_nhap("ID_nganh"), ComboBox)
        Assert.Contains("Công nghệ thông tin", nganh.Items.Cast(Of Object).Select(Function(r) nganh.GetItemText(r)))
        For Each f In MainWindow.Main().MdiChildren.OfType(Of frmDMBase)() : f.Close() : Next
        Dim user As New GarviLin.Entity.Entity.Users
        user.Quyen.Add(New GarviLin.Entity.Entity.Quyen With {.ID_quyen = 276, .Them = 1})
        Using chi_them As New frmDMTinh(276, user)
            chi_them.Show()
            Assert.True(chi_them.cmdAdd.Enabled)
            Assert.False(chi_them.cmdEdit.Enabled OrElse chi_them.cmdDelete.Enabled)
        End Using
    End Sub
End Class
