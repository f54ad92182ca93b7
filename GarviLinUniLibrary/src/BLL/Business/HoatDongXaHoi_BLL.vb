Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Hoạt động đoàn thể xã hội của sinh viên.</summary>
    Public Class HoatDongXaHoi_BLL
        ''' <summary>
        ''' These filter values are set only by the six-argument constructor and read only by
        ''' Load_HoatDongXaHoi; after the empty constructor they stay 0 and Nothing, so that load
        ''' matches only rows with Hoc_ky 0 and an empty Nam_hoc.
        ''' </summary>
        Private mHoc_ky As Integer
        Private mNam_hoc As String
        ''' <summary>
        ''' A value of 0 or less in mID_he, mID_khoa, mKhoa_hoc or mID_chuyen_nganh turns that
        ''' filter off in Load_HoatDongXaHoi.
        ''' </summary>
        Private mID_he As Integer
        Private mID_khoa As Integer
        Private mKhoa_hoc As Integer
        Private mID_chuyen_nganh As Integer

        ''' <summary>
        ''' Enough for the check, insert, update and delete methods, which take all their values
        ''' from their arguments.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_chuyen_nganh As Integer)
            mHoc_ky = Hoc_ky
            mNam_hoc = Nam_hoc
            mID_he = ID_he
            mID_khoa = ID_khoa
            mKhoa_hoc = Khoa_hoc
            mID_chuyen_nganh = ID_chuyen_nganh
        End Sub

        Public Function Load_HoatDongXaHoi() As DataTable
            ' Hoạt động của sinh viên đang học thuộc hệ, khoa, khoá học, chuyên ngành (khi lớn hơn 0) trong học kỳ, năm học.
            Return UDB.SelectTable("SELECT H.ID_hd_xh, H.ID_sv, V.Ma_sv, V.Ho_ten, V.Ngay_sinh, V.ID_lop, V.Ten_lop, H.Hoc_ky, H.Nam_hoc, " & _
                "H.Ngay_thang, IFNULL(H.Noi_dung, '') AS Noi_dung, IFNULL(H.Ket_qua, '') AS Ket_qua, H.Diem_thuong " & _
                "FROM svHoatDongXaHoi H INNER JOIN v_svHoSoSinhVien V ON V.ID_sv = H.ID_sv AND V.Dang_hoc = 1 " & _
                "WHERE H.Hoc_ky = @Hoc_ky AND H.Nam_hoc = @Nam_hoc AND (@ID_he <= 0 OR V.ID_he = @ID_he) AND (@ID_khoa <= 0 OR V.ID_khoa = @ID_khoa) " & _
                "AND (@Khoa_hoc <= 0 OR V.Khoa_hoc = @Khoa_hoc) AND (@ID_chuyen_nganh <= 0 OR V.ID_chuyen_nganh = @ID_chuyen_nganh) " & _
                "ORDER BY V.Ten_lop, V.Ten, V.Ho, H.Ngay_thang", _
                "@Hoc_ky", mHoc_ky, "@Nam_hoc", If(mNam_hoc, ""), "@ID_he", mID_he, "@ID_khoa", mID_khoa, "@Khoa_hoc", mKhoa_hoc, "@ID_chuyen_nganh", mID_chuyen_nganh)
        End Function

        ''' <summary>
        ''' Keys on student, term and year only, while Update_HoatDongXaHoi targets one row by
        ''' ID_hd_xh, so a true result does not say which row exists.
        ''' </summary>
        Public Function CheckExist_svHoatDongXaHoi(ByVal obj As GarviLin.Entity.Entity.HoatDongXaHoi) As Boolean
            ' Một quá trình hoạt động mỗi sinh viên, học kỳ, năm học.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svHoatDongXaHoi WHERE ID_sv = @ID_sv AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc", _
                                          "@ID_sv", obj.ID_sv, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", If(obj.Nam_hoc, ""))) > 0
        End Function

        Public Function Insert_HoatDongXaHoi(ByVal obj As GarviLin.Entity.Entity.HoatDongXaHoi) As Integer
            ' Null Nam_hoc, Noi_dung and Ket_qua are stored as empty strings, matching what
            ' Load_HoatDongXaHoi returns for null columns; Ngay_thang and Diem_thuong are passed
            ' as given. Returns what InsertIdentity reports.
            Return UDB.InsertIdentity("INSERT INTO svHoatDongXaHoi (ID_sv, Hoc_ky, Nam_hoc, Ngay_thang, Noi_dung, Ket_qua, Diem_thuong) " & _
                                      "VALUES (@ID_sv, @Hoc_ky, @Nam_hoc, @Ngay_thang, @Noi_dung, @Ket_qua, @Diem_thuong)", _
                                      "@ID_sv", obj.ID_sv, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", If(obj.Nam_hoc, ""), "@Ngay_thang", obj.Ngay_thang, _
                                      "@Noi_dung", If(obj.Noi_dung, ""), "@Ket_qua", If(obj.Ket_qua, ""), "@Diem_thuong", obj.Diem_thuong)
        End Function

        Public Function Update_HoatDongXaHoi(ByVal obj As GarviLin.Entity.Entity.HoatDongXaHoi) As Integer
            ' Changes only date, content, result and bonus points; ID_sv, Hoc_ky and Nam_hoc keep
            ' their inserted values, so moving a record to another student or term takes a delete
            ' and an insert.
            Return UDB.ExecuteSQL("UPDATE svHoatDongXaHoi SET Ngay_thang = @Ngay_thang, Noi_dung = @Noi_dung, Ket_qua = @Ket_qua, Diem_thuong = @Diem_thuong " & _
                                  "WHERE ID_hd_xh = @ID_hd_xh", _
                                  "@Ngay_thang", obj.Ngay_thang, "@Noi_dung", If(obj.Noi_dung, ""), "@Ket_qua", If(obj.Ket_qua, ""), _
                                  "@Diem_thuong", obj.Diem_thuong, "@ID_hd_xh", obj.ID_hd_xh)
        End Function

        Public Function Delete_HoatDongXaHoi(ByVal ID_hd_xh As Integer) As Integer
            ' ID_hd_xh is the first column of Load_HoatDongXaHoi.
            Return UDB.ExecuteSQL("DELETE FROM svHoatDongXaHoi WHERE ID_hd_xh = @ID_hd_xh", "@ID_hd_xh", ID_hd_xh)
        End Function
    End Class
End Namespace
