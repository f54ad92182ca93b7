' Fetches a Moodle course's grade items through the gradereport_user_get_grade_items REST function
' and writes each user's raw grades into the caller's student DataTable. The JSON reply is
' deserialized into ListUsergrades, Usergrades and Gradeitems. Each manual item gets its own
' Double column named "DiemTP" plus the item id, and every other item type writes into a single
' "TongDiem" column. Rows are matched by filtering the table's DefaultView on Id. Afterwards the
' filter is cleared and the changes are accepted.
Imports System.Data
Imports System.Collections.Generic
Imports System.Text
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports Newtonsoft
Public Class MoodleIntegrationReport

    ''' <summary>
    ''' Fills dtSinhVien in place and returns that same table. DiemTP is replaced by the first
    ''' user's item list, so the caller can map each DiemTP column back to its itemname.
    ''' </summary>
    Function gradereport_user_get_grade_items(urlHost As String, Token As String, courseid As String, ByRef dtSinhVien As DataTable, ByRef DiemTP As List(Of Gradeitems)) As DataTable
        Dim wc As New Net.WebClient 'dung webclient 
        Dim uploadValues As Byte()
        Dim responsebytes() As Byte
        Dim obj As New User
        Dim listtable As String = String.Format(urlHost & "/webservice/rest/server.php?wsfunction=gradereport_user_get_grade_items&wstoken={0}&moodlewsrestformat=json&courseid={1}", Token, courseid)
        Try

            ' Without an ID column no request is sent, and the table only gets its filter reset
            ' and AcceptChanges.
            If dtSinhVien.Columns.Contains("ID") Then
                wc.Headers("content-type") = "application/json"
                uploadValues = Encoding.UTF8.GetBytes(Newtonsoft.Json.JsonConvert.SerializeObject("", Formatting.Indented))
                ' Every web service parameter travels in the query string, and the posted body
                ' carries none of them.
                responsebytes = wc.UploadData(listtable, "post", uploadValues)
                Dim jsonrespone As String = Encoding.UTF8.GetString(responsebytes)
                Dim jsonSetting As New JsonSerializerSettings() With {
                        .NullValueHandling = NullValueHandling.Ignore,
                        .MissingMemberHandling = MissingMemberHandling.Ignore,
                        .DefaultValueHandling = DefaultValueHandling.Ignore
                    }
                Dim jsonbj As JObject = JObject.Parse(jsonrespone)
                ' The parsed response is written back as standard JSON text before it
                ' deserializes.
                Dim jStr As String = jsonbj.ToString()
                Dim obj1 As ListUsergrades = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ListUsergrades)(jStr)


                ' Columns come from the first user's items only, so items other users lack stay
                ' null. Columns already on the table from an earlier call are reused.
                If obj1.usergrades.Count > 0 Then
                    DiemTP = obj1.usergrades.Item(0).gradeitems

                    For Each objGrtAdd As Gradeitems In DiemTP
                        If objGrtAdd.itemtype = "manual" Then
                            If Not dtSinhVien.Columns.Contains("DiemTP" & objGrtAdd.id.ToString) Then
                                dtSinhVien.Columns.Add("DiemTP" & objGrtAdd.id.ToString, GetType(Double))
                            End If
                        End If
                    Next
                    If Not dtSinhVien.Columns.Contains("TongDiem") Then
                        dtSinhVien.Columns.Add("TongDiem", GetType(Double))
                    End If
                End If

                For Each objUsergrade As Usergrades In obj1.usergrades
                    ' userid "42" builds the filter "Id=42". Only the first matching row, Item(0),
                    ' gets written, and users with no matching row are skipped.
                    dtSinhVien.DefaultView.RowFilter = "Id=" & objUsergrade.userid.ToString
                    If dtSinhVien.DefaultView.Count > 0 Then
                        For Each objGrt As Gradeitems In objUsergrade.gradeitems
                            If objGrt.itemtype = "manual" Then
                                ' A missing grade leaves graderaw as Nothing, which boxes to
                                ' Nothing and stores DBNull. A graderaw of 7.5 stores 7.5.
                                dtSinhVien.DefaultView.Item(0)("DiemTP" & objGrt.id.ToString) = If(CObj(objGrt.graderaw), DBNull.Value)
                            Else
                                ' Every non-manual item writes to the same cell, so when a user
                                ' has several of them the last one in the list is the value kept.
                                dtSinhVien.DefaultView.Item(0)("TongDiem") = If(CObj(objGrt.graderaw), DBNull.Value)
                            End If
                        Next
                    End If
                Next
            End If
            ' The filter is still set to the last user processed, so it must be cleared or the
            ' caller would see a single row.
            dtSinhVien.DefaultView.RowFilter = ""
            ' Accepting the changes marks the written grades as unchanged, so a later data adapter
            ' update would not treat them as edits.
            dtSinhVien.AcceptChanges()
            Return dtSinhVien
        Catch ex As Exception
            ' Any failure returns the table as it stands, with every row visible.
            dtSinhVien.DefaultView.RowFilter = ""
            Return dtSinhVien
        End Try

    End Function

End Class

Public Class ListUsergrades
    Public Property usergrades As List(Of Usergrades)

End Class

Public Class Usergrades
    Public Property courseid As String
    Public Property userid As String
    Public Property userfullname As String
    Public Property useridnumber As String
    Public Property maxdepth As String
    Public Property gradeitems As List(Of Gradeitems)

End Class

Public Class Gradeitems
    Public Property id As String
    Public Property itemname As String
    Public Property itemtype As String
    Public Property idnumber As String
    Public Property categoryid As String
    Public Property weightraw As String
    ''' <summary>
    ''' This is the only nullable number, so a grade absent from the JSON stays Nothing rather than
    ''' zero. The other fields take JSON values as strings.
    ''' </summary>
    Public Property graderaw As Double?
    Public Property feedback As String

End Class
