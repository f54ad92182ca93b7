Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Các trường hiển thị mặc định và theo người dùng.</summary>
    Public Class HienThiTruong_BLL
        ''' <summary>
        ''' TimKiemNangCao_BLL.DanhSachSo turns FieldGroup_List into the text inside IN (...).
        ''' Groups are ordered by their own STT, and fields by their STT, with ID breaking ties.
        ''' </summary>
        Public Function Load_NhomTruongHienThi(ByVal ID_phan_he As Integer, ByVal FieldGroup_List As String) As DataTable
            ' Các trường của các nhóm (FieldGroup_List "201,202"), theo nhóm và thứ tự.
            Return UDB.SelectTable("SELECT T.FieldGroup, G.GroupName, G.GroupNameEn, T.ID AS FieldID, T.FieldName, T.FieldNameEn, T.FieldSize, T.FieldType, T.STT" &
                                   " FROM svTimKiemTruong T INNER JOIN svTimKiemNhomTruong G ON G.FieldGroup = T.FieldGroup" &
                                   " WHERE T.FieldGroup IN (" & TimKiemNangCao_BLL.DanhSachSo(FieldGroup_List) & ") ORDER BY G.STT, T.FieldGroup, T.STT, T.ID")
        End Function

        ''' <summary>
        ''' STT comes from the default-choice row, not from the field definition, so the saved order
        ''' is what sorts the result.
        ''' </summary>
        Public Function Load_TruongHienThiMacDinh(ByVal FieldGroup As Integer) As DataTable
            Return UDB.SelectTable(SELECT_DA_CHON & " FROM svTruongHienThiMacDinh C INNER JOIN svTimKiemTruong T ON T.ID = C.FieldID" &
                                   " WHERE C.FieldGroup = @FieldGroup ORDER BY C.STT, T.ID", "@FieldGroup", FieldGroup)
        End Function

        ''' <summary>
        ''' This matches Load_TruongHienThiMacDinh but reads the per-user table, filtered by both
        ''' group and user.
        ''' </summary>
        Public Function Load_TruongHienThiNguoiDung(ByVal FieldGroup As Integer, ByVal UserID As Integer) As DataTable
            Return UDB.SelectTable(SELECT_DA_CHON & " FROM svTruongHienThiNguoiDung C INNER JOIN svTimKiemTruong T ON T.ID = C.FieldID" &
                                   " WHERE C.FieldGroup = @FieldGroup AND C.UserID = @UserID ORDER BY C.STT, T.ID", "@FieldGroup", FieldGroup, "@UserID", UserID)
        End Function

        ''' <summary>
        ''' This removes every default row of the group at once; Insert_FieldDefault adds rows back
        ''' one field at a time.
        ''' </summary>
        Public Function Delete_FielDefaul(ByVal FieldGroup As Integer) As Integer
            Return UDB.ExecuteSQL("DELETE FROM svTruongHienThiMacDinh WHERE FieldGroup = @FieldGroup", "@FieldGroup", FieldGroup)
        End Function

        ''' <summary>
        ''' Only the given user's rows for that group are removed; other users and groups are
        ''' untouched.
        ''' </summary>
        Public Function Delete_FielUser(ByVal FieldGroup As Integer, ByVal UserID As Integer) As Integer
            Return UDB.ExecuteSQL("DELETE FROM svTruongHienThiNguoiDung WHERE FieldGroup = @FieldGroup AND UserID = @UserID", "@FieldGroup", FieldGroup, "@UserID", UserID)
        End Function

        Public Function Insert_FieldDefault(ByVal FieldGroup As Integer, ByVal FieldID As Integer, ByVal STT As Integer) As Integer
            ' If the row hits a unique key already present, only STT is updated, so inserting the
            ' same field twice reorders it instead of adding a second row.
            Return UDB.ExecuteSQL("INSERT INTO svTruongHienThiMacDinh (FieldGroup, FieldID, STT) VALUES (@FieldGroup, @FieldID, @STT) ON DUPLICATE KEY UPDATE STT = @STT",
                                  "@FieldGroup", FieldGroup, "@FieldID", FieldID, "@STT", STT)
        End Function

        ''' <summary>
        ''' The parameter order here (UserID, FieldID, FieldGroup, STT) differs from the column
        ''' order in the SQL below.
        ''' </summary>
        Public Function Insert_FieldUser(ByVal UserID As Integer, ByVal FieldID As Integer, ByVal FieldGroup As Integer, ByVal STT As Integer) As Integer
            ' On a duplicate key, only STT changes, as in Insert_FieldDefault.
            Return UDB.ExecuteSQL("INSERT INTO svTruongHienThiNguoiDung (UserID, FieldGroup, FieldID, STT) VALUES (@UserID, @FieldGroup, @FieldID, @STT) ON DUPLICATE KEY UPDATE STT = @STT",
                                  "@UserID", UserID, "@FieldGroup", FieldGroup, "@FieldID", FieldID, "@STT", STT)
        End Function

        ' Các trường đã chọn: FieldID là svTimKiemTruong.ID, FieldGroup là nhóm của trường.
        Private Const SELECT_DA_CHON As String = "SELECT C.STT, T.ID AS FieldID, T.FieldName, T.FieldNameEn, T.FieldGroup, T.FieldSize, T.FieldType"

    End Class
End Namespace
