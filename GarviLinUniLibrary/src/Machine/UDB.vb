Imports MySqlConnector
Imports System.Text.RegularExpressions

Namespace Global.GarviLin.Machine
    ''' <summary>
    ''' The data layer: every query of the program goes through here, to MariaDB through MySqlConnector,
    ''' with the connection string Connect_data builds. The T-SQL forms the given SQL uses that MariaDB
    ''' lacks are turned into MariaDB's in one place, Translate.
    ''' </summary>
    Public Class UDB
        Private Shared mDBType As Integer = 0
        Private Shared mConnectionString As String = ""

        Public Shared Sub SetDBType(ByVal DBType As Integer)
            mDBType = DBType
        End Sub

        Public Shared Sub SetConnectionString(ByVal ConnectionString As String)
            mConnectionString = ConnectionString
        End Sub

        Public Shared ReadOnly Property ConnectionString() As String
            Get
                Return mConnectionString
            End Get
        End Property

        Public Shared Function Connected() As Boolean
            Try
                Using cn As MySqlConnection = OpenConnection()
                    Return cn.State = ConnectionState.Open
                End Using
            Catch ex As Exception
                Return False
            End Try
        End Function

        Private Shared Function OpenConnection() As MySqlConnection
            Dim builder As New MySqlConnectionStringBuilder(mConnectionString)
            builder.AllowUserVariables = True
            builder.ConvertZeroDateTime = True
            builder.CharacterSet = "utf8mb4"
            Dim cn As New MySqlConnection(builder.ConnectionString)
            cn.Open()
            Return cn
        End Function

        Private Shared Function CreateCommand(ByVal cn As MySqlConnection, ByVal sql As String, ByVal args() As Object) As MySqlCommand
            Dim cmd As New MySqlCommand(Translate(sql), cn)
            If args IsNot Nothing Then
                For i As Integer = 0 To args.Length - 2 Step 2
                    Dim value As Object = args(i + 1)
                    If value Is Nothing Then value = DBNull.Value
                    cmd.Parameters.AddWithValue(CStr(args(i)), value)
                Next
            End If
            Return cmd
        End Function

        ''' <summary>Runs a query and returns its rows; args are pairs of parameter name and value.</summary>
        Public Shared Function SelectTable(ByVal sql As String, ByVal ParamArray args() As Object) As DataTable
            Using cn As MySqlConnection = OpenConnection()
                Using cmd As MySqlCommand = CreateCommand(cn, sql, args)
                    Dim dt As New DataTable()
                    ' Rows are copied one by one: DataTable.Load would take the reader's key columns
                    ' and merge the rows of a join that share a key. They come back unchanged, so a
                    ' screen that saves only the rows the user edits finds those.
                    Using rd As MySqlDataReader = cmd.ExecuteReader()
                        For i As Integer = 0 To rd.FieldCount - 1
                            Dim sName As String = rd.GetName(i)
                            While dt.Columns.Contains(sName)
                                sName &= "1"
                            End While
                            dt.Columns.Add(sName, rd.GetFieldType(i))
                        Next
                        Dim values(rd.FieldCount - 1) As Object
                        While rd.Read()
                            rd.GetValues(values)
                            dt.Rows.Add(values)
                        End While
                    End Using
                    dt.AcceptChanges()
                    Return dt
                End Using
            End Using
        End Function

        ''' <summary>Runs a statement and returns the number of rows it changed.</summary>
        Public Shared Function ExecuteSQL(ByVal sql As String, ByVal ParamArray args() As Object) As Integer
            Using cn As MySqlConnection = OpenConnection()
                Using cmd As MySqlCommand = CreateCommand(cn, sql, args)
                    Return cmd.ExecuteNonQuery()
                End Using
            End Using
        End Function

        Public Shared Function ExecuteScalar(ByVal sql As String, ByVal ParamArray args() As Object) As Object
            Using cn As MySqlConnection = OpenConnection()
                Using cmd As MySqlCommand = CreateCommand(cn, sql, args)
                    Return cmd.ExecuteScalar()
                End Using
            End Using
        End Function

        ''' <summary>Runs an INSERT and returns the identity it made.</summary>
        Public Shared Function InsertIdentity(ByVal sql As String, ByVal ParamArray args() As Object) As Integer
            Using cn As MySqlConnection = OpenConnection()
                Using cmd As MySqlCommand = CreateCommand(cn, sql, args)
                    cmd.ExecuteNonQuery()
                    Return CInt(cmd.LastInsertedId)
                End Using
            End Using
        End Function

        ''' <summary>
        ''' The T-SQL forms of the given SQL that MariaDB lacks: DELETE without FROM, two-argument ISNULL,
        ''' GETDATE(), [bracketed] names, + joining a quoted string, and 'dd/MM/yyyy' text set to a Ngay… (date) column,
        ''' which SQL Server reads in the day/month order of the Vietnamese settings and MariaDB refuses.
        ''' </summary>
        Public Shared Function Translate(ByVal sql As String) As String
            Dim s As String = Regex.Replace(sql, "^(\s*DELETE)\s+(?!FROM\b)([\w.]+)", "$1 FROM $2", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\bISNULL\s*\(", "IFNULL(", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\bGETDATE\s*\(\s*\)", "NOW()", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\[(\w+)\]", "`$1`")
            s = Regex.Replace(s, "(\bNgay\w*`?\s*=\s*)N?'(\d{1,2})/(\d{1,2})/(\d{4})'", "$1'$4-$3-$2'", RegexOptions.IgnoreCase)
            If s.Contains("'") AndAlso s.Contains("+") Then s = ConcatStrings(s)
            Return s
        End Function

        ' Turns a + b + 'c' chains that hold a quoted string into CONCAT(a, b, 'c').
        Private Shared Function ConcatStrings(ByVal sql As String) As String
            Dim operand As String = "(?:N?'(?:[^']|'')*'|[\w.`]+(?:\s*\((?:[^()']|'(?:[^']|'')*')*\))?|\((?:[^()']|'(?:[^']|'')*')*\))"
            Dim chain As New Regex(operand & "(?:\s*\+\s*" & operand & ")+")
            Return chain.Replace(sql, Function(m As Match)
                                          Dim parts As New List(Of String)
                                          For Each p As Match In New Regex(operand).Matches(m.Value)
                                              parts.Add(p.Value)
                                          Next
                                          If Not parts.Exists(Function(p) p.StartsWith("'") OrElse p.StartsWith("N'")) Then Return m.Value
                                          For i As Integer = 0 To parts.Count - 1
                                              If parts(i).StartsWith("(") Then parts(i) = "(" & ConcatStrings(parts(i).Substring(1, parts(i).Length - 2)) & ")"
                                          Next
                                          Return "CONCAT(" & String.Join(", ", parts) & ")"
                                      End Function)
        End Function
    End Class
End Namespace
