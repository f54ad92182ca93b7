Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Sinh viên là đảng viên (svDangVienSinhVien).</summary>
    Public Class DangVienSinhVien_BLL
        ''' <summary>
        ''' Class-ID fragment or SELECT, pasted into an IN list. It stays Nothing after the
        ''' parameterless constructor, and DanhSachDangVienSinhVien handles that case.
        ''' </summary>
        Private mID_lops As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_lops As String)
            ' Stored as given, with no coercion from Nothing; the listing method coerces it
            ' instead.
            mID_lops = ID_lops
        End Sub

        ''' <summary>Đảng viên là sinh viên của các lớp (ID_lops: danh sách ID_lop hay câu SELECT ID_lop).</summary>
        Public Function DanhSachDangVienSinhVien() As DataTable
            ' The INNER JOIN keeps only party members who have a student profile. "ID_lop IS NOT
            ' NULL" drops students without a class and gives the WHERE clause that the optional
            ' filter extends with AND.
            Dim sql As String = "SELECT DV.ID_sv, DV.Doi_tuong_dang, DV.Ngay_ket_nap_dang, V.Ma_sv, V.Ho_ten, V.Ho, V.Ten, V.Ngay_sinh, V.Gioi_tinh, " & _
                "V.ID_lop, V.Ten_lop, V.Chuyen_nganh, V.Khoa_hoc, V.Ten_khoa, V.Ten_he " & _
                "FROM svDangVienSinhVien DV INNER JOIN v_svHoSoSinhVien V ON V.ID_sv = DV.ID_sv WHERE V.ID_lop IS NOT NULL"
            If If(mID_lops, "").Trim <> "" Then sql &= " AND V.ID_lop IN (" & mID_lops & ")"
            ' The ordered table is passed through DoiTuongChinhSach_BLL.ThemCotChon before it is
            ' returned.
            Return DoiTuongChinhSach_BLL.ThemCotChon(UDB.SelectTable(sql & " ORDER BY V.Ten_lop, V.Ten, V.Ho"))
        End Function

        Public Function CheckExit_DangVienSinhVien(ByVal ID_sv As Integer) As Boolean
            ' ID_sv alone is the key here. Update_DangVienSinhVien and Delete_DangVienSinhVien
            ' match on it too, so each student has one record.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDangVienSinhVien WHERE ID_sv = @ID_sv", "@ID_sv", ID_sv)) > 0
        End Function

        ' Ngày kết nạp trống (Nothing) được ghi là NULL.
        Private Shared Function NgayKetNap(ByVal obj As GarviLin.Entity.Entity.DangVienSinhVien) As Object
            ' Date.MinValue is the entity's "no date" value and is written as NULL.
            If obj.Ngay_ket_nap_dang = Date.MinValue Then Return DBNull.Value
            Return obj.Ngay_ket_nap_dang
        End Function

        Public Function Insert_DangVienSinhVien(ByVal obj As GarviLin.Entity.Entity.DangVienSinhVien) As Integer
            ' The admission date goes through NgayKetNap, so an empty date is stored as NULL
            ' rather than Date.MinValue.
            Return UDB.ExecuteSQL("INSERT INTO svDangVienSinhVien (ID_sv, Doi_tuong_dang, Ngay_ket_nap_dang) VALUES (@ID_sv, @Doi_tuong_dang, @Ngay)", _
                                  "@ID_sv", obj.ID_sv, "@Doi_tuong_dang", obj.Doi_tuong_dang, "@Ngay", NgayKetNap(obj))
        End Function

        Public Function Update_DangVienSinhVien(ByVal obj As GarviLin.Entity.Entity.DangVienSinhVien, ByVal ID_sv As Integer) As Integer
            ' The ID_sv argument, not obj.ID_sv, chooses the row. The student itself cannot be
            ' changed by an update.
            Return UDB.ExecuteSQL("UPDATE svDangVienSinhVien SET Doi_tuong_dang = @Doi_tuong_dang, Ngay_ket_nap_dang = @Ngay WHERE ID_sv = @ID_sv", _
                                  "@Doi_tuong_dang", obj.Doi_tuong_dang, "@Ngay", NgayKetNap(obj), "@ID_sv", ID_sv)
        End Function

        Public Function Delete_DangVienSinhVien(ByVal ID_sv As Integer) As Integer
            ' Deletes the single party record of the student.
            Return UDB.ExecuteSQL("DELETE FROM svDangVienSinhVien WHERE ID_sv = @ID_sv", "@ID_sv", ID_sv)
        End Function
    End Class
End Namespace
