Imports System.Net
Imports Newtonsoft.Json
Imports System.Text
''' <summary>
''' Each public method builds a REST call URL from urlHost and Token and POSTs it with WebClient. It
''' then either returns the raw response text or turns the JSON reply into a DataTable. Exceptions
''' raised inside each Try are caught and turned into a return value rather than rethrown.
''' </summary>
Public Class MoodleIntegrationCourse
    ''' <summary>
    ''' Lists categories by deserializing the reply straight into a DataTable, with one row per JSON
    ''' object and one column per property. Any failure inside the Try, from the request or from
    ''' parsing, gives Nothing.
    ''' </summary>
    Public Function core_course_get_categories(urlHost As String, Token As String) As DataTable
        Dim Client As New WebClient
        Dim User As New User
        ' urlHost is concatenated before String.Format runs, so a '{' or '}' in it would be parsed
        ' as a format item and throw before the Try is reached.
        Dim url As String = String.Format(urlHost & "/webservice/rest/server.php?wsfunction=core_course_get_categories&wstoken={0}&moodlewsrestformat=json", Token)
        Try

            Client.Headers("content-type") = "application/json"
            ' Serializing an empty string yields the two-character JSON literal "", so the body
            ' carries no data and every parameter travels in the query string.
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject("", Formatting.Indented))
            ' UploadData blocks until the server replies and throws WebException on an HTTP error
            ' status, which lands in the Catch.
            Dim ResponseBytes As Byte() = Client.UploadData(url, "post", bytes)
            Dim WebResponse As String = Encoding.UTF8.GetString(ResponseBytes)
            Dim Setting As New JsonSerializerSettings
            Setting.NullValueHandling = NullValueHandling.Ignore
            Setting.MissingMemberHandling = MissingMemberHandling.Ignore
            Setting.DefaultValueHandling = DefaultValueHandling.Ignore
            Dim dssv As DataTable = JsonConvert.DeserializeObject(Of DataTable)(WebResponse, Setting)
            Return dssv
        Catch ex As Exception
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Sends the core_course_create_courses function to create one course (index 0) with the given
    ''' names, category and dates. It returns the parsed reply as a DataTable, or Nothing on
    ''' failure.
    ''' </summary>
    Public Function core_course_create_categories(urlHost As String, Token As String, shortname As String, fullname As String, categoryid As Integer, startdate As Date, enddate As Date) As DataTable
        Dim Client As New WebClient
        Dim User As New User
        ' Text values go into the query unescaped, so an '&', '#' or space in shortname or
        ' fullname changes how the server splits the query. Each Date becomes Unix seconds via
        ' DateTimeOffset, which reads a Local or Unspecified Date with the machine's offset and a
        ' Utc one with offset zero. For example, at UTC+7, 07:00 local gives the same second as
        ' 00:00 UTC.
        Dim url As String = String.Format(urlHost & "/webservice/rest/server.php?wsfunction=core_course_create_courses&wstoken={0}&moodlewsrestformat=json&lang=vn&courses[0][shortname]={1}&courses[0][fullname]={2}&courses[0][categoryid]={3}" + _
                                          "&courses[0][startdate]={4}&courses[0][enddate]={5}", Token, shortname, fullname, categoryid, New DateTimeOffset(startdate).ToUnixTimeSeconds(), New DateTimeOffset(enddate).ToUnixTimeSeconds())
        Try

            Client.Headers("content-type") = "application/json"
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject("", Formatting.Indented))
            Dim ResponseBytes As Byte() = Client.UploadData(url, "post", bytes)
            Dim WebResponse As String = Encoding.UTF8.GetString(ResponseBytes)
            Dim Setting As New JsonSerializerSettings
            Setting.NullValueHandling = NullValueHandling.Ignore
            Setting.MissingMemberHandling = MissingMemberHandling.Ignore
            Setting.DefaultValueHandling = DefaultValueHandling.Ignore
            Dim dssv As DataTable = JsonConvert.DeserializeObject(Of DataTable)(WebResponse, Setting)
            Return dssv
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Deletes one course, passed as element 0 of the courseids array, and returns the server's raw
    ''' JSON text. Failure gives Nothing, so callers must check for it before reading the text.
    ''' </summary>
    Public Function core_course_delete_courses(urlHost As String, Token As String, courseids As Integer) As String
        Dim Client As New WebClient
        Dim User As New User
        Dim url As String = String.Format(urlHost & "/webservice/rest/server.php?wsfunction=core_course_delete_courses&wstoken={0}&moodlewsrestformat=json&courseids[0]={1}", Token, courseids)
        Try

            Client.Headers("content-type") = "application/json"
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject("", Formatting.Indented))
            Dim ResponseBytes As Byte() = Client.UploadData(url, "post", bytes)
            Dim WebResponse As String = Encoding.UTF8.GetString(ResponseBytes)
            Return WebResponse

        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Sends core_course_create_categories for one category named name under the category id
    ''' parent. It returns the parsed reply, or Nothing on failure.
    ''' </summary>
    Public Function core_course_create_courses(urlHost As String, Token As String, name As String, parent As Integer) As DataTable
        Dim Client As New WebClient
        Dim User As New User
        Dim url As String = String.Format(urlHost & "/webservice/rest/server.php?wsfunction=core_course_create_categories&wstoken={0}&moodlewsrestformat=json&categories[0][name]={1}&categories[0][parent]={2}", Token, name, parent)
        Try

            Client.Headers("content-type") = "application/json"
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject("", Formatting.Indented))
            Dim ResponseBytes As Byte() = Client.UploadData(url, "post", bytes)
            Dim WebResponse As String = Encoding.UTF8.GetString(ResponseBytes)
            Dim Setting As New JsonSerializerSettings
            Setting.NullValueHandling = NullValueHandling.Ignore
            Setting.MissingMemberHandling = MissingMemberHandling.Ignore
            Setting.DefaultValueHandling = DefaultValueHandling.Ignore
            Dim dssv As DataTable = JsonConvert.DeserializeObject(Of DataTable)(WebResponse, Setting)
            Return dssv
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Lists the courses of one category by sending id as the value for field=category. Only each
    ''' course's id and fullname reach the returned table.
    ''' </summary>
    Public Function core_course_get_courses_by_field(urlHost As String, Token As String, id As String) As DataTable
        Dim Client As New WebClient
        Dim User As New User
        Dim url As String = String.Format(urlHost & "/webservice/rest/server.php?wsfunction=core_course_get_courses_by_field&wstoken={0}&moodlewsrestformat=json&field=category&value={1}", Token, id)
        Try

            Client.Headers("content-type") = "application/json"
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject("", Formatting.Indented))
            Dim ResponseBytes As Byte() = Client.UploadData(url, "post", bytes)
            Dim WebResponse As String = Encoding.UTF8.GetString(ResponseBytes)
            Dim Setting As New JsonSerializerSettings
            Setting.NullValueHandling = NullValueHandling.Ignore
            Setting.MissingMemberHandling = MissingMemberHandling.Ignore
            Setting.DefaultValueHandling = DefaultValueHandling.Ignore

            ' JObject.Parse needs the reply to be a JSON object; an array or non-JSON reply throws
            ' and the method returns Nothing.
            Dim obj As Newtonsoft.Json.Linq.JObject =
          Newtonsoft.Json.Linq.JObject.Parse(WebResponse)
            ' Swapping every double quote for a single quote still parses, because Json.NET
            ' accepts single-quoted names and strings.
            Dim str As String = obj.ToString().Replace("""", "'")
            Dim Result As objSON = JsonConvert.DeserializeObject(Of objSON)(str)

            Dim table As New DataTable()
            ' The column is named ID while rows write "id"; DataRow lookup falls back to a
            ' case-insensitive match, so both name this column. course.id arrives as text and is
            ' converted to Int32 on assignment: "12" stores 12, and a non-numeric id throws into
            ' the Catch.
            table.Columns.Add("ID", GetType(Int32))
            table.Columns.Add("fullname", GetType(String))
            ' If the reply has no courses array, Result.courses is Nothing and the loop throws, so
            ' the caller gets Nothing rather than an empty table.
            For Each course As UniLibrary.Courses In Result.courses

                Dim rows As DataRow = table.NewRow()
                rows("id") = course.id
                rows("fullname") = course.fullname
                table.Rows.Add(rows)
            Next
            ' AcceptChanges marks the added rows as Unchanged, so the returned table reports no
            ' pending changes.
            table.AcceptChanges()
            Return table
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Enrols one user in one course with the given role and returns the server's raw reply. On
    ''' failure it returns the exception message instead, so both outcomes arrive as plain strings.
    ''' </summary>
    Public Function enrol_manual_enrol_users(urlHost As String, Token As String, roleid As Integer, userid As Integer, courseid As Integer) As String
        Dim Client As New WebClient
        Dim User As New User
        Dim url As String = String.Format(urlHost & "/webservice/rest/server.php?wsfunction=enrol_manual_enrol_users&moodlewsrestformat=json&wstoken={0}&enrolments[0][roleid]={1}&enrolments[0][userid]={2}&enrolments[0][courseid]={3}", Token, roleid, userid, courseid)
        Try

            Client.Headers("content-type") = "application/json"
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject("", Formatting.Indented))
            Dim ResponseBytes As Byte() = Client.UploadData(url, "post", bytes)
            Dim WebResponse As String = Encoding.UTF8.GetString(ResponseBytes)
            Return WebResponse

        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' Follows enrol_manual_enrol_users with the unenrol function, the same three enrolment fields
    ''' and the same string-on-failure rule.
    ''' </summary>
    Public Function enrol_manual_unenrol_users(urlHost As String, Token As String, roleid As Integer, userid As Integer, courseid As Integer) As String
        Dim Client As New WebClient
        Dim User As New User
        Dim url As String = String.Format(urlHost & "/webservice/rest/server.php?wsfunction=enrol_manual_unenrol_users&moodlewsrestformat=json&wstoken={0}&enrolments[0][roleid]={1}&enrolments[0][userid]={2}&enrolments[0][courseid]={3}", Token, roleid, userid, courseid)
        Try

            Client.Headers("content-type") = "application/json"
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject("", Formatting.Indented))
            Dim ResponseBytes As Byte() = Client.UploadData(url, "post", bytes)
            Dim WebResponse As String = Encoding.UTF8.GetString(ResponseBytes)
            Return WebResponse

        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

End Class
Public Class Account
    Public Property warnings As String
    Public Property courses As String

End Class

Public Class Courses
    Public Property id As String
    Public Property fullname As String
End Class
''' <summary>
''' Shape used to read the courses-by-field reply: only its courses list is bound, and each
''' element's id stays a string until the table converts it.
''' </summary>
Public Class objSON
    Public Property courses As List(Of Courses)
End Class
