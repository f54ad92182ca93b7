' Reads connection settings from EvreniaSetup.ini beside the executable and opens the program's
' database connection. When DBType is 0 it connects the shared clsClient by IP or host name, takes
' database credentials from that client, and passes a built connection string to the
' business-layer connector. Any other DBType hands ServerName straight to UDB. A missing file or
' any exception is shown through Thongbao and returns False.
Imports GarviLin.BLL.Business
Public Class Connect_data
    Function ConnectDatabase() As Boolean
        Try
            ' The ini is looked up only in the executable's own directory.
            Dim strPatch As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath).ToLower() + "\EvreniaSetup.ini"
            If (System.IO.File.Exists(strPatch)) Then
                Dim clsIniFile As New IniFile(strPatch)
                ' CInt throws on an empty or non-numeric DBType, and likewise on Port below; the
                ' Catch turns that into a message and False.
                Dim DBType As Integer = CInt(clsIniFile.ReadValue("EVRENIA_SERVER", "DBType").Trim())
                Dim ServerName As String = clsIniFile.ReadValue("EVRENIA_SERVER", "ServerName").Trim()
                Dim ServerIP As String = clsIniFile.ReadValue("EVRENIA_SERVER", "ServerIP").Trim()
                Dim Port As String = clsIniFile.ReadValue("EVRENIA_SERVER", "Port").Trim()
                Dim HostName As String = clsIniFile.ReadValue("EVRENIA_SERVER", "HostName").Trim()
                Dim DatabaseName As String = clsIniFile.ReadValue("EVRENIA_SERVER", "DatabaseName").Trim()
                Dim DatabaseFile As String = clsIniFile.ReadValue("EVRENIA_SERVER", "DatabaseFile").Trim()
                If (DBType = 0) Then
                    clsClient = New GarviLin.Client.EvreNiaClient()
                    ' ServerIP wins whenever it is non-empty; HostName is tried only when ServerIP
                    ' is blank.
                    If ServerIP <> "" Then
                        If (clsClient.ConnectIP(ServerIP, CInt(Port)) = False) Then
                            Return False
                        End If
                    Else
                        If (clsClient.ConnectHostName(HostName, CInt(Port)) = False) Then
                            Return False
                        End If
                    End If
                    ' Credentials come from the connected client, not the ini file, so they can
                    ' only be read after a successful connect.
                    Dim UserDB As String = clsClient.UserNameDataBase()
                    Dim PassDB As String = clsClient.PassWordDataBase()
                    ' With ServerName "srv" and DatabaseName "school" this gives "Data
                    ' Source=srv;Initial Catalog=school;User Id=...;Password=...".
                    Dim strConnect As String = "Data Source=" & ServerName & ";Initial Catalog=" & DatabaseName & ";User Id=" & UserDB & ";Password=" & PassDB
                    Dim clsConnect_data As New Connect_data_BLL()
                    If clsConnect_data.ConnectDatabase(strConnect, DBType) = False Then
                        Return False
                    End If
                Else
                    ' The type is set before ServerName, which serves here as the whole connection
                    ' string; the result of Connected is returned.
                    GarviLin.Machine.UDB.SetDBType(DBType)
                    GarviLin.Machine.UDB.SetConnectionString(ServerName)
                    Return GarviLin.Machine.UDB.Connected()
                End If
                ' Reached only through the DBType 0 branch.
                Return True
            Else
                Thongbao("Không tìm thấy file EvreniaSetup.ini trong thư mục chạy", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End Try
    End Function
End Class
