Imports System.Security.Cryptography
Imports System.Text
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Loads users with their rights in one subsystem, and checks and changes their passwords.</summary>
    Public Class Users_BLL
        ''' <summary>
        ''' Filled only by the loading constructor and empty after the parameterless one; Count and
        ''' Users read from it.
        ''' </summary>
        Private ReadOnly mUsers As New List(Of Users)

        Public Sub New()
        End Sub

        ''' <summary>Loads the user of that name with the rights of subsystem ID_ph; Lang_tran names the rights in English.</summary>
        Public Sub New(ByVal ID_ph As Integer, ByVal UserName As String, ByVal Lang_tran As Boolean)
            ' Each row with that user name becomes one Users object. No row leaves the list empty,
            ' so Count returns 0.
            Dim dt As DataTable = UDB.SelectTable("SELECT * FROM htUsers WHERE UserName=@UserName", "@UserName", UserName)
            For Each dr As DataRow In dt.Rows
                Dim objUser As New Users
                With objUser
                    .UserID = CInt(dr("UserID"))
                    .UserName = dr("UserName").ToString()
                    .PassWord = dr("PassWord").ToString()
                    .FullName = dr("FullName").ToString()
                    .Email = dr("Email").ToString()
                    .Active = CInt(dr("Active"))
                    .Supervisor = CBool(dr("Supervisor"))
                    .ID_dv = dr("ID_dv").ToString()
                    .ID_khoa = CInt(dr("ID_khoa"))
                    .ID_Bomon = CInt(dr("ID_Bomon"))
                    .ID_phong = CInt(dr("ID_phong"))
                    .Phong_ban = dr("Phong_ban").ToString()
                End With
                ' Rights are limited to subsystem ID_ph and sorted by right group, then STT. Each
                ' carries its own Them, Sua and Xoa flags.
                Dim dtQuyen As DataTable = UDB.SelectTable("SELECT q.ID_quyen, q.Ten_quyen, q.Ten_quyen_en, q.ID_nhom_quyen, u.Them, u.Sua, u.Xoa " &
                    "FROM htUsersQuyen u INNER JOIN htQuyen q ON q.ID_quyen=u.ID_quyen WHERE u.UserID=@UserID AND q.ID_ph=@ID_ph ORDER BY q.ID_nhom_quyen, q.STT",
                    "@UserID", objUser.UserID, "@ID_ph", ID_ph)
                For Each drQ As DataRow In dtQuyen.Rows
                    ' The English name is used only when Lang_tran is set and the English name is
                    ' non-empty. A null English name turns into "" through ToString, so the
                    ' Vietnamese name is used.
                    objUser.Quyen.Add(New Quyen With {.ID_quyen = CInt(drQ("ID_quyen")),
                        .Ten_quyen = If(Lang_tran AndAlso drQ("Ten_quyen_en").ToString() <> "", drQ("Ten_quyen_en").ToString(), drQ("Ten_quyen").ToString()),
                        .ID_nhom_quyen = CInt(drQ("ID_nhom_quyen")), .Them = CInt(drQ("Them")), .Sua = CInt(drQ("Sua")), .Xoa = CInt(drQ("Xoa"))})
                Next
                ' Access scopes by system, faculty, course, major and specialization are loaded
                ' for the user without the subsystem filter applied to rights.
                For Each drA As DataRow In UDB.SelectTable("SELECT * FROM htUsersAccessHe WHERE UserID=@UserID", "@UserID", objUser.UserID).Rows
                    objUser.HeAccess.Add(New UsersAccessHe With {.ID_he = CInt(drA("ID_he")), .ID_khoa = CInt(drA("ID_khoa")),
                        .Khoa_hoc = CInt(drA("Khoa_hoc")), .ID_nganh = CInt(drA("ID_nganh")), .ID_chuyen_nganh = CInt(drA("ID_chuyen_nganh"))})
                Next
                mUsers.Add(objUser)
            Next
        End Sub

        Public Function Count() As Integer
            Return mUsers.Count
        End Function

        ''' <summary>
        ''' Index is zero-based into the loaded list. Outside 0 to Count − 1, List(Of T) throws
        ''' ArgumentOutOfRangeException.
        ''' </summary>
        Public ReadOnly Property Users(ByVal Index As Integer) As Users
            Get
                Return mUsers(Index)
            End Get
        End Property

        ''' <summary>The stored form of a password: its SHA-256, in hex.</summary>
        Public Shared Function MaHoa(ByVal PassWord As String) As String
            Using sha As SHA256 = SHA256.Create()
                ' UTF-8 bytes are hashed to 32 bytes. BitConverter writes them as dash-separated
                ' hex pairs, and removing the dashes and lowercasing gives 64 lowercase hex
                ' characters.
                Return BitConverter.ToString(sha.ComputeHash(Encoding.UTF8.GetBytes(PassWord))).Replace("-", "").ToLower()
            End Using
        End Function

        ''' <summary>
        ''' True when PassWord is the user's; then the user carries the password given, so that the program
        ''' can judge whether it is safe.
        ''' </summary>
        Public Function CheckUser(ByRef bolCheckpass As Boolean, ByVal objUser As Users, ByVal PassWord As String) As Boolean
            ' The comparison ignores case, so a stored hash in upper-case hex also matches.
            bolCheckpass = String.Equals(objUser.PassWord, MaHoa(PassWord), StringComparison.OrdinalIgnoreCase)
            ' After a match, objUser.PassWord holds the plain text instead of the hash, so
            ' checking the same object again compares against the plain text.
            If bolCheckpass Then objUser.PassWord = PassWord
            Return bolCheckpass
        End Function

        ''' <summary>Saves a new password when the old one is right.</summary>
        Public Function ChangePassword(ByVal UserID As Integer, ByVal OldPass As String, ByVal NewPass As String) As Boolean
            ' The old password's hash is part of the WHERE, so a wrong old password updates no row
            ' and the method returns False.
            Return UDB.ExecuteSQL("UPDATE htUsers SET PassWord=@NewPass WHERE UserID=@UserID AND PassWord=@OldPass",
                                  "@NewPass", MaHoa(NewPass), "@UserID", UserID, "@OldPass", MaHoa(OldPass)) > 0
        End Function
    End Class

    Public Class Connect_data_BLL
        ''' <summary>Points the data layer at the database and tells whether it answers.</summary>
        Public Function ConnectDatabase(ByVal ConnectionString As String, ByVal DBType As Integer) As Boolean
            ' The database type and connection string are set on UDB, which every class in these
            ' files calls directly. The result is whatever UDB.Connected reports.
            UDB.SetDBType(DBType)
            UDB.SetConnectionString(ConnectionString)
            Return UDB.Connected()
        End Function
    End Class

    Public Class SuKienNguoiDung_BLL
        ''' <summary>Writes one event of the user's log.</summary>
        Public Function Insert_SuKienNguoiDung(ByVal obj As SuKienNguoiDung) As Integer
            ' Returns the value of UDB.ExecuteSQL, the same value ChangePassword compares with 0
            ' as a count of changed rows.
            Return UDB.ExecuteSQL("INSERT INTO htSuKienNguoiDung(ID_phan_he, Su_kien, UserName, Thoi_diem, May_tram, Noi_dung, Chuc_nang) " &
                "VALUES(@ID_phan_he, @Su_kien, @UserName, @Thoi_diem, @May_tram, @Noi_dung, @Chuc_nang)",
                "@ID_phan_he", obj.ID_phan_he, "@Su_kien", obj.Su_kien, "@UserName", obj.UserName, "@Thoi_diem", obj.Thoi_diem,
                "@May_tram", obj.May_tram, "@Noi_dung", obj.Noi_dung, "@Chuc_nang", obj.Chuc_nang)
        End Function
    End Class
End Namespace
