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
    Public ReadOnly Port As Integer
    Public ReadOnly Folder As String
    Private ReadOnly mProcess As Process

    Public Sub New(ByVal Script As String, ParamArray Args() As String)
        Dim sRoot As String = Environment.GetEnvironmentVariable("UNISTUDENT_ROOT")
        If String.IsNullOrEmpty(sRoot) Then Throw New InvalidOperationException("UNISTUDENT_ROOT is not set (scripts/test.sh sets it)")
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Port = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Folder = IO.Path.Combine(IO.Path.GetTempPath(), "standin-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(Folder)
        Dim psi As New ProcessStartInfo("python3", """" & IO.Path.Combine(sRoot, Script) & """ " & Port & " " & String.Join(" ", Args)) With {
            .UseShellExecute = False, .WorkingDirectory = Folder, .RedirectStandardOutput = True, .RedirectStandardError = True}
        mProcess = Process.Start(psi)
        Dim sw = Stopwatch.StartNew()
        Do
            Try
                Using c As New TcpClient()
                    c.Connect(IPAddress.Loopback, Port)
                    Exit Do
                End Using
            Catch ex As SocketException
                If sw.ElapsedMilliseconds > 15000 OrElse mProcess.HasExited Then Throw New InvalidOperationException("stand-in did not start: " & Script)
                Threading.Thread.Sleep(100)
            End Try
        Loop
    End Sub

    Public ReadOnly Property Url As String
        Get
            Return "http://127.0.0.1:" & Port
        End Get
    End Property

    Public Function GetJson(ByVal Path As String) As JToken
        Using wc As New WebClient With {.Encoding = Text.Encoding.UTF8}
            Return JToken.Parse(wc.DownloadString(Url & Path))
        End Using
    End Function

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
    Public Count As Integer
    Private ReadOnly mTimer As New Timer With {.Interval = 50}

    Public Sub New()
        AddHandler mTimer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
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
    Private Const Script As String = "stubs/NotificationService/notification_service.py"

    ''' <summary>What the service kept for a path, once it holds at least Min entries (the posts are asynchronous).</summary>
    Private Shared Function Received(ByVal svc As StandIn, ByVal Path As String, Optional ByVal Min As Integer = 1) As JArray
        Dim sw = Stopwatch.StartNew()
        Do
            Dim a As JArray = svc.GetJson("/received?path=" & Path)
            If a.Count >= Min OrElse sw.ElapsedMilliseconds > 10000 Then Return a
            Threading.Thread.Sleep(100)
        Loop
    End Function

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
        Dim sFolder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "mail")
        Dim before As Integer = If(IO.Directory.Exists(sFolder), IO.Directory.GetFiles(sFolder, "*.eml").Length, 0)
        Call New PushNotification().SendEmailToUser("Lê Văn Cường", "cuong@college.example", "cuong", "Mk@12345")
        Dim files = IO.Directory.GetFiles(sFolder, "*.eml").OrderBy(Function(f) IO.File.GetLastWriteTimeUtc(f)).ToArray()
        Assert.Equal(before + 1, files.Length)
        Dim eml As String = IO.File.ReadAllText(files.Last())
        Assert.Contains("cuong@college.example", eml)
        Assert.Contains("admin@mailer.example", eml)
    End Sub

    <Fact>
    Public Sub A_malformed_address_throws_before_anything_is_sent()
        Using boxes As New MsgBoxes()
            Assert.Throws(Of UriFormatException)(Function() New PushNotification().postDataSendTinNhan("không phải địa chỉ", Messages()))
            Assert.Throws(Of UriFormatException)(Function() New PushNotification().postDataSendNotification("127.0.0.1 8080", New List(Of NotificationModel)))
            Assert.Equal(0, boxes.Count)
        End Using
    End Sub

    <Fact>
    Public Sub An_unreachable_service_shows_a_message()
        Using boxes As New MsgBoxes()
            Dim lst As New List(Of NotificationModel) From {New NotificationModel With {.Ma_sv = "SV001", .Noi_dung = "Chào An"}}
            Assert.True(New PushNotification().postDataSendNotification("http://127.0.0.1:9", lst))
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
        Assert.Equal(0, p.inquiryToVietinBank("ICB", "CDTN", "1", "0123456789", "01/12/2026", "14/12/2026", code, msg).Rows.Count)
        Assert.Equal("", code)
    End Sub

    <Fact>
    Public Sub A_refused_login_shows_a_message_and_the_messages_are_refused()
        Using svc As New StandIn(Script, "--password", "khac"), boxes As New MsgBoxes()
            Assert.True(New PushNotification().postDataSendTinNhan(svc.Url, Messages()))
            Assert.Equal(1, boxes.Count)
            Dim got As JArray = Received(svc, "/TinNhan/SendMany")
            Assert.Single(got)
            Assert.False(CBool(got(0)("accepted")))
            Assert.False(CBool(svc.GetJson("/received?path=/Account/LoginToken")(0)("accepted")))
        End Using
    End Sub
End Class

Public Class MoodleTests
    Private Const Script As String = "stubs/Moodle/moodle_stub.py"

    Private Shared Function Token(ByVal moodle As StandIn) As String
        Return New MoodleIntegrationUser().getToken(moodle.Url, "admin", "Moodle@2026")
    End Function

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
            Dim an As User = mu.core_user_create_users(moodle.Url, t, NewUser("SV001", "Nguyễn Văn", "An"))
            Dim binh As User = mu.core_user_create_users(moodle.Url, t, NewUser("SV002", "Trần Thị", "Bình"))
            Assert.Equal("", an.message)
            Assert.True(an.id > 0 AndAlso binh.id > an.id)
            Assert.Equal("sv001", an.username)

            Assert.True(mu.CheckExistUser(moodle.Url, t, "SV002"))
            Assert.Equal(binh.id, mu.GetUserID(moodle.Url, t, "sv002"))
            Dim dt As DataTable = mu.core_user_get_users_by_field(moodle.Url, t, "SV001")
            Assert.Equal(1, dt.Rows.Count)
            Assert.Equal("Nguyễn Văn", dt.Rows(0)("lastname"))
            Assert.True(dt.Columns.Contains("Chon"))

            Assert.Null(mu.core_role_assign_roles(moodle.Url, t, an.id, 5))
            Assert.Contains("CNTT-K15", mu.core_cohort_create_cohorts(moodle.Url, t, "CNTT-K15", "Lớp CNTT K15", "Lớp công nghệ thông tin"))
            mu.core_cohort_add_cohort_members(moodle.Url, t, "CNTT-K15", "sv001")
            mu.core_cohort_add_cohort_members(moodle.Url, t, "CNTT-K15", "sv002")
            Dim state As JToken = moodle.GetJson("/stub/state")
            Assert.Equal(2, state("cohort_members").Count())
            Assert.Contains(state("role_assignments"), Function(r) CInt(r("userid")) = an.id AndAlso CInt(r("roleid")) = 5)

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
            Assert.Equal(0, mu.GetUserID(moodle.Url, "sai", "sv001"))
            Assert.Contains("invalidtoken", mu.core_cohort_create_cohorts(moodle.Url, "sai", "L1", "Lớp 1", ""))
            ' A brace in the address breaks the format string before the request.
            Assert.Throws(Of FormatException)(Function() mu.GetUserID(moodle.Url & "/{x}", t, "sv001"))
        End Using
        ' No server: the failure is reported, not thrown.
        Dim mu2 As New MoodleIntegrationUser()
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
            Dim csdl As Integer = CInt(courses.Rows(0)("ID"))
            Assert.Equal("null", mc.enrol_manual_enrol_users(moodle.Url, t, 5, an, csdl))
            Assert.Equal("null", mc.enrol_manual_enrol_users(moodle.Url, t, 5, binh, csdl))
            Assert.Equal(2, moodle.GetJson("/stub/state")("enrolments").Count())
            Assert.Equal("null", mc.enrol_manual_unenrol_users(moodle.Url, t, 5, binh, csdl))
            Assert.Equal(binh, 0 + mu.GetUserID(moodle.Url, t, "sv002"))
            Assert.Single(moodle.GetJson("/stub/state")("enrolments"))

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
            Assert.Equal(0, mc.core_course_get_courses_by_field(moodle.Url, t, "999").Rows.Count)
            Assert.Null(mc.core_course_get_courses_by_field(moodle.Url, "sai", "1"))
            Assert.Contains("invalidrecord", mc.enrol_manual_enrol_users(moodle.Url, t, 5, 999, 1))
            Assert.Contains("unknowncourseidnumber", mc.core_course_delete_courses(moodle.Url, t, 999))
        End Using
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
            Grade(moodle, course, an, "Giữa kỳ", "7.5")
            Grade(moodle, course, an, "Cuối kỳ", "8")
            Grade(moodle, course, binh, "Giữa kỳ", "6")
            Grade(moodle, course, binh, "Cuối kỳ", "9")

            Dim dt As New DataTable
            dt.Columns.Add("ID", GetType(Integer))
            dt.Columns.Add("Ho_ten")
            dt.Rows.Add(an, "Nguyễn Văn An")
            dt.Rows.Add(binh, "Trần Thị Bình")
            Dim items As List(Of Gradeitems) = Nothing
            Dim result As DataTable = New MoodleIntegrationReport().gradereport_user_get_grade_items(moodle.Url, t, course.ToString, dt, items)
            Assert.Same(dt, result)
            Dim manual = items.Where(Function(g) g.itemtype = "manual").ToList()
            Assert.Equal({"Giữa kỳ", "Cuối kỳ"}, manual.Select(Function(g) g.itemname).ToArray())
            Assert.Equal(7.5, CDbl(dt.Rows(0)("DiemTP" & manual(0).id)))
            Assert.Equal(9.0, CDbl(dt.Rows(1)("DiemTP" & manual(1).id)))
            Assert.Equal(15.5, CDbl(dt.Rows(0)("TongDiem")))
            Assert.Equal(15.0, CDbl(dt.Rows(1)("TongDiem")))
            Assert.Equal("", dt.DefaultView.RowFilter)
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
            Call New MoodleIntegrationReport().gradereport_user_get_grade_items(moodle.Url, t, "1", dt, items)
            Assert.Equal(1, dt.Columns.Count)
            ' An unknown course: the table comes back unchanged.
            Dim dt2 As New DataTable
            dt2.Columns.Add("ID", GetType(Integer))
            dt2.Rows.Add(5)
            Call New MoodleIntegrationReport().gradereport_user_get_grade_items(moodle.Url, t, "999", dt2, items)
            Assert.Equal(1, dt2.Columns.Count)
            Assert.Null(items)
        End Using
    End Sub
End Class
