Imports GarviLin.BLL.Business
Imports Xunit

Public Class SignInTests
    Public Sub New()
        Db.Connect()
    End Sub

    <Fact>
    Public Sub Admin_loads_with_the_rights_of_every_group_and_checks_the_password()
        Dim bll As New Users_BLL(2, "admin", False)
        Assert.Equal(1, bll.Count)
        Dim user = bll.Users(0)
        For nhom As Integer = 1 To 8
            Assert.True(user.Quyen.Count(nhom) > 0, "nhóm " & nhom)
        Next
        Assert.True(user.Quyen.Tim_idx(271) >= 0)
        Dim ok As Boolean
        Assert.False(New Users_BLL().CheckUser(ok, user, "sai"))
        Assert.True(New Users_BLL().CheckUser(ok, user, "Admin@2026"))
    End Sub
End Class
