Imports GarviLin.Machine
Imports UniStudent
Imports Xunit

''' <summary>
''' Tests in the same xUnit collection run one after another, so these form tests never run in
''' parallel.
''' </summary>
<Collection("UI")>
Public Class StartTests
    <Fact>
    Public Sub Pickers_fill_their_lists_from_the_database()
        Db.Connect()
        UDB.ExecuteSQL("INSERT INTO svHe(Ma_he, Ten_he) VALUES ('CD', 'Cao đẳng')")
        ' The newest ID is read back with MAX right after the insert so later rows can point to
        ' it.
        Dim id_he = UDB.ExecuteScalar("SELECT MAX(ID_he) FROM svHe")
        UDB.ExecuteSQL("INSERT INTO svKhoa(Ma_khoa, Ten_khoa) VALUES ('CNTT', 'Công nghệ thông tin')")
        Dim id_khoa = UDB.ExecuteScalar("SELECT MAX(ID_khoa) FROM svKhoa")
        UDB.ExecuteSQL("INSERT INTO svNganh(Ma_nganh, Ten_nganh, ID_khoa) VALUES ('TH', 'Tin học', @k)", "@k", id_khoa)
        UDB.ExecuteSQL("INSERT INTO svChuyenNganh(Ma_chuyen_nganh, Chuyen_nganh, ID_nganh) SELECT 'UD', 'Tin học ứng dụng', MAX(ID_nganh) FROM svNganh")
        For Each ten In {"CD1-TH", "CD2-TH"}
            ' Each class takes the highest major and specialization IDs, which link it to the rows
            ' inserted just above; parameters are passed as name and value pairs.
            UDB.ExecuteSQL("INSERT INTO svLop(Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_nganh, ID_chuyen_nganh, Nien_khoa) " &
                           "SELECT @t, @h, @k, 2026, MAX(ID_nganh), (SELECT MAX(ID_chuyen_nganh) FROM svChuyenNganh), '2026-2029' FROM svNganh", "@t", ten, "@h", id_he, "@k", id_khoa)
        Next
        MainWindow.Main()
        Using frm As New Form, picker As New HeKhoaKhoaLop, tree As New TreeViewLop
            ' The controls are placed on a shown form before their lists are loaded.
            frm.Controls.Add(picker) : frm.Controls.Add(tree)
            frm.Show()
            picker.Load_HeKhoaKhoa()
            Assert.Contains("Cao đẳng", picker.cmbID_he.Items.Cast(Of DataRowView).Select(Function(r) r("Ten_he").ToString))
            tree.Load_TreeView()
            Dim nodes = tree.trvLop.Nodes
            ' Flatten is used because the class name can sit at any depth of the tree.
            Assert.Contains("CD2-TH", Flatten(nodes).Select(Function(n) n.Text))
        End Using
    End Sub

    ''' <summary>
    ''' Walks depth first, yielding each node before its children.
    ''' </summary>
    Private Shared Iterator Function Flatten(ByVal nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        For Each n As TreeNode In nodes
            Yield n
            For Each c In Flatten(n.Nodes)
                Yield c
            Next
        Next
    End Function

    <Fact>
    Public Sub Change_password_checks_the_old_one_and_saves_the_new_one()
        Db.Connect()
        ' INSERT IGNORE lets the test run again when the user already exists.
        UDB.ExecuteSQL("INSERT IGNORE INTO htUsers(UserName, PassWord, FullName, Active) VALUES ('nv2', SHA2('Nv2@2026x', 256), 'Nhân viên', 1)")
        mdlCommon.gobjUser = New GarviLin.BLL.Business.Users_BLL(2, "nv2", False).Users(0)
        Using m As New Messages(), frm As New frmChangePassword
            frm.Show()
            frm.txtOldPass.Text = "sai" : frm.txtNewPass.Text = "Moi@2026x" : frm.txtConfirmPass.Text = "Moi@2026x"
            ' The test expects three messages from three saves: a wrong old password, a mismatched
            ' confirmation, and then a valid change.
            frm.cmdSave.PerformClick()
            frm.txtOldPass.Text = "Nv2@2026x" : frm.txtConfirmPass.Text = "Khac@2026"
            frm.cmdSave.PerformClick()
            frm.txtConfirmPass.Text = "Moi@2026x"
            frm.cmdSave.PerformClick()
            Assert.Equal(3, m.Texts.Count)
        End Using
        Dim ok As Boolean
        ' The user is reloaded from the database so the check uses the saved password, not the
        ' object in memory.
        Dim user = New GarviLin.BLL.Business.Users_BLL(2, "nv2", False).Users(0)
        Assert.True(New GarviLin.BLL.Business.Users_BLL().CheckUser(ok, user, "Moi@2026x"))
        MainWindow.Main()
        ' Admin is put back as the global user for the tests that follow.
        mdlCommon.gobjUser = New GarviLin.BLL.Business.Users_BLL(2, "admin", False).Users(0)
    End Sub

    <Fact>
    Public Sub About_shows_the_licensee_and_a_user_name_on_the_command_line_signs_in()
        Using frm As New frmEvreNiaInfo
            frm.Show()
            Assert.Equal("TRƯỜNG CAO ĐẲNG THỬ NGHIỆM", frm.txtLicensed.Text)
        End Using
        ' AutoLogin is expected to sign in an existing user and set the global user, and to return
        ' False for an unknown name.
        Assert.True(mdlCommon.AutoLogin("admin"))
        Assert.Equal("admin", mdlCommon.gobjUser.UserName)
        Assert.False(mdlCommon.AutoLogin("khongco"))
    End Sub
End Class
