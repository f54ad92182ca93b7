' Sends user, role, cohort and login requests to a remote web service rooted at urlHost and turns
' the replies into .NET values. Each method builds a query URL whose text values are escaped by
' EncodeQueryValue, then POSTs a nearly empty JSON body through its own WebClient, so the methods
' share no state. The UTF-8 reply is returned as raw text or read into a User, a DataTable, a
' Boolean or an id. Failures come back as sentinel values (a message, Nothing, False, 0 or an
' empty string) rather than exceptions. getToken yields a token string that can be passed as the
' Token argument of the other methods.
Imports System.Net
Imports Newtonsoft.Json
Imports System.Text
Public Class MoodleIntegrationUser
    ''' <summary>
    ''' Creates one account with manual authentication. Because createpassword is 0, the password in
    ''' u is used as given. A reply containing both brackets is read as a list and its first element
    ''' is returned, and an empty list leaves the blank User. Any other reply is read as a single
    ''' User, which lets a non-list reply object fill the same type.
    ''' </summary>
    Function core_user_create_users(urlHost As String, Token As String, u As User) As User
        Dim client = New WebClient()
        Dim request As String
        Dim responseData() As Byte
        Dim postResData() As Byte
        Dim responseStream As String
        Dim resultAdd As User = New User()
        ' Only index 0 of the users array is filled, so exactly one account is sent per call. The
        ' username is lowercased before escaping, so "JDoe" is sent as "jdoe", which matches the
        ' lookups in CheckExistUser and GetUserID.
        request = String.Format(urlHost + "/webservice/rest/server.php?wsfunction=core_user_create_users&wstoken={0}&moodlewsrestformat=json&users[0][createpassword]=0&users[0][username]={1}&users[0][password]={2}&users[0][firstname]={3}&users[0][lastname]={4}&users[0][email]={5}&users[0][department]={6}&users[0][idnumber]={7}&users[0][auth]=manual",
                                EncodeQueryValue(Token), EncodeQueryValue(u.username.ToLower), EncodeQueryValue(u.password), EncodeQueryValue(u.firstname), EncodeQueryValue(u.lastname), EncodeQueryValue(u.email), EncodeQueryValue(u.department), EncodeQueryValue(u.idnumber))
        Try
            client.Headers("content-type") = "application/json"
            ' The body is the JSON form of an empty string, two quote characters. All parameters
            ' travel in the query string, and the body exists only because UploadData needs one to
            ' issue the POST.
            responseData = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject("", Formatting.Indented))
            postResData = client.UploadData(request, "post", responseData)
            responseStream = Encoding.UTF8.GetString(postResData)
            ' For example, a reply of [{"id":5,"username":"jdoe"}] contains both brackets, so it
            ' is deserialized as a list and the User with id 5 is returned.
            If responseStream.Contains("[") And responseStream.Contains("]") Then
                Dim objstring = JsonConvert.DeserializeObject(Of List(Of User))(responseStream)
                If objstring.Count > 0 Then
                    resultAdd = objstring(0)
                End If
            Else
                resultAdd = JsonConvert.DeserializeObject(Of User)(responseStream)
            End If
            Return resultAdd
        Catch ex As Exception
            ' Network and JSON errors both end here. The caller receives an otherwise empty User
            ' and can tell failure apart only by its message field.
            resultAdd.message = ex.Message
            Return resultAdd
        End Try
    End Function
    ''' <summary>
    ''' Looks up accounts whose idnumber equals the given value and returns them as a DataTable, one
    ''' row per account. Nulls, default values and unknown members in the reply are ignored during
    ''' deserialization. If the request fails or the reply cannot be read as a table, the method
    ''' returns Nothing.
    ''' </summary>
    Function core_user_get_users_by_field(urlHost As String, Token As String, idnumber As String) As DataTable
        Dim client = New WebClient()
        Dim request As String
        Dim responseData() As Byte
        Dim postResData() As Byte
        Dim responseStream As String
        Dim resultAdd As User = New User()
        request = String.Format(urlHost + "/webservice/rest/server.php?wsfunction=core_user_get_users_by_field&wstoken={0}&moodlewsrestformat=json&field=idnumber&values[0]={1}",
                                EncodeQueryValue(Token), EncodeQueryValue(idnumber))
        Try
            client.Headers("content-type") = "application/json"
            responseData = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject("", Formatting.Indented))
            postResData = client.UploadData(request, "post", responseData)
            responseStream = Encoding.UTF8.GetString(postResData)
            Dim jsonSetting As New JsonSerializerSettings() With {.NullValueHandling = NullValueHandling.Ignore, _
                   .MissingMemberHandling = MissingMemberHandling.Ignore, _
                   .DefaultValueHandling = DefaultValueHandling.Ignore}
            Dim dt As DataTable = JsonConvert.DeserializeObject(Of DataTable)(responseStream, jsonSetting)
            ' Adds an extra Boolean column named Chon after deserialization. Its cells start empty
            ' and are not set here.
            Dim column As DataColumn = New DataColumn("Chon", GetType(Boolean))
            dt.Columns.Add(column)
            Return dt
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Deletes a single account by numeric id and hands back the reply text unchanged. On an
    ''' exception it returns the exception message instead, so both results arrive as a plain String
    ''' and the caller must inspect the text.
    ''' </summary>
    Function core_user_delete_users(urlHost As String, Token As String, userid As Integer) As String
        Dim client = New WebClient()
        Dim request As String
        Dim responseData() As Byte
        Dim postResData() As Byte
        Dim responseStream As String
        Dim resultAdd As User = New User()
        ' The id is an Integer, so it is formatted straight into the URL without escaping. Only
        ' the token goes through EncodeQueryValue.
        request = String.Format(urlHost + "/webservice/rest/server.php?wsfunction=core_user_delete_users&moodlewsrestformat=json&wstoken={0}&userids[0]={1}",
                                EncodeQueryValue(Token), userid)
        Try
            client.Headers("content-type") = "application/json"
            responseData = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject("", Formatting.Indented))
            postResData = client.UploadData(request, "post", responseData)
            responseStream = Encoding.UTF8.GetString(postResData)
            Return responseStream
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' Assigns one role to one user and reads the reply with the same list-or-single-object rule as
    ''' core_user_create_users. On failure it returns a blank User carrying the exception message.
    ''' </summary>
    Function core_role_assign_roles(urlHost As String, Token As String, userid As Integer, roleid As Integer) As User
        Dim client = New WebClient()
        Dim request As String
        Dim responseData() As Byte
        Dim postResData() As Byte
        Dim responseStream As String
        Dim resultAdd As User = New User()
        ' Every role is assigned in the system context, instance 0, as groups are created there.
        request = String.Format(urlHost + "/webservice/rest/server.php?wsfunction=core_role_assign_roles&moodlewsrestformat=json&wstoken={0}&assignments[0][roleid]={1}&assignments[0][userid]={2}&assignments[0][contextlevel]=system&assignments[0][instanceid]=0",
                                EncodeQueryValue(Token), roleid, userid)
        Try
            client.Headers("content-type") = "application/json"
            responseData = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject("", Formatting.Indented))
            postResData = client.UploadData(request, "post", responseData)
            responseStream = Encoding.UTF8.GetString(postResData)
            If responseStream.Contains("[") And responseStream.Contains("]") Then
                Dim objstring = JsonConvert.DeserializeObject(Of List(Of User))(responseStream)
                If objstring.Count > 0 Then
                    resultAdd = objstring(0)
                End If
            Else
                ' A reply without brackets is deserialized directly as one User, whatever object
                ' the service sent.
                resultAdd = JsonConvert.DeserializeObject(Of User)(responseStream)
            End If
            Return resultAdd
        Catch ex As Exception
            resultAdd.message = ex.Message
            Return resultAdd
        End Try
    End Function
    ''' <summary>
    ''' Creates one cohort with the given idnumber, name and description, placed at the system level
    ''' with value 0. It returns the reply text, or the exception message on failure.
    ''' </summary>
    Function core_cohort_create_cohorts(urlHost As String, Token As String, idnumber As String, name As String, description As String) As String
        Dim client = New WebClient()
        Dim request As String
        Dim responseData() As Byte
        Dim postResData() As Byte
        Dim responseStream As String
        Dim resultAdd As User = New User()
        request = String.Format(urlHost + "/webservice/rest/server.php?wsfunction=core_cohort_create_cohorts&moodlewsrestformat=json&wstoken={0}&cohorts[0][idnumber]={1}&cohorts[0][name]={2}&cohorts[0][description]={3}&cohorts[0][categorytype][type]=system&cohorts[0][categorytype][value]=0",
                                EncodeQueryValue(Token), EncodeQueryValue(idnumber), EncodeQueryValue(name), EncodeQueryValue(description))
        Try
            client.Headers("content-type") = "application/json"
            responseData = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject("", Formatting.Indented))
            postResData = client.UploadData(request, "post", responseData)
            responseStream = Encoding.UTF8.GetString(postResData)
            Return responseStream
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' Adds one user to one existing cohort and returns the reply text, or the exception message on
    ''' failure.
    ''' </summary>
    Function core_cohort_add_cohort_members(urlHost As String, Token As String, idnumber As String, username As String) As String
        Dim client = New WebClient()
        Dim request As String
        Dim responseData() As Byte
        Dim postResData() As Byte
        Dim responseStream As String
        Dim resultAdd As User = New User()
        ' The group is matched by idnumber and the member by username. The username is sent
        ' lowercased, matching how accounts are created.
        request = String.Format(urlHost + "/webservice/rest/server.php?wsfunction=core_cohort_add_cohort_members&moodlewsrestformat=json&wstoken={0}&members[0][cohorttype][type]=idnumber&members[0][cohorttype][value]={1}&members[0][usertype][type]=username&members[0][usertype][value]={2}",
                                EncodeQueryValue(Token), EncodeQueryValue(idnumber), EncodeQueryValue(LCase(username)))
        Try
            client.Headers("content-type") = "application/json"
            responseData = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject("", Formatting.Indented))
            postResData = client.UploadData(request, "post", responseData)
            responseStream = Encoding.UTF8.GetString(postResData)
            Return responseStream
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' Returns True when a username lookup yields at least one account. The name is lowercased
    ''' first, so the check is insensitive to case on the client side. A failed request or a reply
    ''' that is not a JSON list also gives False, so a False result cannot distinguish "absent" from
    ''' "unreachable".
    ''' </summary>
    Public Function CheckExistUser(urlHost As String, Token As String, UserName As String) As Boolean
        Dim client = New WebClient()
        Dim request As String
        Dim responseData() As Byte
        Dim postResData() As Byte
        Dim responseStream As String
        request = String.Format(urlHost + "/webservice/rest/server.php?wsfunction=core_user_get_users_by_field&wstoken={0}&values[0]={1}&field=username&moodlewsrestformat=json", EncodeQueryValue(Token), EncodeQueryValue(UserName.ToLower))
        Try
            client.Headers("content-type") = "application/json"
            responseData = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject("", Formatting.Indented))
            postResData = client.UploadData(request, "post", responseData)
            responseStream = Encoding.UTF8.GetString(postResData)
            Dim result = JsonConvert.DeserializeObject(Of List(Of User))(responseStream)
            If result.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Runs the same username lookup as CheckExistUser but returns the id of the first match. It
    ''' returns 0 both when nothing matches and when the call or the parsing fails, so callers treat
    ''' 0 as the "no id" value.
    ''' </summary>
    Public Function GetUserID(urlHost As String, Token As String, UserName As String) As Integer
        Dim client = New WebClient()
        Dim request As String
        Dim responseData() As Byte
        Dim postResData() As Byte
        Dim responseStream As String
        request = String.Format(urlHost + "/webservice/rest/server.php?wsfunction=core_user_get_users_by_field&wstoken={0}&values[0]={1}&field=username&moodlewsrestformat=json", EncodeQueryValue(Token), EncodeQueryValue(UserName.ToLower))
        Try
            client.Headers("content-type") = "application/json"
            responseData = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject("", Formatting.Indented))
            postResData = client.UploadData(request, "post", responseData)
            responseStream = Encoding.UTF8.GetString(postResData)
            Dim result = JsonConvert.DeserializeObject(Of List(Of User))(responseStream)
            If result.Count > 0 Then
                Return result(0).id
            Else
                Return 0
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Exchanges a user name and password for a web service token issued for the service named
    ''' moodle_mobile_app. The reply is read into a Token object and its token field is returned, or
    ''' "" when any exception occurs.
    ''' </summary>
    Public Function getToken(urlHost As String, UserName As String, password As String) As String
        Dim client = New WebClient()
        Dim request As String
        Dim responseData() As Byte
        Dim postResData() As Byte
        Dim responseStream As String
        ' The credentials are escaped but, unlike the other lookups, the user name is not
        ' lowercased here.
        request = String.Format(urlHost + "/login/token.php?username={0}&password={1}&service=moodle_mobile_app&moodlewsrestformat=json", EncodeQueryValue(UserName), EncodeQueryValue(password))
        Try
            client.Headers("content-type") = "application/json"
            responseData = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject("", Formatting.Indented))
            postResData = client.UploadData(request, "post", responseData)
            responseStream = Encoding.UTF8.GetString(postResData)
            Dim result = JsonConvert.DeserializeObject(Of Token)(responseStream)
            Return result.token
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Escapes every text value placed in a query. Nothing becomes an empty string, and anything
    ''' else is converted with ToString and then percent-encoded by Uri.EscapeDataString. For
    ''' example, "a&amp;b c" becomes "a%26b%20c", so characters such as &amp; and = cannot split or
    ''' add query parameters.
    ''' </summary>
    Private Shared Function EncodeQueryValue(value As Object) As String
        If value Is Nothing Then
            Return String.Empty
        End If
        Return Uri.EscapeDataString(value.ToString())
    End Function

End Class
