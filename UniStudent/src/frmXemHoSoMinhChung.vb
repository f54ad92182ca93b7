' Lists a student's uploaded evidence documents and opens the selected one. PDFs are opened by
' their URL with the system's default handler. Images are downloaded, saved to a file in the
' working directory and shown in the picture box. ShowDialog binds the grid and sets Loader, then
' Load reads the configured base URL and opens the first row. The shared field mFileName carries
' the selected relative path into SaveUrl, which uses it to pick the image format.
Imports System.Net.WebClient
Imports System.IO
Imports System.Net
Imports System.Windows.Forms
Imports GarviLin.BLL
Imports UniStudent.mdlCommon
Public Class frmXemHoSoMinhChung
    Dim mFileName As String
    ''' <summary>
    ''' Default base URL, replaced in Load whenever the stored parameter is non-empty.
    ''' </summary>
    Private url_upload_file As String = "http://sinhvien.university.example/UniAdmissionAPI/"

    ''' <summary>
    ''' Keeps the selection handler idle while ShowDialog is still binding the grid, since setting
    ''' DataSource raises DataSourceChanged.
    ''' </summary>
    Private Loader As Boolean = FALSE

    Public Sub ShowDialog(ByVal dvHSURL As DataView)
        mdlCommon.SetUpDataGridView(Me.grdViewFileUpload)
        Me.grdViewFileUpload.AutoGenerateColumns = FALSE
        Me.grdViewFileUpload.DataSource = dvHSURL
        ' Set only after binding, so the first file opens from Load, once the base URL has been
        ' read.
        Loader = TRUE
        MyBase.ShowDialog()
    End Sub

    
    Private Sub frmXemHoSoMinhChung_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim OBJ As New GarviLin.BLL.Business.ThamSoHeThong_BLL
        Dim url_api_upload_file As String = OBJ.Doc_tham_so("url_upload_file_minh_chung")
        If url_api_upload_file <> "" Then
            url_upload_file = url_api_upload_file
        End If

        ' Opens the current row as soon as the form loads.
        grdViewFileUpload_Click(Nothing, Nothing)
    End Sub

    Private Sub grdViewFileUpload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewFileUpload.Click, grdViewFileUpload.DataSourceChanged
        If Loader = TRUE AndAlso grdViewFileUpload.DataSource IsNot Nothing AndAlso grdViewFileUpload.CurrentRow IsNot Nothing Then
            Dim dv_upload_files As DataView = CType(grdViewFileUpload.DataSource, DataView)
            Dim dong_chon As Integer = grdViewFileUpload.CurrentRow.Index
            If dong_chon >= 0 Then
                ' Keeps the stored path from "DataFile" onward, e.g. "x/y/DataFile/a.png" becomes
                ' "DataFile/a.png", which is then appended to the base URL.
                Dim tmp As Integer = dv_upload_files.Item(dong_chon)("URL_giay_to").ToString.IndexOf("DataFile")
                mFileName = dv_upload_files.Item(dong_chon)("URL_giay_to").ToString.Substring(tmp)
            End If

            If mFileName <> "" Then
                ' Matches "pdf" anywhere in the path, not only in the extension.
                If mFileName.ToLower.Contains("pdf") Then
                    System.Diagnostics.Process.Start((url_upload_file & mFileName))
                Else
                    SaveUrl((url_upload_file & mFileName))
                End If
            End If
        End If
    End Sub

    Public Sub SaveUrl(ByVal aUrl As String)
        Dim wres As WebResponse = Nothing
        Try
            Dim wreq As WebRequest = WebRequest.Create(aUrl)
            wres = wreq.GetResponse()
            Dim s As Stream = wres.GetResponseStream()
            Dim sr As New StreamReader(s)
            Dim img As Image = Image.FromStream(s)
            ' Each image is saved under a fixed name, so every download overwrites the previous
            ' file of that format.
            If mFileName.ToUpper.Contains(".PNG") Then
                img.Save("FileHoSoMinhChung.png", System.Drawing.Imaging.ImageFormat.Png)
            ElseIf mFileName.ToUpper.Contains(".JPG") Then
                img.Save("FileHoSoMinhChung.Jpeg", System.Drawing.Imaging.ImageFormat.Jpeg)
            ElseIf mFileName.ToUpper.Contains(".JPEG") Then
                img.Save("FileHoSoMinhChung.Jpeg", System.Drawing.Imaging.ImageFormat.Jpeg)
            ElseIf mFileName.ToUpper.Contains(".TIFF") Then
                img.Save("FileHoSoMinhChung.Tiff", System.Drawing.Imaging.ImageFormat.Tiff)
            ElseIf mFileName.ToUpper.Contains(".BMP") Then
                img.Save("FileHoSoMinhChung.Bmp", System.Drawing.Imaging.ImageFormat.Bmp)
            ElseIf mFileName.ToUpper.Contains(".GIF") Then
                img.Save("FileHoSoMinhChung.Gif", System.Drawing.Imaging.ImageFormat.Gif)
            Else
                ' Unsupported extensions leave the picture box unchanged; Finally still closes the
                ' response.
                mdlMsg.Thongbao("Không hỗ trợ hiển thị file định dạng " & mFileName, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            imgHoSoMinhChung.Image = img
            wres.Close()
            s.Close()
            sr.Close()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            If wres IsNot Nothing Then
                wres.Close()
            End If
        End Try
    End Sub
End Class
