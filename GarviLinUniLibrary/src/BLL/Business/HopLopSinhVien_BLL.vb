Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Họp lớp sinh viên.</summary>
    Public Class HopLopSinhVien_BLL
        Public Sub New()
        End Sub

        Public Function HopLopSinhVien_Load(ByVal ID_lops As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataTable
            ' ID_lops: a list of class IDs or a SELECT of them (HeKhoaKhoaLop.ID_lop_list_new). Ho_ten is the homeroom teacher.
            If If(ID_lops, "").Trim = "" Then ID_lops = "0"
            ' A blank ID_lops becomes "0" so IN (0) still parses, matching only a class with ID 0
            ' instead of every class, unlike Load_HoatDongDoanThe_List where blank means no
            ' filter. The inner join on svLop drops meetings whose class row is missing; the left
            ' joins keep meetings with no specialization or teacher, giving empty strings. Ho_ten
            ' comes from svGiaoVienChuNhiemLop matched on ID_gvcn = H.ID_gv. Rows are ordered by
            ' meeting date, then class name.
            Return UDB.SelectTable("SELECT H.ID_hop_lop, H.ID_lop, L.Ten_lop, L.Khoa_hoc, IFNULL(CN.Chuyen_nganh, '') AS Chuyen_nganh, H.ID_gv, IFNULL(G.Giao_vien_chu_nhiem, '') AS Ho_ten," &
                                   " H.Hoc_ky, H.Nam_hoc, H.Ngay_hop_lop, H.Thu, H.Ca_hoc, H.Phong_hoc, H.So_sv_lop, H.So_sv_tham_gia, H.Noi_dung, H.Ghi_chu" &
                                   " FROM svHopLopSinhVien H INNER JOIN svLop L ON L.ID_lop = H.ID_lop LEFT JOIN svChuyenNganh CN ON CN.ID_chuyen_nganh = L.ID_chuyen_nganh" &
                                   " LEFT JOIN svGiaoVienChuNhiemLop G ON G.ID_gvcn = H.ID_gv" &
                                   " WHERE H.ID_lop IN (" & ID_lops & ") AND H.Hoc_ky = @Hoc_ky AND H.Nam_hoc = @Nam_hoc ORDER BY H.Ngay_hop_lop, L.Ten_lop",
                                   "@Hoc_ky", Hoc_ky, "@Nam_hoc", If(Nam_hoc, ""))
        End Function

        ''' <summary>
        ''' Counts svDanhSach rows with Active = 1 rather than the Dang_hoc flag of v_svHoSoSinhVien
        ''' used elsewhere here, and returns 0 for a class with no such rows.
        ''' </summary>
        Public Function HopLopSinhVien_Load_SoSV(ByVal ID_lop As Integer) As Integer
            ' Sĩ số: sinh viên đang học của lớp.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhSach D WHERE D.ID_lop = @ID_lop AND D.Active = 1",
                                          "@ID_lop", ID_lop))
        End Function

        Public Function CheckExist_svHopLopSinhVien(ByVal ID_lop As Integer, ByVal ID_gv As Integer, ByVal Ngay_hop_lop As Date, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Boolean
            ' Compares Ngay_hop_lop.Date, which drops the time, the same way insert and update
            ' store it, so two meetings on one day for the same class, teacher, term and year
            ' count as one whatever their times.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svHopLopSinhVien WHERE ID_lop = @ID_lop AND ID_gv = @ID_gv AND Ngay_hop_lop = @Ngay AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc",
                                          "@ID_lop", ID_lop, "@ID_gv", ID_gv, "@Ngay", Ngay_hop_lop.Date, "@Hoc_ky", Hoc_ky, "@Nam_hoc", If(Nam_hoc, ""))) > 0
        End Function

        Public Function Insert_HopLopSinhVien(ByVal obj As GarviLin.Entity.Entity.HopLopSinhVien) As Integer
            ' Stores Ngay_hop_lop without its time and turns null text fields into empty strings;
            ' a CreateDate of Date.MinValue, the value of an unset Date, is replaced by Date.Now,
            ' so a caller may leave it unset. Thu, So_sv_lop and So_sv_tham_gia pass through
            ' unchanged.
            Return UDB.InsertIdentity("INSERT INTO svHopLopSinhVien (ID_lop, ID_gv, Hoc_ky, Nam_hoc, Ngay_hop_lop, Thu, Ca_hoc, Phong_hoc, Noi_dung, Ghi_chu, So_sv_lop, So_sv_tham_gia," &
                                      " CreateDate, CreateUserName) VALUES (@ID_lop, @ID_gv, @Hoc_ky, @Nam_hoc, @Ngay, @Thu, @Ca_hoc, @Phong_hoc, @Noi_dung, @Ghi_chu, @So_sv_lop, @So_sv_tham_gia," &
                                      " @CreateDate, @CreateUserName)",
                                      "@ID_lop", obj.ID_lop, "@ID_gv", obj.ID_gv, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", If(obj.Nam_hoc, ""), "@Ngay", obj.Ngay_hop_lop.Date, "@Thu", obj.Thu,
                                      "@Ca_hoc", If(obj.Ca_hoc, ""), "@Phong_hoc", If(obj.Phong_hoc, ""), "@Noi_dung", If(obj.Noi_dung, ""), "@Ghi_chu", If(obj.Ghi_chu, ""),
                                      "@So_sv_lop", obj.So_sv_lop, "@So_sv_tham_gia", obj.So_sv_tham_gia,
                                      "@CreateDate", If(obj.CreateDate = Date.MinValue, Date.Now, obj.CreateDate), "@CreateUserName", If(obj.CreateUserName, ""))
        End Function

        ''' <summary>
        ''' The row to change is named by the ID_hop_lop argument, not by any key inside obj.
        ''' </summary>
        Public Function Update_HopLopSinhVien(ByVal obj As GarviLin.Entity.Entity.HopLopSinhVien, ByVal ID_hop_lop As Integer) As Integer
            ' Rewrites every field, including class, teacher, term and year, without calling
            ' CheckExist_svHopLopSinhVien, so the duplicate check is left to the caller.
            ' ModifyDate follows the same MinValue-to-Now rule as CreateDate on insert, and
            ' CreateDate and CreateUserName are left as they were.
            Return UDB.ExecuteSQL("UPDATE svHopLopSinhVien SET ID_lop = @ID_lop, ID_gv = @ID_gv, Hoc_ky = @Hoc_ky, Nam_hoc = @Nam_hoc, Ngay_hop_lop = @Ngay, Thu = @Thu, Ca_hoc = @Ca_hoc," &
                                  " Phong_hoc = @Phong_hoc, Noi_dung = @Noi_dung, Ghi_chu = @Ghi_chu, So_sv_lop = @So_sv_lop, So_sv_tham_gia = @So_sv_tham_gia," &
                                  " ModifyDate = @ModifyDate, ModifyUserName = @ModifyUserName WHERE ID_hop_lop = @ID",
                                  "@ID_lop", obj.ID_lop, "@ID_gv", obj.ID_gv, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", If(obj.Nam_hoc, ""), "@Ngay", obj.Ngay_hop_lop.Date, "@Thu", obj.Thu,
                                  "@Ca_hoc", If(obj.Ca_hoc, ""), "@Phong_hoc", If(obj.Phong_hoc, ""), "@Noi_dung", If(obj.Noi_dung, ""), "@Ghi_chu", If(obj.Ghi_chu, ""),
                                  "@So_sv_lop", obj.So_sv_lop, "@So_sv_tham_gia", obj.So_sv_tham_gia,
                                  "@ModifyDate", If(obj.ModifyDate = Date.MinValue, Date.Now, obj.ModifyDate), "@ModifyUserName", If(obj.ModifyUserName, ""), "@ID", ID_hop_lop)
        End Function

        Public Function Delete_HopLopSinhVien(ByVal ID_hop_lop As Integer) As Integer
            ' ID_hop_lop is the first column of HopLopSinhVien_Load, so a meeting picked on that
            ' list can be deleted directly.
            Return UDB.ExecuteSQL("DELETE FROM svHopLopSinhVien WHERE ID_hop_lop = @ID", "@ID", ID_hop_lop)
        End Function
    End Class
End Namespace
