' Main launcher window that asks for a login and then starts separate module programs or browser
' pages for the signed-in user. If the login dialog succeeds, the tree views are styled. Otherwise
' the window closes. A double-click in the list view or a menu item's Tag supplies an index to
' Show_form. Show_form copies the shared user, function and language globals into the catalogue
' module, then starts the program chosen by that index, passing the user name. MDI children are
' kept to one per form name, and the feedback and info dialogs open modally and are disposed on
' close.
Imports System.IO
Imports System.Data.SqlClient
Imports GarviLin.Catalogue.DTO
Imports GarviLin.Catalogue.DAO
Imports System.Drawing.Text
Imports GarviLin.BLL

Public Class frmMainEvreNia
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Matches by Name, not by instance. A newly created form whose name equals an open child's
    ''' brings that child forward and returns True.
    ''' </summary>
    Private Function CheckFormExist(ByVal frm As Form) As Boolean
        For Each frmChild In Me.MdiChildren
            If frmChild.Name = frm.Name Then
                frmChild.Select()
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Shows frm as a maximized MDI child, unless CheckFormExist finds and selects a same-named
    ''' child first.
    ''' </summary>
    Private Sub FormSelected(ByVal frm As Form, ByVal FunctionID As String)
        If (CheckFormExist(frm)) Then Exit Sub
        frm.MdiParent = Me
        frm.StartPosition = FormStartPosition.CenterScreen
        frm.WindowState = FormWindowState.Maximized
        frm.Show()
    End Sub
    ''' <summary>
    ''' idx values with no Case, such as 9, 12 or negative numbers, do nothing. Indices 1, 3 and 10
    ''' start the same executable. Each executable gets the user name as its only argument.
    ''' </summary>
    Private Sub Show_form(ByVal idx As Integer)
        Try
            ' These assignments run before the launch, so the catalogue library sees the current
            ' user's globals.
            GarviLin.Catalogue.mdlCommon.gobjUser = gobjUser
            GarviLin.Catalogue.mdlCommon.gFunctionID = gFunctionID
            GarviLin.Catalogue.mdlCommon.gLang_tran = gLang_tran

            ' Paths are built from the launcher's own folder.
            Dim ApplicationAddress As String = Application.StartupPath
            Dim proc As New ProcessStartInfo

            Select Case idx
                Case 0
                    System.Diagnostics.Process.Start(ApplicationAddress & "\UniSystem\UniSystem.exe", gobjUser.UserName)
                Case 1
                    System.Diagnostics.Process.Start(ApplicationAddress & "\UniStudent\UniStudent.exe", gobjUser.UserName)
                Case 2
                    System.Diagnostics.Process.Start(ApplicationAddress & "\UniScheduleCredit\UniScheduleCredit.exe", gobjUser.UserName)
                Case 3
                    System.Diagnostics.Process.Start(ApplicationAddress & "\UniStudent\UniStudent.exe", gobjUser.UserName)
                Case 4
                    System.Diagnostics.Process.Start(ApplicationAddress & "\HRMSoft\HRMSOFT.exe", gobjUser.UserName)
                Case 5
                    System.Diagnostics.Process.Start(ApplicationAddress & "\UniFees\UniFees.exe", gobjUser.UserName)
                Case 6
                    System.Diagnostics.Process.Start(ApplicationAddress & "\UniMark\UniMark.exe", gobjUser.UserName)
                Case 7
                    ' The user name is escaped so spaces or ampersands cannot break the query
                    ' string, for example "a b&c" becomes "a%20b%26c".
                    System.Diagnostics.Process.Start("C:\Program Files\Mozilla Firefox\firefox.exe", "http://localhost:91/Account/autologin?cat=teacher&username=" & Uri.EscapeDataString(gobjUser.UserName) & "&token=YOUR_AUTOLOGIN_TOKEN")
                Case 8
                    System.Diagnostics.Process.Start("C:\Program Files\Mozilla Firefox\firefox.exe", "http://localhost:8060/")
                Case 10
                    System.Diagnostics.Process.Start(ApplicationAddress & "\UniStudent\UniStudent.exe", gobjUser.UserName)
                Case 11
                    System.Diagnostics.Process.Start(ApplicationAddress & "\UniFastTest\UniFastTest.exe", gobjUser.UserName)
            End Select
        Catch ex As Exception
            ' Any launch failure, such as a missing executable, shows its message instead of
            ' propagating, and the launcher stays open.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Every tree view gets the same dark green text, Arial 10 font and 30-pixel row height, each
    ''' paired with its own image list.
    ''' </summary>
    Private Sub Panel_setting()
        Dim objFont As New Font("Arial", 10, FontStyle.Regular)
        Dim objD As Color
        objD = System.Drawing.Color.DarkGreen

        tvNhapTruong.ForeColor = objD
        tvNhapTruong.ItemHeight = 30
        tvNhapTruong.Font = objFont
        tvNhapTruong.ImageList = imgSV_nhaptruong

        tvHoSo.ForeColor = objD
        tvHoSo.ItemHeight = 30
        tvHoSo.Font = objFont
        tvHoSo.ImageList = imgHoSo

        tvDiemRenLuyen.ForeColor = objD
        tvDiemRenLuyen.ItemHeight = 30
        tvDiemRenLuyen.Font = objFont
        tvDiemRenLuyen.ImageList = imgDiemRenLuyen

        tvXetDuyet.ForeColor = objD
        tvXetDuyet.ItemHeight = 30
        tvXetDuyet.Font = objFont
        tvXetDuyet.ImageList = imgXetDuyet

        tvTimKiemThongKe.ForeColor = objD
        tvTimKiemThongKe.ItemHeight = 30
        tvTimKiemThongKe.Font = objFont
        tvTimKiemThongKe.ImageList = imgTimKiemThongKe

        tvHeThong.ForeColor = objD
        tvHeThong.ItemHeight = 30
        tvHeThong.Font = objFont
        tvHeThong.ImageList = imgHeThong

        trvDanhMuc.ForeColor = objD
        trvDanhMuc.ItemHeight = 30
        trvDanhMuc.Font = objFont
        trvDanhMuc.ImageList = imgDanh_muc
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim fLogin As New frmLogin()
        fLogin.ShowDialog()
        ' A Tag of 1 marks a successful login. Any other value closes the main form.
        If fLogin.Tag = 1 Then
            Panel_setting()
            Loader = True
        Else
            Me.Close()
        End If
    End Sub
 
    ''' <summary>
    ''' The item's Index is the launch index, so the list order must match the Case numbers in
    ''' Show_form.
    ''' </summary>
    Private Sub trvChuc_nang_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If (ListView1.SelectedItems.Count > 0) Then
            Dim selectedItem As ListViewItem = ListView1.SelectedItems(0)
            Me.Show_form(selectedItem.Index)
        End If
    End Sub

    Private Sub mnuChuc_nang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Tag is converted to Integer when the call is made. A Tag that cannot convert throws
        ' here, outside Show_form's Try.
        If (Not sender Is Nothing) Then Show_form(sender.Tag)
    End Sub

    Private Sub mnuDocHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub mnuFeedback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Using disposes the dialog once ShowDialog returns.
        Using frm As New frmFeedback()
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub mnuInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Using f_infor As New frmEvreNiaInfo()
            f_infor.ShowDialog()
        End Using
    End Sub
End Class
