' Stand-in for the EvreNia Server client (GarviLin.Client.EvreNiaClient). The real server hands the
' program its database login and licensee name and sends mail for it; this stand-in reads those values
' from its own settings file, EvreNiaServer.ini beside the program (or the file the EVRENIA_SERVER_SETTINGS
' environment variable names), and writes each mail as an .eml file into the pickup folder that file names.
Imports System.Collections.Generic
Imports System.IO
Imports System.Net.Mail

Namespace GarviLin.Client
    Public Class EvreNiaClient
        Private ReadOnly mSettings As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Private mConnected As Boolean = False

        Public Sub New()
            Dim sFile As String = Environment.GetEnvironmentVariable("EVRENIA_SERVER_SETTINGS")
            If String.IsNullOrEmpty(sFile) Then sFile = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EvreNiaServer.ini")
            If File.Exists(sFile) Then
                For Each sLine As String In File.ReadAllLines(sFile)
                    Dim i As Integer = sLine.IndexOf("="c)
                    If i > 0 AndAlso Not sLine.TrimStart().StartsWith(";") Then mSettings(sLine.Substring(0, i).Trim()) = sLine.Substring(i + 1).Trim()
                Next
            End If
        End Sub

        ''' <summary>A client for sending mail through the given mail server (the stand-in writes into its pickup folder).</summary>
        Public Sub New(ByVal MailHost As String, ByVal MailPort As Object, ByVal MailUserName As String, ByVal MailPassword As String)
            Me.New()
        End Sub

        Private Function Setting(ByVal Key As String) As String
            Dim s As String = Nothing
            If mSettings.TryGetValue(Key, s) Then Return s
            Return ""
        End Function

        ''' <summary>The stand-in answers on the host and port its settings name.</summary>
        Public Function ConnectIP(ByVal IP As String, ByVal Port As Integer) As Boolean
            mConnected = Setting("UserNameDataBase") <> "" AndAlso String.Equals(IP, Setting("Host"), StringComparison.OrdinalIgnoreCase) AndAlso Port.ToString() = Setting("Port")
            Return mConnected
        End Function

        Public Function ConnectHostName(ByVal HostName As String, ByVal Port As Integer) As Boolean
            Return ConnectIP(HostName, Port)
        End Function

        Public Function UserNameDataBase() As String
            Return Setting("UserNameDataBase")
        End Function

        Public Function PassWordDataBase() As String
            Return Setting("PassWordDataBase")
        End Function

        Public Function Licensed_To() As String
            Return Setting("Licensed_To")
        End Function

        ''' <summary>Writes the mail as an .eml file into the pickup folder; False when it cannot.</summary>
        Public Function SendEmail(ByVal FromAddress As String, ByVal ToAddress As String, ByVal Subject As String, ByVal Body As String) As Boolean
            Try
                Dim sFolder As String = Setting("MailPickupFolder")
                If sFolder = "" Then Return False
                If Not Path.IsPathRooted(sFolder) Then sFolder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, sFolder)
                Directory.CreateDirectory(sFolder)
                Using msg As New MailMessage(FromAddress, ToAddress, Subject, Body)
                    msg.IsBodyHtml = True
                    msg.BodyEncoding = System.Text.Encoding.UTF8
                    msg.SubjectEncoding = System.Text.Encoding.UTF8
                    Dim smtp As New SmtpClient() With {.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory, .PickupDirectoryLocation = sFolder}
                    smtp.Send(msg)
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
    End Class
End Namespace
