Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Hồ sơ tuyển sinh: danh sách, thêm, sửa, xét tuyển và chuyển thí sinh trúng tuyển sang sinh viên.</summary>
    Public Class HoSoTuyenSinh_BLL

        Public Sub New()
        End Sub

        ''' <summary>
        ''' UNION removes duplicates, so the current year shows up only once even when files for it
        ''' already exist. The descending sort puts the newest year first.
        ''' </summary>
        Public Function GET_LIST_YEAR() As DataTable
            ' The current year is listed before any file is entered, as the screens select it first.
            Return UDB.SelectTable("SELECT Nam_tuyen_sinh FROM svHoSoTuyenSinh UNION SELECT @Nam ORDER BY Nam_tuyen_sinh DESC", "@Nam", Now.Year)
        End Function

        ''' <summary>
        ''' The cast to SIGNED makes the maximum numeric rather than textual. With codes "9" and
        ''' "10", a string MAX would give "9", while this gives 10. Callers add 1 to get the next
        ''' code.
        ''' </summary>
        Public Function GET_MA_HO_SO() As DataTable
            ' Mã hồ sơ là số thứ tự: trả về số lớn nhất đang có (0 khi chưa có hồ sơ nào).
            Return UDB.SelectTable("SELECT IFNULL(MAX(CAST(Ma_ho_so AS SIGNED)), 0) AS Ma_ho_so FROM svHoSoTuyenSinh")
        End Function

        ''' <summary>
        ''' Returns the year's files through DanhSach, with Trung_tuyen left as the table stores it.
        ''' </summary>
        Public Function Load_HoSoTuyenSinh_List(ByVal Nam_tuyen_sinh As Integer) As DataTable
            Return DanhSach(Nam_tuyen_sinh, False)
        End Function

        ''' <summary>
        ''' Returns the same list as Load_HoSoTuyenSinh_List, except that DanhSach replaces
        ''' Trung_tuyen with its numeric status value (0, 1, 2).
        ''' </summary>
        Public Function Load_HoSoTuyenSinh_List_SOLSAVAN(ByVal Nam_tuyen_sinh As Integer) As DataTable
            Return DanhSach(Nam_tuyen_sinh, True)
        End Function

        Public Function Load_TuyenSinhDangKyXetTuyen_List(ByVal Nam_tuyen_sinh As Integer) As DataTable
            ' Các nguyện vọng của thí sinh trong năm, mỗi nguyện vọng một dòng: ngành và tổ hợp đăng ký
            ' (ID_nganh_nhap_hoc, ID_to_hop_xet_tuyen), điểm xét, Trung_tuyen (0, 1) của nguyện vọng và tổ hợp
            ' thí sinh đã trúng tuyển (ID_to_hop_xet_tuyen1).
            Dim dt As DataTable = UDB.SelectTable("SELECT D.ID_dang_ky, T.ID_ho_so, T.Ma_ho_so, T.Ho_ten, G.Gioi_tinh, T.Ngay_sinh, NS.Ten_tinh AS Noi_sinh," &
                " T.Dienthoai_canhan, T.Email, T.ID_he_nhap_hoc, H.Ten_he, D.ID_nganh AS ID_nganh_nhap_hoc, N.Ten_nganh, D.ID_to_hop_xet_tuyen, C.Ma_to_hop," &
                " T.ID_to_hop_xet_tuyen1, D.Thu_tu_xet, D.ID_phuong_thuc_xet_tuyen, D.Dot_xet, D.Tong_diem_xet_tuyen, (D.Trung_tuyen + 0) AS Trung_tuyen," &
                " T.Trung_tuyen_nv2, T.ID_Nganh_Trung_Tuyen, N3.Ten_nganh AS Nganh_Trung_tuyen, T.Tong_diem, T.Diem1, T.Diem2, T.Diem3, T.Diem4," &
                " T.Diem_UT_DT, T.Diem_UT_DT AS Diem_UT_DT1, T.Diem_UT_KV, KV.Ma_kv AS Ma_KV, T.Nguoi_tiep_nhan, T.Ngay_tiep_nhan" &
                " FROM svTuyenSinhDangKyXetTuyen D INNER JOIN svHoSoTuyenSinh T ON T.ID_ho_so = D.ID_ho_so" &
                " LEFT JOIN svGioiTinh G ON G.ID_gioi_tinh = T.ID_gioi_tinh" &
                " LEFT JOIN svTinh NS ON NS.ID_tinh = T.ID_tinh_ns" &
                " LEFT JOIN svHe H ON H.ID_he = T.ID_he_nhap_hoc" &
                " LEFT JOIN svNganh N ON N.ID_nganh = D.ID_nganh" &
                " LEFT JOIN svNganh N3 ON N3.ID_nganh = T.ID_Nganh_Trung_Tuyen" &
                " LEFT JOIN svTuyenSinhToHopXetTuyen C ON C.ID_to_hop_xet_tuyen = D.ID_to_hop_xet_tuyen" &
                " LEFT JOIN svKhuVuc KV ON KV.ID_kv = T.ID_khu_vuc_tuyen_sinh" &
                " WHERE T.Nam_tuyen_sinh = @Nam ORDER BY CAST(T.Ma_ho_so AS SIGNED), T.ID_ho_so, D.Thu_tu_xet", "@Nam", Nam_tuyen_sinh)
            ' Chon is set on every row explicitly. AcceptChanges then marks all rows unchanged, so
            ' adding the marking column leaves no pending edits for the caller to see.
            Dim colChon As New DataColumn("Chon", GetType(Boolean))
            colChon.DefaultValue = False
            dt.Columns.Add(colChon)
            For Each r As DataRow In dt.Rows
                r("Chon") = False
            Next
            dt.AcceptChanges()
            Return dt
        End Function

        ''' <summary>
        ''' The left joins keep quota settings whose type or major has no catalogue row; those rows
        ''' show an empty name.
        ''' </summary>
        Public Function Load_XetTuyenSinh_List() As DataTable
            Return UDB.SelectTable("SELECT X.Nam_tuyen_sinh, X.ID_he, X.ID_chuyen_nganh, X.Hinh_thuc_xet_tuyen, X.Tong_diem, H.Ten_he, N.Ten_nganh AS Chuyen_nganh" &
                                   " FROM svXetTuyenSinh X LEFT JOIN svHe H ON H.ID_he = X.ID_he LEFT JOIN svNganh N ON N.ID_nganh = X.ID_chuyen_nganh" &
                                   " ORDER BY X.Nam_tuyen_sinh DESC, H.Ten_he, N.Ten_nganh")
        End Function

        Public Function Insert_HoSoTuyenSinh(ByVal HoSo As HoSoTuyenSinh) As Integer
            Return UDB.InsertIdentity("INSERT INTO svHoSoTuyenSinh (" & String.Join(", ", mCot) & ", CreateDate, CreateUserName) VALUES (@" &
                                       String.Join(", @", mCot) & ", @CreateDate, @CreateUserName)",
                                       ThamSo(HoSo, "@CreateDate", Ngay(HoSo.CreateDate), "@CreateUserName", HoSo.CreateUserName))
        End Function

        ''' <summary>
        ''' Every column in mCot is overwritten from the entity, including Ma_ho_so and Trung_tuyen,
        ''' and CreateDate is rewritten too. An entity whose CreateDate is unset therefore clears it
        ''' to NULL through Ngay. ID_ho_so selects the row.
        ''' </summary>
        Public Sub Update_HoSoTuyenSinh(ByVal HoSo As HoSoTuyenSinh, ByVal ID_ho_so As Integer)
            Dim sSet As New List(Of String)
            For Each c As String In mCot
                sSet.Add(c & " = @" & c)
            Next
            UDB.ExecuteSQL("UPDATE svHoSoTuyenSinh SET " & String.Join(", ", sSet) & ", CreateDate = @CreateDate, ModifyDate = @ModifyDate," &
                           " ModifyUserName = @ModifyUserName WHERE ID_ho_so = @ID_ho_so",
                           ThamSo(HoSo, "@CreateDate", Ngay(HoSo.CreateDate), "@ModifyDate", Ngay(HoSo.ModifyDate),
                                  "@ModifyUserName", HoSo.ModifyUserName, "@ID_ho_so", ID_ho_so))
        End Sub

        ''' <summary>
        ''' Touches only the fee flag; every other field of the file stays as stored.
        ''' </summary>
        Public Sub Update_HoSoTuyenSinh_NopLePhi(ByVal ID_ho_so As Integer, ByVal Da_nop_le_phi As Boolean)
            UDB.ExecuteSQL("UPDATE svHoSoTuyenSinh SET Nop_le_phi = @Nop_le_phi WHERE ID_ho_so = @ID_ho_so", "@Nop_le_phi", Da_nop_le_phi, "@ID_ho_so", ID_ho_so)
        End Sub

        Public Sub Insert_HoSoTuyenSinh_Import(ByVal ID_sv As Integer, ByVal ID_he As Integer, ByVal ID_nganh_nhap_hoc As Integer, ByVal Nam_tuyen_sinh As Integer, ByVal ID_nguon_tuyen_sinh As Integer, ByVal UserName As String)
            ' Thí sinh lấy từ hồ sơ tạm (svHoSoSinhVienTemp) mà màn hình chuyển dữ liệu đã đọc từ tệp;
            ' chỉ các cột bảng tạm có mới được chép.
            Dim dt As DataTable = UDB.SelectTable("SELECT * FROM svHoSoSinhVienTemp WHERE ID_sv = @ID_sv", "@ID_sv", ID_sv)
            ' When there is no temporary row for this ID_sv, nothing is inserted and no error is
            ' raised.
            If dt.Rows.Count = 0 Then Exit Sub
            Dim r As DataRow = dt.Rows(0)
            Dim HoSo As New HoSoTuyenSinh
            ' Copies every entity property whose name is also a non-null temp column, except
            ' ID_ho_so, which the insert assigns. A value that cannot be converted to the
            ' property's type is skipped, and that property keeps its default.
            For Each p In GetType(HoSoTuyenSinh).GetProperties()
                If dt.Columns.Contains(p.Name) AndAlso Not IsDBNull(r(p.Name)) AndAlso p.Name <> "ID_ho_so" Then
                    Try
                        p.SetValue(HoSo, Convert.ChangeType(r(p.Name), p.PropertyType), Nothing)
                    Catch ex As Exception
                    End Try
                End If
            Next
            ' These two temp columns map to entity properties with different names, so the
            ' reflection loop above misses them.
            If dt.Columns.Contains("Ghi_chu") Then HoSo.Ghi_chu_tuyen_sinh = r("Ghi_chu").ToString
            If dt.Columns.Contains("Ten_truong_THPT") Then HoSo.Ten_truongTHPT = r("Ten_truong_THPT").ToString
            ' An unset reception date becomes today.
            If HoSo.Ngay_tiep_nhan = Date.MinValue Then HoSo.Ngay_tiep_nhan = Date.Today
            ' The next code is the current numeric maximum plus one; for example, a largest code
            ' of 57 gives "58".
            HoSo.Ma_ho_so = (CInt(GET_MA_HO_SO().Rows(0)(0)) + 1).ToString
            ' These assignments come after the copy, so the caller's type, major, year, source and
            ' user always win over values found in the temp row.
            HoSo.id_he_nhap_hoc = ID_he
            HoSo.ID_nganh_nhap_hoc = ID_nganh_nhap_hoc
            HoSo.Nam_tuyen_sinh = Nam_tuyen_sinh
            HoSo.ID_nguon_tuyen_sinh = ID_nguon_tuyen_sinh
            HoSo.Nguoi_tiep_nhan = UserName
            HoSo.CreateUserName = UserName
            HoSo.CreateDate = Date.Now
            ' The new ID_ho_so returned by the insert is discarded.
            Insert_HoSoTuyenSinh(HoSo)
        End Sub

        ''' <summary>
        ''' Fills in the next file code only when Ma_ho_so is empty and the creation time only when
        ''' it is unset, then inserts and returns the new ID_ho_so.
        ''' </summary>
        Public Function Insert_HoSoTuyenSinh_Import_HVCTKQHCM(ByVal HoSo As HoSoTuyenSinh) As Integer
            If HoSo.Ma_ho_so = "" Then HoSo.Ma_ho_so = (CInt(GET_MA_HO_SO().Rows(0)(0)) + 1).ToString
            If HoSo.CreateDate = Date.MinValue Then HoSo.CreateDate = Date.Now
            Return Insert_HoSoTuyenSinh(HoSo)
        End Function

        Public Sub Delete_HoSoTuyenSinh(ByVal ID_ho_so As Integer)
            ' Submission rows for the file are removed first, so none are left pointing at a file
            ' that no longer exists.
            UDB.ExecuteSQL("DELETE FROM svHoSoNopTuyenSinh WHERE ID_ho_so = @ID_ho_so", "@ID_ho_so", ID_ho_so)
            UDB.ExecuteSQL("DELETE FROM svHoSoTuyenSinh WHERE ID_ho_so = @ID_ho_so", "@ID_ho_so", ID_ho_so)
        End Sub

        Public Sub Update_Approved_HoSoTuyenSinh(ByVal ID_ho_so As Integer, ByVal Trung_tuyen As Integer, ByVal Nguyen_vong As Integer)
            ' Nguyện vọng 1 ghi Trung_tuyen (mã trạng thái với bản ZENNONIX), nguyện vọng 2 ghi
            ' Trung_tuyen_nv2; ngành trúng tuyển là ngành của nguyện vọng được duyệt, 0 khi hủy.
            If Nguyen_vong = 2 Then
                ' The CASE reads the other wish's status. Approving wish 2 (Trung_tuyen 1) sets
                ' the major to ID_nganh_nhap_hoc2. Cancelling wish 2 (0) while wish 1 is still 1
                ' falls back to ID_nganh_nhap_hoc, and with both at 0 the major is 0.
                UDB.ExecuteSQL("UPDATE svHoSoTuyenSinh SET Trung_tuyen_nv2 = @Trung_tuyen," &
                               " ID_Nganh_Trung_Tuyen = CASE WHEN @Trung_tuyen > 0 THEN ID_nganh_nhap_hoc2 WHEN Trung_tuyen > 0 THEN ID_nganh_nhap_hoc ELSE 0 END" &
                               " WHERE ID_ho_so = @ID_ho_so", "@Trung_tuyen", Trung_tuyen, "@ID_ho_so", ID_ho_so)
            Else
                ' Mirrors the wish-2 branch: a positive status takes ID_nganh_nhap_hoc, otherwise
                ' a passed wish 2 keeps ID_nganh_nhap_hoc2, else 0.
                UDB.ExecuteSQL("UPDATE svHoSoTuyenSinh SET Trung_tuyen = @Trung_tuyen," &
                               " ID_Nganh_Trung_Tuyen = CASE WHEN @Trung_tuyen > 0 THEN ID_nganh_nhap_hoc WHEN Trung_tuyen_nv2 > 0 THEN ID_nganh_nhap_hoc2 ELSE 0 END" &
                               " WHERE ID_ho_so = @ID_ho_so", "@Trung_tuyen", Trung_tuyen, "@ID_ho_so", ID_ho_so)
            End If
        End Sub

        Public Function CheckExist_svXetTuyenSinh(ByVal Nam_tuyen_sinh As Integer, ByVal ID_he As Integer, ByVal ID_chuyen_nganh As Integer) As Boolean
            ' The key is the triple of year, type and major; any matching row counts as existing.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svXetTuyenSinh WHERE Nam_tuyen_sinh = @Nam AND ID_he = @ID_he AND ID_chuyen_nganh = @ID_cn",
                                           "@Nam", Nam_tuyen_sinh, "@ID_he", ID_he, "@ID_cn", ID_chuyen_nganh)) > 0
        End Function

        Public Sub Insert_XetTuyenSinh(ByVal Nam_tuyen_sinh As Integer, ByVal ID_he As Integer, ByVal ID_chuyen_nganh As Integer, ByVal Phuong_an_xet As String, ByVal Diem_tuyen_sinh As Double)
            ' Nothing here stops a second row for the same triple, so CheckExist_svXetTuyenSinh is
            ' the way to choose between this and Update_XetTuyenSinh.
            UDB.ExecuteSQL("INSERT INTO svXetTuyenSinh (Nam_tuyen_sinh, ID_he, ID_chuyen_nganh, Hinh_thuc_xet_tuyen, Tong_diem) VALUES (@Nam, @ID_he, @ID_cn, @Phuong_an, @Diem)",
                           "@Nam", Nam_tuyen_sinh, "@ID_he", ID_he, "@ID_cn", ID_chuyen_nganh, "@Phuong_an", Phuong_an_xet, "@Diem", Diem_tuyen_sinh)
        End Sub

        Public Sub Update_XetTuyenSinh(ByVal Nam_tuyen_sinh As Integer, ByVal ID_he As Integer, ByVal ID_chuyen_nganh As Integer, ByVal Phuong_an_xet As String, ByVal Diem_tuyen_sinh As Double)
            ' Changes zero rows when the triple does not exist yet, so a new setting must go
            ' through Insert_XetTuyenSinh.
            UDB.ExecuteSQL("UPDATE svXetTuyenSinh SET Hinh_thuc_xet_tuyen = @Phuong_an, Tong_diem = @Diem WHERE Nam_tuyen_sinh = @Nam AND ID_he = @ID_he AND ID_chuyen_nganh = @ID_cn",
                           "@Nam", Nam_tuyen_sinh, "@ID_he", ID_he, "@ID_cn", ID_chuyen_nganh, "@Phuong_an", Phuong_an_xet, "@Diem", Diem_tuyen_sinh)
        End Sub

        Public Sub TinhDiemToHop_HoSoTuyenSinh_HocBa_EVRIMEX(ByVal ID_he As Integer, ByVal Nam_tuyen_sinh As Integer)
            ' Điểm xét của mỗi nguyện vọng: ba điểm môn nhân hệ số của tổ hợp đăng ký (hệ số 1 khi chưa có tổ
            ' hợp), cộng điểm ưu tiên khu vực, đối tượng và điểm chênh của tổ hợp.
            Dim dt As DataTable = UDB.SelectTable("SELECT D.ID_dang_ky, IFNULL(T.Diem1, 0) AS Diem1, IFNULL(T.Diem2, 0) AS Diem2, IFNULL(T.Diem3, 0) AS Diem3," &
                " IFNULL(T.Diem_UT_KV, 0) + IFNULL(T.Diem_UT_DT, 0) AS Diem_UT, IFNULL(C.HS1, 1) AS HS1, IFNULL(C.HS2, 1) AS HS2, IFNULL(C.HS3, 1) AS HS3," &
                " IFNULL(C.Diem_chenh_to_hop, 0) AS Diem_chenh" &
                " FROM svTuyenSinhDangKyXetTuyen D INNER JOIN svHoSoTuyenSinh T ON T.ID_ho_so = D.ID_ho_so" &
                " LEFT JOIN svTuyenSinhToHopXetTuyen C ON C.ID_to_hop_xet_tuyen = D.ID_to_hop_xet_tuyen" &
                " WHERE T.ID_he_nhap_hoc = @ID_he AND T.Nam_tuyen_sinh = @Nam", "@ID_he", ID_he, "@Nam", Nam_tuyen_sinh)
            ' Example: scores 8, 7 and 9 with coefficients 2, 1 and 1, priority 0.5 and offset 0
            ' give 16 + 7 + 9 + 0.5 = 32.5. Missing scores count as 0 and missing coefficients as
            ' 1. Each wish is written rounded to two decimals.
            For Each r As DataRow In dt.Rows
                Dim diem As Double = CDbl(r("Diem1")) * CDbl(r("HS1")) + CDbl(r("Diem2")) * CDbl(r("HS2")) + CDbl(r("Diem3")) * CDbl(r("HS3")) +
                                     CDbl(r("Diem_UT")) + CDbl(r("Diem_chenh"))
                UDB.ExecuteSQL("UPDATE svTuyenSinhDangKyXetTuyen SET Tong_diem_xet_tuyen = @Diem WHERE ID_dang_ky = @ID", "@Diem", Math.Round(diem, 2), "@ID", r("ID_dang_ky"))
            Next
        End Sub

        Public Function XetTuyen_HoSoTuyenSinh_HocBa_EVRIMEX_PA1(ByVal ID_he As Integer, ByVal Nam_tuyen_sinh As Integer, ByVal Phuong_an As Integer,
                                                                ByVal So_chi_tieu_vuot_can_tren As Integer, ByVal So_chi_tieu_vuot_can_duoi As Integer,
                                                                ByVal Diem_thay_doi As Double, ByVal So_nguyen_vong As Integer, ByVal Dot_xet As Integer) As DataView
            ' Xét theo nguyện vọng: mỗi thí sinh lần lượt vào nguyện vọng cao nhất (Thu_tu_xet nhỏ nhất, tới
            ' So_nguyen_vong) còn giữ được; mỗi ngành giữ những thí sinh điểm cao nhất trong số chỉ tiêu của
            ' phương án (1: Chi_tieu_tuyen_sinh, 2: Chi_tieu_tuyen_sinh1) cộng phần trăm vượt cận trên, thí sinh
            ' bị đẩy ra xét tiếp nguyện vọng sau. Điểm trúng tuyển của ngành là điểm thấp nhất được giữ, làm tròn
            ' xuống theo bước Diem_thay_doi. So_chi_tieu_vuot_can_duoi không dùng trong cách xét này.
            Dim dtCT As DataTable = UDB.SelectTable("SELECT ID_nganh, Chi_tieu_tuyen_sinh, Chi_tieu_tuyen_sinh1 FROM svChiTieuTuyenSinh WHERE ID_he = @ID_he AND Nam_tuyen_sinh = @Nam",
                                                    "@ID_he", ID_he, "@Nam", Nam_tuyen_sinh)
            ' Quota per major includes the upper overflow percentage. Example: a quota of 50 with
            ' 10 percent gives floor(50 × 110 / 100) = 55. If a major appears in two rows, the
            ' later row wins.
            Dim chiTieu As New Dictionary(Of Integer, Integer)
            For Each r As DataRow In dtCT.Rows
                Dim ct As Integer = CInt(If(Phuong_an = 2, r("Chi_tieu_tuyen_sinh1"), r("Chi_tieu_tuyen_sinh")))
                chiTieu(CInt(r("ID_nganh"))) = CInt(Math.Floor(ct * (100 + So_chi_tieu_vuot_can_tren) / 100.0))
            Next
            ' Takes only files not withdrawn, wishes under this admission method, and wishes
            ' ranked at most So_nguyen_vong. A round of 0 means all rounds. Phuong_an both filters
            ' the method here and picks the quota column above.
            Dim dtDK As DataTable = UDB.SelectTable("SELECT D.ID_dang_ky, D.ID_ho_so, D.ID_nganh, D.ID_to_hop_xet_tuyen, D.Tong_diem_xet_tuyen" &
                " FROM svTuyenSinhDangKyXetTuyen D INNER JOIN svHoSoTuyenSinh T ON T.ID_ho_so = D.ID_ho_so" &
                " WHERE T.ID_he_nhap_hoc = @ID_he AND T.Nam_tuyen_sinh = @Nam AND T.Rut_ho_so = 0 AND D.ID_phuong_thuc_xet_tuyen = @PA" &
                " AND (@Dot = 0 OR D.Dot_xet = @Dot) AND D.Thu_tu_xet <= @So_nv ORDER BY D.ID_ho_so, D.Thu_tu_xet, D.ID_dang_ky",
                "@ID_he", ID_he, "@Nam", Nam_tuyen_sinh, "@PA", Phuong_an, "@Dot", Dot_xet, "@So_nv", So_nguyen_vong)
            ' Nguyện vọng của từng thí sinh theo thứ tự.
            Dim nv As New Dictionary(Of Integer, List(Of DataRow))
            ' Because of the ORDER BY, each candidate's list is in wish order, so index 0 is the
            ' first choice.
            For Each r As DataRow In dtDK.Rows
                Dim id As Integer = CInt(r("ID_ho_so"))
                If Not nv.ContainsKey(id) Then nv(id) = New List(Of DataRow)
                nv(id).Add(r)
            Next
            ' tiep holds the index of the next wish to try for each candidate, giu holds the rows
            ' a major currently keeps, and cho queues the candidates who still need a place. The
            ' loop ends because every dequeue either drops the candidate or advances tiep.
            Dim tiep As New Dictionary(Of Integer, Integer)
            Dim giu As New Dictionary(Of Integer, List(Of DataRow))
            Dim cho As New Queue(Of Integer)(nv.Keys)
            While cho.Count > 0
                Dim id As Integer = cho.Dequeue()
                Dim k As Integer = If(tiep.ContainsKey(id), tiep(id), 0)
                ' A candidate whose wishes are exhausted leaves the queue without any admission.
                If k >= nv(id).Count Then Continue While
                tiep(id) = k + 1
                Dim r As DataRow = nv(id)(k)
                Dim nganh As Integer = CInt(r("ID_nganh"))
                ' A major with no quota row, or a quota of zero, cannot hold anyone, so the
                ' candidate is requeued to try the next wish.
                If Not chiTieu.ContainsKey(nganh) OrElse chiTieu(nganh) <= 0 Then
                    cho.Enqueue(id)
                    Continue While
                End If
                If Not giu.ContainsKey(nganh) Then giu(nganh) = New List(Of DataRow)
                giu(nganh).Add(r)
                ' Sorting by descending score after each add keeps the lowest holder last.
                ' List.Sort is not stable, so holders with equal scores keep no fixed order.
                giu(nganh).Sort(Function(a, b) CDbl(b("Tong_diem_xet_tuyen")).CompareTo(CDbl(a("Tong_diem_xet_tuyen"))))
                ' Over quota, the lowest holder is released, and that may be the row just added.
                ' Example: with a quota of 2 holding 25 and 24, a new 26 pushes out 24. That
                ' candidate is requeued for their next wish.
                If giu(nganh).Count > chiTieu(nganh) Then
                    Dim ra As DataRow = giu(nganh)(giu(nganh).Count - 1)
                    giu(nganh).RemoveAt(giu(nganh).Count - 1)
                    cho.Enqueue(CInt(ra("ID_ho_so")))
                End If
            End While
            ' Ghi kết quả: bỏ kết quả cũ của các nguyện vọng đã xét, rồi ghi nguyện vọng trúng và hồ sơ trúng tuyển.
            For Each r As DataRow In dtDK.Rows
                ' Every wish considered in this run is reset first, so wishes that held a place in
                ' an earlier run but lost it now read 0.
                UDB.ExecuteSQL("UPDATE svTuyenSinhDangKyXetTuyen SET Trung_tuyen = 0 WHERE ID_dang_ky = @ID", "@ID", r("ID_dang_ky"))
            Next
            For Each id As Integer In nv.Keys
                ' Files are reset along with their admitted major and combination, so only the
                ' rows written below count as admitted.
                UDB.ExecuteSQL("UPDATE svHoSoTuyenSinh SET Trung_tuyen = 0, ID_Nganh_Trung_Tuyen = 0, ID_to_hop_xet_tuyen1 = 0 WHERE ID_ho_so = @ID", "@ID", id)
            Next
            ' A step of zero or less falls back to 0.01, which keeps the division below defined.
            Dim buoc As Double = If(Diem_thay_doi > 0, Diem_thay_doi, 0.01)
            For Each nganh As Integer In giu.Keys
                If giu(nganh).Count = 0 Then Continue For
                For Each r As DataRow In giu(nganh)
                    UDB.ExecuteSQL("UPDATE svTuyenSinhDangKyXetTuyen SET Trung_tuyen = 1 WHERE ID_dang_ky = @ID", "@ID", r("ID_dang_ky"))
                    ' The file takes the major and combination of the wish it holds. Its round is
                    ' the given round, or 1 when the run covered all rounds.
                    UDB.ExecuteSQL("UPDATE svHoSoTuyenSinh SET Trung_tuyen = 1, ID_Nganh_Trung_Tuyen = @Nganh, ID_to_hop_xet_tuyen1 = @ToHop, Dot_xet = @Dot WHERE ID_ho_so = @ID",
                                   "@Nganh", nganh, "@ToHop", r("ID_to_hop_xet_tuyen"), "@Dot", If(Dot_xet > 0, Dot_xet, 1), "@ID", r("ID_ho_so"))
                Next
                ' The cut-off is the lowest held score floored to the step. Example: 23.47 with a
                ' step of 0.25 gives 93.88, floored to 93, so the cut-off is 23.25. The inner
                ' Round(…, 6) turns quotients such as 93.9999999 back into whole numbers before
                ' flooring.
                Dim diemSan As Double = Math.Round(Math.Floor(Math.Round(CDbl(giu(nganh)(giu(nganh).Count - 1)("Tong_diem_xet_tuyen")) / buoc, 6)) * buoc, 2)
                UDB.ExecuteSQL("UPDATE svChiTieuTuyenSinh SET Diem_san_xet_tuyen = @Diem WHERE ID_he = @ID_he AND ID_nganh = @Nganh AND Nam_tuyen_sinh = @Nam",
                               "@Diem", diemSan, "@ID_he", ID_he, "@Nganh", nganh, "@Nam", Nam_tuyen_sinh)
            Next
            ' Returns a fresh load of the year's wishes, so the view shows the results just
            ' written.
            Return Load_TuyenSinhDangKyXetTuyen_List(Nam_tuyen_sinh).DefaultView
        End Function

        Public Sub Transfer_HoSoTuyenSinh(ByVal Nam_tuyen_sinh As Integer)
            ' Either wish passing is enough for the transfer.
            ChuyenNhapHoc(Nam_tuyen_sinh, "(T.Trung_tuyen = 1 OR T.Trung_tuyen_nv2 = 1)")
        End Sub

        Public Sub Transfer_HoSoTuyenSinh_ZENNONIX(ByVal Nam_tuyen_sinh As Integer)
            ' Bản ZENNONIX: chỉ các hồ sơ có trạng thái "Đủ điều kiện" (1).
            ChuyenNhapHoc(Nam_tuyen_sinh, "T.Trung_tuyen = 1")
        End Sub
        ' Các cột svHoSoTuyenSinh ghi từ thực thể khi thêm và sửa (tên cột là tên thuộc tính).
        Private Shared ReadOnly mCot() As String = {"Ma_ho_so", "Ho_ten", "Ngay_sinh", "ID_gioi_tinh", "ID_tinh_ns", "ID_doi_tuong_TS", "Dia_chi_tt",
            "Xa_phuong_tt", "ID_huyen_tt", "ID_tinh_tt", "Dienthoai_canhan", "Email", "CMND", "ID_noi_cap_CMND", "Ngay_cap_CMND", "Dia_chi_bao_tin",
            "Dien_thoai_NR", "Dien_thoai_CQ", "Ho_ten_cha", "Ho_ten_me", "Nghe_nghiep_cha", "Nghe_nghiep_me", "Diem1", "Diem2", "Diem3", "Diem4",
            "Tong_diem", "Ten_truongTHPT", "Dia_chi_truong_PTTH", "ID_doi_tuong_tuyen_sinh", "ID_hanh_kiem_lop12", "ID_he_nhap_hoc", "ID_khoa_nhap_hoc",
            "ID_nganh_nhap_hoc", "ID_nganh_nhap_hoc2", "Nam_tuyen_sinh", "ID_nguon_tuyen_sinh", "Ngay_tiep_nhan", "Nguoi_tiep_nhan", "Trung_tuyen",
            "Ho_so_xoa", "Ton_giao", "ID_khu_vuc_tuyen_sinh", "Diem_UT_DT", "Diem_UT_KV", "Nam_tot_nghiep", "Ma_truong_THPT", "Tu_van_tuyen_sinh",
            "Ghi_chu_tuyen_sinh", "So_dien_thoai_bo", "So_dien_thoai_me", "DiemTBHK", "Co_quan_cu_di_hoc", "Da_co_bang_so_cap", "Dot_thi_tuyen_sinh",
            "Trinh_do_van_hoa", "Hoc_van_hoa_THPT", "ID_giao_vien_tu_van", "Size_Quan", "Size_Ao", "Noi_dang_ky_bao_hiem", "Rut_ho_so", "ID_dan_toc",
            "Que_quan", "Nam_vao_dang", "Trinh_do_chuyen_mon", "He_so_luong", "Phu_cap_chuc_vu", "Chuc_vu_don_vi_cong_tac", "Chuc_danh_quy_hoach",
            "Dien_uu_tien", "Van_bang_xet_tuyen", "Don_vi"}

        ' Ngày chưa nhập (Date.MinValue) ghi NULL.
        Private Shared Function Ngay(ByVal d As Date) As Object
            ' Any year before 1900, Date.MinValue included, is written as NULL. Later dates pass
            ' through with their time kept.
            If d.Year < 1900 Then Return DBNull.Value
            Return d
        End Function

        ' Cặp tham số @cột, giá trị cho mọi cột của mCot, rồi các cặp thêm của người gọi.
        Private Shared Function ThamSo(ByVal HoSo As HoSoTuyenSinh, ByVal ParamArray them() As Object) As Object()
            Dim args As New List(Of Object)
            For Each c As String In mCot
                ' The lookup ignores case, but every name in mCot must exist as a public instance
                ' property; otherwise p is Nothing and GetValue fails.
                Dim p = GetType(HoSoTuyenSinh).GetProperty(c, Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase)
                Dim v As Object = p.GetValue(HoSo, Nothing)
                ' Ngày sinh, ngày cấp, ngày nhận hồ sơ: chỉ phần ngày.
                If TypeOf v Is Date Then v = Ngay(CDate(v).Date)
                ' Mã tỉnh, huyện, xã giữ dạng chuỗi trong thực thể; chưa chọn ("") là NULL.
                If TypeOf v Is String AndAlso CStr(v) = "" AndAlso (c.StartsWith("ID_") OrElse c = "Xa_phuong_tt") Then v = DBNull.Value
                ' Name and value are added as a flat pair, the form the UDB calls take, in mCot
                ' order.
                args.Add("@" & c)
                args.Add(v)
            Next
            ' The caller's extra pairs follow the column pairs, so names such as @CreateDate or
            ' @ID_ho_so must not repeat an mCot name.
            args.AddRange(them)
            Return args.ToArray()
        End Function

        ' Danh sách hồ sơ một năm với tên các danh mục mà lưới, bộ lọc và báo cáo đọc. Chon là cột đánh
        ' dấu của lưới. Bản ZENNONIX (maTrangThai) đọc Trung_tuyen là mã trạng thái 0, 1, 2.
        Private Function DanhSach(ByVal Nam_tuyen_sinh As Integer, ByVal maTrangThai As Boolean) As DataTable
            ' T.* already brings Trung_tuyen. In the status-code variant, adding 0 yields its
            ' numeric value as Trang_thai, which is renamed below. Ten_trang_thai maps 1 and 2 to
            ' their labels and any other value to the third label.
            Dim dt As DataTable = UDB.SelectTable("SELECT T.*," & If(maTrangThai, " (T.Trung_tuyen + 0) AS Trang_thai,", "") &
                " G.Gioi_tinh, NS.Ten_tinh AS Noi_sinh, TT.Ten_tinh AS Ten_tinh_tt, HU.Ten_huyen AS Ten_huyen_tt, XA.Ten_xa AS Ten_xa_tt," &
                " DT.Dan_toc, H.Ten_he, H.ID_he, N1.Ten_nganh, N2.Ten_nganh AS Ten_nganh_NV2, N3.Ten_nganh AS Nganh_Trung_Tuyen," &
                " NG.Nguon_tuyen_sinh, KV.Ma_kv, NDT.Ma_nhom AS Doi_tuong_uu_tien, DTTS.Doi_tuong_tuyen_sinh, GV.Ho_ten AS Giao_vien_tu_van," &
                " CASE T.Trung_tuyen WHEN 1 THEN 'Đủ điều kiện' WHEN 2 THEN 'Xin ý kiến hội đồng' ELSE 'Không đủ điều kiện' END AS Ten_trang_thai" &
                " FROM svHoSoTuyenSinh T" &
                " LEFT JOIN svGioiTinh G ON G.ID_gioi_tinh = T.ID_gioi_tinh" &
                " LEFT JOIN svTinh NS ON NS.ID_tinh = T.ID_tinh_ns" &
                " LEFT JOIN svTinh TT ON TT.ID_tinh = T.ID_tinh_tt" &
                " LEFT JOIN svHuyen HU ON HU.ID_huyen = T.ID_huyen_tt" &
                " LEFT JOIN svXa XA ON XA.ID_xa = T.Xa_phuong_tt" &
                " LEFT JOIN svDanToc DT ON DT.ID_dan_toc = T.ID_dan_toc" &
                " LEFT JOIN svHe H ON H.ID_he = T.ID_he_nhap_hoc" &
                " LEFT JOIN svNganh N1 ON N1.ID_nganh = T.ID_nganh_nhap_hoc" &
                " LEFT JOIN svNganh N2 ON N2.ID_nganh = T.ID_nganh_nhap_hoc2" &
                " LEFT JOIN svNganh N3 ON N3.ID_nganh = T.ID_Nganh_Trung_Tuyen" &
                " LEFT JOIN svNguonTuyenSinh NG ON NG.ID_nguon_tuyen_sinh = T.ID_nguon_tuyen_sinh" &
                " LEFT JOIN svKhuVuc KV ON KV.ID_kv = T.ID_khu_vuc_tuyen_sinh" &
                " LEFT JOIN svNhomDoiTuong NDT ON NDT.ID_nhom_doi_tuong = T.ID_doi_tuong_TS" &
                " LEFT JOIN svDoiTuongTuyenSinh DTTS ON DTTS.ID_doi_tuong_tuyen_sinh = T.ID_doi_tuong_tuyen_sinh" &
                " LEFT JOIN tkbGiaoVien GV ON GV.ID_cb = T.ID_giao_vien_tu_van" &
                " WHERE T.Nam_tuyen_sinh = @Nam_tuyen_sinh ORDER BY CAST(T.Ma_ho_so AS SIGNED), T.ID_ho_so", "@Nam_tuyen_sinh", Nam_tuyen_sinh)
            ' The stored column is dropped and the numeric copy takes its name, so callers read
            ' Trung_tuyen with the same name in both variants.
            If maTrangThai Then
                dt.Columns.Remove("Trung_tuyen")
                dt.Columns("Trang_thai").ColumnName = "Trung_tuyen"
            End If
            ' Same marking column and AcceptChanges step as in Load_TuyenSinhDangKyXetTuyen_List.
            Dim colChon As New DataColumn("Chon", GetType(Boolean))
            colChon.DefaultValue = False
            dt.Columns.Add(colChon)
            For Each r As DataRow In dt.Rows
                r("Chon") = False
            Next
            dt.AcceptChanges()
            Return dt
        End Function

        ' Chép các hồ sơ trúng tuyển của năm chưa chuyển sang hồ sơ sinh viên (svHoSoSinhVien) và ghi
        ' ID_sv vào hồ sơ tuyển sinh, để lần chuyển sau không chép lại.
        Private Sub ChuyenNhapHoc(ByVal Nam_tuyen_sinh As Integer, ByVal dieuKien As String)
            ' dieuKien is appended as SQL text after the fixed filters. ID_sv = 0 picks files not
            ' yet transferred, and Rut_ho_so = 0 leaves out withdrawn files.
            Dim dt As DataTable = UDB.SelectTable("SELECT T.ID_ho_so FROM svHoSoTuyenSinh T WHERE T.Nam_tuyen_sinh = @Nam AND T.ID_sv = 0 AND T.Rut_ho_so = 0 AND " & dieuKien,
                                                  "@Nam", Nam_tuyen_sinh)
            For Each r As DataRow In dt.Rows
                ' Copied with INSERT…SELECT so the database reads the file directly. Null
                ' catalogue IDs become 0. The admitted major wins over the registered one when it
                ' is positive. ID_doi_tuong_TS fills both ID_doi_tuong_TS and ID_nhom_doi_tuong.
                Dim ID_sv As Integer = UDB.InsertIdentity("INSERT INTO svHoSoSinhVien (Ma_ho_so, Ho_ten, Ngay_sinh, ID_gioi_tinh, ID_dan_toc, ID_tinh_ns, Que_quan," &
                    " CMND, Ngay_cap_CMND, Noi_cap_CMND, Dia_chi_tt, ID_tinh_tt, ID_huyen_tt, Xa_phuong_tt, Dia_chi_bao_tin, Dienthoai_canhan, Dien_thoai_NR," &
                    " Email, Ho_ten_cha, Hoat_dong_XH_CT_cha, Dien_thoai_bo, Ho_ten_me, Hoat_dong_XH_CT_me, Dien_thoai_me, Ma_truong_THPT, Ten_truong_THPT," &
                    " Dia_chi_truong_THPT, Nam_tot_nghiep, Hoc_van_hoa_THPT, Trinh_do_van_hoa, Diem1, Diem2, Diem3, Diem4, Diem_UT_KV, Diem_UT_DT, Tong_diem," &
                    " ID_kv, ID_doi_tuong_TS, ID_nhom_doi_tuong, ID_he_nhap_hoc, He_nhap_hoc, ID_nganh_nhap_hoc, Nganh_tuyen_sinh, Nam_nhap_hoc," &
                    " CreateDate, CreateUserName)" &
                    " SELECT T.Ma_ho_so, T.Ho_ten, T.Ngay_sinh, IFNULL(T.ID_gioi_tinh, 0), IFNULL(T.ID_dan_toc, 0), IFNULL(T.ID_tinh_ns, 0), T.Que_quan," &
                    " T.CMND, T.Ngay_cap_CMND, T.ID_noi_cap_CMND, T.Dia_chi_tt, IFNULL(T.ID_tinh_tt, 0)," &
                    " IFNULL(T.ID_huyen_tt, 0), T.Xa_phuong_tt, T.Dia_chi_bao_tin, T.Dienthoai_canhan, T.Dien_thoai_NR," &
                    " T.Email, T.Ho_ten_cha, T.Nghe_nghiep_cha, T.So_dien_thoai_bo, T.Ho_ten_me, T.Nghe_nghiep_me, T.So_dien_thoai_me, T.Ma_truong_THPT, T.Ten_truongTHPT," &
                    " T.Dia_chi_truong_PTTH, T.Nam_tot_nghiep, T.Hoc_van_hoa_THPT, T.Trinh_do_van_hoa, T.Diem1, T.Diem2, T.Diem3, T.Diem4, T.Diem_UT_KV, T.Diem_UT_DT, T.Tong_diem," &
                    " IFNULL(T.ID_khu_vuc_tuyen_sinh, 0), IFNULL(T.ID_doi_tuong_TS, 0), IFNULL(T.ID_doi_tuong_TS, 0), T.ID_he_nhap_hoc, H.Ten_he," &
                    " CASE WHEN T.ID_Nganh_Trung_Tuyen > 0 THEN T.ID_Nganh_Trung_Tuyen ELSE T.ID_nganh_nhap_hoc END, N.Ten_nganh, T.Nam_tuyen_sinh," &
                    " @Ngay, T.CreateUserName" &
                    " FROM svHoSoTuyenSinh T LEFT JOIN svHe H ON H.ID_he = T.ID_he_nhap_hoc" &
                    " LEFT JOIN svNganh N ON N.ID_nganh = CASE WHEN T.ID_Nganh_Trung_Tuyen > 0 THEN T.ID_Nganh_Trung_Tuyen ELSE T.ID_nganh_nhap_hoc END" &
                    " WHERE T.ID_ho_so = @ID_ho_so", "@Ngay", Date.Now, "@ID_ho_so", r("ID_ho_so"))
                ' The link is written right after each insert. Until it is, the file still matches
                ' the ID_sv = 0 filter above.
                UDB.ExecuteSQL("UPDATE svHoSoTuyenSinh SET ID_sv = @ID_sv WHERE ID_ho_so = @ID_ho_so", "@ID_sv", ID_sv, "@ID_ho_so", r("ID_ho_so"))
            Next
        End Sub
    End Class
End Namespace
