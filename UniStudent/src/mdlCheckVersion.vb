Imports System.IO
Imports HttpDownload
Module mdlCheckVersion
    Public Function UCheckVersion() As String
        ' The server's version file is downloaded into the application folder under this name and
        ' deleted once its version has been read.
        Dim strFileUpdate As String = System.AppDomain.CurrentDomain.BaseDirectory & "EvreniaServerUpdate.txt"
        Dim strSetupFile As String = System.AppDomain.CurrentDomain.BaseDirectory & "EvreniaSetup.ini"
        Dim strCurrentVer As String = Nothing
        Try
            Dim Inifile As New IniFile(strSetupFile)
            Dim sValue As String = Inifile.ReadValue("EVRENIA_UPDATE", "URL")
            strCurrentVer = Inifile.ReadValue("EVRENIA_UPDATE", "VersionID")
            ' With no update URL configured, the check is skipped and the function falls through
            ' to return Nothing.
            If sValue <> "" Then
                Dim httpDownl As New HttpDownload.HttpDownload(sValue & "/" & "EvreniaServerUpdate.txt", strFileUpdate)
                ' Download is called repeatedly until the downloader reports completion, so the
                ' file is complete before it is parsed.
                Do
                    httpDownl.Download()
                Loop Until httpDownl.Download_complete
                Dim IniflileUpdate As New IniFile(strFileUpdate)
                Dim StrVerUpdate As String = IniflileUpdate.ReadValue("EVRENIA_UPDATE", "VersionID")
                File.Delete(strFileUpdate)
                ' Prefixing "0" makes an empty version count as 0, e.g. "" against "5" compares
                ' CInt("0")=0 with CInt("05")=5; a non-numeric version throws and ends in the
                ' Catch.
                If CInt("0" & StrVerUpdate) > CInt("0" & strCurrentVer) Then
                    Shell(System.AppDomain.CurrentDomain.BaseDirectory.ToString & "UUpdater.exe", AppWinStyle.NormalFocus)
                    ' The integer 1 becomes the string "1", which marks that the updater was
                    ' launched; otherwise the server's version string is returned.
                    Return 1
                Else
                    Return StrVerUpdate
                End If
            End If
            
        Catch ex As Exception
            ' Any failure (missing ini, download or parse error) yields the locally configured
            ' version, which may be Nothing.
            Return strCurrentVer
        End Try
        Return Nothing
    End Function
    Public Function UCheckEvreNiaServer() As Boolean
        Try

            Dim strSetupFile As String = System.AppDomain.CurrentDomain.BaseDirectory & "EvreniaSetup.ini"
            Dim Inifile As New IniFile(strSetupFile)
            Dim strServerName As String = Inifile.ReadValue("EVRENIA_SERVER", "ServerName")
            Dim strServerIp As String = Inifile.ReadValue("EVRENIA_SERVER", "ServerIP")
            ' A Port or DBType value that cannot convert to Integer throws and makes the function
            ' return False.
            Dim strPort As Integer = Inifile.ReadValue("EVRENIA_SERVER", "Port")
            Dim DBType As Integer = Inifile.ReadValue("EVRENIA_SERVER", "DBType")
            Dim strHostName As String = Inifile.ReadValue("EVRENIA_SERVER", "Hostname")
            GarviLin.Machine.UDB.SetDBType(DBType)
            If DBType = 0 Then
                clsClient = New GarviLin.Client.EvreNiaClient
                ' A non-empty ServerIP takes precedence; Hostname is used only when no IP is
                ' configured.
                If strServerIp <> "" Then
                    If (clsClient.ConnectIP(strServerIp, strPort)) Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    If (clsClient.ConnectHostName(strHostName, strPort)) Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Else
                ' Other database types need ServerName to be an http or https URL; anything else
                ' fails without trying to connect.
                If strServerName.Contains("http://") Or strServerName.Contains("https://") Then
                    GarviLin.Machine.UDB.SetConnectionString(strServerName)
                    Return GarviLin.Machine.UDB.Connected()
                Else
                    Return False
                End If
            End If
        Catch
            Return False
        End Try
    End Function
End Module
