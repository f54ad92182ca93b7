Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Hỗ trợ học phí: đăng ký, duyệt, chỉ tiêu theo tỉnh.</summary>
    Public Class DanhSachHoTroHocPhi_BLL
        ''' <summary>
        ''' Holds no state; every method works only from its arguments and the database.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>Danh sách ID lớp ("1,2,3") chỉ giữ chữ số và dấu phẩy.</summary>
        Private Shared Function DanhSachLop(ByVal ID_lops As String) As String
            ' The result is pasted straight into an IN (...) list, so only digits and commas
            ' survive. Example: "12, 7" gives "12,7", ",5," gives "5", and Nothing or "abc" gives
            ' "0", which keeps the SQL valid.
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

        ''' <summary>
        ''' Shared SELECT that callers finish with their own WHERE and ORDER BY, which is why it
        ''' ends with a space. The INNER JOIN drops registrations whose student is not in
        ''' v_svHoSoSinhVien, and Chon starts as integer 0 for ThemCotChon to convert. Trang_thai 1
        ''' and 2 get names and any other value reads as not yet reviewed. Da_tot_nghiep is always
        ''' 0, and the bid province ID is cast to a number to join svTinh.
        ''' </summary>
        Private Const SQL_HO_TRO As String = _
            "SELECT CAST(0 AS SIGNED) AS Chon, h.ID_sv, v.Ma_sv, v.Ho_ten, v.Ho, v.Ten, v.Ngay_sinh, v.Gioi_tinh, v.ID_lop, v.Ten_lop, " & _
            "v.ID_khoa, v.Ten_khoa, v.Khoa_hoc, v.Que_quan, v.Ho_khau_tt, v.ID_tinh_tt, ttt.Ten_tinh AS Ten_tinh_tt, " & _
            "v.Dang_hoc, CAST(0 AS SIGNED) AS Da_tot_nghiep, " & _
            "h.Thu_tu_uu_tien, h.ID_loai_chi_tieu, lct.Ten_loai_chi_tieu, lct.Ten_loai_chi_tieu AS Ten_loai_chi_tieu1, " & _
            "h.ID_tinh_dau_thau, tdt.Ten_tinh AS Ten_tinh_dau_thau, tdt.Ten_tinh, h.Ngay_dang_ky, h.Hoc_ky, h.Nam_hoc, " & _
            "h.So_quyet_dinh, h.Ngay_quyet_dinh, h.Noi_dung, h.Trang_thai, " & _
            "CASE h.Trang_thai WHEN 1 THEN 'Đủ điều kiện' WHEN 2 THEN 'Không đủ điều kiện' ELSE 'Chưa duyệt' END AS Ten_trang_thai, " & _
            "h.Nguoi_duyet, h.Ngay_duyet " & _
            "FROM svDanhSachHoTroHocPhi h INNER JOIN v_svHoSoSinhVien v ON v.ID_sv = h.ID_sv " & _
            "LEFT JOIN svLoaiChiTieu lct ON lct.ID_loai_chi_tieu = h.ID_loai_chi_tieu " & _
            "LEFT JOIN svTinh tdt ON tdt.ID_tinh = CAST(h.ID_tinh_dau_thau AS SIGNED) " & _
            "LEFT JOIN svTinh ttt ON ttt.ID_tinh = v.ID_tinh_tt "

        ''' <summary>Cột Chọn kiểu Boolean cho lưới.</summary>
        Private Shared Function ThemCotChon(ByVal dt As DataTable) As DataTable
            ' Clone copies the schema without rows because a column's DataType can only be changed
            ' while the table is empty; the rows are imported afterwards into the Boolean column.
            Dim kq As DataTable = dt.Clone()
            kq.Columns("Chon").DataType = GetType(Boolean)
            For Each r As DataRow In dt.Rows
                kq.ImportRow(r)
            Next
            ' Every row starts unselected, whatever value it was imported with.
            For Each r As DataRow In kq.Rows
                r("Chon") = False
            Next
            ' Resets all rows to Unchanged, so only later grid edits count as changes.
            kq.AcceptChanges()
            Return kq
        End Function

        Public Function Load_DanhMucLoaiChiTieu_List() As DataTable
            Return UDB.SelectTable("SELECT ID_loai_chi_tieu, Ten_loai_chi_tieu, Ma_loai_chi_tieu FROM svLoaiChiTieu ORDER BY ID_loai_chi_tieu")
        End Function

        ''' <summary>Các tỉnh, Chọn = tỉnh thuộc loại chỉ tiêu.</summary>
        Public Function Load_DanhMucLoaiChiTieuTinh_List(ByVal ID_loai_chi_tieu As Integer) As DataTable
            ' Chon is 1 when svLoaiChiTieuTinh links the province to this type. The link table's
            ' ID_tinh is cast to a number for the join, and the province ID is returned as text,
            ' matching the String ID_tinh that the insert and delete methods take.
            Dim dt As DataTable = UDB.SelectTable("SELECT CAST(t.ID_tinh AS CHAR) AS ID_tinh, t.Ma_tinh, t.Ten_tinh, " & _
                "CASE WHEN c.ID_tinh IS NULL THEN 0 ELSE 1 END AS Chon FROM svTinh t " & _
                "LEFT JOIN svLoaiChiTieuTinh c ON CAST(c.ID_tinh AS SIGNED) = t.ID_tinh AND c.ID_loai_chi_tieu = @ID_loai_chi_tieu ORDER BY t.Ten_tinh",
                "@ID_loai_chi_tieu", ID_loai_chi_tieu)
            ' Rebuilds the rows with a Boolean Chon. The values passed to Rows.Add must stay in
            ' the SELECT's column order: ID_tinh, Ma_tinh, Ten_tinh, Chon.
            Dim kq As DataTable = dt.Clone()
            kq.Columns("Chon").DataType = GetType(Boolean)
            For Each r As DataRow In dt.Rows
                kq.Rows.Add(r("ID_tinh"), r("Ma_tinh"), r("Ten_tinh"), CInt(r("Chon")) = 1)
            Next
            kq.AcceptChanges()
            Return kq
        End Function

        ''' <summary>
        ''' MySQL's INSERT IGNORE skips, with a warning instead of an error, a row that would
        ''' duplicate a unique key. Where such a key exists, linking an already linked province does
        ''' not fail.
        ''' </summary>
        Public Function Insert_svLoaiChiTieuTinh(ByVal ID_loai_chi_tieu As Integer, ByVal ID_tinh As String) As Integer
            Return UDB.ExecuteSQL("INSERT IGNORE INTO svLoaiChiTieuTinh (ID_loai_chi_tieu, ID_tinh) VALUES (@ID_loai_chi_tieu, @ID_tinh)",
                                  "@ID_loai_chi_tieu", ID_loai_chi_tieu, "@ID_tinh", ID_tinh)
        End Function

        ''' <summary>
        ''' Unlinks one province from the type, matching ID_tinh as the text passed in.
        ''' </summary>
        Public Function Delete_svLoaiChiTieuTinh(ByVal ID_loai_chi_tieu As Integer, ByVal ID_tinh As String) As Integer
            Return UDB.ExecuteSQL("DELETE FROM svLoaiChiTieuTinh WHERE ID_loai_chi_tieu = @ID_loai_chi_tieu AND ID_tinh = @ID_tinh",
                                  "@ID_loai_chi_tieu", ID_loai_chi_tieu, "@ID_tinh", ID_tinh)
        End Function

        Public Function Load_danh_muc_tinh() As DataTable
            Return UDB.SelectTable("SELECT ID_tinh, Ten_tinh FROM svTinh ORDER BY Ten_tinh")
        End Function

        ''' <summary>Sinh viên đã đăng ký hỗ trợ học phí theo nguyện vọng Thu_tu_uu_tien.</summary>
        Public Function Load_DanhSachHoTroHocPhi_List(ByVal ID_lops As String, ByVal Thu_tu_uu_tien As Integer) As DataTable
            ' Returns one priority order of the registrations for the chosen classes, sorted by
            ' class, given name, then family name.
            Return ThemCotChon(UDB.SelectTable(SQL_HO_TRO & "WHERE v.ID_lop IN (" & DanhSachLop(ID_lops) & ") AND h.Thu_tu_uu_tien = @Thu_tu_uu_tien " &
                                               "ORDER BY v.Ten_lop, v.Ten, v.Ho", "@Thu_tu_uu_tien", Thu_tu_uu_tien))
        End Function

        Public Function Load_DanhSachHoTroHocPhi_List_All(ByVal ID_lops As String) As DataTable
            ' Returns all priorities; sorting by Thu_tu_uu_tien last keeps each student's
            ' registrations together in priority order.
            Return ThemCotChon(UDB.SelectTable(SQL_HO_TRO & "WHERE v.ID_lop IN (" & DanhSachLop(ID_lops) & ") ORDER BY v.Ten_lop, v.Ten, v.Ho, h.Thu_tu_uu_tien"))
        End Function

        ''' <summary>Sinh viên đang học của các lớp chưa đăng ký hỗ trợ học phí.</summary>
        Public Function Load_DanhSachHoTroHocPhi_ChuaDangKy_List(ByVal ID_lops As String) As DataTable
            ' Keeps only students still studying (Dang_hoc = 1) who have no registration at any
            ' priority, so a single registration is enough to drop a student. Ten_loai_chi_tieu is
            ' an empty placeholder column, and the integer Chon column is what ThemCotChon
            ' converts.
            Return ThemCotChon(UDB.SelectTable("SELECT CAST(0 AS SIGNED) AS Chon, v.ID_sv, v.Ma_sv, v.Ho_ten, v.Ho, v.Ten, v.Ngay_sinh, v.Gioi_tinh, " &
                "v.ID_lop, v.Ten_lop, v.Khoa_hoc, v.Ten_khoa, v.Que_quan, v.Ho_khau_tt, t.Ten_tinh AS Ten_tinh_tt, '' AS Ten_loai_chi_tieu " &
                "FROM v_svHoSoSinhVien v LEFT JOIN svTinh t ON t.ID_tinh = v.ID_tinh_tt " &
                "WHERE v.ID_lop IN (" & DanhSachLop(ID_lops) & ") AND v.Dang_hoc = 1 " &
                "AND NOT EXISTS (SELECT 1 FROM svDanhSachHoTroHocPhi h WHERE h.ID_sv = v.ID_sv) ORDER BY v.Ten_lop, v.Ten, v.Ho"))
        End Function

        ''' <summary>
        ''' A registration is identified by student and priority order; returns True when such a row
        ''' exists.
        ''' </summary>
        Public Function CheckExist_svDanhSachHoTroHocPhi(ByVal ID_sv As Integer, ByVal Thu_tu_uu_tien As Integer) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhSachHoTroHocPhi WHERE ID_sv = @ID_sv AND Thu_tu_uu_tien = @Thu_tu_uu_tien",
                                          "@ID_sv", ID_sv, "@Thu_tu_uu_tien", Thu_tu_uu_tien)) > 0
        End Function

        Public Function Insert_DanhSachHoTroHocPhi(ByVal obj As GarviLin.Entity.Entity.DanhSachHoTroHocPhi) As Integer
            ' New registrations always start at Trang_thai 0 (not reviewed) and take the
            ' registration date from this machine's clock. A Nothing bid province is stored as
            ' NULL.
            Return UDB.ExecuteSQL("INSERT INTO svDanhSachHoTroHocPhi (ID_sv, Thu_tu_uu_tien, ID_loai_chi_tieu, ID_tinh_dau_thau, Ngay_dang_ky, Trang_thai) " &
                                  "VALUES (@ID_sv, @Thu_tu_uu_tien, @ID_loai_chi_tieu, @ID_tinh_dau_thau, @Ngay_dang_ky, 0)",
                                  "@ID_sv", obj.ID_sv, "@Thu_tu_uu_tien", obj.Thu_tu_uu_tien, "@ID_loai_chi_tieu", obj.ID_loai_chi_tieu,
                                  "@ID_tinh_dau_thau", If(obj.ID_tinh_dau_thau Is Nothing, CObj(DBNull.Value), obj.ID_tinh_dau_thau), "@Ngay_dang_ky", Now)
        End Function

        Public Function Delete_DanhSachHoTroHocPhi(ByVal ID_sv As Integer, ByVal Thu_tu_uu_tien As Integer) As Integer
            ' Removes one registration by student and priority, whatever its review state.
            Return UDB.ExecuteSQL("DELETE FROM svDanhSachHoTroHocPhi WHERE ID_sv = @ID_sv AND Thu_tu_uu_tien = @Thu_tu_uu_tien",
                                  "@ID_sv", ID_sv, "@Thu_tu_uu_tien", Thu_tu_uu_tien)
        End Function

        ''' <summary>Duyệt đăng ký: Trang_thai 1 đủ điều kiện, 2 không đủ điều kiện.</summary>
        Public Function Update_DanhSachHoTroHocPhi_Duyet(ByVal obj As GarviLin.Entity.Entity.DanhSachHoTroHocPhi, ByVal ID_sv As Integer, ByVal Thu_tu_uu_tien As Integer) As Integer
            ' The row is chosen by the ID_sv and Thu_tu_uu_tien arguments, not by obj's own
            ' fields; Ngay_duyet is this machine's current time.
            Return UDB.ExecuteSQL("UPDATE svDanhSachHoTroHocPhi SET Hoc_ky = @Hoc_ky, Nam_hoc = @Nam_hoc, So_quyet_dinh = @So_quyet_dinh, " &
                                  "Ngay_quyet_dinh = @Ngay_quyet_dinh, Noi_dung = @Noi_dung, Trang_thai = @Trang_thai, Nguoi_duyet = @Nguoi_duyet, Ngay_duyet = @Ngay_duyet " &
                                  "WHERE ID_sv = @ID_sv AND Thu_tu_uu_tien = @Thu_tu_uu_tien",
                                  "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", obj.Nam_hoc, "@So_quyet_dinh", obj.So_quyet_dinh, "@Ngay_quyet_dinh", obj.Ngay_quyet_dinh,
                                  "@Noi_dung", obj.Noi_dung, "@Trang_thai", obj.Trang_thai, "@Nguoi_duyet", obj.Nguoi_duyet, "@Ngay_duyet", Now,
                                  "@ID_sv", ID_sv, "@Thu_tu_uu_tien", Thu_tu_uu_tien)
        End Function

        Public Function Update_DanhSachHoTroHocPhi_HuyDuyet(ByVal ID_sv As Integer, ByVal Thu_tu_uu_tien As Integer) As Integer
            ' Returns the registration to the state Insert creates: Trang_thai 0 with every review
            ' field cleared.
            Return UDB.ExecuteSQL("UPDATE svDanhSachHoTroHocPhi SET Hoc_ky = NULL, Nam_hoc = NULL, So_quyet_dinh = NULL, Ngay_quyet_dinh = NULL, " &
                                  "Noi_dung = NULL, Trang_thai = 0, Nguoi_duyet = NULL, Ngay_duyet = NULL WHERE ID_sv = @ID_sv AND Thu_tu_uu_tien = @Thu_tu_uu_tien",
                                  "@ID_sv", ID_sv, "@Thu_tu_uu_tien", Thu_tu_uu_tien)
        End Function
    End Class
End Namespace
