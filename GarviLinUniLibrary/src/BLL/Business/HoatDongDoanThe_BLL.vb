Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Hoạt động đoàn thể của sinh viên theo học kỳ.</summary>
    Public Class HoatDongDoanThe_BLL
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Returns one row per activity record joined with the student view; records of students
        ''' whose Dang_hoc is not 1 are dropped by the join condition, so a row can exist in
        ''' svHoatDongDoanThe yet not appear here.
        ''' </summary>
        Public Function Load_HoatDongDoanThe_List(ByVal ID_lops As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataTable
            ' Sinh viên đang học của các lớp đã có hoạt động đoàn thể trong học kỳ, năm học; Chon để đánh dấu xoá.
            Dim sql As String = "SELECT H.ID_hoat_dong_doan_the, H.ID_sv, V.Ma_sv, V.Ho_ten, V.Ngay_sinh, V.Gioi_tinh, V.ID_lop, V.Ten_lop, " & _
                "H.Hoc_ky, H.Nam_hoc, H.Noi_dung_hoat_dong FROM svHoatDongDoanThe H " & _
                "INNER JOIN v_svHoSoSinhVien V ON V.ID_sv = H.ID_sv AND V.Dang_hoc = 1 WHERE H.Hoc_ky = @Hoc_ky AND H.Nam_hoc = @Nam_hoc"
            ' ID_lops goes into IN (...) as written, so it must already be a comma list of class
            ' IDs or a SELECT of them; a null, empty or blank value skips the class filter and
            ' returns every class for the term.
            If If(ID_lops, "").Trim <> "" Then sql &= " AND V.ID_lop IN (" & ID_lops & ")"
            ' A null Nam_hoc is sent as an empty string, so it matches only rows whose Nam_hoc is
            ' empty; the table passes through ThemCotChon before it is returned.
            Return DoiTuongChinhSach_BLL.ThemCotChon(UDB.SelectTable(sql & " ORDER BY V.Ten_lop, V.Ten, V.Ho", "@Hoc_ky", Hoc_ky, "@Nam_hoc", If(Nam_hoc, "")))
        End Function

        ''' <summary>
        ''' Uses the same three keys as Update_HoatDongDoanThe, so a caller can choose between
        ''' insert and update with it.
        ''' </summary>
        Public Function HoatDongDoanThe_CheckExits(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svHoatDongDoanThe WHERE ID_sv = @ID_sv AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc", _
                                          "@ID_sv", ID_sv, "@Hoc_ky", Hoc_ky, "@Nam_hoc", If(Nam_hoc, ""))) > 0
        End Function

        Public Function Insert_HoatDongDoanThe(ByVal obj As GarviLin.Entity.Entity.HoatDongDoanThe) As Integer
            ' Returns what InsertIdentity reports for the new row; Noi_dung_hoat_dong is passed as
            ' given, so unlike Nam_hoc a null is not turned into an empty string.
            Return UDB.InsertIdentity("INSERT INTO svHoatDongDoanThe (ID_sv, Hoc_ky, Nam_hoc, Noi_dung_hoat_dong) VALUES (@ID_sv, @Hoc_ky, @Nam_hoc, @Noi_dung)", _
                                      "@ID_sv", obj.ID_sv, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", If(obj.Nam_hoc, ""), "@Noi_dung", obj.Noi_dung_hoat_dong)
        End Function

        Public Function Update_HoatDongDoanThe(ByVal obj As GarviLin.Entity.Entity.HoatDongDoanThe) As Integer
            ' Một hoạt động mỗi sinh viên, học kỳ, năm học: ghi đè nội dung.
            Return UDB.ExecuteSQL("UPDATE svHoatDongDoanThe SET Noi_dung_hoat_dong = @Noi_dung WHERE ID_sv = @ID_sv AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc", _
                                  "@Noi_dung", obj.Noi_dung_hoat_dong, "@ID_sv", obj.ID_sv, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", If(obj.Nam_hoc, ""))
        End Function

        Public Function Delete_HoatDongDoanThe(ByVal ID_hoat_dong_doan_the As Integer) As Integer
            ' ID_hoat_dong_doan_the is the first column of Load_HoatDongDoanThe_List, so a row
            ' picked on that list can be deleted directly.
            Return UDB.ExecuteSQL("DELETE FROM svHoatDongDoanThe WHERE ID_hoat_dong_doan_the = @ID", "@ID", ID_hoat_dong_doan_the)
        End Function
    End Class
End Namespace
