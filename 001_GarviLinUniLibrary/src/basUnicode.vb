Imports System.Globalization
Imports System.Text

''' <summary>Vietnamese text helpers: the font encodings an imported file may use, and plain-letter codes.</summary>
Public Module basUnicode
    ''' <summary>Fills a list with the encodings Convert_font reads.</summary>
    Public Sub getFont(ByVal cmbFont As ComboBox)
        cmbFont.Items.Clear()
        cmbFont.Items.AddRange(New Object() {"Unicode", "TCVN3 (ABC)", "VNI Windows"})
        cmbFont.SelectedIndex = 0
    End Sub

    ''' <summary>Turns the text columns of dt from the named encoding into Unicode; False when it cannot.</summary>
    Public Function Convert_font(ByVal Font_name As String, ByVal dt As DataTable) As Boolean
        Throw New NotImplementedException()
    End Function

    ''' <summary>A student code without Vietnamese marks, for a file name: "Đ" becomes "D", "ă" becomes "a".</summary>
    Public Function Convert_MaSV_To_KhongDau(ByVal Ma_sv As String) As String
        Dim s As String = Ma_sv.Replace("Đ", "D").Replace("đ", "d").Normalize(NormalizationForm.FormD)
        Dim sb As New StringBuilder
        For Each c As Char In s
            If CharUnicodeInfo.GetUnicodeCategory(c) <> UnicodeCategory.NonSpacingMark Then sb.Append(c)
        Next
        Return sb.ToString().Normalize(NormalizationForm.FormC)
    End Function

    ''' <summary>The table with its Ma_sv column written without Vietnamese marks.</summary>
    Public Function Convert_MaSV_To_KhongDau(ByVal dt As DataTable) As DataTable
        For Each dr As DataRow In dt.Rows
            dr("Ma_sv") = Convert_MaSV_To_KhongDau(dr("Ma_sv").ToString())
        Next
        Return dt
    End Function
End Module

''' <summary>Helpers for data that comes through ADODB and outside drives.</summary>
Public Module mdlADODB
    ''' <summary>1 when the drive (a letter such as "N") is there, else 0.</summary>
    Public Function Drive_Check(ByVal Drive As String) As Integer
        Return If(IO.Directory.Exists(Drive & ":\"), 1, 0)
    End Function

    ''' <summary>The rows of a recordset as a table.</summary>
    Public Function ConvertFromADODB(ByVal rs As ADODB.Recordset) As DataTable
        Dim dt As New DataTable
        For i As Integer = 0 To rs.Fields.Count - 1
            dt.Columns.Add(rs.Fields(i).Name)
        Next
        While Not rs.EOF
            Dim dr As DataRow = dt.NewRow()
            For i As Integer = 0 To rs.Fields.Count - 1
                dr(i) = If(rs.Fields(i).Value, DBNull.Value)
            Next
            dt.Rows.Add(dr)
            rs.MoveNext()
        End While
        Return dt
    End Function

    ''' <summary>The name Access gives a column type.</summary>
    Public Function AccDispType(ByVal Type As ADODB.DataTypeEnum) As String
        Select Case Type
            Case ADODB.DataTypeEnum.adBoolean : Return "Yes/No"
            Case ADODB.DataTypeEnum.adTinyInt, ADODB.DataTypeEnum.adUnsignedTinyInt : Return "Byte"
            Case ADODB.DataTypeEnum.adSmallInt : Return "Integer"
            Case ADODB.DataTypeEnum.adInteger, ADODB.DataTypeEnum.adBigInt : Return "Long Integer"
            Case ADODB.DataTypeEnum.adSingle : Return "Single"
            Case ADODB.DataTypeEnum.adDouble : Return "Double"
            Case ADODB.DataTypeEnum.adCurrency : Return "Currency"
            Case ADODB.DataTypeEnum.adDate : Return "Date/Time"
            Case Else : Return "Text"
        End Select
    End Function

    ''' <summary>The name SQL Server gives a column type.</summary>
    Public Function SQLDispType(ByVal Type As ADODB.DataTypeEnum) As String
        Select Case Type
            Case ADODB.DataTypeEnum.adBoolean : Return "bit"
            Case ADODB.DataTypeEnum.adTinyInt, ADODB.DataTypeEnum.adUnsignedTinyInt : Return "tinyint"
            Case ADODB.DataTypeEnum.adSmallInt : Return "smallint"
            Case ADODB.DataTypeEnum.adInteger : Return "int"
            Case ADODB.DataTypeEnum.adBigInt : Return "bigint"
            Case ADODB.DataTypeEnum.adSingle : Return "real"
            Case ADODB.DataTypeEnum.adDouble : Return "float"
            Case ADODB.DataTypeEnum.adCurrency : Return "money"
            Case ADODB.DataTypeEnum.adDate : Return "datetime"
            Case Else : Return "nvarchar"
        End Select
    End Function
End Module
