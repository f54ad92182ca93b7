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
        Dim name As String = If(Font_name, "").Trim.ToUpper
        Dim conv As Func(Of String, String)
        If name = "" OrElse name.StartsWith("UNICODE") Then
            Return True
        ElseIf name.StartsWith("TCVN3") OrElse name.StartsWith("ABC") Then
            conv = AddressOf TCVN3_To_Unicode
        ElseIf name.StartsWith("VNI") Then
            conv = AddressOf VNI_To_Unicode
        Else
            Return False
        End If
        Try
            For Each dc As DataColumn In dt.Columns
                If dc.DataType IsNot GetType(String) OrElse dc.ReadOnly OrElse dc.Expression <> "" Then Continue For
                For Each dr As DataRow In dt.Rows
                    If dr.RowState = DataRowState.Deleted OrElse IsDBNull(dr(dc)) Then Continue For
                    dr(dc) = conv(CStr(dr(dc)))
                Next
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ' TCVN3 (ABC, fonts .VnTime...): one byte per letter, shown as the Windows-1252 character of that byte.
    ' Capital letters with tone marks are written with the capital fonts (.VnTimeH) on the same bytes.
    Private ReadOnly TCVN3_MA As String =
        ChrW(&HB8) & ChrW(&HB5) & ChrW(&HB6) & ChrW(&HB7) & ChrW(&HB9) &
        ChrW(&HA8) & ChrW(&HBE) & ChrW(&HBB) & ChrW(&HBC) & ChrW(&HBD) & ChrW(&HC6) &
        ChrW(&HA9) & ChrW(&HCA) & ChrW(&HC7) & ChrW(&HC8) & ChrW(&HC9) & ChrW(&HCB) &
        ChrW(&HAE) &
        ChrW(&HD0) & ChrW(&HCC) & ChrW(&HCE) & ChrW(&HCF) & ChrW(&HD1) &
        ChrW(&HAA) & ChrW(&HD5) & ChrW(&HD2) & ChrW(&HD3) & ChrW(&HD4) & ChrW(&HD6) &
        ChrW(&HDD) & ChrW(&HD7) & ChrW(&HD8) & ChrW(&HDC) & ChrW(&HDE) &
        ChrW(&HE3) & ChrW(&HDF) & ChrW(&HE1) & ChrW(&HE2) & ChrW(&HE4) &
        ChrW(&HAB) & ChrW(&HE8) & ChrW(&HE5) & ChrW(&HE6) & ChrW(&HE7) & ChrW(&HE9) &
        ChrW(&HAC) & ChrW(&HED) & ChrW(&HEA) & ChrW(&HEB) & ChrW(&HEC) & ChrW(&HEE) &
        ChrW(&HF3) & ChrW(&HEF) & ChrW(&HF1) & ChrW(&HF2) & ChrW(&HF4) &
        ChrW(&HAD) & ChrW(&HF8) & ChrW(&HF5) & ChrW(&HF6) & ChrW(&HF7) & ChrW(&HF9) &
        ChrW(&HFD) & ChrW(&HFA) & ChrW(&HFB) & ChrW(&HFC) & ChrW(&HFE) &
        ChrW(&HA1) & ChrW(&HA2) & ChrW(&HA3) & ChrW(&HA4) & ChrW(&HA5) & ChrW(&HA6) & ChrW(&HA7)
    Private Const TCVN3_UNICODE As String =
        "áàảãạ" & "ăắằẳẵặ" & "âấầẩẫậ" & "đ" & "éèẻẽẹ" & "êếềểễệ" & "íìỉĩị" & "óòỏõọ" & "ôốồổỗộ" & "ơớờởỡợ" &
        "úùủũụ" & "ưứừửữự" & "ýỳỷỹỵ" & "ĂÂÊÔƠƯĐ"

    ''' <summary>TCVN3 text (read as Windows-1252 characters) in Unicode, letter by letter.</summary>
    Public Function TCVN3_To_Unicode(ByVal s As String) As String
        Dim sb As New StringBuilder(s.Length)
        For Each c As Char In s
            Dim k As Integer = TCVN3_MA.IndexOf(c)
            sb.Append(If(k >= 0, TCVN3_UNICODE(k), c))
        Next
        Return sb.ToString
    End Function

    ' VNI Windows: a plain vowel followed by mark characters (Windows-1252), a few letters on one character.
    ' Marks after a vowel: tone (sắc ù, huyền ø, hỏi û, ngã õ, nặng ï), circumflex â and circumflex with tone
    ' (á à å ã ä) after a, e, o; breve ê and breve with tone (é è ú ü ë) after a. Capitals use the capital marks.
    Private Const VNI_DAU_THANH As String = "ùøûõï"
    Private Const VNI_DAU_MU As String = "âáàåãä"
    Private Const VNI_DAU_TRANG As String = "êéèúüë"
    Private ReadOnly THANH() As String = {ChrW(&H301), ChrW(&H300), ChrW(&H309), ChrW(&H303), ChrW(&H323)}
    ' Letters on one character: ơ ư đ and i, y with their marks.
    Private Const VNI_MOT_KY_TU As String = "ôöñíìæóòî"
    Private Const VNI_MOT_KY_TU_UNICODE As String = "ơưđíìỉĩịỵ"

    ''' <summary>VNI Windows text (read as Windows-1252 characters) in Unicode (composed form).</summary>
    Public Function VNI_To_Unicode(ByVal s As String) As String
        Dim sb As New StringBuilder(s.Length)
        Dim Nguyen_am As Char = Nothing    ' the vowel the next marks go on (lower case), Nothing when none
        For Each c As Char In s
            Dim t As Char = Char.ToLower(c)
            Dim k As Integer
            If "aeo".IndexOf(Nguyen_am) >= 0 Then
                k = VNI_DAU_MU.IndexOf(t)
                If k >= 0 Then
                    sb.Append(ChrW(&H302))
                    If k > 0 Then sb.Append(THANH(k - 1))
                    Nguyen_am = "*"c
                    Continue For
                End If
            End If
            If Nguyen_am = "a"c Then
                k = VNI_DAU_TRANG.IndexOf(t)
                If k >= 0 Then
                    sb.Append(ChrW(&H306))
                    If k > 0 Then sb.Append(THANH(k - 1))
                    Nguyen_am = "*"c
                    Continue For
                End If
            End If
            If Nguyen_am <> Nothing Then
                k = VNI_DAU_THANH.IndexOf(t)
                If k >= 0 Then
                    sb.Append(THANH(k))
                    Nguyen_am = Nothing
                    Continue For
                End If
            End If
            k = VNI_MOT_KY_TU.IndexOf(t)
            If k >= 0 Then
                Dim u As Char = VNI_MOT_KY_TU_UNICODE(k)
                sb.Append(If(Char.IsUpper(c), Char.ToUpper(u), u))
                Nguyen_am = If(k <= 1, "*"c, Nothing)
                Continue For
            End If
            sb.Append(c)
            Nguyen_am = If("aeiouy".IndexOf(t) >= 0, t, Nothing)
        Next
        Return sb.ToString.Normalize(NormalizationForm.FormC)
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
