' Runs the login window. On load it reads the language options from the setup INI file beside the
' executable and picks the language combo's index. That selection, in cmbLang_Click, sets the UI
' culture and the shared mdlCommon language values, relocalizes this form and frmMain, and writes
' the index back to the same INI key. cmdDangNhap_Click checks that both text boxes are filled,
' checks the server through mdlCheckVersion, connects to the database, loads the user into
' mdlCommon.gobjUser and verifies the password with Users_BLL.CheckUser. On success it sets Tag to
' 1 and closes the form.
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Globalization
Imports System.Threading
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Imports GarviLin.Machine.Hardware
Imports GarviLin.Catalogue
Public Class frmLogin

    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mIniFile As IniFile
        Dim langEnable As String, langDefault As String
        ' The path is built from the executable's folder, so the INI file must sit next to the
        ' program. cmbLang_Click rebuilds the same path when it saves the choice.
        Dim mPath As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath).ToLower + "\EvreniaSetup.ini"
        mIniFile = New IniFile(mPath)
        langEnable = mIniFile.ReadValue("EVRENIA_LANG", "Lang")
        langDefault = mIniFile.ReadValue("EVRENIA_LANG", "LangDefault")

        ' Setting SelectedIndex here raises SelectedIndexChanged whenever the index actually
        ' changes, so cmbLang_Click applies the culture and writes LangDefault back during load.
        If langEnable = "1" Then
            cmbLang.SelectedIndex = langDefault
            lblLang.Visible = True
            cmbLang.Visible = True
        Else
            ' With language switching off, a stored LangDefault above 0 is still honoured. For
            ' example "2" selects index 2 (French), while an empty or "0" value falls back to
            ' index 0 (Vietnamese).
            If langDefault <> "" AndAlso langDefault > 0 Then
                cmbLang.SelectedIndex = langDefault
            Else
                cmbLang.SelectedIndex = 0
            End If
            ' Shrinks the form to a fixed height of 160 instead of showing the language label and
            ' combo.
            Me.Height = 160
        End If

        txtUserName.Focus()
        ' Writes the current user's short date format into the registry as day/month/year each
        ' time the form loads.
        Microsoft.win32.Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "ShortDate", "dd/MM/yyyy")
    End Sub

    Private Sub frmLogin_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' The 90-degree angle gives a vertical gradient from gBgColor1 to gBgColor2 across the
        ' whole client size. The brush is disposed after filling.
        Dim b As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), mdlCommon.gBgColor1, mdlCommon.gBgColor2, 90.0F)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub

    Private Sub frmLogin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter anywhere on the form is passed to mdlCommon.HandleNextTAB with this form.
        If e.KeyCode = Keys.Enter Then mdlCommon.HandleNextTAB(Me)
    End Sub

    Private Sub cmdDangNhap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDangNhap.Click
        Try
            If txtUserName.Text.Trim.Equals("") Then
                mdlMsg.Thongbao("Bạn phải nhập tên đăng nhập !")
                txtUserName.Focus()
            ElseIf txtPassWord.Text.Trim.Equals("") Then
                mdlMsg.Thongbao("Bạn phải nhập mật khẩu !")
                txtPassWord.Focus()
            Else
                '-------------------------------------
                'Check EvreNiaServer
                '------------------------------------
                If mdlCheckVersion.UCheckEvreNiaServer Then
                    Dim mUser As String
                    Dim mPass As String
                    mUser = txtUserName.Text
                    mPass = txtPassWord.Text
                    Dim Connect_data As Connect_data = New Connect_data()
                    ' The user lookup and password check only run after ConnectDatabase reports
                    ' success. Otherwise the connection message is shown.
                    Dim bolSuccess As Boolean = Connect_data.ConnectDatabase()
                    If bolSuccess Then

                        Dim bolCheckpass As Boolean = False
                        Dim userbll As Users_BLL = New Users_BLL
                        ' Looks up users by gID_ph, the typed name and gLang_tran. Only the first
                        ' match is kept as the global user.
                        Dim userbll1 As Users_BLL = New Users_BLL(gID_ph, mUser, mdlCommon.gLang_tran)
                        If userbll1.Count > 0 Then
                            mdlCommon.gobjUser = userbll1.Users(0)
                        Else
                            ' With no match, an empty Users object is stored, so the UserID/Active
                            ' test below fails and the unknown-name message is shown.
                            mdlCommon.gobjUser = New GarviLin.Entity.Entity.Users
                        End If
                        ' A user must have a positive UserID and a non-zero Active flag before the
                        ' password is checked at all.
                        If (mdlCommon.gobjUser.UserID > 0) And (mdlCommon.gobjUser.Active <> 0) Then
                            If userbll.CheckUser(bolCheckpass, mdlCommon.gobjUser, mPass) = False Then
                                mdlMsg.Thongbao("Mật khẩu không đúng, nhập mật khẩu khác !")
                            Else
                                ' Tag is set to 1 only after a passing password check, so code
                                ' that reads Tag after the form closes can tell a successful login
                                ' apart.
                                Me.Tag = 1
                                Me.Close()
                            End If
                        Else
                            mdlMsg.Thongbao("Không tồn tại tên đăng nhập này, hãy nhập tên đăng nhập khác !")
                        End If
                    Else
                        mdlMsg.Thongbao("Không kết nối được đến CSDL, bạn hãy thiết lập lại kết nối !", MsgBoxStyle.Critical)
                    End If
                Else
                    mdlMsg.Thongbao("Phần mềm EvreNia Server chưa được cài  đặt hoặc máy chủ chưa được bật, hãy liên hệ với quản trị để được hỗ trợ")
                End If
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub cmdThietLap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThietLap.Click
        ' Opens the server settings dialog modally and disposes it once it is closed.
        Dim frm As New frmServerChange
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click, MyBase.Closed
        Me.Close()
    End Sub

    Private Sub txtPassWord_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPassWord.KeyPress
        ' Character 13 (Enter) in the password box runs the same path as clicking the login
        ' button.
        If Asc(e.KeyChar) = 13 Then
            cmdDangNhap_Click(cmdDangNhap, e)
        End If
    End Sub

    Private Sub cmbLang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLang.SelectedIndexChanged
        ' Index 1 maps to ja-JP and is the only choice that sets gLang_tran True. Index 2 maps to
        ' fr, and every other index, including 0, maps to vi-VN. gLang_tran is later passed to
        ' Users_BLL at login.
        If cmbLang.SelectedIndex = 1 Then
            Thread.CurrentThread.CurrentUICulture = New CultureInfo("ja-JP")
            mdlCommon.gLanguage = "ja-JP"
            mdlCommon.gLang_tran = True
        ElseIf cmbLang.SelectedIndex = 2 Then
            Thread.CurrentThread.CurrentUICulture = New CultureInfo("fr")
            mdlCommon.gLanguage = "fr"
            mdlCommon.gLang_tran = False
        Else
            Thread.CurrentThread.CurrentUICulture = New CultureInfo("vi-VN")
            mdlCommon.gLanguage = "vi-VN"
            mdlCommon.gLang_tran = False

        End If

        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frmLogin))

        ' This loop only reaches the form's direct child controls. The buttons are applied again
        ' below so they get the new texts too.
        For Each c As System.Windows.Forms.Control In Me.Controls
            resources.ApplyResources(c, c.Name, New System.Globalization.CultureInfo(mdlCommon.gLanguage))
        Next
        resources.ApplyResources(cmdDangNhap, cmdDangNhap.Name, New System.Globalization.CultureInfo(mdlCommon.gLanguage))
        resources.ApplyResources(cmdThietLap, cmdThietLap.Name, New System.Globalization.CultureInfo(mdlCommon.gLanguage))
        resources.ApplyResources(cmdClose, cmdClose.Name, New System.Globalization.CultureInfo(mdlCommon.gLanguage))
        resources.ApplyResources(Me, Me.Name, New System.Globalization.CultureInfo(mdlCommon.gLanguage))

        ' Also relocalizes frmMain's menu items, its mnuTroGiup entries and its uiUniStudent
        ' panels through the My.Forms default instance, which creates frmMain if it does not exist
        ' yet.
        Dim resources_01 As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim i As Integer
        For i = 0 To My.Forms.frmMain.MenuStrip1.Items.Count - 1
            resources_01.ApplyResources(My.Forms.frmMain.MenuStrip1.Items(i), My.Forms.frmMain.MenuStrip1.Items(i).Name, New System.Globalization.CultureInfo(mdlCommon.gLanguage))
        Next
        For i = 0 To My.Forms.frmMain.mnuTroGiup.DropDownItems.Count - 1
            resources_01.ApplyResources(My.Forms.frmMain.mnuTroGiup.DropDownItems(i), My.Forms.frmMain.mnuTroGiup.DropDownItems(i).Name, New System.Globalization.CultureInfo(mdlCommon.gLanguage))
        Next
        For i = 0 To My.Forms.frmMain.uiUniStudent.Panels.Count - 1
            resources_01.ApplyResources(My.Forms.frmMain.uiUniStudent.Panels(i), My.Forms.frmMain.uiUniStudent.Panels(i).Name, New System.Globalization.CultureInfo(mdlCommon.gLanguage))
        Next
        Dim mIniFile As IniFile
        Dim mPath As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath).ToLower + "\EvreniaSetup.ini"
        mIniFile = New IniFile(mPath)
        ' Saves the chosen index as LangDefault so the next load selects the same language.
        mIniFile.WriteValue("EVRENIA_LANG", "LangDefault", cmbLang.SelectedIndex)
    End Sub
End Class
