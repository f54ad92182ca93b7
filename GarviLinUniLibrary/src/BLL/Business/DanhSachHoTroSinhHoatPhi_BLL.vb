Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Duyệt hỗ trợ sinh hoạt phí theo tháng.</summary>
    Public Class DanhSachHoTroSinhHoatPhi_BLL
        ''' <summary>
        ''' Holds no state; each method works from its arguments and the database.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Same filter as in DanhSachHoTroHocPhi_BLL: only digits and commas are kept, outer commas
        ''' are trimmed, and an empty result becomes "0" so IN (0) stays valid.
        ''' </summary>
        Private Shared Function DanhSachLop(ByVal ID_lops As String) As String
            Dim s As String = ""
            If ID_lops IsNot Nothing Then
                For Each c As Char In ID_lops
                    If Char.IsDigit(c) OrElse c = ","c Then s &= c
                Next
            End If
            s = s.Trim(","c)
            If s = "" Then s = "0"
            Return s
        End Function

        ' Sinh viên được duyệt hỗ trợ học phí (đủ điều kiện) và số tín chỉ đăng ký học trong học kỳ.
        Private Const SQL_SINH_VIEN As String = _
            "SELECT CAST(0 AS SIGNED) AS Chon, v.ID_sv, v.Ma_sv, v.Ho_ten, v.Ho, v.Ten, v.Ngay_sinh, v.Gioi_tinh, v.Que_quan, v.ID_lop, v.Ten_lop, " & _
            "lct.Ten_loai_chi_tieu, tdt.Ten_tinh AS Ten_tinh_dau_thau, " & _
            "(SELECT SUM(m.So_hoc_trinh) FROM mkDiem d INNER JOIN mkMonHoc m ON m.ID_mon = d.ID_mon " & _
            " WHERE d.ID_sv = v.ID_sv AND d.Hoc_ky = @Hoc_ky AND d.Nam_hoc = @Nam_hoc) AS So_tin_chi_dk " & _
            "FROM v_svHoSoSinhVien v " & _
            "INNER JOIN (SELECT ID_sv, MIN(Thu_tu_uu_tien) AS Thu_tu_uu_tien FROM svDanhSachHoTroHocPhi WHERE Trang_thai = 1 GROUP BY ID_sv) ht ON ht.ID_sv = v.ID_sv " & _
            "INNER JOIN svDanhSachHoTroHocPhi h ON h.ID_sv = ht.ID_sv AND h.Thu_tu_uu_tien = ht.Thu_tu_uu_tien " & _
            "LEFT JOIN svLoaiChiTieu lct ON lct.ID_loai_chi_tieu = h.ID_loai_chi_tieu " & _
            "LEFT JOIN svTinh tdt ON tdt.ID_tinh = CAST(h.ID_tinh_dau_thau AS SIGNED) "

        ''' <summary>
        ''' Besides making Chon Boolean, converts So_tin_chi_dk to Double. The SUM subquery gives
        ''' NULL for a student with no marks in the term, and such rows keep DBNull.
        ''' </summary>
        Private Shared Function ThemCotChon(ByVal dt As DataTable) As DataTable
            Dim kq As DataTable = dt.Clone()
            kq.Columns("Chon").DataType = GetType(Boolean)
            kq.Columns("So_tin_chi_dk").DataType = GetType(Double)
            For Each r As DataRow In dt.Rows
                kq.ImportRow(r)
            Next
            For Each r As DataRow In kq.Rows
                r("Chon") = False
            Next
            kq.AcceptChanges()
            Return kq
        End Function

        ''' <summary>Các tháng đã duyệt (ID_sv, Thang, So_tien_sinh_hoat_phi) của học kỳ.</summary>
        Public Function Load_DanhSachHoTroSinhHoatPhi_List(ByVal ID_lops As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataTable
            ' Class membership comes from svDanhSach. There is one row per approved month, ordered
            ' by student then month, and the rows do not pass through ThemCotChon, so there is no
            ' Chon column.
            Return UDB.SelectTable("SELECT s.ID_sv, s.Hoc_ky, s.Nam_hoc, s.Thang, s.So_tien_sinh_hoat_phi, s.Nguoi_duyet, s.Ngay_duyet " &
                                   "FROM svDanhSachHoTroSinhHoatPhi s INNER JOIN svDanhSach d ON d.ID_sv = s.ID_sv " &
                                   "WHERE d.ID_lop IN (" & DanhSachLop(ID_lops) & ") AND s.Hoc_ky = @Hoc_ky AND s.Nam_hoc = @Nam_hoc ORDER BY s.ID_sv, s.Thang",
                                   "@Hoc_ky", Hoc_ky, "@Nam_hoc", Nam_hoc)
        End Function

        ''' <summary>Sinh viên được hỗ trợ học phí chưa được duyệt sinh hoạt phí tháng Thang.</summary>
        Public Function Load_DanhSachHoTroSinhHoatPhi_ChuaDuyet_List(ByVal ID_lops As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Thang As Integer) As DataTable
            ' Selects students whose tuition support was approved (Trang_thai = 1) and who have no
            ' approval for this month. A student approved at several priorities appears once, with
            ' the type and province of the lowest priority number; for example, approval at
            ' priorities 2 and 3 gives the priority 2 row. @Hoc_ky and @Nam_hoc also feed the
            ' credit sum.
            Return ThemCotChon(UDB.SelectTable(SQL_SINH_VIEN & "WHERE v.ID_lop IN (" & DanhSachLop(ID_lops) & ") " &
                "AND NOT EXISTS (SELECT 1 FROM svDanhSachHoTroSinhHoatPhi s WHERE s.ID_sv = v.ID_sv AND s.Hoc_ky = @Hoc_ky AND s.Nam_hoc = @Nam_hoc AND s.Thang = @Thang) " &
                "ORDER BY v.Ten_lop, v.Ten, v.Ho", "@Hoc_ky", Hoc_ky, "@Nam_hoc", Nam_hoc, "@Thang", Thang))
        End Function

        ''' <summary>Sinh viên đã được duyệt sinh hoạt phí ít nhất một tháng của học kỳ.</summary>
        Public Function Load_DanhSachHoTroSinhHoatPhi_DaDuyet_List(ByVal ID_lops As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataTable
            ' Selects the same students, kept when any month of the term is approved; no
            ' particular month is checked.
            Return ThemCotChon(UDB.SelectTable(SQL_SINH_VIEN & "WHERE v.ID_lop IN (" & DanhSachLop(ID_lops) & ") " &
                "AND EXISTS (SELECT 1 FROM svDanhSachHoTroSinhHoatPhi s WHERE s.ID_sv = v.ID_sv AND s.Hoc_ky = @Hoc_ky AND s.Nam_hoc = @Nam_hoc) " &
                "ORDER BY v.Ten_lop, v.Ten, v.Ho", "@Hoc_ky", Hoc_ky, "@Nam_hoc", Nam_hoc))
        End Function

        ''' <summary>
        ''' An approval is identified by student, term, year and month; returns True when such a row
        ''' exists.
        ''' </summary>
        Public Function CheckExist_svDanhSachHoTroSinhHoatPhi(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Thang As Integer) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhSachHoTroSinhHoatPhi WHERE ID_sv = @ID_sv AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc AND Thang = @Thang",
                                          "@ID_sv", ID_sv, "@Hoc_ky", Hoc_ky, "@Nam_hoc", Nam_hoc, "@Thang", Thang)) > 0
        End Function

        Public Function Insert_DanhSachHoTroSinhHoatPhi(ByVal obj As GarviLin.Entity.Entity.DanhSachHoTroSinhHoatPhi) As Integer
            ' Ngay_duyet is this machine's current time, not a value taken from obj.
            Return UDB.ExecuteSQL("INSERT INTO svDanhSachHoTroSinhHoatPhi (ID_sv, Hoc_ky, Nam_hoc, Thang, So_tien_sinh_hoat_phi, Nguoi_duyet, Ngay_duyet) " &
                                  "VALUES (@ID_sv, @Hoc_ky, @Nam_hoc, @Thang, @So_tien, @Nguoi_duyet, @Ngay_duyet)",
                                  "@ID_sv", obj.ID_sv, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", obj.Nam_hoc, "@Thang", obj.Thang,
                                  "@So_tien", obj.So_tien_sinh_hoat_phi, "@Nguoi_duyet", obj.Nguoi_duyet, "@Ngay_duyet", Now)
        End Function

        Public Function Delete_DanhSachHoTroSinhHoatPhi(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Thang As Integer) As Integer
            ' Removes the approval for one month only; other months of the term stay.
            Return UDB.ExecuteSQL("DELETE FROM svDanhSachHoTroSinhHoatPhi WHERE ID_sv = @ID_sv AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc AND Thang = @Thang",
                                  "@ID_sv", ID_sv, "@Hoc_ky", Hoc_ky, "@Nam_hoc", Nam_hoc, "@Thang", Thang)
        End Function
    End Class
End Namespace
