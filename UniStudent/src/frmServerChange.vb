' Lets the user view and edit the connection settings kept in EvreniaSetup.ini next to the
' executable. On load, keys from the EVRENIA_SERVER and EVRENIA_UPDATE sections fill the text
' boxes and the database type combo. If the file is missing, the controls keep their designer
' defaults. Both check buttons first write every field back through LuuCauHinh and then test a
' connection. Save writes only when the file already exists.
Imports System.IO
Imports GarviLin.DA
Imports HttpDownload
Imports System.IO.File
Imports System.Data.SqlClient
Public Class frmServerChange

    Private Sub frmServerChange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The folder is lowercased and the same path is rebuilt in each handler, so reads and
        ' writes always target the file beside the executable.
        Dim strFilePath As String = Path.GetDirectoryName(Application.ExecutablePath).ToLower
        Dim strFileName As String = strFilePath & "\EvreniaSetup.ini"
        'Nếu có file cấu hình thì mới lấy các thông số cấu hình, ko có file cấu hình thì lấy các thông số muặc định đưa trong từng Control
        If File.Exists(strFileName) Then
            ' A read that throws stops the reads after it. Fields already set keep their file
            ' values, the rest keep their defaults, and the form still opens.
            Try
                Dim x As New IniFile(strFileName)
                'Đọc giá trị tủ file ini vào cho biến giá trị hằng số
                txtServerName.Text = x.ReadValue("EVRENIA_SERVER", "ServerName").Trim
                txtDatabaseName.Text = x.ReadValue("EVRENIA_SERVER", "DatabaseName").Trim
                ' A non-numeric value, or one outside -1 to the last combo item, is ignored, so the
                ' combo keeps its default and URL, ServerIP, HostName and Port are still read.
                Dim intDbType As Integer
                ' For example, with three combo items, "2" selects the third item, "-1" clears the
                ' selection and "3" is ignored.
                If Integer.TryParse(x.ReadValue("EVRENIA_SERVER", "DBType").Trim, intDbType) AndAlso intDbType >= -1 AndAlso intDbType < cmbdbType.Items.Count Then
                    cmbdbType.SelectedIndex = intDbType
                End If
                txtURL.Text = x.ReadValue("EVRENIA_UPDATE", "URL").Trim

                txtServerIP.Text = x.ReadValue("EVRENIA_SERVER", "ServerIP").Trim
                txtHostname.Text = x.ReadValue("EVRENIA_SERVER", "HostName").Trim
                txtPort.Text = x.ReadValue("EVRENIA_SERVER", "Port").Trim
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub frmConfig_server_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim myBrush As System.Drawing.Brush
        ' The rectangle spans the whole form. At 90 degrees the gradient runs top to bottom, from
        ' gBgColor1 to gBgColor2. A new brush is made on each paint and disposed right after the
        ' fill.
        Dim r As New System.Drawing.Rectangle(0, 0, Me.Width, Me.Height)
        myBrush = New System.Drawing.Drawing2D.LinearGradientBrush(r, gBgColor1, _
          gBgColor2, 90.0F)
        e.Graphics.FillRectangle(myBrush, 0, 0, Me.Width, Me.Height)
        myBrush.Dispose()
    End Sub

    Private Sub cmdCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheck.Click
        Dim objLibrary As New Connect_data
        Dim strFilePath As String = Path.GetDirectoryName(Application.ExecutablePath).ToLower
        Dim strFileName As String = strFilePath & "\EvreniaSetup.ini"
        ' The file is written before connecting, so it holds the on-screen values whether or not
        ' the test succeeds.
        LuuCauHinh(strFileName)
        ' Both branches make the same ConnectDatabase call, and the selected index only chooses
        ' the wording of the message.
        If cmbdbType.SelectedIndex = 0 Then
            If objLibrary.ConnectDatabase() Then
                Thongbao("Kết nối thành công đến CSDL !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                ' The form closes only on success, so after a failure the user can correct the
                ' fields and test again.
                Me.Close()
            Else
                Thongbao("Không kết nối thành công đến CSDL, bạn kiểm tra lại: Tên máy chủ, Tên CSDL, Loại CSDL!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Else
            If objLibrary.ConnectDatabase() Then
                Thongbao("Kết nối thành công đến máy chủ API !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Me.Close()
            Else
                Thongbao("Không kết nối thành công đến máy chủ API, bạn kiểm tra lại tên máy chủ API !", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        End If
    End Sub

    Private Sub cmdCheckEvreNiaServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheckEvreNiaServer.Click
        Dim strFilePath As String = Path.GetDirectoryName(Application.ExecutablePath).ToLower
        Dim strFileName As String = strFilePath & "\EvreniaSetup.ini"
        ' As with the database check, the settings are saved before the test runs.
        LuuCauHinh(strFileName)
        If UCheckEvreNiaServer() Then
            Thongbao("Kết nối đến Evrenia Sever thành công !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        Else
            Thongbao("Kết nối đến Evrenia Sever không thành công, Phần mềm EvreNia Server chưa được cài  đặt hoặc máy chủ chưa được bật, hãy liên hệ với quản trị để được hỗ trợ", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim strFilePath As String = Path.GetDirectoryName(Application.ExecutablePath).ToLower
        Dim strFileName As String = strFilePath & "\EvreniaSetup.ini"
        ' Unlike the check buttons, which write without this test, saving requires the file to
        ' exist already.
        If File.Exists(strFileName) Then
            LuuCauHinh(strFileName)
            Thongbao("Đã lưu lại thiết lập cấu hình cài đặt !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Me.Close()
        Else
            Thongbao("Không có file thiết lập cấu hình EvreniaSetup.ini", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes all seven keys from the controls as typed, without trimming, since load trims them.
    ''' DBType is stored as the index text, "-1" when nothing is selected, which load accepts back.
    ''' If a write throws, its message is shown and the later keys are not written.
    ''' </summary>
    Private Sub LuuCauHinh(ByVal strFileName As String)
        Try
            Dim x As New IniFile(strFileName)
            x.WriteValue("EVRENIA_SERVER", "ServerName", txtServerName.Text)
            x.WriteValue("EVRENIA_SERVER", "DatabaseName", txtDatabaseName.Text)
            x.WriteValue("EVRENIA_SERVER", "DBType", CStr(cmbdbType.SelectedIndex))
            x.WriteValue("EVRENIA_UPDATE", "URL", txtURL.Text)
            x.WriteValue("EVRENIA_SERVER", "ServerIP", txtServerIP.Text)
            x.WriteValue("EVRENIA_SERVER", "HostName", txtHostname.Text)
            x.WriteValue("EVRENIA_SERVER", "Port", txtPort.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
