''' <summary>
''' Builds spreadsheet cell addresses from a 1-based row and column by mapping columns to letters,
''' counts the items of an enumerator, and exposes two boolean options that default to True.
''' </summary>
Public Class ExportToExcelOld
    Public Const hei_rate As Single = 1.0F
    Public Const wid_rate As Single = 0.15F

    Private Function Get_len(ByVal ie As IEnumerator) As Integer
        Dim count As Integer = 0
        With ie
            ' Reset runs first, so the enumerator must support it; the loop leaves it positioned
            ' past the last item.
            .Reset()
            While .MoveNext
                count += 1
            End While
        End With
        Return count

    End Function

    Private Function Tim_chu(ByVal col As Integer) As Char
        ' 65 is the code of "A", so column 1 gives "A" and 26 gives "Z".
        Return Chr(col + 65 - 1)
    End Function

    Private Function Tinh_toado(ByVal row As Integer, ByVal col As Integer) As String
        Dim chc1 As Char
        If col <= 26 Then
            Tinh_toado = Me.Tim_chu(col).ToString & row.ToString
        Else
            Dim k As Integer

            k = col Mod 26
            ' A remainder of 0 means the last letter is "Z": column 52 gives k = 26 and i = 1, so
            ' "AZ1" for row 1; column 28 gives "AB".
            If k = 0 Then k = 26
            Dim i As Integer = CInt((col - k) / 26)
            chc1 = Tim_chu(i)
            Tinh_toado = chc1.ToString & Me.Tim_chu(k).ToString & row.ToString
        End If


    End Function

    Private _hien_thi_tien_trinh As Boolean = True
    Public Property Hien_thi_tien_trinh() As Boolean
        Get
            Return _hien_thi_tien_trinh
        End Get
        Set(ByVal Value As Boolean)
            _hien_thi_tien_trinh = Value
        End Set
    End Property

    Private _officeXP As Boolean = True
    Public Property OfficeXP() As Boolean
        Get
            Return _officeXP
        End Get
        Set(ByVal Value As Boolean)
            _officeXP = Value
        End Set
    End Property

End Class
