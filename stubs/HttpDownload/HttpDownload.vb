' Stand-in for HttpDownload.HttpDownload, the small download helper mdlCheckVersion uses to fetch
' EvreniaServerUpdate.txt from the update address of EvreniaSetup.ini. It fetches the address into
' the file with System.Net.WebClient. Download() throws when the fetch fails (the caller's Try
' then keeps the current version), so the caller's "Loop Until Download_complete" ends either way.
Namespace HttpDownload
    Public Class HttpDownload
        Private ReadOnly m_Url As String
        Private ReadOnly m_File As String
        Private m_Complete As Boolean

        Public Sub New(ByVal url As String, ByVal fileName As String)
            m_Url = url
            m_File = fileName
        End Sub

        ' Fetches the address into the file; afterwards Download_complete is True.
        Public Sub Download()
            If m_Complete Then Exit Sub
            Using client As New System.Net.WebClient()
                client.DownloadFile(m_Url, m_File)
            End Using
            m_Complete = True
        End Sub

        Public ReadOnly Property Download_complete() As Boolean
            Get
                Return m_Complete
            End Get
        End Property
    End Class
End Namespace
