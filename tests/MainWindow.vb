Imports UniStudent
Imports Xunit

''' <summary>
''' The program's main window, signed in through its login dialog as a user starts it; OpenScreen
''' clicks a function's menu item and returns the screen that opened.
''' </summary>
Public Module MainWindow
    Private mMain As frmMain

    ''' <summary>The main window signed in as the administrator, made once.</summary>
    Public Function Main() As frmMain
        If mMain Is Nothing OrElse mMain.IsDisposed Then mMain = SignIn("admin", "Admin@2026")
        ' A test that signed in as another user leaves that user in the globals: the screens opened
        ' from this window work for the administrator.
        If mdlCommon.gobjUser.UserName <> "admin" Then mdlCommon.gobjUser = New GarviLin.BLL.Business.Users_BLL(2, "admin", False).Users(0)
        Return mMain
    End Function

    ''' <summary>A new main window, signed in through its login dialog.</summary>
    Public Function SignIn(ByVal User As String, ByVal PassWord As String) As frmMain
        Db.Connect()
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim login = Application.OpenForms.OfType(Of frmLogin).FirstOrDefault()
                               If login IsNot Nothing AndAlso login.Visible Then
                                   t.Stop()
                                   login.txtUserName.Text = User
                                   login.txtPassWord.Text = PassWord
                                   login.cmdDangNhap.PerformClick()
                               End If
                           End Sub
        t.Start()
        Dim frm As New frmMain
        frm.Show()
        t.Dispose()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>A click on a row's tick box: the new value stays in the grid's open cell edit.</summary>
    Public Sub Bam_o_chon(ByVal grd As DataGridView, ByVal Dong As Integer, ByVal Cot As Integer, ByVal Gia_tri As Boolean)
        grd.CurrentCell = grd.Rows(Dong).Cells(Cot)
        grd.BeginEdit(True)
        CType(grd.CurrentCell, DataGridViewCheckBoxCell).EditingCellFormattedValue = Gia_tri
        grd.NotifyCurrentCellDirty(True)
    End Sub

    ''' <summary>
    ''' Every row moved from list a to list b, back, there again and back, each time with every tick box clicked (the
    ''' cursor left on the last one; Sap_xep: the list first sorted by a click on its Mã SV header): the emptied list
    ''' shows no row and the other one every row.
    ''' </summary>
    Public Sub Chuyen_qua_lai(ByVal a As DataGridView, ByVal b As DataGridView, ByVal Sang_b As Action, ByVal Sang_a As Action, Optional ByVal Sap_xep As Boolean = False)
        Dim n As Integer = a.Rows.Count + b.Rows.Count
        For Each grd In {a, b, a, b}
            If Sap_xep Then grd.Sort(grd.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DataPropertyName = "Ma_sv"), ComponentModel.ListSortDirection.Descending)
            For i As Integer = 0 To grd.Rows.Count - 1
                Bam_o_chon(grd, i, grd.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DataPropertyName.ToLower = "chon").Index, True)
            Next
            grd.EndEdit()   ' as the focus going to the button does
            If grd Is a Then Sang_b() Else Sang_a()
            Assert.Equal({0, n}, {grd.Rows.Count, If(grd Is a, b, a).Rows.Count})
        Next
    End Sub

    ''' <summary>Delete pressed in the focused control: the key goes to its window (the form, KeyPreview on, sees it first).</summary>
    Public Sub Bam_Delete(ByVal ctl As Control)
        Dim del As Message = Message.Create(ctl.Handle, &H100, New IntPtr(Keys.Delete), IntPtr.Zero)
        GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctl, {del})
    End Sub

    ''' <summary>A click on the grid's cell showing Gia_tri, then the text typed into the box key by key, each key going to the box only while it keeps the focus.</summary>
    Public Sub Go(ByVal box As TextBox, ByVal grd As DataGridView, ByVal Gia_tri As String, ByVal text As String)
        grd.CurrentCell = grd.Rows.Cast(Of DataGridViewRow).SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)).First(Function(o) o.Visible AndAlso Gia_tri.Equals(o.FormattedValue))
        box.Focus()
        For Each c As Char In text
            Assert.True(box.Focused, "focus lost before " & c)
            box.AppendText(c)
            Application.DoEvents()
        Next
    End Sub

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
