Imports System
Imports System.Collections.Generic
Imports System.Linq
Imports System.Text

Imports System.IO
Imports System.Net
Imports System.Security.Cryptography

Imports Newtonsoft.Json

Imports System.Net.Mail

''' <summary>
''' Most methods post JSON to a remote HTTP endpoint. The checks and the inquiry send a one-element
''' list of OrderInfo to fixed portal addresses and read back a status code. The notification and
''' message senders first call getToken on the same base url and pass its reply as a Bearer token.
''' </summary>
Public Class PushNotification
    ''' <summary>
    ''' Sends an OrderInfo with OrderId 0 and an empty BankCode for the given UniCode. Only
    ''' Response_Code "00" returns Response_Description. Any other code, a null reply or a failed
    ''' request all give an empty string, so callers cannot tell them apart.
    ''' </summary>
    Public Function CheckMaDonViSuDung(UniCode As String) As String

        Dim model As New OrderInfo

        model.OrderId = 0
        model.BankCode = ""
        model.UniCode = UniCode
        model.SecurityCode = "YOUR_SECURITY_CODE"

        Dim Client As New WebClient
        Dim uri As Uri = New Uri("https://portal.example/PaymentFees/CheckMaDonViSuDung")
        Try

            Client.Headers("content-type") = "application/json"
            ' dsf is typed Object, so Add is bound late at run time; the body is a JSON array
            ' holding the single model.
            Dim dsf As Object = New List(Of OrderInfo)
            dsf.Add(model)
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(dsf, Formatting.Indented))
            Dim ResponseBytes As Byte() = Client.UploadData(uri, "post", bytes)
            Dim WebResponse As String = Encoding.UTF8.GetString(ResponseBytes)
            Dim Result As PayResult = JsonConvert.DeserializeObject(Of PayResult)(WebResponse)
            If Result.Response_Code = "00" Then
                Return Result.Response_Description
            Else
                Return ""
            End If

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Returns True only when the reply parses and its Response_Code is "00". Any other code, any
    ''' exception, or a reply of null (which leaves Result Nothing and throws on the If) returns
    ''' False.
    ''' </summary>
    Public Function CheckConfirmVietelPay(BankCode As String, UniCode As String, OrderId As String) As Boolean

        Dim model As New OrderInfo

        model.OrderId = OrderId
        model.BankCode = BankCode
        model.UniCode = UniCode
        model.SecurityCode = "YOUR_SECURITY_CODE"


        Dim Client As New WebClient
        Dim uri As Uri = New Uri("https://portal.example/PaymentFees/CheckConfirm")
        Try

            Client.Headers("content-type") = "application/json"
            Dim dsf As Object = New List(Of OrderInfo)
            dsf.Add(model)
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(dsf, Formatting.Indented))
            Dim ResponseBytes As Byte() = Client.UploadData(uri, "post", bytes)
            Dim WebResponse As String = Encoding.UTF8.GetString(ResponseBytes)
            Dim Result As PayResult = JsonConvert.DeserializeObject(Of PayResult)(WebResponse)
            If Result.Response_Code = "00" Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Asks for the transactions of one account between fromDate and toDate, using OrderId as both
    ''' requestId and OrderId. The server's status code and message come back through the ByRef
    ''' arguments, and the table gets columns and rows only when that code is "1".
    ''' </summary>
    Public Function inquiryToVietinBank(BankCode As String, UniCode As String, OrderId As String, Account As String, fromDate As String, toDate As String, ByRef status_code As String, ByRef status_message As String) As DataTable

        Dim model As New OrderInfo

        model.requestId = OrderId
        model.OrderId = OrderId
        model.BankCode = BankCode
        model.UniCode = UniCode
        model.Account = Account
        model.fromDate = fromDate
        model.toDate = toDate
        model.fromTime = "00:00:00"
        model.toTime = "24:00:00"
        model.SecurityCode = "YOUR_SECURITY_CODE"


        Dim Client As New WebClient
        ' dtSV is created before the Try so every path returns a table. It has no columns when the
        ' status is not "1", and holds whatever columns and rows were added before an exception.
        Dim dtSV As New DataTable
        Dim uri As Uri = New Uri("https://portal.example/PaymentFees/inquiryToVietinBank")
        Try

            Client.Headers("content-type") = "application/json"
            Dim dsf As Object = New List(Of OrderInfo)
            dsf.Add(model)
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(dsf, Formatting.Indented))
            Dim ResponseBytes As Byte() = Client.UploadData(uri, "post", bytes)
            Dim WebResponse As String = Encoding.UTF8.GetString(ResponseBytes)
            Dim Result As inquiryOutput = JsonConvert.DeserializeObject(Of inquiryOutput)(WebResponse)
            status_code = Result.status.code
            status_message = Result.status.message
            If Result.status.code = "1" Then
                dtSV.Columns.Add("order")
                dtSV.Columns.Add("transactionDate")
                dtSV.Columns.Add("transactionContent")
                dtSV.Columns.Add("credit")
                dtSV.Columns.Add("channel")
                ' If transactions is Nothing the upper bound is 0 - 1 = -1, so the loop runs zero
                ' times and an empty five-column table is returned. With 3 transactions it runs i
                ' = 0 to 2.
                For i As Integer = 0 To If(Result.transactions Is Nothing, 0, Result.transactions.Count) - 1
                    Dim dtsvrow As DataRow = dtSV.NewRow()
                    dtsvrow("order") = Result.transactions(i).order
                    dtsvrow("transactionDate") = Result.transactions(i).transactionDate
                    dtsvrow("transactionContent") = Result.transactions(i).transactionContent
                    dtsvrow("credit") = Result.transactions(i).credit
                    dtsvrow("channel") = Result.transactions(i).channel
                    dtSV.Rows.Add(dtsvrow)
                Next
                dtSV.AcceptChanges()
                Return dtSV
            Else
                Return dtSV
            End If

        Catch ex As Exception
            ' An empty status_code marks a local failure, distinct from any code the server sent;
            ' the exception text goes into status_message.
            status_code = ""
            status_message = ex.Message
            Return dtSV
        End Try

    End Function
    ''' <summary>
    ''' Builds an HTML body from the name, login name and password, each passed through HtmlEncode
    ''' so characters like &lt; or &amp; show as text rather than markup. It hands the body to
    ''' SendEmail with a fixed sender address.
    ''' </summary>
    Public Sub SendEmailToUser(Fullname As String, Email As String, UserName As String, PassWord As String)
        Dim obj As New Client.EvreNiaClient
        Dim ictitle As String = "Cấp tài khoản sử dụng phần mềm Quản lý đào tạo EvreNia"
        Dim icContent As String = "Chào A/C " & WebUtility.HtmlEncode(Fullname) & " <br>"
        icContent &= "Tài khoản sử dụng phần mềm là Tên đăng nhập: " & WebUtility.HtmlEncode(UserName) & " Mật khẩu: " & WebUtility.HtmlEncode(PassWord) & " <br>"
        icContent &= "Anh/Chị hãy đăng nhập vào phần mềm và tiến hành đổi mật khẩu mới. <br>"
        icContent &= "Xin Trân trọng cảm ơn !"

        obj.SendEmail("admin@mailer.example", Email, ictitle, icContent)
    End Sub
    ''' <summary>
    ''' Fetches a token from the same base url first and sends nothing if it is empty or Nothing.
    ''' Otherwise it posts the whole list as one JSON array and returns True once the upload
    ''' finishes without an exception, ignoring the response body. Errors are shown in a message box
    ''' and give False.
    ''' </summary>
    Public Function postDataSendNotification(ByVal url As String, ByVal dictData As List(Of NotificationModel)) As Boolean
        Dim Client As New WebClient
        Dim uri As Uri = New Uri(url + "/Push/SendNotification")
        Dim tokenKey As String = ""
        tokenKey = Me.getToken(url)
        If String.IsNullOrEmpty(tokenKey) Then Return False
        Try

            Client.Headers("content-type") = "application/json"
            ' The token is the whole response body of getToken, used without parsing.
            Client.Headers("authorization") = "Bearer " + tokenKey

            Dim bytes As Byte() = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(dictData, Formatting.Indented))
            Client.UploadData(uri, "post", bytes)

            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Stamps code_security on the caller's log object, which the caller then sees changed, and
    ''' posts it inside a one-element array.
    ''' </summary>
    Public Function postDataSendLogNguoidung(log As Entity.LogNguoiDung) As Boolean
        Dim Client As New WebClient
        Dim uri As Uri = New Uri("https://portal.example/Account/LogNguoiDung")

        Try

            Client.Headers("content-type") = "application/json"
            log.code_security = "YOUR_SECURITY_CODE"
            Dim dsf As Object = New List(Of Entity.LogNguoiDung)
            dsf.Add(log)
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(dsf, Formatting.Indented))
            ' UploadDataAsync returns as soon as the upload starts, so True means only that it was
            ' started. Failures during the transfer surface through the client's completion event,
            ' not through this Catch.
            Client.UploadDataAsync(uri, "post", bytes)

            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Uses the same token-then-post sequence as postDataSendNotification, sending a list of
    ''' messages to /TinNhan/SendMany.
    ''' </summary>
    Public Function postDataSendTinNhan(ByVal url As String, ByVal dictData As List(Of Entity.Message)) As Boolean
        Dim Client As New WebClient
        Dim uri As Uri = New Uri(url + "/TinNhan/SendMany")
        Dim tokenKey As String = ""
        tokenKey = Me.getToken(url)
        If String.IsNullOrEmpty(tokenKey) Then Return False
        Try

            Client.Headers("content-type") = "application/json"
            Client.Headers("authorization") = "Bearer " + tokenKey

            Dim bytes As Byte() = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(dictData, Formatting.Indented))
            Client.UploadData(uri, "post", bytes)

            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Logs in with fixed credentials posted as a JSON object with UserName and UserPassword, and
    ''' returns the raw response body as the token. On failure it shows a message box and reaches
    ''' End Function without Return, giving Nothing, which callers treat as no token.
    ''' </summary>
    Public Function getToken(ByVal url As String) As String
        Dim Client As New WebClient

        Dim jsonLogin As New Dictionary(Of String, Object)
        jsonLogin.Add("UserName", "YOUR_API_USER")
        jsonLogin.Add("UserPassword", "YOUR_API_PASSWORD")

        Try

            Client.Headers("content-type") = "application/json"

            Dim bytes As Byte() = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(jsonLogin, Formatting.Indented))
            Dim ResponseBytes As Byte() = Client.UploadData(url + "/Account/LoginToken", "post", bytes)
            Dim WebResponse As String = Encoding.UTF8.GetString(ResponseBytes)

            Return WebResponse

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Posts dulieu as a JSON object to url with HttpWebRequest and returns the response text. It
    ''' has no Try, unlike the other senders, so network errors and HTTP error statuses reach the
    ''' caller as exceptions.
    ''' </summary>
    Public Function SendNotification(url As String, dulieu As Dictionary(Of String, Object)) As String
        Dim urlAssign As New Uri(url)
        Dim SecurityCode = "XXX"
        ' Whole seconds since the Unix epoch; CLng rounds the fraction to the nearest integer, so
        ' 1000.6 seconds becomes 1001.
        Dim seconds As Long = CLng((DateTime.UtcNow - New DateTime(1970, 1, 1, 0, 0, 0)).TotalSeconds)
        Dim Token = GetHash(SecurityCode & seconds.ToString)
        Dim request As HttpWebRequest = CType(WebRequest.Create(urlAssign), HttpWebRequest)
        Dim options As String
        options = JsonConvert.SerializeObject(dulieu, Formatting.Indented)
        Dim postBytes As Byte() = Encoding.UTF8.GetBytes(options)
        request.Method = "POST"
        request.ContentType = "application/json"
        ' ContentLength must equal the bytes written to the request stream below. It is taken from
        ' the encoded array rather than the string length, because a non-ASCII character takes
        ' more than one UTF-8 byte.
        request.ContentLength = postBytes.Length
        Using requestStream As Stream = request.GetRequestStream()
            requestStream.Write(postBytes, 0, postBytes.Length)
        End Using
        Dim responseFromServer As String
        ' Each Using block disposes the response and reader even if reading throws, which releases
        ' the connection.
        Using response As WebResponse = request.GetResponse()
            Using reader As StreamReader = New StreamReader(response.GetResponseStream())
                responseFromServer = reader.ReadToEnd()
            End Using
        End Using

        Return responseFromServer

    End Function
    ''' <summary>
    ''' Returns the MD5 digest of theInput's UTF-8 bytes as uppercase hex, turning the 16 digest
    ''' bytes into 32 characters.
    ''' </summary>
    Public Shared Function GetHash(theInput As String) As String
        Using hasher As MD5 = MD5.Create()    ' create hash object
            ' Convert to byte array and get hash
            Dim dbytes As Byte() =
                 hasher.ComputeHash(Encoding.UTF8.GetBytes(theInput))

            ' sb to create string from bytes
            Dim sBuilder As New StringBuilder()

            ' convert byte data to hex string
            For n As Integer = 0 To dbytes.Length - 1
                ' X2 pads each byte to two digits, so a byte of 10 becomes "0A" and the output
                ' length never varies.
                sBuilder.Append(dbytes(n).ToString("X2"))
            Next n

            Return sBuilder.ToString()
        End Using
    End Function
End Class

''' <summary>
''' Plain data holder serialized by postDataSendNotification. Each backing field starts as an empty
''' string, so an unset property is written as "" rather than null.
''' </summary>
Public Class NotificationModel
    Private mMa_truong As String = ""
    Private mID_sv As String = ""
    Private mMa_sv As String = ""
    Private mTieu_de As String = ""
    Private mNoi_dung As String = ""

    Public Property Ma_truong() As String
        Get
            Return mMa_truong
        End Get
        Set(value As String)
            mMa_truong = value
        End Set
    End Property

    Public Property ID_sv() As String
        Get
            Return mID_sv
        End Get
        Set(value As String)
            mID_sv = value
        End Set
    End Property

    Public Property Ma_sv() As String
        Get
            Return mMa_sv
        End Get
        Set(value As String)
            mMa_sv = value
        End Set
    End Property

    Public Property Tieu_de() As String
        Get
            Return mTieu_de
        End Get
        Set(value As String)
            mTieu_de = value
        End Set
    End Property

    Public Property Noi_dung() As String
        Get
            Return mNoi_dung
        End Get
        Set(value As String)
            mNoi_dung = value
        End Set
    End Property
End Class
