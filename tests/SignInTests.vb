Imports GarviLin.BLL.Business
Imports Xunit

Public Class SignInTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test in this class opens the database
    ''' connection before it runs.
    ''' </summary>
    Public Sub New()
        Db.Connect()
    End Sub

    <Fact>
    Public Sub Admin_loads_with_the_rights_of_every_group()
        ' The admin account is expected to load as a single user whose rights list has entries in
        ' each group from 1 to 8.
        Dim bll As New Users_BLL(2, "admin", False)
        Assert.Equal(1, bll.Count)
        For nhom As Integer = 1 To 8
            Assert.True(bll.Users(0).Quyen.Count(nhom) > 0, "nhóm " & nhom)
        Next
    End Sub

    <Fact>
    Public Sub Library_SHA256_agrees_with_the_stored_password_hash()
        For Each pass In {"Admin@2026", "Mật khẩu", "Mặt khẩu"}
            ' The library hash comes back as Base64, so it is turned into lowercase hex without
            ' dashes to match MaHoa's format; the Vietnamese inputs check non-ASCII text.
            Dim hex = BitConverter.ToString(Convert.FromBase64String(GarviLin.UniLibrary.XCrypto.SHA256(pass))).Replace("-", "").ToLower()
            Assert.Equal(Users_BLL.MaHoa(pass), hex)
        Next
    End Sub
End Class
