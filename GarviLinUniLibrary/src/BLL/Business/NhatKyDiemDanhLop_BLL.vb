Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Nhật ký điểm danh lớp.</summary>
    Public Class NhatKyDiemDanhLop_BLL
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Loads one semester's attendance-log entries for the given classes, with class, faculty,
        ''' subject, lecturer and department names, plus a running period total per entry and an
        ''' unticked Chon column for the grid. An empty ID_lops becomes "0" so the IN (...) list
        ''' stays valid and matches only class ID 0.
        ''' </summary>
        Public Function NhatKyDiemDanhLop_Load(ByVal ID_lops As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataTable
            ' ID_lops: a list of class IDs or a SELECT of them. Tong_so_tiet_da_giang_day: periods taught to the class in the subject up to that day.
            If If(ID_lops, "").Trim = "" Then ID_lops = "0"
            ' The subquery sums So_tiet_day over entries of the same class and subject, excluding
            ' days off, dated on or before this entry, so other sessions on the same day count
            ' too: 3 and 2 periods earlier plus 4 today gives 9. GB keeps the lowest ID_bm per
            ' lecturer so a lecturer in several departments still yields one row per entry.
            ' Ten_lop_tc is always empty, and Ma_cb is ID_cb as text or '' when no lecturer
            ' matches.
            Dim dt As DataTable = UDB.SelectTable("SELECT N.*, L.Ten_lop, L.Khoa_hoc, IFNULL(K.Ten_khoa, '') AS Ten_khoa, IFNULL(M.Ky_hieu, '') AS Ky_hieu, IFNULL(M.Ten_mon, '') AS Ten_mon," &
                                   " IFNULL(CAST(G.ID_cb AS CHAR), '') AS Ma_cb, IFNULL(G.Ho_ten, '') AS Ho_ten, IFNULL(B.Bo_mon, '') AS Bo_mon, '' AS Ten_lop_tc," &
                                   " (SELECT IFNULL(SUM(X.So_tiet_day), 0) FROM svNhatKyDiemDanhLop X WHERE X.ID_lop = N.ID_lop AND X.ID_mon = N.ID_mon AND X.Nghi_hoc = 0" &
                                   " AND X.Ngay_diem_danh <= N.Ngay_diem_danh) AS Tong_so_tiet_da_giang_day" &
                                   " FROM svNhatKyDiemDanhLop N INNER JOIN svLop L ON L.ID_lop = N.ID_lop LEFT JOIN svKhoa K ON K.ID_khoa = L.ID_khoa" &
                                   " LEFT JOIN mkMonHoc M ON M.ID_mon = N.ID_mon LEFT JOIN tkbGiaoVien G ON G.ID_cb = N.ID_cb" &
                                   " LEFT JOIN (SELECT BG.ID_cb, MIN(BG.ID_bm) AS ID_bm FROM tkbBoMonGiangVien BG GROUP BY BG.ID_cb) GB ON GB.ID_cb = N.ID_cb LEFT JOIN tkbBoMon B ON B.ID_bm = GB.ID_bm" &
                                   " WHERE N.ID_lop IN (" & ID_lops & ") AND N.Hoc_ky = @Hoc_ky AND N.Nam_hoc = @Nam_hoc ORDER BY N.Ngay_diem_danh, L.Ten_lop, N.Ca_hoc",
                                   "@Hoc_ky", Hoc_ky, "@Nam_hoc", If(Nam_hoc, ""))
            ' DefaultValue is set after the column is added, so it only covers rows added later;
            ' the loop below fills the rows already loaded.
            dt.Columns.Add("Chon", GetType(Boolean)).DefaultValue = False
            For Each r As DataRow In dt.Rows
                r("Chon") = False
            Next
            ' Commits the Chon values so the rows start unmodified and only the user's ticks show
            ' up as changes.
            dt.AcceptChanges()
            Return dt
        End Function

        ''' <summary>
        ''' Returns every subject whatever the class; the class only affects the order, putting
        ''' subjects it has marks or attendance entries for first. For example, So_hoc_trinh 3 gives
        ''' Tong_so_tiet 45.
        ''' </summary>
        Public Function ChuongTrinhDaoTaoChiTietTheoLop_Load_List(ByVal ID_lop As Integer) As DataTable
            ' Học phần của lớp: các học phần (mkMonHoc), những học phần lớp đã có điểm hoặc đã điểm danh lên trước; 15 tiết một tín chỉ.
            Return UDB.SelectTable("SELECT M.ID_mon, CONCAT(M.Ky_hieu, ' - ', M.Ten_mon) AS Ten_mon, M.Ky_hieu, M.So_hoc_trinh, ROUND(M.So_hoc_trinh * 15) AS Tong_so_tiet FROM mkMonHoc M" &
                                   " ORDER BY CASE WHEN EXISTS (SELECT 1 FROM mkDiem D INNER JOIN svDanhSach S ON S.ID_sv = D.ID_sv WHERE S.ID_lop = @ID_lop AND D.ID_mon = M.ID_mon)" &
                                   " OR EXISTS (SELECT 1 FROM svNhatKyDiemDanhLop N WHERE N.ID_lop = @ID_lop AND N.ID_mon = M.ID_mon) THEN 0 ELSE 1 END, M.Ten_mon", "@ID_lop", ID_lop)
        End Function

        ''' <summary>
        ''' Lists each logged lesson in the range for the lecturer attendance summary; days off
        ''' (Nghi_hoc &lt;&gt; 0) are left out, and an empty ID_lops becomes "0" as in
        ''' NhatKyDiemDanhLop_Load.
        ''' </summary>
        Public Function TongHop_DiemDanhCongGiangVien_Load_List(ByVal Tu_ngay As Date, ByVal Den_ngay As Date, ByVal Ca_hoc As Integer, ByVal ID_lops As String) As DataTable
            ' Ca_hoc: 0 Sáng, 1 Chiều, 2 Tối, -1 every session. One row per lesson logged (not a day off) in the date range.
            If If(ID_lops, "").Trim = "" Then ID_lops = "0"
            ' Index into this array turns the numeric Ca_hoc into the session name stored in
            ' N.Ca_hoc, so the filter compares text, not numbers.
            Dim Ten_ca() As String = {"Sáng", "Chiều", "Tối"}
            ' Ten_ca is the stored session text itself. So_sv_vang is class size minus attendance,
            ' e.g. 40 and 36 give 4; So_sv_di_muon is always 0.
            Dim sql As String = "SELECT N.Ngay_diem_danh AS Ngay_thang, N.Ca_hoc AS Ten_ca, L.Ten_lop, IFNULL(G.Ho_ten, '') AS Ho_ten, IFNULL(M.Ten_mon, '') AS Ten_mon," &
                                " IFNULL(K.Ten_khoa, '') AS Ten_khoa, L.Khoa_hoc, N.So_tiet_day AS So_tiet, N.Si_so_lop AS Tong_so_sv, N.Si_so_di_hoc AS So_sv_di_hoc," &
                                " N.Si_so_lop - N.Si_so_di_hoc AS So_sv_vang, 0 AS So_sv_di_muon" &
                                " FROM svNhatKyDiemDanhLop N INNER JOIN svLop L ON L.ID_lop = N.ID_lop LEFT JOIN svKhoa K ON K.ID_khoa = L.ID_khoa" &
                                " LEFT JOIN mkMonHoc M ON M.ID_mon = N.ID_mon LEFT JOIN tkbGiaoVien G ON G.ID_cb = N.ID_cb" &
                                " WHERE N.ID_lop IN (" & ID_lops & ") AND N.Nghi_hoc = 0 AND N.Ngay_diem_danh >= @Tu_ngay AND N.Ngay_diem_danh < @Den_ngay"
            ' Any Ca_hoc outside 0 to 2, such as -1 or 5, adds no filter and returns every
            ' session.
            If Ca_hoc >= 0 AndAlso Ca_hoc < Ten_ca.Length Then sql &= " AND N.Ca_hoc = @Ca_hoc"
            sql &= " ORDER BY N.Ngay_diem_danh, N.Ca_hoc, L.Ten_lop"
            ' Tu_ngay is cut to midnight and inclusive; Den_ngay becomes midnight of the next day
            ' and exclusive, so a Den_ngay of 15:30 still covers the whole of that day. When no
            ' session filter is added, the @Ca_hoc value is passed but unused.
            Return UDB.SelectTable(sql, "@Tu_ngay", Tu_ngay.Date, "@Den_ngay", Den_ngay.Date.AddDays(1), "@Ca_hoc", If(Ca_hoc >= 0 AndAlso Ca_hoc < Ten_ca.Length, Ten_ca(Math.Max(Ca_hoc, 0)), ""))
        End Function

        ''' <summary>
        ''' The row's own ID is excluded so editing an existing entry does not clash with itself; a
        ''' new entry with ID 0 is checked against every row. A null session and an empty one count
        ''' as the same, and the date is cut to the day as the insert stores it.
        ''' </summary>
        Public Function CheckExist_svNhatKyDiemDanhLop(ByVal obj As GarviLin.Entity.Entity.NhatKyDiemDanhLop) As Boolean
            ' One entry per class, day, period and subject.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svNhatKyDiemDanhLop WHERE ID_lop = @ID_lop AND Ngay_diem_danh = @Ngay AND IFNULL(Ca_hoc, '') = @Ca_hoc" &
                                          " AND ID_mon = @ID_mon AND ID_nhat_ky_diem_danh <> @ID",
                                          "@ID_lop", obj.ID_lop, "@Ngay", obj.Ngay_diem_danh.Date, "@Ca_hoc", If(obj.Ca_hoc, ""), "@ID_mon", obj.ID_mon, "@ID", obj.ID_nhat_ky_diem_danh)) > 0
        End Function

        ''' <summary>
        ''' Adds one log entry and returns the new identity from InsertIdentity. It does no
        ''' duplicate check of its own; CheckExist_svNhatKyDiemDanhLop is that check.
        ''' </summary>
        Public Function Insert_NhatKyDiemDanhLop(ByVal obj As GarviLin.Entity.Entity.NhatKyDiemDanhLop) As Integer
            ' Null strings are stored as "", the date without its time, and a CreateDate left at
            ' Date.MinValue becomes the current time.
            Return UDB.InsertIdentity("INSERT INTO svNhatKyDiemDanhLop (ID_lop, ID_lop_tc, ID_mon, ID_cb, Hoc_ky, Nam_hoc, Ngay_diem_danh, Thu_diem_danh, Ca_hoc, Nhom_thu," &
                                      " Phong_hoc, So_tiet_day, Tong_so_tiet, Si_so_lop, Si_so_di_hoc, Si_so_lop_dd, Si_so_di_hoc_dd, So_phut_that_thoat, Hoc_bu, Nghi_hoc," &
                                      " Lop_ghep, Ten_lop_ghep, Khong_bat_cam, Khong_ghi_hinh, Khong_thoat_lop, Ghi_chu, CreateDate, CreateUserName)" &
                                      " VALUES (@ID_lop, @ID_lop_tc, @ID_mon, @ID_cb, @Hoc_ky, @Nam_hoc, @Ngay, @Thu, @Ca_hoc, @Nhom_thu, @Phong_hoc, @So_tiet_day, @Tong_so_tiet," &
                                      " @Si_so_lop, @Si_so_di_hoc, @Si_so_lop_dd, @Si_so_di_hoc_dd, @So_phut, @Hoc_bu, @Nghi_hoc, @Lop_ghep, @Ten_lop_ghep, @Khong_bat_cam," &
                                      " @Khong_ghi_hinh, @Khong_thoat_lop, @Ghi_chu, @CreateDate, @CreateUserName)",
                                      "@ID_lop", obj.ID_lop, "@ID_lop_tc", obj.ID_lop_tc, "@ID_mon", obj.ID_mon, "@ID_cb", obj.ID_cb, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", If(obj.Nam_hoc, ""),
                                      "@Ngay", obj.Ngay_diem_danh.Date, "@Thu", obj.Thu_diem_danh, "@Ca_hoc", If(obj.Ca_hoc, ""), "@Nhom_thu", obj.Nhom_thu, "@Phong_hoc", If(obj.Phong_hoc, ""),
                                      "@So_tiet_day", obj.So_tiet_day, "@Tong_so_tiet", obj.Tong_so_tiet, "@Si_so_lop", obj.Si_so_lop, "@Si_so_di_hoc", obj.Si_so_di_hoc,
                                      "@Si_so_lop_dd", obj.Si_so_lop_dd, "@Si_so_di_hoc_dd", obj.Si_so_di_hoc_dd, "@So_phut", obj.So_phut_that_thoat, "@Hoc_bu", obj.Hoc_bu,
                                      "@Nghi_hoc", obj.Nghi_hoc, "@Lop_ghep", obj.Lop_ghep, "@Ten_lop_ghep", If(obj.Ten_lop_ghep, ""), "@Khong_bat_cam", obj.Khong_bat_cam,
                                      "@Khong_ghi_hinh", obj.Khong_ghi_hinh, "@Khong_thoat_lop", obj.Khong_thoat_lop, "@Ghi_chu", If(obj.Ghi_chu, ""),
                                      "@CreateDate", If(obj.CreateDate = Date.MinValue, Date.Now, obj.CreateDate), "@CreateUserName", If(obj.CreateUserName, ""))
        End Function

        ''' <summary>
        ''' Overwrites every editable column of the entry from obj, using the same defaults as the
        ''' insert. CreateDate and CreateUserName are left untouched, while ModifyDate falls back to
        ''' the current time when left at Date.MinValue.
        ''' </summary>
        Public Function Update_NhatKyDiemDanhLop(ByVal obj As GarviLin.Entity.Entity.NhatKyDiemDanhLop, ByVal ID_nhat_ky_diem_danh As Integer) As Integer
            Return UDB.ExecuteSQL("UPDATE svNhatKyDiemDanhLop SET ID_lop = @ID_lop, ID_lop_tc = @ID_lop_tc, ID_mon = @ID_mon, ID_cb = @ID_cb, Hoc_ky = @Hoc_ky, Nam_hoc = @Nam_hoc," &
                                  " Ngay_diem_danh = @Ngay, Thu_diem_danh = @Thu, Ca_hoc = @Ca_hoc, Nhom_thu = @Nhom_thu, Phong_hoc = @Phong_hoc, So_tiet_day = @So_tiet_day," &
                                  " Tong_so_tiet = @Tong_so_tiet, Si_so_lop = @Si_so_lop, Si_so_di_hoc = @Si_so_di_hoc, Si_so_lop_dd = @Si_so_lop_dd, Si_so_di_hoc_dd = @Si_so_di_hoc_dd," &
                                  " So_phut_that_thoat = @So_phut, Hoc_bu = @Hoc_bu, Nghi_hoc = @Nghi_hoc, Lop_ghep = @Lop_ghep, Ten_lop_ghep = @Ten_lop_ghep, Khong_bat_cam = @Khong_bat_cam," &
                                  " Khong_ghi_hinh = @Khong_ghi_hinh, Khong_thoat_lop = @Khong_thoat_lop, Ghi_chu = @Ghi_chu, ModifyDate = @ModifyDate, ModifyUserName = @ModifyUserName" &
                                  " WHERE ID_nhat_ky_diem_danh = @ID",
                                  "@ID_lop", obj.ID_lop, "@ID_lop_tc", obj.ID_lop_tc, "@ID_mon", obj.ID_mon, "@ID_cb", obj.ID_cb, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", If(obj.Nam_hoc, ""),
                                  "@Ngay", obj.Ngay_diem_danh.Date, "@Thu", obj.Thu_diem_danh, "@Ca_hoc", If(obj.Ca_hoc, ""), "@Nhom_thu", obj.Nhom_thu, "@Phong_hoc", If(obj.Phong_hoc, ""),
                                  "@So_tiet_day", obj.So_tiet_day, "@Tong_so_tiet", obj.Tong_so_tiet, "@Si_so_lop", obj.Si_so_lop, "@Si_so_di_hoc", obj.Si_so_di_hoc,
                                  "@Si_so_lop_dd", obj.Si_so_lop_dd, "@Si_so_di_hoc_dd", obj.Si_so_di_hoc_dd, "@So_phut", obj.So_phut_that_thoat, "@Hoc_bu", obj.Hoc_bu,
                                  "@Nghi_hoc", obj.Nghi_hoc, "@Lop_ghep", obj.Lop_ghep, "@Ten_lop_ghep", If(obj.Ten_lop_ghep, ""), "@Khong_bat_cam", obj.Khong_bat_cam,
                                  "@Khong_ghi_hinh", obj.Khong_ghi_hinh, "@Khong_thoat_lop", obj.Khong_thoat_lop, "@Ghi_chu", If(obj.Ghi_chu, ""),
                                  "@ModifyDate", If(obj.ModifyDate = Date.MinValue, Date.Now, obj.ModifyDate), "@ModifyUserName", If(obj.ModifyUserName, ""), "@ID", ID_nhat_ky_diem_danh)
        End Function

        ''' <summary>
        ''' Deletes one entry by ID; other entries of the class are not touched, and their running
        ''' totals in NhatKyDiemDanhLop_Load change on the next load.
        ''' </summary>
        Public Function Delete_NhatKyDiemDanhLop(ByVal ID_nhat_ky_diem_danh As Integer) As Integer
            Return UDB.ExecuteSQL("DELETE FROM svNhatKyDiemDanhLop WHERE ID_nhat_ky_diem_danh = @ID", "@ID", ID_nhat_ky_diem_danh)
        End Function
    End Class
End Namespace
