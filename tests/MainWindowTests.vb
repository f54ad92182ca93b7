Imports UniStudent
Imports Xunit

<Collection("UI")>
Public Class MainWindowTests
    <Fact>
    Public Sub Signed_in_admin_sees_every_group_and_opens_a_screen_once()
        Dim frm = MainWindow.Main()
        For Each mnu In {frm.mnuTuyenSinh, frm.mnuSinhVienNhapTruong, frm.mnuHoSo, frm.mnuDiemRenLuyen, frm.mnuXetDuyet, frm.mnuTimKiem, frm.mnuHeThong, frm.mnuDanhMuc}
            Assert.True(mnu.Enabled AndAlso mnu.DropDownItems.Count > 0, mnu.Name)
        Next
        Dim screen = MainWindow.OpenScreen(271)
        Assert.Equal("frmDMHeDaoTao", screen.Name)
        Assert.Same(frm, screen.MdiParent)
        Dim count = frm.MdiChildren.Length
        Assert.Same(screen, MainWindow.OpenScreen(271))
        Assert.Equal(count, frm.MdiChildren.Length)
    End Sub
End Class
