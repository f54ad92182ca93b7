Imports UniStudent

''' <summary>
''' The program's main window, signed in through its login dialog as the administrator, as a user
''' starts it; OpenScreen clicks a function's menu item and returns the screen that opened.
''' </summary>
Public Module MainWindow
    Private mMain As frmMain

    Public Function Main() As frmMain
        If mMain Is Nothing OrElse mMain.IsDisposed Then
            Db.Connect()
            Dim t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   Dim login = Application.OpenForms.OfType(Of frmLogin).FirstOrDefault()
                                   If login IsNot Nothing AndAlso login.Visible Then
                                       t.Stop()
                                       login.txtUserName.Text = "admin"
                                       login.txtPassWord.Text = "Admin@2026"
                                       login.cmdDangNhap.PerformClick()
                                   End If
                               End Sub
            t.Start()
            mMain = New frmMain
            mMain.Show()
            t.Dispose()
            Application.DoEvents()
        End If
        Return mMain
    End Function

    ''' <summary>The menu item of a function, as Load_chuc_nang made it from the user's rights.</summary>
    Public Function MenuItem(ByVal FunctionID As Integer) As ToolStripItem
        For Each top As ToolStripMenuItem In Main().MenuStrip1.Items.OfType(Of ToolStripMenuItem)()
            For Each item As ToolStripItem In top.DropDownItems
                If item.Tag IsNot Nothing AndAlso CInt(item.Tag) = FunctionID Then Return item
            Next
        Next
        Return Nothing
    End Function

    ''' <summary>Clicks the function's menu item and returns the MDI child it opened or brought forward.</summary>
    Public Function OpenScreen(ByVal FunctionID As Integer) As Form
        MenuItem(FunctionID).PerformClick()
        Application.DoEvents()
        Return Main().ActiveMdiChild
    End Function
End Module
