''' <summary>The password rules of the program.</summary>
Public Class EvreNiaSecurity
    ''' <summary>A safe password has at least 8 characters, with a capital, a small letter, a digit and another sign.</summary>
    Public Shared Function ValidatePasswordSafe(ByVal PassWord As String) As Boolean
        If PassWord Is Nothing OrElse PassWord.Length < 8 Then Return False
        Return PassWord.Any(AddressOf Char.IsUpper) AndAlso PassWord.Any(AddressOf Char.IsLower) AndAlso
               PassWord.Any(AddressOf Char.IsDigit) AndAlso PassWord.Any(Function(c) Not Char.IsLetterOrDigit(c))
    End Function
End Class

''' <summary>The status part of the bank's inquiry answer.</summary>
Public Class statusOutput
    Public Property code As String
    Public Property message As String
End Class

''' <summary>The agency part of one bank transaction.</summary>
Public Class agencyOutput
End Class
