Imports System.IO
Imports GarviLin.Machine
Imports UniStudent
Imports Xunit

''' <summary>
''' This shares the "UI" collection with the login tests, so the two classes never drive forms at
''' the same time.
''' </summary>
<Collection("UI")>
Public Class MainWindowTests
    <Fact>
    Public Sub Signed_in_admin_sees_every_group_and_opens_a_screen_once()
        ' Main reuses one signed-in administrator window across tests and makes a new one only
        ' when none is alive.
        Dim frm = MainWindow.Main()
        For Each mnu In {frm.mnuTuyenSinh, frm.mnuSinhVienNhapTruong, frm.mnuHoSo, frm.mnuDiemRenLuyen, frm.mnuXetDuyet, frm.mnuTimKiem, frm.mnuHeThong, frm.mnuDanhMuc}
            Assert.True(mnu.Enabled AndAlso mnu.DropDownItems.Count > 0, mnu.Name)
        Next
        ' Function 271 is expected to open frmDMHeDaoTao as an MDI child of the main window.
        Dim screen = MainWindow.OpenScreen(271)
        Assert.Equal("frmDMHeDaoTao", screen.Name)
        Assert.Same(frm, screen.MdiParent)
        ' A second click must bring the same child forward, so the number of children stays the
        ' same.
        Dim count = frm.MdiChildren.Length
        Assert.Same(screen, MainWindow.OpenScreen(271))
        Assert.Equal(count, frm.MdiChildren.Length)
        screen.Close()
    End Sub

    <Fact>
    Public Sub Every_function_opens_its_screen_from_the_menu_and_the_side_tree()
        Dim frm = MainWindow.Main()
        ' 244 needs a level of award in its catalogue before it opens.
        UDB.ExecuteSQL("INSERT INTO svCapKhenThuongKyLuat (Ma_cap, Ten_cap) SELECT 'TR', 'Cấp trường' FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM svCapKhenThuongKyLuat)")
        Dim failed As New List(Of String)
        ' Every function in the rights table is tried except 213 and 262, in ID order.
        For Each dr As DataRow In UDB.SelectTable("SELECT ID_quyen FROM htQuyen WHERE ID_quyen NOT IN (213, 262) ORDER BY ID_quyen").Rows
            Dim id As Integer = CInt(dr("ID_quyen"))
            ' A fresh Messages for each function keeps the texts gathered for one screen apart
            ' from the next.
            Using m As New Messages()
                Dim screen As Form = Nothing
                Try
                    ' An exception is recorded instead of thrown, so the loop goes on and every
                    ' failing function is reported together.
                    screen = MainWindow.OpenScreen(id)
                Catch ex As Exception
                    failed.Add(id & ": " & ex.Message)
                End Try
                ' The opened screen's Tag must carry the function ID; a missing Tag converts to 0
                ' and counts as a failure. The messages shown are joined with "|" as the reason.
                If screen Is Nothing OrElse CInt(screen.Tag) <> id Then failed.Add(id & ": " & String.Join("|", m.Texts))
                If screen IsNot Nothing Then screen.Close()
            End Using
        Next
        Assert.Empty(failed)
        ' The side tree opens the same screen with a double click on its node.
        Dim node = frm.trvDanhMuc.Nodes.Cast(Of TreeNode).First(Function(n) CInt(n.Tag) = 272)
        frm.trvDanhMuc.SelectedNode = node
        ' OnDoubleClick is protected, so it is invoked through reflection; this raises the tree's
        ' DoubleClick event as a real double click would.
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.trvDanhMuc, {EventArgs.Empty})
        Application.DoEvents()
        Assert.Equal("frmDMKhoa", frm.ActiveMdiChild.Name)
        frm.ActiveMdiChild.Close()
    End Sub

    <Fact>
    Public Sub A_user_without_rights_in_a_group_finds_it_disabled()
        ' INSERT IGNORE leaves an existing row alone on a rerun. The password is stored as its
        ' SHA2-256 hash.
        UDB.ExecuteSQL("INSERT IGNORE INTO htUsers(UserName, PassWord, FullName, Active) VALUES ('nv7', SHA2('Nv7@2026x', 256), 'Nhân viên danh mục', 1)")
        ' This grants the one function 271, with add rights only.
        UDB.ExecuteSQL("INSERT IGNORE INTO htUsersQuyen(UserID, ID_quyen, Them, Sua, Xoa) SELECT UserID, 271, 1, 0, 0 FROM htUsers WHERE UserName='nv7'")
        ' SignIn makes a separate window, not the shared administrator one, and Main later resets
        ' the global user to admin.
        Dim frm = MainWindow.SignIn("nv7", "Nv7@2026x")
        Try
            Assert.True(frm.mnuDanhMuc.Enabled)
            ' Only function 271's item is built under the catalogue menu, and every group holding
            ' none of the user's functions is disabled.
            Assert.Equal(1, frm.mnuDanhMuc.DropDownItems.Count)
            For Each mnu In {frm.mnuTuyenSinh, frm.mnuSinhVienNhapTruong, frm.mnuHoSo, frm.mnuDiemRenLuyen, frm.mnuXetDuyet, frm.mnuTimKiem, frm.mnuHeThong}
                Assert.False(mnu.Enabled, mnu.Name)
            Next
        Finally
            ' Closing in Finally keeps this user's window from outliving the test.
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub An_unsafe_password_is_asked_to_be_changed_after_sign_in()
        ' This user has a password that the sign-in judges unsafe, and the right to function 262.
        UDB.ExecuteSQL("INSERT IGNORE INTO htUsers(UserName, PassWord, FullName, Active) VALUES ('nv3', SHA2('abc12345', 256), 'Nhân viên', 1)")
        UDB.ExecuteSQL("INSERT IGNORE INTO htUsersQuyen(UserID, ID_quyen, Them, Sua, Xoa) SELECT UserID, 262, 1, 1, 1 FROM htUsers WHERE UserName='nv3'")
        ' Messages closes frmChangePassword as soon as it shows and records its name.
        Using m As New Messages("frmChangePassword")
            Dim frm = MainWindow.SignIn("nv3", "abc12345")
            ' Single fails if any other message appeared during the sign-in.
            Assert.Equal("Mật khẩu của bạn không an toàn, hãy thay đổi mật khẩu khác !", m.Texts.Single())
            Assert.Equal({"frmChangePassword"}, m.Closed)
            frm.Close()
        End Using
    End Sub
End Class
