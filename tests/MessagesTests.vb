Imports System.Net
Imports System.Net.Sockets
Imports GarviLin.UniLibrary
Imports Newtonsoft.Json.Linq
Imports Xunit

''' <summary>
''' One of the Python stand-ins under stubs/ (UNISTUDENT_ROOT names the repository), started on a free
''' port of 127.0.0.1 for one test and stopped after it.
''' </summary>
Public Class StandIn
    Implements IDisposable
    ''' <summary>
    ''' The port is found once in the constructor; the script gets it as its first argument, and Url
    ''' is built from it.
    ''' </summary>
    Public ReadOnly Port As Integer
    ''' <summary>
    ''' This is a new temporary folder for each instance. It is the script's working directory and
    ''' is deleted in Dispose.
    ''' </summary>
    Public ReadOnly Folder As String
    Private ReadOnly mProcess As Process

    Public Sub New(ByVal Script As String, ParamArray Args() As String)
        Dim sRoot As String = Environment.GetEnvironmentVariable("UNISTUDENT_ROOT")
        If String.IsNullOrEmpty(sRoot) Then Throw New InvalidOperationException("UNISTUDENT_ROOT is not set (scripts/test.sh sets it)")
        ' Port 0 makes the system pick a free loopback port. The listener is stopped again so the
        ' script can bind that port.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Port = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        ' The "N" format gives the GUID without dashes, so each instance has its own folder name.
        Folder = IO.Path.Combine(IO.Path.GetTempPath(), "standin-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(Folder)
        ' The script path is quoted so a root containing spaces still works; the port and any
        ' extra arguments follow, separated by spaces.
        Dim psi As New ProcessStartInfo("python3", """" & IO.Path.Combine(sRoot, Script) & """ " & Port & " " & String.Join(" ", Args)) With {
            .UseShellExecute = False, .WorkingDirectory = Folder, .RedirectStandardOutput = True, .RedirectStandardError = True}
        mProcess = Process.Start(psi)
        Dim sw = Stopwatch.StartNew()
        ' The loop tries to connect every 100 ms. The first connection that succeeds means the
        ' script is listening.
        Do
            Try
                Using c As New TcpClient()
                    c.Connect(IPAddress.Loopback, Port)
                    Exit Do
                End Using
            Catch ex As SocketException
                ' It gives up after 15 s, or at once if the process has already exited, naming the
                ' script in the error.
                If sw.ElapsedMilliseconds > 15000 OrElse mProcess.HasExited Then Throw New InvalidOperationException("stand-in did not start: " & Script)
                Threading.Thread.Sleep(100)
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' There is no trailing slash, so every path passed to GetJson starts with "/".
    ''' </summary>
    Public ReadOnly Property Url As String
        Get
            Return "http://127.0.0.1:" & Port
        End Get
    End Property

    ''' <summary>
    ''' This sends a GET to Url plus Path and decodes the reply as UTF-8, so Vietnamese text
    ''' survives before it is parsed.
    ''' </summary>
    Public Function GetJson(ByVal Path As String) As JToken
        Using wc As New WebClient With {.Encoding = Text.Encoding.UTF8}
            Return JToken.Parse(wc.DownloadString(Url & Path))
        End Using
    End Function

    ''' <summary>
    ''' The process is killed if it is still running, then given up to 5 s to exit. Errors here and
    ''' in the folder delete are swallowed so that Dispose never replaces a test's own failure.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            If Not mProcess.HasExited Then mProcess.Kill()
            mProcess.WaitForExit(5000)
        Catch ex As Exception
        End Try
        mProcess.Dispose()
        Try
            IO.Directory.Delete(Folder, True)
        Catch ex As Exception
        End Try
    End Sub
End Class

''' <summary>Closes the plain message boxes (MsgBox) the library shows, and counts them.</summary>
Public Class MsgBoxes
    Implements IDisposable
    ''' <summary>
    ''' This counts the boxes closed since the constructor; the tests compare it against an exact
    ''' number.
    ''' </summary>
    Public Count As Integer
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread. A modal box pumps messages, so the timer still
    ''' fires while the box is open and can close it.
    ''' </summary>
    Private ReadOnly mTimer As New Timer With {.Interval = 50}

    Public Sub New()
        AddHandler mTimer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        ' Boxes are matched by a type name containing
                                        ' "MessageBox", not by a reference to a known type.
                                        If f.Visible AndAlso f.GetType().Name.Contains("MessageBox") Then
                                            Count += 1
                                            f.Close()
                                        End If
                                    Next
                                End Sub
        mTimer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Stop()
        mTimer.Dispose()
    End Sub
End Class

Public Class PushNotificationTests
    ''' <summary>
    ''' The path is relative to the folder that UNISTUDENT_ROOT names; StandIn joins the two.
    ''' </summary>
    Private Const Script As String = "stubs/NotificationService/notification_service.py"

    ''' <summary>What the service kept for a path, once it holds at least Min entries (the posts are asynchronous).</summary>
    Friend Shared Function Received(ByVal svc As StandIn, ByVal Path As String, Optional ByVal Min As Integer = 1) As JArray
        ' The loop polls the script's record every 100 ms until Min entries arrive or 10 s pass.
        ' After the timeout it returns whatever it holds, so the caller's assertion fails rather
        ' than this loop hanging.
        Dim sw = Stopwatch.StartNew()
        Do
            Dim a As JArray = svc.GetJson("/received?path=" & Path)
            If a.Count >= Min OrElse sw.ElapsedMilliseconds > 10000 Then Return a
            Threading.Thread.Sleep(100)
        Loop
    End Function

    ''' <summary>
    ''' This builds two messages that differ only in student, ID and greeting; ToUser carries the
    ''' student code.
    ''' </summary>
    Private Shared Function Messages() As List(Of GarviLin.UniLibrary.Entity.Message)
        Dim lst As New List(Of GarviLin.UniLibrary.Entity.Message)
        For Each sv In {New With {.ID = "1", .Ma = "SV001", .Ten = "Nguyễn Văn An"}, New With {.ID = "2", .Ma = "SV002", .Ten = "Trần Thị Bình"}}
            lst.Add(New GarviLin.UniLibrary.Entity.Message With {.Code = "CDTN", .UserName = "admin", .Title = "Lịch thi",
                    .Content = "Chào " & sv.Ten & ", lịch thi học kỳ I đã có.", .FromUser = "admin", .ToUser = sv.Ma, .ID_sv = sv.ID, .SendDate = Now})
        Next
        Return lst
    End Function

    <Fact>
    Public Sub Text_messages_reach_the_service()
        Using svc As New StandIn(Script)
            Assert.True(New PushNotification().postDataSendTinNhan(svc.Url, Messages()))
            Dim got As JArray = Received(svc, "/TinNhan/SendMany")
            Assert.Single(got)
            Assert.True(CBool(got(0)("accepted")))
            Assert.Equal({"SV001", "SV002"}, got(0)("body").Select(Function(m) CStr(m("ToUser"))).ToArray())
            Assert.Equal("Chào Trần Thị Bình, lịch thi học kỳ I đã có.", CStr(got(0)("body")(1)("Content")))
        End Using
    End Sub

    <Fact>
    Public Sub Notifications_reach_the_service()
        Using svc As New StandIn(Script)
            ' The two notifications differ only in student; the body's order is checked against
            ' this list.
            Dim lst As New List(Of NotificationModel) From {
                New NotificationModel With {.Ma_truong = "CDTN", .ID_sv = "1", .Ma_sv = "SV001", .Tieu_de = "Học phí", .Noi_dung = "Hạn nộp học phí 30/12"},
                New NotificationModel With {.Ma_truong = "CDTN", .ID_sv = "2", .Ma_sv = "SV002", .Tieu_de = "Học phí", .Noi_dung = "Hạn nộp học phí 30/12"}}
            Assert.True(New PushNotification().postDataSendNotification(svc.Url, lst))
            Dim got As JArray = Received(svc, "/Push/SendNotification")
            Assert.True(CBool(got(0)("accepted")))
            Assert.Equal({"SV001", "SV002"}, got(0)("body").Select(Function(m) CStr(m("Ma_sv"))).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub Token_and_plain_notification_reach_the_service()
        Using svc As New StandIn(Script)
            Dim p As New PushNotification()
            ' The token is expected to be 32 lowercase hex characters.
            Dim token As String = p.getToken(svc.Url)
            Assert.Matches("^[0-9a-f]{32}$", token)
            Dim dulieu As New Dictionary(Of String, Object) From {{"Ma_sv", "SV001"}, {"Noi_dung", "Chào An"}}
            Dim reply As String = p.SendNotification(svc.Url & "/Notification/Send", dulieu)
            Assert.Contains("""success"": true", reply)
            Dim got As JArray = Received(svc, "/Notification/Send")
            Assert.Equal("Chào An", CStr(got(0)("body")("Noi_dung")))
        End Using
    End Sub

    <Fact>
    Public Sub Account_mail_is_written_to_the_pickup_folder()
        ' Mail is written as .eml files into this folder. Counting the files first makes the check
        ' hold even when earlier runs left mail behind.
        Dim sFolder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "mail")
        Dim before As Integer = If(IO.Directory.Exists(sFolder), IO.Directory.GetFiles(sFolder, "*.eml").Length, 0)
        Call New PushNotification().SendEmailToUser("Lê Văn Cường", "cuong@college.example", "cuong", "Mk@12345")
        Dim files = IO.Directory.GetFiles(sFolder, "*.eml")
        Assert.Equal(before + 1, files.Length)
        ' At least one file must carry both the recipient and the sender headers.
        Assert.Contains(files, Function(f) IO.File.ReadAllText(f).Contains("To: cuong@college.example") AndAlso IO.File.ReadAllText(f).Contains("From: admin@mailer.example"))
    End Sub

    <Fact>
    Public Sub A_malformed_address_throws_before_anything_is_sent()
        Using boxes As New MsgBoxes()
            ' The malformed address throws before any request is made. MsgBoxes staying at 0 shows
            ' the exception is not caught and turned into a box.
            Assert.Throws(Of UriFormatException)(Function() New PushNotification().postDataSendTinNhan("không phải địa chỉ", Messages()))
            ' An address with a space instead of a colon fails the same way, even with an empty
            ' list.
            Assert.Throws(Of UriFormatException)(Function() New PushNotification().postDataSendNotification("127.0.0.1 8080", New List(Of NotificationModel)))
            Assert.Equal(0, boxes.Count)
        End Using
    End Sub

    <Fact>
    Public Sub An_unreachable_service_shows_a_message()
        Using boxes As New MsgBoxes()
            Dim lst As New List(Of NotificationModel) From {New NotificationModel With {.Ma_sv = "SV001", .Noi_dung = "Chào An"}}
            ' Nothing answers on this address, so the call returns False and exactly one box
            ' reports the failure.
            Assert.False(New PushNotification().postDataSendNotification("http://127.0.0.1:9", lst))
            Assert.Equal(1, boxes.Count)
        End Using
    End Sub

    ''' <summary>The payment portal's address is written in the code and stays; unreachable, its calls answer empty.</summary>
    <Fact>
    Public Sub Payment_portal_calls_answer_empty_when_the_portal_cannot_be_reached()
        Dim p As New PushNotification()
        Assert.Equal("", p.CheckMaDonViSuDung("CDTN"))
        Assert.False(p.CheckConfirmVietelPay("VTP", "CDTN", "1"))
        Dim code As String = "", msg As String = ""
        ' code and msg are ByRef outputs. Unreachable, the call gives an empty table and leaves
        ' code empty.
        Assert.Equal(0, p.inquiryToVietinBank("ICB", "CDTN", "1", "0123456789", "01/12/2026", "14/12/2026", code, msg).Rows.Count)
        Assert.Equal("", code)
    End Sub

    <Fact>
    Public Sub A_refused_login_shows_a_message_and_the_messages_are_refused()
        ' The extra arguments make the script refuse the library's login, so sending stops at the
        ' login step.
        Using svc As New StandIn(Script, "--password", "khac"), boxes As New MsgBoxes()
            Assert.False(New PushNotification().postDataSendTinNhan(svc.Url, Messages()))
            Assert.Equal(1, boxes.Count)
            ' Nothing is recorded for the send path, which shows the messages were never posted
            ' after the refused login.
            Assert.Empty(svc.GetJson("/received?path=/TinNhan/SendMany"))
            ' The login attempt is still recorded, marked as not accepted.
            Assert.False(CBool(svc.GetJson("/received?path=/Account/LoginToken")(0)("accepted")))
        End Using
    End Sub
End Class

Public Class MoodleTests
    Private Const Script As String = "stubs/Moodle/moodle_stub.py"

    Private Shared Function Token(ByVal moodle As StandIn) As String
        Return New MoodleIntegrationUser().getToken(moodle.Url, "admin", "Moodle@2026")
    End Function

    ''' <summary>
    ''' The username and idnumber are the student code; the email is derived from the lowercased
    ''' code.
    ''' </summary>
    Private Shared Function NewUser(ByVal Ma_sv As String, ByVal Ho As String, ByVal Ten As String) As User
        Return New User With {.username = Ma_sv, .password = "Sv@" & Ma_sv, .firstname = Ten, .lastname = Ho,
                              .email = Ma_sv.ToLower & "@student.example", .department = "CNTT K15", .idnumber = Ma_sv}
    End Function

    <Fact>
    Public Sub Token_for_the_account_and_none_for_a_wrong_password()
        Using moodle As New StandIn(Script)
            Assert.Matches("^[0-9a-f]{32}$", Token(moodle))
            Assert.True(String.IsNullOrEmpty(New MoodleIntegrationUser().getToken(moodle.Url, "admin", "sai")))
        End Using
    End Sub

    <Fact>
    Public Sub Users_are_created_found_grouped_and_deleted()
        Using moodle As New StandIn(Script)
            Dim t As String = Token(moodle)
            Dim mu As New MoodleIntegrationUser()
            ' Each created user comes back with its ID and an empty message when there is no
            ' error.
            Dim an As User = mu.core_user_create_users(moodle.Url, t, NewUser("SV001", "Nguyễn Văn", "An"))
            Dim binh As User = mu.core_user_create_users(moodle.Url, t, NewUser("SV002", "Trần Thị", "Bình"))
            Assert.Equal("", an.message)
            ' IDs increase in creation order, and the stored username is lowercased, for example
            ' "SV001" becomes "sv001".
            Assert.True(an.id > 0 AndAlso binh.id > an.id)
            Assert.Equal("sv001", an.username)

            ' The lookups find a user whether the code is given in upper or lower case.
            Assert.True(mu.CheckExistUser(moodle.Url, t, "SV002"))
            Assert.Equal(binh.id, mu.GetUserID(moodle.Url, t, "sv002"))
            Dim dt As DataTable = mu.core_user_get_users_by_field(moodle.Url, t, "SV001")
            Assert.Equal(1, dt.Rows.Count)
            Assert.Equal("Nguyễn Văn", dt.Rows(0)("lastname"))
            ' The returned table also gets a "Chon" column, which the grids use as a tick box.
            Assert.True(dt.Columns.Contains("Chon"))

            Assert.Null(mu.core_role_assign_roles(moodle.Url, t, an.id, 5))
            Assert.Contains("CNTT-K15", mu.core_cohort_create_cohorts(moodle.Url, t, "CNTT-K15", "Lớp CNTT K15", "Lớp công nghệ thông tin"))
            mu.core_cohort_add_cohort_members(moodle.Url, t, "CNTT-K15", "sv001")
            mu.core_cohort_add_cohort_members(moodle.Url, t, "CNTT-K15", "sv002")
            Dim state As JToken = moodle.GetJson("/stub/state")
            Assert.Equal(2, state("cohort_members").Count())
            Assert.Contains(state("role_assignments"), Function(r) CInt(r("userid")) = an.id AndAlso CInt(r("roleid")) = 5 AndAlso
                                                             r("contextlevel").ToString = "system" AndAlso r("instanceid").ToString = "0")

            ' The delete returns the raw reply text, which is the JSON literal null on success.
            Assert.Equal("null", mu.core_user_delete_users(moodle.Url, t, an.id))
            Assert.False(mu.CheckExistUser(moodle.Url, t, "sv001"))
            Assert.True(mu.CheckExistUser(moodle.Url, t, "sv002"))
        End Using
    End Sub

    <Fact>
    Public Sub User_calls_report_the_errors_they_meet()
        Using moodle As New StandIn(Script)
            Dim t As String = Token(moodle)
            Dim mu As New MoodleIntegrationUser()
            Assert.Equal("", mu.core_user_create_users(moodle.Url, t, NewUser("SV001", "Nguyễn Văn", "An")).message)
            ' The same user name twice: Moodle's error comes back in message.
            Assert.Equal("Invalid parameter value detected", mu.core_user_create_users(moodle.Url, t, NewUser("sv001", "Nguyễn Văn", "An")).message)
            ' A wrong token: nothing is found.
            Assert.Null(mu.core_user_get_users_by_field(moodle.Url, "sai", "SV001"))
            Assert.False(mu.CheckExistUser(moodle.Url, "sai", "sv001"))
            ' With a bad token, GetUserID gives 0 rather than Nothing or an error.
            Assert.Equal(0, mu.GetUserID(moodle.Url, "sai", "sv001"))
            Assert.Contains("invalidtoken", mu.core_cohort_create_cohorts(moodle.Url, "sai", "L1", "Lớp 1", ""))
            ' A brace in the address breaks the format string before the request.
            Assert.Throws(Of FormatException)(Function() mu.GetUserID(moodle.Url & "/{x}", t, "sv001"))
        End Using
        ' No server: the failure is reported, not thrown.
        Dim mu2 As New MoodleIntegrationUser()
        ' With no server, the failure text comes back in message, and the delete's reply is
        ' non-empty.
        Assert.False(String.IsNullOrEmpty(mu2.core_user_create_users("http://127.0.0.1:9", "x", NewUser("SV009", "Lê", "Chi")).message))
        Assert.False(String.IsNullOrEmpty(mu2.core_user_delete_users("http://127.0.0.1:9", "x", 1)))
    End Sub

    <Fact>
    Public Sub Categories_courses_and_enrolments_are_kept()
        Using moodle As New StandIn(Script)
            Dim t As String = Token(moodle)
            Dim mc As New MoodleIntegrationCourse()
            Dim mu As New MoodleIntegrationUser()
            ' core_course_create_courses(name, parent) makes a category, core_course_create_categories(...) a course.
            Dim cat As DataTable = mc.core_course_create_courses(moodle.Url, t, "Khoa Công nghệ thông tin", 0)
            Dim catID As Integer = CInt(cat.Rows(0)("id"))
            Dim sub1 As DataTable = mc.core_course_create_courses(moodle.Url, t, "Học kỳ I 2026-2027", catID)
            Dim cats As DataTable = mc.core_course_get_categories(moodle.Url, t)
            Assert.Equal(3, cats.Rows.Count)
            Assert.Contains(cats.Rows.Cast(Of DataRow), Function(r) r("name").ToString = "Học kỳ I 2026-2027" AndAlso CInt(r("parent")) = catID)

            Dim c1 As DataTable = mc.core_course_create_categories(moodle.Url, t, "CSDL-K15", "Cơ sở dữ liệu", catID, #9/1/2026#, #1/15/2027#)
            Dim c2 As DataTable = mc.core_course_create_categories(moodle.Url, t, "LTW-K15", "Lập trình web", catID, #9/1/2026#, #1/15/2027#)
            Assert.Equal("CSDL-K15", c1.Rows(0)("shortname"))
            Dim courses As DataTable = mc.core_course_get_courses_by_field(moodle.Url, t, catID.ToString)
            Assert.Equal({"Cơ sở dữ liệu", "Lập trình web"}, courses.Rows.Cast(Of DataRow).Select(Function(r) r("fullname").ToString).ToArray())
            Dim state As JToken = moodle.GetJson("/stub/state")
            Assert.Equal(New DateTimeOffset(#9/1/2026#).ToUnixTimeSeconds(), CLng(state("courses")(0)("startdate")))

            Dim an As Integer = mu.core_user_create_users(moodle.Url, t, NewUser("SV001", "Nguyễn Văn", "An")).id
            Dim binh As Integer = mu.core_user_create_users(moodle.Url, t, NewUser("SV002", "Trần Thị", "Bình")).id
            ' The courses come back in creation order, so row 0 is the first course created; its
            ' ID sits in the "ID" column.
            Dim csdl As Integer = CInt(courses.Rows(0)("ID"))
            Assert.Equal("null", mc.enrol_manual_enrol_users(moodle.Url, t, 5, an, csdl))
            Assert.Equal("null", mc.enrol_manual_enrol_users(moodle.Url, t, 5, binh, csdl))
            Assert.Equal(2, moodle.GetJson("/stub/state")("enrolments").Count())
            Assert.Equal("null", mc.enrol_manual_unenrol_users(moodle.Url, t, 5, binh, csdl))
            Assert.Equal(binh, 0 + mu.GetUserID(moodle.Url, t, "sv002"))
            Assert.Single(moodle.GetJson("/stub/state")("enrolments"))

            ' Deleting the course also drops its remaining enrolment, and one course is left in
            ' the category.
            Assert.Contains("""warnings"": []", mc.core_course_delete_courses(moodle.Url, t, csdl))
            Assert.Equal(1, mc.core_course_get_courses_by_field(moodle.Url, t, catID.ToString).Rows.Count)
            Assert.Empty(moodle.GetJson("/stub/state")("enrolments"))
        End Using
    End Sub

    <Fact>
    Public Sub Course_calls_report_the_errors_they_meet()
        Using moodle As New StandIn(Script)
            Dim t As String = Token(moodle)
            Dim mc As New MoodleIntegrationCourse()
            Assert.NotNull(mc.core_course_create_categories(moodle.Url, t, "CSDL", "Cơ sở dữ liệu", 1, #9/1/2026#, #1/15/2027#))
            ' The same short name twice, an unknown category, an end before the start: no table.
            Assert.Null(mc.core_course_create_categories(moodle.Url, t, "CSDL", "Cơ sở dữ liệu", 1, #9/1/2026#, #1/15/2027#))
            Assert.Null(mc.core_course_create_categories(moodle.Url, t, "LTW", "Lập trình web", 999, #9/1/2026#, #1/15/2027#))
            Assert.Null(mc.core_course_create_categories(moodle.Url, t, "LTW", "Lập trình web", 1, #9/1/2026#, #1/15/2026#))
            Assert.Null(mc.core_course_create_courses(moodle.Url, t, "Khoa", 999))
            Assert.Null(mc.core_course_get_categories(moodle.Url, "sai"))
            ' An unknown category gives an empty table, while a bad token on the next line gives
            ' Nothing.
            Assert.Equal(0, mc.core_course_get_courses_by_field(moodle.Url, t, "999").Rows.Count)
            Assert.Null(mc.core_course_get_courses_by_field(moodle.Url, "sai", "1"))
            Assert.Contains("invalidrecord", mc.enrol_manual_enrol_users(moodle.Url, t, 5, 999, 1))
            Assert.Contains("unknowncourseidnumber", mc.core_course_delete_courses(moodle.Url, t, 999))
        End Using
        ' With no server, the category call gives Nothing and the enrol call gives non-empty
        ' failure text.
        Assert.Null(New MoodleIntegrationCourse().core_course_get_categories("http://127.0.0.1:9", "x"))
        Assert.False(String.IsNullOrEmpty(New MoodleIntegrationCourse().enrol_manual_enrol_users("http://127.0.0.1:9", "x", 5, 1, 1)))
    End Sub

    Private Shared Sub Grade(ByVal moodle As StandIn, ByVal courseid As Integer, ByVal userid As Integer, ByVal itemname As String, ByVal mark As String)
        Using wc As New WebClient
            wc.UploadString(moodle.Url & "/stub/grade?courseid=" & courseid & "&userid=" & userid & "&itemname=" & Uri.EscapeDataString(itemname) & "&grade=" & mark, "")
        End Using
    End Sub

    <Fact>
    Public Sub Grades_fill_the_students_table()
        Using moodle As New StandIn(Script)
            Dim t As String = Token(moodle)
            Dim mu As New MoodleIntegrationUser()
            Dim mc As New MoodleIntegrationCourse()
            Dim an As Integer = mu.core_user_create_users(moodle.Url, t, NewUser("SV001", "Nguyễn Văn", "An")).id
            Dim binh As Integer = mu.core_user_create_users(moodle.Url, t, NewUser("SV002", "Trần Thị", "Bình")).id
            Dim course As Integer = CInt(mc.core_course_create_categories(moodle.Url, t, "CSDL", "Cơ sở dữ liệu", 1, #9/1/2026#, #1/15/2027#).Rows(0)("id"))
            mc.enrol_manual_enrol_users(moodle.Url, t, 5, an, course)
            mc.enrol_manual_enrol_users(moodle.Url, t, 5, binh, course)
            ' Two students get both items; the third, added below, is enrolled with no marks.
            Grade(moodle, course, an, "Giữa kỳ", "7.5")
            Grade(moodle, course, an, "Cuối kỳ", "8")
            Grade(moodle, course, binh, "Giữa kỳ", "6")
            Grade(moodle, course, binh, "Cuối kỳ", "9")
            ' Cường has no mark yet.
            Dim cuong As Integer = mu.core_user_create_users(moodle.Url, t, NewUser("SV003", "Lê Văn", "Cường")).id
            mc.enrol_manual_enrol_users(moodle.Url, t, 5, cuong, course)

            ' The caller's table gives each row's user ID. The report adds one "DiemTP" plus item
            ' ID column per grade item, and a "TongDiem" column, to this same table.
            Dim dt As New DataTable
            dt.Columns.Add("ID", GetType(Integer))
            dt.Columns.Add("Ho_ten")
            dt.Rows.Add(an, "Nguyễn Văn An")
            dt.Rows.Add(binh, "Trần Thị Bình")
            dt.Rows.Add(cuong, "Lê Văn Cường")
            Dim items As List(Of Gradeitems) = Nothing
            ' items is ByRef and is filled with the course's grade items; the same table object is
            ' returned.
            Dim result As DataTable = New MoodleIntegrationReport().gradereport_user_get_grade_items(moodle.Url, t, course.ToString, dt, items)
            Assert.Same(dt, result)
            ' The list also holds items of other types, so only the manual ones are matched to the
            ' posted marks.
            Dim manual = items.Where(Function(g) g.itemtype = "manual").ToList()
            Assert.Equal({"Giữa kỳ", "Cuối kỳ"}, manual.Select(Function(g) g.itemname).ToArray())
            Assert.Equal(7.5, CDbl(dt.Rows(0)("DiemTP" & manual(0).id)))
            Assert.Equal(9.0, CDbl(dt.Rows(1)("DiemTP" & manual(1).id)))
            ' TongDiem is the sum of the manual marks: 7.5 + 8 = 15.5 for the first row, and 6 + 9
            ' = 15 for the second.
            Assert.Equal(15.5, CDbl(dt.Rows(0)("TongDiem")))
            Assert.Equal(15.0, CDbl(dt.Rows(1)("TongDiem")))
            ' A student with no marks gets DBNull in both the item column and the total, not 0.
            Assert.True(IsDBNull(dt.Rows(2)("TongDiem")) AndAlso IsDBNull(dt.Rows(2)("DiemTP" & manual(0).id)))
            ' Whatever filter the method uses, the view is left unfiltered afterward.
            Assert.Equal("", dt.DefaultView.RowFilter)
        End Using
    End Sub

    ''' <summary>A name with an apostrophe still gets its marks, and a second call on the same table takes the new mark.</summary>
    <Fact>
    Public Sub Grades_fill_a_name_with_an_apostrophe_and_a_second_call_refreshes_them()
        Using moodle As New StandIn(Script)
            Dim t As String = Token(moodle)
            ' The apostrophe in the last name must not stop the row from being matched.
            Dim sv As Integer = New MoodleIntegrationUser().core_user_create_users(moodle.Url, t, NewUser("SV004", "O'Neil", "Anh")).id
            Dim mc As New MoodleIntegrationCourse()
            Dim course As Integer = CInt(mc.core_course_create_categories(moodle.Url, t, "CSDL", "Cơ sở dữ liệu", 1, #9/1/2026#, #1/15/2027#).Rows(0)("id"))
            mc.enrol_manual_enrol_users(moodle.Url, t, 5, sv, course)
            Grade(moodle, course, sv, "Giữa kỳ", "7")
            Dim dt As New DataTable
            dt.Columns.Add("ID", GetType(Integer))
            dt.Rows.Add(sv)
            Dim items As List(Of Gradeitems) = Nothing
            Call New MoodleIntegrationReport().gradereport_user_get_grade_items(moodle.Url, t, course.ToString, dt, items)
            Dim col As String = "DiemTP" & items.First(Function(g) g.itemtype = "manual").id
            Assert.Equal(7.0, CDbl(dt.Rows(0)(col)))
            Grade(moodle, course, sv, "Giữa kỳ", "8.5")
            ' A second call on a table that already has the item columns overwrites the old mark
            ' (7 becomes 8.5) instead of failing on the existing column.
            Call New MoodleIntegrationReport().gradereport_user_get_grade_items(moodle.Url, t, course.ToString, dt, items)
            Assert.Equal(8.5, CDbl(dt.Rows(0)(col)))
        End Using
    End Sub

    <Fact>
    Public Sub Grades_leave_the_table_as_it_is_on_errors()
        Using moodle As New StandIn(Script)
            Dim t As String = Token(moodle)
            Dim items As List(Of Gradeitems) = Nothing
            ' No ID column: nothing is asked for.
            Dim dt As New DataTable
            dt.Columns.Add("Ma_sv")
            dt.Rows.Add("SV001")
            ' Without an ID column, the table keeps its single column and no request adds
            ' anything.
            Call New MoodleIntegrationReport().gradereport_user_get_grade_items(moodle.Url, t, "1", dt, items)
            Assert.Equal(1, dt.Columns.Count)
            ' An unknown course: the table comes back unchanged.
            Dim dt2 As New DataTable
            dt2.Columns.Add("ID", GetType(Integer))
            dt2.Rows.Add(5)
            ' An unknown course adds no column, and items, Nothing from the start, stays Nothing
            ' after both calls.
            Call New MoodleIntegrationReport().gradereport_user_get_grade_items(moodle.Url, t, "999", dt2, items)
            Assert.Equal(1, dt2.Columns.Count)
            Assert.Null(items)
        End Using
    End Sub
End Class

''' <summary>frmSendSMS on students entered in the test database, sending to the stand-ins.</summary>
Public Class SendSMSTests
    Private Const Script As String = "stubs/NotificationService/notification_service.py"

    Public Sub New()
        Db.Connect()
    End Sub

    ''' <summary>
    ''' This sets one system parameter row through bound parameters; the form reads these values
    ''' when it sends.
    ''' </summary>
    Private Shared Sub Tham_so(ByVal ID_tham_so As String, ByVal Gia_tri As String)
        GarviLin.Machine.UDB.ExecuteSQL("UPDATE htThamSoHeThong SET Gia_tri = @Gia_tri WHERE ID_tham_so = @ID_tham_so", "@Gia_tri", Gia_tri, "@ID_tham_so", ID_tham_so)
    End Sub

    ''' <summary>The students (Ma_sv, Ho_ten, Email, DeviceID) entered in svHoSoSinhVien, listed as the class screens list them.</summary>
    Private Shared Function Students(ByVal Prefix As String, ParamArray sv()() As Object) As DataView
        ' Deleting by prefix first lets each test rerun on a clean set of its own students.
        GarviLin.Machine.UDB.ExecuteSQL("DELETE FROM svHoSoSinhVien WHERE Ma_sv LIKE @Ma_sv", "@Ma_sv", Prefix & "%")
        For Each s In sv
            GarviLin.Machine.UDB.ExecuteSQL("INSERT INTO svHoSoSinhVien (Ma_sv, Ho_ten, Email, Dienthoai_canhan, DeviceID, Ngay_sinh) VALUES (@Ma_sv, @Ho_ten, @Email, @Dienthoai, @DeviceID, '2006-07-25')",
                                            "@Ma_sv", s(0), "@Ho_ten", s(1), "@Email", s(2), "@Dienthoai", "0912345678", "@DeviceID", s(3))
        Next
        ' DeviceID is not among the selected columns, so the DeviceID column that a test later
        ' queries on the table comes from the form. Ten_lop is the same constant for every row.
        Return GarviLin.Machine.UDB.SelectTable("SELECT ID_sv, Ma_sv, Ho_ten, Ngay_sinh, 'CNTT K15' AS Ten_lop, Dienthoai_canhan, Email FROM svHoSoSinhVien WHERE Ma_sv LIKE @Ma_sv ORDER BY Ma_sv",
                                                "@Ma_sv", Prefix & "%").DefaultView
    End Function

    ''' <summary>Opens frmSendSMS on the list and, once it shows, runs Steps on it, then closes it.</summary>
    Private Shared Sub Open(ByVal dv As DataView, ByVal Steps As Action(Of frmSendSMS))
        ' The default title set here is the Title that later shows up in the posted messages.
        Dim frm As New frmSendSMS With {.UserName = "admin", .Tieu_de_mac_dinh = "Lịch thi học kỳ I"}
        Dim err As Exception = Nothing
        ' ShowDialog blocks until the form closes, so the steps run from Shown. An exception is
        ' kept so the form still closes, then rethrown after the dialog returns, wrapped with the
        ' original inside.
        AddHandler frm.Shown, Sub()
                                  Try
                                      Steps(frm)
                                  Catch ex As Exception
                                      err = ex
                                  End Try
                                  frm.Close()
                              End Sub
        frm.ShowDialog(dv)
        If err IsNot Nothing Then Throw New Exception(err.Message, err)
    End Sub

    ''' <summary>
    ''' The search goes through nested controls and takes the first match; a missing name throws on
    ''' the empty array.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(ByVal frm As Form, ByVal Name As String) As T
        Return CType(frm.Controls.Find(Name, True)(0), T)
    End Function

    ''' <summary>
    ''' Toolbar buttons are looked up by name on the strip named "ToolStrip".
    ''' </summary>
    Private Shared Sub Click(ByVal frm As Form, ByVal Name As String)
        Find(Of ToolStrip)(frm, "ToolStrip").Items(Name).PerformClick()
    End Sub

    ''' <summary>
    ''' This counts .eml files whose text contains the address anywhere, and gives 0 when no mail
    ''' folder exists yet.
    ''' </summary>
    Private Shared Function Mails(ByVal Address As String) As Integer
        Dim sFolder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "mail")
        If Not IO.Directory.Exists(sFolder) Then Return 0
        Return IO.Directory.GetFiles(sFolder, "*.eml").Count(Function(f) IO.File.ReadAllText(f).Contains(Address))
    End Function

    <Fact>
    Public Sub Picked_students_get_the_message_by_app_and_by_mail()
        ' cmdViewData opens frmXemCacTruongDuLieu; Messages closes it and records that it was
        ' shown.
        Using svc As New StandIn(Script), msgs As New Messages("frmXemCacTruongDuLieu")
            Tham_so("URL_API", svc.Url)
            Tham_so("Ma_truong_API", "CDTN")
            Tham_so("From_email", "phongctsv@college.example")
            Dim dv As DataView = Students("SMSA", New Object() {"SMSA01", "Nguyễn Văn An", "an.smsa@student.example", 1},
                                          New Object() {"SMSA02", "Trần Thị Bình", "binh.smsa@student.example", DBNull.Value},
                                          New Object() {"SMSA03", "Lê Văn Cường", "cuong.smsa@student.example", DBNull.Value})
            Open(dv, Sub(frm)
                         ' The app users are marked; Cường is ticked and taken off the list.
                         Assert.Equal(1, dv.Table.Select("DeviceID = 1").Length)
                         Assert.Equal("SMSA01", dv.Table.Select("DeviceID = 1")(0)("Ma_sv"))
                         ' This ticks the third row's box in column 0; the delete button then
                         ' removes the ticked rows, leaving 2.
                         MainWindow.Bam_o_chon(Find(Of DataGridView)(frm, "grdDanhSachSinhVien"), 2, 0, True)
                         Click(frm, "cmdDelSinhVien")
                         Assert.Equal(2, dv.Count)
                         ' Bracketed column names are replaced per student with that row's values,
                         ' for example [Ho_ten] becomes the student's name.
                         Find(Of TextBox)(frm, "txtNoi_dung").Text = "Chào [Ho_ten], lớp [Ten_lop] thi ngày 20/12."
                         Find(Of CheckBox)(frm, "chkMessge").Checked = True
                         Find(Of CheckBox)(frm, "chkEmail").Checked = True
                         Click(frm, "cmdSMS")
                         Click(frm, "cmdViewData")
                     End Sub)
            ' The two notices must come in this order: the removal first, then the send.
            Assert.Equal({"Đã xóa dữ liệu thành công !", "Đã gửi đi thành công !"}, msgs.Texts.ToArray())
            Assert.Equal({"frmXemCacTruongDuLieu"}, msgs.Closed.ToArray())
            Dim sw = Stopwatch.StartNew()
            Dim got As JArray
            Do
                got = CType(svc.GetJson("/received?path=/TinNhan/SendMany"), JArray)
                If got.Count > 0 OrElse sw.ElapsedMilliseconds > 10000 Then Exit Do
                Threading.Thread.Sleep(100)
            Loop
            Assert.True(CBool(got(0)("accepted")))
            Dim body As JArray = CType(got(0)("body"), JArray)
            Assert.Equal({"SMSA01", "SMSA02"}, body.Select(Function(m) CStr(m("ToUser"))).ToArray())
            Assert.Equal("Chào Trần Thị Bình, lớp CNTT K15 thi ngày 20/12.", CStr(body(1)("Content")))
            ' Code is taken from the Ma_truong_API parameter set above.
            Assert.Equal("CDTN", CStr(body(0)("Code")))
            Assert.Equal("Lịch thi học kỳ I", CStr(body(0)("Title")))
            ' Each remaining student gets exactly one mail, and the removed student gets none.
            Assert.Equal(1, Mails("an.smsa@student.example"))
            Assert.Equal(1, Mails("binh.smsa@student.example"))
            Assert.Equal(0, Mails("cuong.smsa@student.example"))
        End Using
    End Sub

    <Fact>
    Public Sub Without_a_service_address_or_a_mail_address_nothing_is_sent()
        Using msgs As New Messages()
            Tham_so("URL_API", "")
            ' The first address has no "@" and the second is empty, so neither can be mailed.
            Dim dv As DataView = Students("SMSB", New Object() {"SMSB01", "Phạm Văn Dũng", "dung.smsb.student.example", DBNull.Value},
                                          New Object() {"SMSB02", "Hoàng Thị Em", "", DBNull.Value})
            Open(dv, Sub(frm)
                         Find(Of TextBox)(frm, "txtNoi_dung").Text = "Chào [Ho_ten] ([Ngay_sinh])"
                         Find(Of CheckBox)(frm, "chkMessge").Checked = True
                         Find(Of CheckBox)(frm, "chkEmail").Checked = True
                         Click(frm, "cmdSMS")
                     End Sub)
            ' The notice shows although nothing went out: the code does not check the address first.
            Assert.Equal({"Đã gửi đi thành công !"}, msgs.Texts.ToArray())
            Assert.Equal(0, Mails("dung.smsb.student.example"))
            ' The filled text is written back into a Noi_dung column of the view; the birth date
            ' comes out as day/month/year.
            Assert.Equal("Chào Phạm Văn Dũng (25/07/2006)", dv(0)("Noi_dung"))
        End Using
    End Sub

    <Fact>
    Public Sub An_empty_placeholder_is_left_empty_and_every_message_goes()
        ' MsgBoxes closes any plain box that sending might raise, so it cannot block the test.
        Using svc As New StandIn(Script), msgs As New Messages(), boxes As New MsgBoxes()
            Tham_so("URL_API", svc.Url)
            Dim dv As DataView = Students("SMSD", New Object() {"SMSD01", "Ngô Văn Khải", DBNull.Value, DBNull.Value},
                                          New Object() {"SMSD02", "Lý Thị Lan", "lan.smsd@student.example", DBNull.Value})
            Open(dv, Sub(frm)
                         Find(Of TextBox)(frm, "txtNoi_dung").Text = "Email: [Email]."
                         Find(Of CheckBox)(frm, "chkMessge").Checked = True
                         Click(frm, "cmdSMS")
                     End Sub)
            Assert.Equal({"Đã gửi đi thành công !"}, msgs.Texts.ToArray())
            Dim body As JArray = CType(PushNotificationTests.Received(svc, "/TinNhan/SendMany")(0)("body"), JArray)
            ' A NULL email becomes an empty replacement, and that student's message is still sent.
            Assert.Equal({"Email: .", "Email: lan.smsd@student.example."}, body.Select(Function(m) CStr(m("Content"))).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub The_fields_screen_lists_the_students()
        Dim dv As DataView = Students("SMSC", New Object() {"SMSC01", "Vũ Văn Giang", "giang@student.example", DBNull.Value},
                                      New Object() {"SMSC02", "Đỗ Thị Hoa", "hoa@student.example", DBNull.Value})
        ' The fields screen takes the view through its data member, not as a dialog argument.
        Using frm As New frmXemCacTruongDuLieu With {.data = dv}
            frm.Show()
            Application.DoEvents()
            Dim grd As DataGridView = CType(frm.Controls.Find("dgvDanhSach", True)(0), DataGridView)
            ' The grid's empty new-row placeholder is not counted.
            Assert.Equal(2, grd.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            Assert.True(grd.Columns.Contains("Ho_ten"))
            frm.Close()
        End Using
    End Sub
End Class
