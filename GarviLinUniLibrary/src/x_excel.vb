' Defines plain data holders for a user record, a token and a create result, static helpers that
' hash text and return the digest as Base64, and a title description that pairs a first and last
' cell address with a value, font and colour. The hashing helpers share one private routine, and
' each public function only chooses the algorithm. The holder classes do no validation and never
' call one another.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Text

''' <summary>
''' Every backing field starts as 0 or an empty string, so a new User reads back no Nothing text
''' until a caller assigns Nothing.
''' </summary>
Public Class User
    Private mid As Integer = 0
    Public Property id() As Integer
        Get
            Return mid
        End Get
        Set(ByVal value As Integer)
            mid = value
        End Set
    End Property
    Private musername As String = ""
    Public Property username() As String
        Get
            Return musername
        End Get
        Set(ByVal value As String)
            musername = value
        End Set
    End Property

    Private mpassword As String = ""
    Public Property password() As String
        Get
            Return mpassword
        End Get
        Set(ByVal value As String)
            mpassword = value
        End Set
    End Property

    Private mfirstname As String = ""
    Public Property firstname() As String
        Get
            Return mfirstname
        End Get
        Set(ByVal value As String)
            mfirstname = value
        End Set
    End Property

    Private mlastname As String = ""
    Public Property lastname() As String
        Get
            Return mlastname
        End Get
        Set(ByVal value As String)
            mlastname = value
        End Set
    End Property

    Private mfullname As String = ""
    Public Property fullname() As String
        Get
            Return mfullname
        End Get
        Set(ByVal value As String)
            mfullname = value
        End Set
    End Property

    Private memail As String = ""
    Public Property email() As String
        Get
            Return memail
        End Get
        Set(ByVal value As String)
            memail = value
        End Set
    End Property

    Private mdepartment As String = ""
    Public Property department() As String
        Get
            Return mdepartment
        End Get
        Set(ByVal value As String)
            mdepartment = value
        End Set
    End Property

    Private midnumber As String = ""
    Public Property idnumber() As String
        Get
            Return midnumber
        End Get
        Set(ByVal value As String)
            midnumber = value
        End Set
    End Property

    ''' <summary>
    ''' The number is kept as an Integer but exposed as text. The default reads back as "0".
    ''' </summary>
    Private mcreatepassword As Integer = 0
    Public Property createpassword() As String
        Get
            Return CStr(mcreatepassword)
        End Get
        Set(ByVal value As String)
            mcreatepassword = CInt(value)
        End Set
    End Property

    Private mmessage As String = ""
    Public Property message() As String
        Get
            Return mmessage
        End Get
        Set(ByVal value As String)
            mmessage = value
        End Set
    End Property

End Class
Public Class Token
    Private mtoken As String = ""
    Public Property token() As String
        Get
            Return mtoken
        End Get
        Set(ByVal value As String)
            mtoken = value
        End Set
    End Property
    Private mprivatetoken As String = ""
End Class
''' <summary>
''' All three fields default to empty strings, so an unfilled result reads back "" rather than
''' Nothing.
''' </summary>
Public Class CreateResult
    Private mexception As String = ""
    Public Property exception() As String
        Get
            Return mexception
        End Get
        Set(ByVal value As String)
            mexception = value
        End Set
    End Property

    Private merrorcode As String = ""
    Public Property errorcode() As String
        Get
            Return merrorcode
        End Get
        Set(ByVal value As String)
            merrorcode = value
        End Set
    End Property
    Private mmessage As String = ""
    Public Property message() As String
        Get
            Return mmessage
        End Get
        Set(ByVal value As String)
            mmessage = value
        End Set
    End Property
End Class
''' <summary>
''' Each public function creates a new algorithm instance and hands it to HashData, so callers get
''' Base64 text rather than raw bytes. The output length follows from the digest size. SHA1's 20
''' bytes give 28 characters, MD5's 16 give 24, SHA256's 32 give 44, SHA384's 48 give 64, and
''' SHA512's 64 give 88.
''' </summary>
Public Class XCrypto
    Private Shared Function HashData(ByVal algo As Security.Cryptography.HashAlgorithm, ByVal data As String) As String
        ' UTF-8 gives ASCII text the same bytes as ASCII encoding did, and keeps every other
        ' character distinct, as the sign-in's password hash does. Hashes compared against this
        ' output must be made with the same encoding. A Nothing argument throws here.
        Dim bdata = Encoding.UTF8.GetBytes(data)
        Dim hashed = algo.ComputeHash(bdata)
        ' Passing offset 0 and the full length encodes the whole digest, the same as the
        ' single-argument overload.
        Return Convert.ToBase64String(hashed, 0, hashed.Length)
    End Function


    Public Shared Function SHA(ByVal txt As String) As String
        Dim sh As New Security.Cryptography.SHA1CryptoServiceProvider
        Return HashData(sh, txt)
    End Function

    Public Shared Function MD5(ByVal txt As String) As String
        Dim md As New Security.Cryptography.MD5CryptoServiceProvider
        Return HashData(md, txt)
    End Function

    Public Shared Function SHA256(ByVal txt As String) As String
        Dim sh As New Security.Cryptography.SHA256Managed
        Return HashData(sh, txt)
    End Function

    Public Shared Function SHA384(ByVal txt As String) As String
        Dim sh As New Security.Cryptography.SHA384Managed
        Return HashData(sh, txt)
    End Function

    Public Shared Function SHA512(ByVal txt As String) As String
        Dim sh As New Security.Cryptography.SHA512Managed
        Return HashData(sh, txt)
    End Function
End Class
Public Class Xls_title

    ''' <summary>
    ''' The default is the single cell A1 with no value and a 10-point regular Arial font. _color is
    ''' not set, so it keeps Color.Empty.
    ''' </summary>
    Public Sub New()
        _first = "A1"
        _last = "A1"
        _value = Nothing
        _font = New Drawing.Font("Arial", 10, Drawing.FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' The addresses are stored exactly as given, with no check that they are valid or that First
    ''' precedes Last. The font reference is kept as passed, so a caller who later disposes that
    ''' Font affects this title too.
    ''' </summary>
    Public Sub New(ByVal First As String, ByVal Last As String, ByVal value As Object, ByVal your_font As Drawing.Font, ByVal color As Drawing.Color)
        _first = First
        _last = Last
        _value = value
        _font = your_font
        _color = color
    End Sub
    Private _first As String

    Public Property First() As String
        Get
            Return _first
        End Get
        Set(ByVal value As String)
            _first = value
        End Set
    End Property
    Private _last As String

    Public Property Last() As String
        Get
            Return _last
        End Get
        Set(ByVal value As String)
            _last = value
        End Set
    End Property
    Private _value As Object

    Public Property Value() As Object
        Get
            Return _value
        End Get
        Set(ByVal value As Object)
            _value = value
        End Set
    End Property


    ''' <summary>
    ''' Only the parameterised constructor and the color property assign _color, and a
    ''' default-constructed title reports Color.Empty.
    ''' </summary>
    Private _font As Drawing.Font
    Private _color As Drawing.Color

    Public Property font() As Drawing.Font
        Get
            Return _font
        End Get
        Set(ByVal value As Drawing.Font)
            _font = value
        End Set
    End Property


    Public Property color() As Drawing.Color
        Get
            Return _color
        End Get
        Set(ByVal value As Drawing.Color)
            _color = value
        End Set
    End Property
End Class
