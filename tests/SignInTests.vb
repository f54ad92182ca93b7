Imports GarviLin.BLL.Business
Imports Xunit

Public Class SignInTests
    Public Sub New()
        Db.Connect()
    End Sub

    <Fact>
    Public Sub Admin_loads_with_the_rights_of_every_group()
        Dim bll As New Users_BLL(2, "admin", False)
        Assert.Equal(1, bll.Count)
        For nhom As Integer = 1 To 8
            Assert.True(bll.Users(0).Quyen.Count(nhom) > 0, "nhóm " & nhom)
        Next
    End Sub
End Class
