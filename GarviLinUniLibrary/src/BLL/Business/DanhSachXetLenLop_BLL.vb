Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Quyết định thôi học, chuyển lớp và sinh viên của từng quyết định.</summary>
    Public Class DanhSachXetLenLop_BLL
        ''' <summary>
        ''' True when any decision already uses So_qd, regardless of type, term or year, so the
        ''' caller can reject a repeated number before Insert_QuyetDinhThoiHoc.
        ''' </summary>
        Public Function Check_QuyetDinhThoiHoc(ByVal So_qd As String) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svQuyetDinhThoiHoc WHERE So_qd = @So_qd", "@So_qd", So_qd)) > 0
        End Function

        ''' <summary>
        ''' Writes only the decision header, with CreateDate taken from the local clock at call time
        ''' rather than from obj; students are then added one at a time through
        ''' Insert_QuyetDinhThoiHocChiTiet, which needs the decision's ID_qd set in obj.
        ''' </summary>
        Public Function Insert_QuyetDinhThoiHoc(ByVal obj As Global.GarviLin.Entity.Entity.DanhSachXetLenLop) As Integer
            Return UDB.InsertIdentity("INSERT INTO svQuyetDinhThoiHoc (So_qd, Ngay_qd, Loai_qd, Hoc_ky, Nam_hoc, Ly_do, CreateUserName, CreateDate) " & _
                                      "VALUES (@So_qd, @Ngay_qd, @Loai_qd, @Hoc_ky, @Nam_hoc, @Ly_do, @UserName, @Ngay)", _
                                      "@So_qd", obj.So_qd, "@Ngay_qd", obj.Ngay_qd, "@Loai_qd", obj.Loai_qd, "@Hoc_ky", obj.Hoc_ky, _
                                      "@Nam_hoc", obj.Nam_hoc, "@Ly_do", obj.Ly_do, "@UserName", obj.UserName, "@Ngay", Date.Now)
        End Function

        ''' <summary>
        ''' Besides storing the detail row, this applies the decision to svDanhSach through
        ''' Dat_trang_thai_lop, so obj.Loai_qd must hold the header's type; a Loai_qd outside the
        ''' listed cases stores the row and changes no class list.
        ''' </summary>
        Public Function Insert_QuyetDinhThoiHocChiTiet(ByVal obj As Global.GarviLin.Entity.Entity.DanhSachXetLenLop) As Integer
            Dim n As Integer = UDB.ExecuteSQL("INSERT INTO svQuyetDinhThoiHocChiTiet (ID_qd, ID_sv, ID_lop_cu, ID_lop_moi) VALUES (@ID_qd, @ID_sv, @ID_lop_cu, @ID_lop_moi)", _
                                              "@ID_qd", obj.ID_qd, "@ID_sv", obj.ID_sv, "@ID_lop_cu", obj.ID_lop_cu, "@ID_lop_moi", obj.ID_lop_moi)
            ' Quyết định có hiệu lực trên danh sách lớp: ngừng học, thôi học, chuyển trường, xoá tên thì sinh viên thôi
            ' học ở lớp cũ; xét học tiếp, chuyển lớp thì sinh viên học ở lớp mới (và thôi ở lớp cũ khi đổi lớp).
            Select Case obj.Loai_qd
                Case 1, 2, 3, 6
                    Dat_trang_thai_lop(obj.ID_sv, obj.ID_lop_cu, False)
                Case 4, 5
                    ' Types 4 and 5 with no new class (0 or less) leave the class list as it is.
                    If obj.ID_lop_moi > 0 Then
                        ' When the new class equals the old one, the old entry is not switched
                        ' off, so that single entry ends active. Example: ID_lop_cu 10, ID_lop_moi
                        ' 12 deactivates 10 and activates or inserts 12; ID_lop_moi 10 just
                        ' reactivates 10.
                        If obj.ID_lop_moi <> obj.ID_lop_cu Then Dat_trang_thai_lop(obj.ID_sv, obj.ID_lop_cu, False)
                        Dat_trang_thai_lop(obj.ID_sv, obj.ID_lop_moi, True)
                    End If
            End Select
            Return n
        End Function

        ''' <summary>
        ''' Each row is one student of one decision, so a decision with three students yields three
        ''' rows; ID_lop and Ten_lop repeat the old class for screens that filter by class.
        ''' </summary>
        Public Function Load_QuyetDinhThoiHoc_List(ByVal ID_lops As String) As DataTable
            Dim sql As String = "SELECT QD.ID_qd, QD.So_qd, QD.Ngay_qd, QD.Loai_qd, QD.Hoc_ky, QD.Nam_hoc, QD.Ly_do, " & _
                "QD.CreateUserName, QD.CreateDate, QD.ModifyUserName, QD.ModifyDate, " & _
                "CT.ID_sv, S.Ma_sv, S.Ho_ten, S.Ngay_sinh, G.Gioi_tinh, CT.ID_lop_cu, LC.Ten_lop AS Ten_lop_cu, CT.ID_lop_moi, LM.Ten_lop AS Lop_moi, " & _
                "CT.ID_lop_cu AS ID_lop, LC.Ten_lop, LC.ID_he, LC.Khoa_hoc " & _
                "FROM svQuyetDinhThoiHoc QD INNER JOIN svQuyetDinhThoiHocChiTiet CT ON CT.ID_qd = QD.ID_qd " & _
                "INNER JOIN svHoSoSinhVien S ON S.ID_sv = CT.ID_sv LEFT JOIN svGioiTinh G ON G.ID_gioi_tinh = S.ID_gioi_tinh " & _
                "LEFT JOIN svLop LC ON LC.ID_lop = CT.ID_lop_cu LEFT JOIN svLop LM ON LM.ID_lop = CT.ID_lop_moi WHERE 1=1"
            ' A decision is shown when the student's old class, or the new class if set, is in
            ' ID_lops, so a transfer from 10 to 12 appears under either class; ID_lops is raw SQL
            ' text for IN (...).
            If If(ID_lops, "").Trim <> "" Then sql &= " AND (CT.ID_lop_cu IN (" & ID_lops & ") OR (CT.ID_lop_moi > 0 AND CT.ID_lop_moi IN (" & ID_lops & ")))"
            Dim dt As DataTable = UDB.SelectTable(sql & " ORDER BY QD.Ngay_qd DESC, QD.ID_qd DESC, LC.Ten_lop, S.Ma_sv")
            ' Chon is added without a Contains check because the query selects no such column;
            ' SetOrdinal(0) puts the tick box first and AcceptChanges clears the Modified state
            ' left by filling it, so the grid sees no pending edits.
            Dim c As DataColumn = dt.Columns.Add("Chon", GetType(Boolean))
            c.DefaultValue = False
            For Each r As DataRow In dt.Rows
                r("Chon") = False
            Next
            c.SetOrdinal(0)
            dt.AcceptChanges()
            Return dt
        End Function

        ''' <summary>
        ''' ID_lop_moi is read before the delete because the row holding it is gone afterwards; a
        ''' missing or null value leaves it 0, which skips the new-class cleanup.
        ''' </summary>
        Public Function Delete_QuyetDinhThoiHocChiTiet(ByVal ID_qd As Integer, ByVal ID_sv As Integer, ByVal ID_lop_cu As Integer, ByVal Loai_qd As Integer) As Integer
            Dim ID_lop_moi As Integer = 0
            Dim v As Object = UDB.ExecuteScalar("SELECT ID_lop_moi FROM svQuyetDinhThoiHocChiTiet WHERE ID_qd = @ID_qd AND ID_sv = @ID_sv", "@ID_qd", ID_qd, "@ID_sv", ID_sv)
            If v IsNot Nothing AndAlso Not IsDBNull(v) Then ID_lop_moi = CInt(v)
            Dim n As Integer = UDB.ExecuteSQL("DELETE FROM svQuyetDinhThoiHocChiTiet WHERE ID_qd = @ID_qd AND ID_sv = @ID_sv", "@ID_qd", ID_qd, "@ID_sv", ID_sv)
            ' Bỏ hiệu lực của quyết định trên danh sách lớp.
            Select Case Loai_qd
                ' Undoing a leave-type decision reactivates the student in the old class,
                ' inserting a list entry if none exists.
                Case 1, 2, 3, 6
                    Dat_trang_thai_lop(ID_sv, ID_lop_cu, True)
                Case 4, 5
                    ' Undoing a transfer deletes the new-class entry outright instead of
                    ' deactivating it; the old class is then set active for type 5 and inactive
                    ' for type 4. Example: type 5 from 10 to 12 deletes the entry for 12 and
                    ' reactivates 10.
                    If ID_lop_moi > 0 AndAlso ID_lop_moi <> ID_lop_cu Then
                        UDB.ExecuteSQL("DELETE FROM svDanhSach WHERE ID_sv = @ID_sv AND ID_lop = @ID_lop", "@ID_sv", ID_sv, "@ID_lop", ID_lop_moi)
                    End If
                    Dat_trang_thai_lop(ID_sv, ID_lop_cu, Loai_qd = 5)
            End Select
            Return n
        End Function

        ''' <summary>
        ''' Detail rows go first so none are left pointing at a removed header; unlike
        ''' Delete_QuyetDinhThoiHocChiTiet this does not reverse class-list changes, and only the
        ''' header delete's result is returned.
        ''' </summary>
        Public Function Delete_QuyetDinhThoiHoc(ByVal ID_qd As Integer) As Integer
            UDB.ExecuteSQL("DELETE FROM svQuyetDinhThoiHocChiTiet WHERE ID_qd = @ID_qd", "@ID_qd", ID_qd)
            Return UDB.ExecuteSQL("DELETE FROM svQuyetDinhThoiHoc WHERE ID_qd = @ID_qd", "@ID_qd", ID_qd)
        End Function

        ''' <summary>Xét học tiếp: các điểm học phần của sinh viên ghi ở lớp cũ (hay chưa ghi lớp) chuyển sang lớp mới.</summary>
        Public Function Update_Diem_XetHocTiep(ByVal ID_lop_cu As Integer, ByVal ID_lop_moi As Integer, ByVal ID_sv As Integer) As Integer
            ' Nothing moves when there is no new class or it equals the old one; otherwise marks
            ' with ID_lop 0 move too, so unassigned marks join the new class.
            If ID_lop_moi <= 0 OrElse ID_lop_moi = ID_lop_cu Then Return 0
            Return UDB.ExecuteSQL("UPDATE mkDiem SET ID_lop = @ID_lop_moi WHERE ID_sv = @ID_sv AND (ID_lop = @ID_lop_cu OR ID_lop = 0)", _
                                  "@ID_lop_moi", ID_lop_moi, "@ID_sv", ID_sv, "@ID_lop_cu", ID_lop_cu)
        End Function

        ''' <summary>Sửa một quyết định (số, ngày, loại, học kỳ, lý do).</summary>
        Public Function Update_QuyetDinhThoiHoc(ByVal obj As Global.GarviLin.Entity.Entity.DanhSachXetLenLop) As Integer
            ' Only header fields change; a new Loai_qd here does not re-apply or reverse the
            ' class-list effects already made when the students were added.
            Return UDB.ExecuteSQL("UPDATE svQuyetDinhThoiHoc SET So_qd = @So_qd, Ngay_qd = @Ngay_qd, Loai_qd = @Loai_qd, Hoc_ky = @Hoc_ky, Nam_hoc = @Nam_hoc, " & _
                                  "Ly_do = @Ly_do, ModifyUserName = @UserName, ModifyDate = @Ngay WHERE ID_qd = @ID_qd", _
                                  "@So_qd", obj.So_qd, "@Ngay_qd", obj.Ngay_qd, "@Loai_qd", obj.Loai_qd, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", obj.Nam_hoc, _
                                  "@Ly_do", obj.Ly_do, "@UserName", obj.UserName, "@Ngay", Date.Now, "@ID_qd", obj.ID_qd)
        End Function

        ''' <summary>Một quyết định (một dòng; rỗng khi không có).</summary>
        Public Function Load_QuyetDinhThoiHoc(ByVal ID_qd As Integer) As DataTable
            Return UDB.SelectTable("SELECT * FROM svQuyetDinhThoiHoc WHERE ID_qd = @ID_qd", "@ID_qd", ID_qd)
        End Function

        ' Sinh viên đang học (Active) hay thôi học ở một lớp; thêm vào danh sách lớp khi chưa có.
        Private Sub Dat_trang_thai_lop(ByVal ID_sv As Integer, ByVal ID_lop As Integer, ByVal Active As Boolean)
            ' A class ID of 0 or less is ignored, which is how callers pass a missing class.
            If ID_lop <= 0 Then Exit Sub
            ' An insert is considered only when activating and the UPDATE touched no row; the
            ' COUNT is still needed because MySQL may report 0 affected rows when Active already
            ' holds the value, and deactivating never creates an entry.
            If UDB.ExecuteSQL("UPDATE svDanhSach SET Active = @Active WHERE ID_sv = @ID_sv AND ID_lop = @ID_lop", "@Active", Active, "@ID_sv", ID_sv, "@ID_lop", ID_lop) = 0 AndAlso Active Then
                If CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhSach WHERE ID_sv = @ID_sv AND ID_lop = @ID_lop", "@ID_sv", ID_sv, "@ID_lop", ID_lop)) = 0 Then
                    ' New entries get today's date in Ngay_vao_lop, which the monthly class-size
                    ' change report reads as the month the student joined.
                    UDB.ExecuteSQL("INSERT INTO svDanhSach (ID_sv, ID_lop, Active, Ngay_vao_lop) VALUES (@ID_sv, @ID_lop, 1, @Ngay)", "@ID_sv", ID_sv, "@ID_lop", ID_lop, "@Ngay", Date.Today)
                End If
            End If
        End Sub

        ''' <summary>Các lớp chưa ra trường của hệ (và khoá học, chuyên ngành khi lớn hơn 0), để chọn lớp mới.</summary>
        Public Function Load_Lop(ByVal ID_he As Integer, ByVal Khoa_hoc As Integer, ByVal ID_chuyen_nganh As Integer) As DataTable
            ' A parameter of 0 or less turns its filter off inside the SQL, so ID_he 2 with
            ' Khoa_hoc 0 lists every open class of system 2 across all cohorts, newest cohort
            ' first.
            Return UDB.SelectTable("SELECT L.ID_lop, L.Ten_lop, L.ID_he, L.Khoa_hoc, L.ID_chuyen_nganh, CN.Chuyen_nganh FROM svLop L " & _
                                   "LEFT JOIN svChuyenNganh CN ON CN.ID_chuyen_nganh = L.ID_chuyen_nganh " & _
                                   "WHERE L.Ra_truong = 0 AND (@ID_he <= 0 OR L.ID_he = @ID_he) AND (@Khoa_hoc <= 0 OR L.Khoa_hoc = @Khoa_hoc) " & _
                                   "AND (@ID_chuyen_nganh <= 0 OR L.ID_chuyen_nganh = @ID_chuyen_nganh) ORDER BY L.Khoa_hoc DESC, L.Ten_lop", _
                                   "@ID_he", ID_he, "@Khoa_hoc", Khoa_hoc, "@ID_chuyen_nganh", ID_chuyen_nganh)
        End Function

    End Class
End Namespace
