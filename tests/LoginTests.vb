Imports System.IO
Imports GarviLin.BLL.Business
Imports UniStudent
Imports Xunit

''' <summary>
''' Tests in the "UI" collection run one after another, never in parallel, so they do not race over
''' the shared globals, the open forms or the settings file.
''' </summary>
<Collection("UI")>
Public Class LoginTests
    ''' <summary>
    ''' This is the settings file beside the test binaries; the tests below move it, point away from
    ''' it, and read values back from it.
    ''' </summary>
    Private ReadOnly mIni As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EvreniaSetup.ini")

    Public Sub New()
        ' xUnit makes a new instance for each test, so this runs before every test in the class.
        Db.Connect()
    End Sub

    ''' <summary>Signs in through the login form as a user would; returns the form's Tag and the messages shown.</summary>
    Private Function DangNhap(ByVal user As String, ByVal pass As String, Optional msg As List(Of String) = Nothing) As Object
        ' Messages answers any message box the click raises and records its text. The form is
        ' disposed when the Using ends, which is why its Tag is read inside.
        Using m As New Messages(), frm As New frmLogin
            frm.Show()
            frm.txtUserName.Text = user
            frm.txtPassWord.Text = pass
            frm.cmdDangNhap.PerformClick()
            ' This lets the messages queued by the click be handled before the results are read.
            Application.DoEvents()
            ' The texts are appended, not replaced, so one list can collect several attempts and a
            ' test can check only the newest with Last.
            If msg IsNot Nothing Then msg.AddRange(m.Texts)
            Return frm.Tag
        End Using
    End Function

    <Fact>
    Public Sub Right_password_closes_the_login_with_tag_1()
        Dim msg As New List(Of String)
        ' CInt of a Tag that was never set gives 0, so any failed attempt compares unequal to 1.
        Assert.Equal(1, CInt(DangNhap("admin", "Admin@2026", msg)))
        Assert.Empty(msg)
        ' Signing in also leaves the user in the global that the rest of the program reads.
        Assert.Equal("admin", mdlCommon.gobjUser.UserName)
    End Sub

    <Fact>
    Public Sub Wrong_entries_show_the_programs_messages()
        Dim msg As New List(Of String)
        ' All four attempts share one list, so each Last is the message from the attempt just
        ' before it.
        Assert.NotEqual(1, CInt(DangNhap("admin", "sai", msg)))
        Assert.Equal("Mật khẩu không đúng, nhập mật khẩu khác !", msg.Last)
        ' An unknown name after admin was looked up must not sign in as admin.
        Assert.NotEqual(1, CInt(DangNhap("khongco", "Admin@2026", msg)))
        Assert.Equal("Không tồn tại tên đăng nhập này, hãy nhập tên đăng nhập khác !", msg.Last)
        ' With an empty user name, only the message matters; the Tag is not checked.
        DangNhap("", "x", msg)
        Assert.Equal("Bạn phải nhập tên đăng nhập !", msg.Last)
        DangNhap("admin", "", msg)
        Assert.Equal("Bạn phải nhập mật khẩu !", msg.Last)
    End Sub

    <Fact>
    Public Sub Without_the_settings_the_server_message_shows()
        Dim msg As New List(Of String)
        ' The Finally block copies the backup over whatever is at the path, overwriting it, before
        ' deleting the backup, so the original file comes back even if the sign-in wrote a new
        ' one.
        File.Move(mIni, mIni & ".bak")
        Try
            DangNhap("admin", "Admin@2026", msg)
        Finally
            File.Copy(mIni & ".bak", mIni, True)
            File.Delete(mIni & ".bak")
        End Try
        ' This is the second case: the file is present, but the variable points at a path that
        ' does not exist.
        Environment.SetEnvironmentVariable("EVRENIA_SERVER_SETTINGS", "/khong/co.ini")
        Try
            DangNhap("admin", "Admin@2026", msg)
        Finally
            ' Clearing the variable keeps later tests reading the default path.
            Environment.SetEnvironmentVariable("EVRENIA_SERVER_SETTINGS", Nothing)
        End Try
        ' Exactly one message is expected from each of the two attempts, and both must be the
        ' not-installed notice.
        Assert.Equal(2, msg.Count)
        Assert.All(msg, Sub(t) Assert.StartsWith("Phần mềm EvreNia Server chưa được cài", t))
    End Sub

    <Fact>
    Public Sub Language_list_relabels_the_form_and_writes_LangDefault()
        Using m As New Messages(), frm As New frmLogin
            frm.Show()
            ' Choosing index 2 switches the global language, relabels the form, and stores the
            ' index as text in the file.
            frm.cmbLang.SelectedIndex = 2
            Assert.Equal("fr", mdlCommon.gLanguage)
            Assert.Equal("Connexion", frm.cmdDangNhap.Text)
            Assert.Equal("Mot de passe", frm.Label2.Text)
            Assert.Equal("2", New GarviLin.UniLibrary.IniFile(mIni).ReadValue("EVRENIA_LANG", "LangDefault"))
            frm.cmbLang.SelectedIndex = 0
            Assert.Equal("Đăng nhập", frm.cmdDangNhap.Text)
            ' The row stays to pick a language again.
            Assert.True(frm.cmbLang.Visible AndAlso frm.lblLang.Visible)
        End Using
        ' This is checked after the form is disposed, so going back to index 0 leaves the file at
        ' 0 for later tests.
        Assert.Equal("0", New GarviLin.UniLibrary.IniFile(mIni).ReadValue("EVRENIA_LANG", "LangDefault"))
    End Sub

    <Fact>
    Public Sub Server_settings_read_and_write_the_ini()
        Using m As New Messages(), frm As New frmServerChange
            frm.Show()
            Assert.Equal("unistudent", frm.txtDatabaseName.Text)
            frm.txtPort.Text = "7002"
            frm.cmdCheckEvreNiaServer.PerformClick()
            Assert.StartsWith("Kết nối đến Evrenia Sever không thành công", m.Last)
            ' The port is written even though the check failed, so saving does not wait for a
            ' successful connection.
            Assert.Equal("7002", New GarviLin.UniLibrary.IniFile(mIni).ReadValue("EVRENIA_SERVER", "Port"))
            frm.txtPort.Text = "7001"
            frm.cmdCheckEvreNiaServer.PerformClick()
            Assert.Equal("Kết nối đến Evrenia Sever thành công !", m.Last)
        End Using
    End Sub
End Class
