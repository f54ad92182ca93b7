Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Hồ sơ sinh viên (svHoSoSinhVien).</summary>
    Public Class HoSo_BLL
        ' Các cột của svHoSoSinhVien mà HoSo mang.
        Private Shared ReadOnly COT_HO_SO() As String = {"Ma_sv", "Ma_ho_so", "SBD", "Ho_ten", "Ngay_sinh", "ID_gioi_tinh", "ID_dan_toc", "ID_tinh_ns", "CMND", "Ngay_cap_CMND", "Dia_chi_tt", "ID_tinh_tt", "ID_huyen_tt", "Xa_phuong_tt", "Dienthoai_canhan", "Email", "Ho_ten_cha", "Hoat_dong_XH_CT_cha", "Dien_thoai_bo", "Ho_ten_me", "Hoat_dong_XH_CT_me", "Dien_thoai_me", "Ma_truong_THPT", "Ten_truong_THPT", "Dia_chi_truong_THPT", "Hoc_van_hoa_THPT", "Trinh_do_van_hoa", "ID_nhom_doi_tuong", "ID_doi_tuong_TS", "ID_doi_tuong_TC", "ID_he_nhap_hoc", "He_nhap_hoc", "ID_khoa_nhap_hoc", "Khoa_hoc_nhap_hoc", "ID_nganh_nhap_hoc", "ID_chuyen_nganh_nhap_hoc", "Nganh_tuyen_sinh", "Nam_nhap_hoc", "Ngay_nhap_hoc", "Tong_diem", "Rut_ho_so", "Lop", "Ghi_chu", "Anh"}

        ' Cặp tham số (@cột, giá trị) của một hồ sơ.
        Private Shared Function ThamSo(ByVal obj As Global.GarviLin.Entity.Entity.HoSo) As List(Of Object)
            ' Pairs follow COT_HO_SO order and names, so Insert_HoSo can build its VALUES list
            ' from that array alone. Dates go through Ngay, and a missing photo becomes DBNull.
            Return New List(Of Object) From {"@Ma_sv", obj.Ma_sv,
                                 "@Ma_ho_so", obj.Ma_ho_so,
                                 "@SBD", obj.SBD,
                                 "@Ho_ten", obj.Ho_ten,
                                 "@Ngay_sinh", Ngay(obj.Ngay_sinh),
                                 "@ID_gioi_tinh", obj.ID_gioi_tinh,
                                 "@ID_dan_toc", obj.ID_dan_toc,
                                 "@ID_tinh_ns", obj.ID_tinh_ns,
                                 "@CMND", obj.CMND,
                                 "@Ngay_cap_CMND", Ngay(obj.Ngay_cap_CMND),
                                 "@Dia_chi_tt", obj.Dia_chi_tt,
                                 "@ID_tinh_tt", obj.ID_tinh_tt,
                                 "@ID_huyen_tt", obj.ID_huyen_tt,
                                 "@Xa_phuong_tt", obj.Xa_phuong_tt,
                                 "@Dienthoai_canhan", obj.Dienthoai_canhan,
                                 "@Email", obj.Email,
                                 "@Ho_ten_cha", obj.Ho_ten_cha,
                                 "@Hoat_dong_XH_CT_cha", obj.Hoat_dong_XH_CT_cha,
                                 "@Dien_thoai_bo", obj.Dien_thoai_bo,
                                 "@Ho_ten_me", obj.Ho_ten_me,
                                 "@Hoat_dong_XH_CT_me", obj.Hoat_dong_XH_CT_me,
                                 "@Dien_thoai_me", obj.Dien_thoai_me,
                                 "@Ma_truong_THPT", obj.Ma_truong_THPT,
                                 "@Ten_truong_THPT", obj.Ten_truong_THPT,
                                 "@Dia_chi_truong_THPT", obj.Dia_chi_truong_THPT,
                                 "@Hoc_van_hoa_THPT", obj.Hoc_van_hoa_THPT,
                                 "@Trinh_do_van_hoa", obj.Trinh_do_van_hoa,
                                 "@ID_nhom_doi_tuong", obj.ID_nhom_doi_tuong,
                                 "@ID_doi_tuong_TS", obj.ID_doi_tuong_TS,
                                 "@ID_doi_tuong_TC", obj.ID_doi_tuong_TC,
                                 "@ID_he_nhap_hoc", obj.ID_he_nhap_hoc,
                                 "@He_nhap_hoc", obj.He_nhap_hoc,
                                 "@ID_khoa_nhap_hoc", obj.ID_khoa_nhap_hoc,
                                 "@Khoa_hoc_nhap_hoc", obj.Khoa_hoc_nhap_hoc,
                                 "@ID_nganh_nhap_hoc", obj.ID_nganh_nhap_hoc,
                                 "@ID_chuyen_nganh_nhap_hoc", obj.ID_chuyen_nganh_nhap_hoc,
                                 "@Nganh_tuyen_sinh", obj.Nganh_tuyen_sinh,
                                 "@Nam_nhap_hoc", obj.Nam_nhap_hoc,
                                 "@Ngay_nhap_hoc", Ngay(obj.Ngay_nhap_hoc),
                                 "@Tong_diem", obj.Tong_diem,
                                 "@Rut_ho_so", obj.Rut_ho_so,
                                 "@Lop", obj.Lop,
                                 "@Ghi_chu", obj.Ghi_chu,
                                 "@Anh", If(obj.Anh, CType(DBNull.Value, Object))}
        End Function

        ' Ngày chưa gán (Date.MinValue) ghi là NULL.
        Private Shared Function Ngay(ByVal d As Date) As Object
            ' Only the exact Date.MinValue becomes NULL; any other date is written unchanged.
            If d = Date.MinValue Then Return DBNull.Value
            Return d
        End Function

        ''' <summary>Đã có sinh viên mang mã này chưa.</summary>
        Public Function CheckExist_MaSinhVien(ByVal Ma_sv As String) As Boolean
            ' A Nothing code is treated as empty, and the code is trimmed before comparing.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svHoSoSinhVien WHERE Ma_sv = @Ma_sv", "@Ma_sv", If(Ma_sv, "").Trim)) > 0
        End Function

        Public Function GetID_SV(ByVal Ma_sv As String) As Integer
            ' When several students share a code, the newest ID_sv wins; no match returns 0.
            Dim v As Object = UDB.ExecuteScalar("SELECT ID_sv FROM svHoSoSinhVien WHERE Ma_sv = @Ma_sv ORDER BY ID_sv DESC LIMIT 1", "@Ma_sv", If(Ma_sv, "").Trim)
            If v Is Nothing OrElse IsDBNull(v) Then Return 0
            Return CInt(v)
        End Function

        ''' <summary>
        ''' The ByRef outputs are cleared first, so on a miss the caller gets empty values and 0.
        ''' </summary>
        Public Function GetID_SV(ByVal Ma_sv As String, ByRef Ho_ten As String, ByRef ID_lop As Integer, ByRef Ten_lop As String) As Integer
            Ho_ten = "" : ID_lop = 0 : Ten_lop = ""
            ' An active class row sorts ahead of inactive ones, then the newest student. A student
            ' with no class still matches and gives ID_lop 0 and an empty Ten_lop.
            Dim dt As DataTable = UDB.SelectTable("SELECT S.ID_sv, S.Ho_ten, D.ID_lop, L.Ten_lop FROM svHoSoSinhVien S" &
                                                  " LEFT JOIN svDanhSach D ON D.ID_sv = S.ID_sv LEFT JOIN svLop L ON L.ID_lop = D.ID_lop" &
                                                  " WHERE S.Ma_sv = @Ma_sv ORDER BY IFNULL(D.Active, 0) DESC, S.ID_sv DESC LIMIT 1", "@Ma_sv", If(Ma_sv, "").Trim)
            If dt.Rows.Count = 0 Then Return 0
            Dim dr As DataRow = dt.Rows(0)
            Ho_ten = dr("Ho_ten").ToString
            If Not IsDBNull(dr("ID_lop")) Then ID_lop = CInt(dr("ID_lop"))
            Ten_lop = dr("Ten_lop").ToString
            Return CInt(dr("ID_sv"))
        End Function

        Public Function GetID_lop(ByVal Ten_lop As String) As Integer
            ' Among classes with the same name, a lower Ra_truong value comes first, then the
            ' newest ID_lop; no match returns 0.
            Dim v As Object = UDB.ExecuteScalar("SELECT ID_lop FROM svLop WHERE Ten_lop = @Ten_lop ORDER BY Ra_truong, ID_lop DESC LIMIT 1", "@Ten_lop", If(Ten_lop, "").Trim)
            If v Is Nothing OrElse IsDBNull(v) Then Return 0
            Return CInt(v)
        End Function

        Public Function Insert_HoSo(ByVal obj As Global.GarviLin.Entity.Entity.HoSo) As Integer
            ' Column list and parameter names both come from COT_HO_SO, and the creation time is
            ' the current clock. Returns the new ID_sv.
            Dim sql As String = "INSERT INTO svHoSoSinhVien (" & String.Join(", ", COT_HO_SO) & ", CreateDate)" &
                                " VALUES (@" & String.Join(", @", COT_HO_SO) & ", @CreateDate)"
            Dim args As List(Of Object) = ThamSo(obj)
            args.Add("@CreateDate") : args.Add(Date.Now)
            Return UDB.InsertIdentity(sql, args.ToArray)
        End Function

        ''' <summary>
        ''' Writes every COT_HO_SO column except Anh when no photo is supplied, so the stored photo
        ''' is kept. Its DBNull parameter is still passed but not referenced.
        ''' </summary>
        Public Function Update_HoSo(ByVal obj As Global.GarviLin.Entity.Entity.HoSo, ByVal ID_sv As Integer) As Integer
            Dim sets As New List(Of String)
            For Each c As String In COT_HO_SO
                If c = "Anh" AndAlso obj.Anh Is Nothing Then Continue For
                sets.Add(c & " = @" & c)
            Next
            Dim args As List(Of Object) = ThamSo(obj)
            args.Add("@ModifyDate") : args.Add(Date.Now)
            args.Add("@ID_sv") : args.Add(ID_sv)
            UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET " & String.Join(", ", sets) & ", ModifyDate = @ModifyDate WHERE ID_sv = @ID_sv", args.ToArray)
            Return ID_sv
        End Function

        Public Function Delete_HoSo(ByVal ID_sv As Integer) As Integer
            ' Class list rows go first so none are left for a removed student. The count returned
            ' is the number of svHoSoSinhVien rows deleted.
            UDB.ExecuteSQL("DELETE FROM svDanhSach WHERE ID_sv = @ID_sv", "@ID_sv", ID_sv)
            Return UDB.ExecuteSQL("DELETE FROM svHoSoSinhVien WHERE ID_sv = @ID_sv", "@ID_sv", ID_sv)
        End Function

        Public Function Update_HoSo_ImportDanhSach(ByVal obj As Global.GarviLin.Entity.Entity.HoSo, ByVal ID_sv As Integer) As Integer
            ' Writes only the fields an imported class list carries; everything else in the file
            ' is kept.
            Return UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Ma_sv = @Ma_sv, Ho_ten = @Ho_ten, Ngay_sinh = @Ngay_sinh, ID_gioi_tinh = @ID_gioi_tinh," &
                                  " ID_tinh_ns = @ID_tinh_ns, Dienthoai_canhan = @Dienthoai_canhan, Email = @Email, Ghi_chu = @Ghi_chu, ModifyDate = @ModifyDate WHERE ID_sv = @ID_sv",
                                  "@Ma_sv", obj.Ma_sv, "@Ho_ten", obj.Ho_ten, "@Ngay_sinh", Ngay(obj.Ngay_sinh), "@ID_gioi_tinh", obj.ID_gioi_tinh,
                                  "@ID_tinh_ns", obj.ID_tinh_ns, "@Dienthoai_canhan", obj.Dienthoai_canhan, "@Email", obj.Email, "@Ghi_chu", obj.Ghi_chu,
                                  "@ModifyDate", Date.Now, "@ID_sv", ID_sv)
        End Function

        Public Function Update_HoSo_QuanSu(ByVal obj As Global.GarviLin.Entity.Entity.HoSo, ByVal ID_sv As Integer) As Integer
            ' Only the military service fields change, and unset dates become NULL.
            Return UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Ngay_nhap_ngu = @Ngay_nhap_ngu, Ngay_xuat_ngu = @Ngay_xuat_ngu, Quan_ham = @Quan_ham WHERE ID_sv = @ID_sv",
                                  "@Ngay_nhap_ngu", Ngay(obj.Ngay_nhap_ngu), "@Ngay_xuat_ngu", Ngay(obj.Ngay_xuat_ngu), "@Quan_ham", obj.Quan_ham, "@ID_sv", ID_sv)
        End Function

        Public Function Update_HoSo_LaiXe(ByVal obj As Global.GarviLin.Entity.Entity.HoSo, ByVal ID_sv As Integer) As Integer
            ' Only the licence class and number change.
            Return UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Hang_GPLX = @Hang_GPLX, So_GPLX = @So_GPLX WHERE ID_sv = @ID_sv",
                                  "@Hang_GPLX", obj.Hang_GPLX, "@So_GPLX", obj.So_GPLX, "@ID_sv", ID_sv)
        End Function

        Public Function Update_HoSo_TuyenSinhBoSung(ByVal obj As Global.GarviLin.Entity.Entity.HoSo, ByVal ID_sv As Integer) As Integer
            ' Writes the extra admission fields, which COT_HO_SO does not include.
            Return UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Noi_sinh = @Noi_sinh, Co_quan_cong_tac = @Co_quan_cong_tac, Khoi_thi = @Khoi_thi," &
                                  " Nam_tot_nghiep = @Nam_tot_nghiep, Xep_loai_tot_nghiep = @Xep_loai_tot_nghiep, Chuyen_nganh_dang_ky = @Chuyen_nganh_dang_ky," &
                                  " Tu_van_tuyen_sinh = @Tu_van_tuyen_sinh WHERE ID_sv = @ID_sv",
                                  "@Noi_sinh", obj.Noi_sinh, "@Co_quan_cong_tac", obj.Co_quan_cong_tac, "@Khoi_thi", obj.Khoi_thi, "@Nam_tot_nghiep", obj.Nam_tot_nghiep,
                                  "@Xep_loai_tot_nghiep", obj.Xep_loai_tot_nghiep, "@Chuyen_nganh_dang_ky", obj.Chuyen_nganh_dang_ky,
                                  "@Tu_van_tuyen_sinh", obj.Tu_van_tuyen_sinh, "@ID_sv", ID_sv)
        End Function

        Public Function Insert_HoSo_TuyenSinh(ByVal obj As Global.GarviLin.Entity.Entity.HoSo) As Integer
            ' Behaves exactly like Insert_HoSo.
            Return Insert_HoSo(obj)
        End Function

        Public Function Update_HoSo_TuyenSinh(ByVal obj As Global.GarviLin.Entity.Entity.HoSo) As Integer
            ' Hồ sơ tuyển sinh nhận ra theo mã hồ sơ; chỉ ghi các trường màn hình tuyển sinh mang, trả về ID_sv (chưa có thì thêm mới).
            Dim v As Object = UDB.ExecuteScalar("SELECT ID_sv FROM svHoSoSinhVien WHERE Ma_ho_so = @Ma_ho_so ORDER BY ID_sv DESC LIMIT 1", "@Ma_ho_so", If(obj.Ma_ho_so, ""))
            ' With no file under this code, a full insert happens and its new ID_sv is returned.
            If v Is Nothing OrElse IsDBNull(v) Then Return Insert_HoSo_TuyenSinh(obj)
            Dim ID_sv As Integer = CInt(v)
            Dim Cot() As String = {"Nam_nhap_hoc", "Ho_ten", "Ngay_sinh", "ID_gioi_tinh", "ID_dan_toc", "Trinh_do_van_hoa", "Dienthoai_canhan", "Email", "Dia_chi_tt", "ID_tinh_tt",
                                   "ID_huyen_tt", "Xa_phuong_tt", "Ma_truong_THPT", "Ten_truong_THPT", "Dia_chi_truong_THPT", "ID_nhom_doi_tuong", "CMND", "Ngay_cap_CMND",
                                   "Ho_ten_cha", "Hoat_dong_XH_CT_cha", "Ho_ten_me", "Hoat_dong_XH_CT_me", "Dien_thoai_bo", "Dien_thoai_me", "ID_he_nhap_hoc", "ID_nganh_nhap_hoc",
                                   "Hoc_van_hoa_THPT", "He_nhap_hoc", "Nganh_tuyen_sinh", "Rut_ho_so"}
            Dim tatCa As List(Of Object) = ThamSo(obj)
            Dim sets As New List(Of String)
            Dim args As New List(Of Object)
            For Each c As String In Cot
                sets.Add(c & " = @" & c)
                ' IndexOf finds the name in the flat list, and its value is the next element. For
                ' example, "@Ho_ten" sits at index 6 and its value at 7. Every name in Cot must be
                ' in COT_HO_SO, or the index is -1 and the lookup fails.
                Dim i As Integer = tatCa.IndexOf("@" & c)
                args.Add(tatCa(i)) : args.Add(tatCa(i + 1))
            Next
            args.Add("@ID_sv") : args.Add(ID_sv)
            UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET " & String.Join(", ", sets) & " WHERE ID_sv = @ID_sv", args.ToArray)
            Return ID_sv
        End Function

        Public Function Update_HoSoDTTroCap(ByVal ID_dt_hb As Integer, ByVal ID_sv As Integer) As Integer
            ' Negative IDs are written as 0.
            Return UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET ID_doi_tuong_TC = @ID WHERE ID_sv = @ID_sv", "@ID", Math.Max(ID_dt_hb, 0), "@ID_sv", ID_sv)
        End Function

        Public Function Update_HoSoDTChinhSanh(ByVal ID_dt As Integer, ByVal ID_sv As Integer) As Integer
            ' Same clamping as Update_HoSoDTTroCap, applied to ID_dt.
            Return UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET ID_dt = @ID WHERE ID_sv = @ID_sv", "@ID", Math.Max(ID_dt, 0), "@ID_sv", ID_sv)
        End Function

        Public Function Delete_HoSoTemp(ByVal ID_sv As Integer) As Integer
            Return UDB.ExecuteSQL("DELETE FROM svHoSoSinhVienTemp WHERE ID_sv = @ID_sv", "@ID_sv", ID_sv)
        End Function

        Public Function Converting(ByVal dr As DataRow) As Global.GarviLin.Entity.Entity.HoSo
            ' Delegates to ChuyenDuLieu_BLL.Doc_ho_so.
            Return ChuyenDuLieu_BLL.Doc_ho_so(dr)
        End Function

        Public Function CapNhatThiSinhTrungTuyen(ByVal Ma_sv As String) As Integer
            ' Thí sinh trúng tuyển theo mã (mã sinh viên của hồ sơ đã chuyển hoặc mã hồ sơ tuyển sinh).
            Return UDB.ExecuteSQL("UPDATE svHoSoTuyenSinh SET Trung_tuyen = 1 WHERE Ma_ho_so = @Ma OR ID_sv IN (SELECT S.ID_sv FROM svHoSoSinhVien S WHERE S.Ma_sv = @Ma AND S.Ma_sv <> '')",
                                  "@Ma", If(Ma_sv, "").Trim)
        End Function

        Public Function CapNhatToThucHanh(ByVal ID_sv As Integer, ByVal Ten_to As String) As Integer
            ' A Nothing group name is written as an empty string.
            Return UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Ten_to = @Ten_to WHERE ID_sv = @ID_sv", "@Ten_to", If(Ten_to, ""), "@ID_sv", ID_sv)
        End Function

        Public Sub LoadHocTap_RenLuyen(ByVal ID_sv As Integer, ByVal Ma_sv As String, ByVal dtSv As DataTable, ByVal ID_he As Integer, ByVal ID_dt As Integer, ByVal clsRL As Object, ByVal clsKT As Object, ByVal clsKL As Object, ByRef dtHoctap As DataTable, ByRef dtRenluyen As DataTable, ByRef dtKyluat As DataTable, ByVal dtDiem As DataTable, ByVal TBCHT4 As Double, ByVal TBCHT10 As Double, ByVal TBCHT4_tich_luy As Double, ByVal Xep_loai10 As String, ByVal Xep_loai4 As String, ByVal TBCHT_lam_tron As Object)
            ' Hồ sơ tốt nghiệp của một sinh viên: dtHoctap là bảng điểm toàn khóa kèm thông tin sinh viên (dòng của dtSv) và điểm
            ' tổng kết; dtRenluyen là kết quả rèn luyện từng năm; dtKyluat là các kỷ luật chưa xóa.
            Dim So_chu_so As Integer = If(IsNumeric(TBCHT_lam_tron), CInt(TBCHT_lam_tron), 2)
            ' Works on a copy, so the caller's grade table is not changed.
            dtHoctap = If(dtDiem IsNot Nothing, dtDiem.Copy(), New DataTable)
            ' The student row is found by ID_sv. With no student table or no ID_sv column, no
            ' student data is added.
            Dim drSv() As DataRow = If(dtSv IsNot Nothing AndAlso dtSv.Columns.Contains("ID_sv"), dtSv.Select("ID_sv = " & ID_sv), New DataRow() {})
            If drSv.Length > 0 Then
                For Each c As DataColumn In dtSv.Columns
                    If Not dtHoctap.Columns.Contains(c.ColumnName) Then dtHoctap.Columns.Add(c.ColumnName, c.DataType)
                Next
            End If
            For Each Cot As String In New String() {"TBCHT4", "TBCHT10", "TBCHT4_tich_luy"}
                If Not dtHoctap.Columns.Contains(Cot) Then dtHoctap.Columns.Add(Cot, GetType(Double))
            Next
            For Each Cot As String In New String() {"Ma_sv", "Xep_loai10", "Xep_loai4"}
                If Not dtHoctap.Columns.Contains(Cot) Then dtHoctap.Columns.Add(Cot, GetType(String))
            Next
            For Each r As DataRow In dtHoctap.Rows
                If drSv.Length > 0 Then
                    For Each c As DataColumn In dtSv.Columns
                        ' Student values fill only columns the grade table lacks, so grade columns
                        ' with the same name keep their own values.
                        If dtDiem Is Nothing OrElse Not dtDiem.Columns.Contains(c.ColumnName) Then r(c.ColumnName) = drSv(0)(c.ColumnName)
                    Next
                End If
                r("Ma_sv") = Ma_sv
                ' Every grade row carries the same rounded totals and ranks, so reports can read
                ' them from any row.
                r("TBCHT4") = Math.Round(TBCHT4, So_chu_so)
                r("TBCHT10") = Math.Round(TBCHT10, So_chu_so)
                r("TBCHT4_tich_luy") = Math.Round(TBCHT4_tich_luy, So_chu_so)
                r("Xep_loai10") = Xep_loai10
                r("Xep_loai4") = Xep_loai4
            Next
            dtHoctap.AcceptChanges()
            ' Yearly conduct results come from DiemSinhVien for this type, student and ID_dt.
            dtRenluyen = New GarviLin.MarkCore.Business.DiemSinhVien(ID_he, ID_sv, ID_dt).Load_BangDiemRenLuyenToanKhoaTungNam(ID_sv).Table
            ' Disciplinary records marked as cleared are left out; the rest are ordered by
            ' decision date.
            dtKyluat = UDB.SelectTable("SELECT KS.ID_sv, K.ID_ky_luat, K.So_QD, K.Ngay_QD, K.Hoc_ky, K.Nam_hoc, K.Noi_dung, K.ID_xu_ly, IFNULL(X.Xu_ly, '') AS Xu_ly" &
                                       " FROM svKyLuatSinhVien KS INNER JOIN svKyLuat K ON K.ID_ky_luat = KS.ID_ky_luat LEFT JOIN svXuLy X ON X.ID_xu_ly = K.ID_xu_ly" &
                                       " WHERE KS.ID_sv = @ID_sv AND KS.Xoa_ky_luat = 0 ORDER BY K.Ngay_QD", "@ID_sv", ID_sv)
        End Sub

    End Class
End Namespace
