' Stand-in for ADODB (Microsoft ActiveX Data Objects through COM interop), as mdlCommon and
' frmChuyenDuLieu use it: Connection.Open/Close on an ODBC ("Provider=MSDASQL") connection string,
' Recordset.Open of a SELECT, walking the rows with EOF/MoveNext and reading Fields(i).Name/Value/
' DefinedSize/Type, and the DataTypeEnum values frmChuyenDuLieu names. There is no COM here: the
' connection goes through System.Data.Odbc, and the recordset is an in-memory copy of the rows
' (a DataTable) with a current-row position, which is what a static cursor gives.
Imports System.Data.Common
Imports System.Data.Odbc

Namespace ADODB

    ' Field types, with the numbers ADO gives them.
    Public Enum DataTypeEnum
        adSmallInt = 2
        adInteger = 3
        adSingle = 4
        adDouble = 5
        adCurrency = 6
        adDate = 7
        adBoolean = 11
        adTinyInt = 16
        adUnsignedTinyInt = 17
        adUnsignedSmallInt = 18
        adUnsignedInt = 19
        adBigInt = 20
        adUnsignedBigInt = 21
        adChar = 129
        adVarChar = 200
    End Enum

    ' An open connection to an ODBC data source.
    Public Class Connection
        Friend OdbcConn As OdbcConnection

        ' ConnectionString is an ADO string for the ODBC provider (Provider=MSDASQL...;Driver=...;
        ' DBQ=...); the keys only ADO reads are dropped and the user and password are passed on.
        Public Sub Open(ByVal ConnectionString As String, ByVal UserID As String, ByVal Password As String, ByVal Options As Integer)
            Dim ado As New DbConnectionStringBuilder(True)
            ado.ConnectionString = ConnectionString
            Dim odbc As New OdbcConnectionStringBuilder()
            For Each key As String In ado.Keys
                Dim k As String = key.ToLowerInvariant()
                If k = "provider" OrElse k = "persist security info" OrElse k.Contains("oledb") Then Continue For
                If k = "user id" Then
                    odbc("UID") = ado(key)
                ElseIf k = "password" Then
                    odbc("PWD") = ado(key)
                Else
                    odbc(key) = ado(key)
                End If
            Next
            If Not String.IsNullOrEmpty(UserID) Then odbc("UID") = UserID
            If Not String.IsNullOrEmpty(Password) Then odbc("PWD") = Password
            Close()
            OdbcConn = New OdbcConnection(odbc.ConnectionString)
            OdbcConn.Open()
        End Sub

        Public Sub Close()
            If OdbcConn IsNot Nothing Then
                OdbcConn.Dispose()
                OdbcConn = Nothing
            End If
        End Sub
    End Class

    ' The rows of a query, read into memory, with a current row.
    Public Class Recordset
        Private m_Table As DataTable
        Private m_Position As Integer
        Private m_Fields As Fields

        ' Runs the query on the open connection and moves to the first row. The cursor and lock
        ' types (static, optimistic in the callers) change nothing for an in-memory copy.
        Public Sub Open(ByVal Source As String, ByVal ActiveConnection As Connection, ByVal CursorType As Integer, ByVal LockType As Integer)
            If ActiveConnection Is Nothing OrElse ActiveConnection.OdbcConn Is Nothing Then
                Throw New InvalidOperationException("The connection is not open.")
            End If
            Dim dt As New DataTable()
            Using cmd As New OdbcCommand(Source, ActiveConnection.OdbcConn)
                Using da As New OdbcDataAdapter(cmd)
                    da.MissingSchemaAction = MissingSchemaAction.AddWithKey
                    da.Fill(dt)
                End Using
            End Using
            m_Table = dt
            m_Position = 0
            m_Fields = New Fields(Me)
        End Sub

        Public ReadOnly Property EOF() As Boolean
            Get
                Return m_Table Is Nothing OrElse m_Position >= m_Table.Rows.Count
            End Get
        End Property

        Public Sub MoveNext()
            If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True.")
            m_Position += 1
        End Sub

        Public ReadOnly Property Fields() As Fields
            Get
                Return m_Fields
            End Get
        End Property

        Friend ReadOnly Property Table() As DataTable
            Get
                Return m_Table
            End Get
        End Property

        Friend ReadOnly Property CurrentRow() As DataRow
            Get
                If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True.")
                Return m_Table.Rows(m_Position)
            End Get
        End Property
    End Class

    ' The columns of a recordset.
    Public Class Fields
        Private ReadOnly m_Rs As Recordset

        Friend Sub New(ByVal rs As Recordset)
            m_Rs = rs
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return m_Rs.Table.Columns.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Integer) As Field
            Get
                Return New Field(m_Rs, m_Rs.Table.Columns(Index))
            End Get
        End Property
    End Class

    ' One column of a recordset; Value reads it in the current row.
    Public Class Field
        Private ReadOnly m_Rs As Recordset
        Private ReadOnly m_Column As DataColumn

        Friend Sub New(ByVal rs As Recordset, ByVal column As DataColumn)
            m_Rs = rs
            m_Column = column
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return m_Column.ColumnName
            End Get
        End Property

        Public ReadOnly Property Value() As Object
            Get
                Return m_Rs.CurrentRow(m_Column)
            End Get
        End Property

        ' Longest value the column holds: its length for text, the size in bytes otherwise.
        Public ReadOnly Property DefinedSize() As Integer
            Get
                Select Case System.Type.GetTypeCode(m_Column.DataType)
                    Case TypeCode.String, TypeCode.Char
                        If m_Column.MaxLength > 0 Then Return m_Column.MaxLength
                        Return If(m_Column.DataType Is GetType(Char), 1, 255)
                    Case TypeCode.Boolean, TypeCode.Byte, TypeCode.SByte : Return 1
                    Case TypeCode.Int16, TypeCode.UInt16 : Return 2
                    Case TypeCode.Int32, TypeCode.UInt32, TypeCode.Single : Return 4
                    Case Else : Return 8
                End Select
            End Get
        End Property

        Public ReadOnly Property Type() As DataTypeEnum
            Get
                Select Case System.Type.GetTypeCode(m_Column.DataType)
                    Case TypeCode.Boolean : Return DataTypeEnum.adBoolean
                    Case TypeCode.Byte : Return DataTypeEnum.adUnsignedTinyInt
                    Case TypeCode.SByte : Return DataTypeEnum.adTinyInt
                    Case TypeCode.Char : Return DataTypeEnum.adChar
                    Case TypeCode.DateTime : Return DataTypeEnum.adDate
                    Case TypeCode.Decimal : Return DataTypeEnum.adCurrency
                    Case TypeCode.Double : Return DataTypeEnum.adDouble
                    Case TypeCode.Single : Return DataTypeEnum.adSingle
                    Case TypeCode.Int16 : Return DataTypeEnum.adSmallInt
                    Case TypeCode.Int32 : Return DataTypeEnum.adInteger
                    Case TypeCode.Int64 : Return DataTypeEnum.adBigInt
                    Case TypeCode.UInt16 : Return DataTypeEnum.adUnsignedSmallInt
                    Case TypeCode.UInt32 : Return DataTypeEnum.adUnsignedInt
                    Case TypeCode.UInt64 : Return DataTypeEnum.adUnsignedBigInt
                    Case Else : Return DataTypeEnum.adVarChar
                End Select
            End Get
        End Property
    End Class

End Namespace
