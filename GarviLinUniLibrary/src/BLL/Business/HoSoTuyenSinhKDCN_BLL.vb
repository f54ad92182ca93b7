Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Hồ sơ tuyển sinh nhập từ tệp (bản KDCN) và địa điểm nhập học.</summary>
    Public Class HoSoTuyenSinhKDCN_BLL

        Public Sub New()
        End Sub

        ''' <summary>
        ''' IFNULL turns the NULL MAX of an empty table into 0.
        ''' </summary>
        Public Function GET_MA_HO_SO() As DataTable
            ' Số lớn nhất của mã hồ sơ đang có (0 khi chưa có hồ sơ nào).
            Return UDB.SelectTable("SELECT IFNULL(MAX(Ma_ho_so), 0) AS Ma_ho_so FROM svHoSoTuyenSinhKDCN")
        End Function

        Public Function Get_SoHoSo(ByVal Nam_tuyen_sinh As String, ByVal Dau_ma As String, ByVal Ma_dot As String) As String
            ' Số hồ sơ kế tiếp của năm: tiền tố, mã đợt rồi số thứ tự bốn chữ số (HB90001, HB90002...).
            Dim dau As String = If(Dau_ma, "").Trim & If(Ma_dot, "").Trim
            ' Val turns a year that is not numeric into 0.
            Dim dt As DataTable = UDB.SelectTable("SELECT So_ho_so FROM svHoSoTuyenSinhKDCN WHERE Nam_tuyen_sinh = @Nam AND So_ho_so LIKE @Dau",
                                                  "@Nam", Val(Nam_tuyen_sinh), "@Dau", dau & "%")
            Dim so As Integer = 0
            For Each r As DataRow In dt.Rows
                ' The text after the prefix is the running number. For example, with prefix "AB1",
                ' "AB10012" gives "0012".
                Dim duoi As String = r("So_ho_so").ToString.Substring(dau.Length)
                ' Suffixes that are empty or not numeric are ignored. For example, rows "AB10003",
                ' "AB10012" and "AB1XYZ" give so = 12.
                If duoi <> "" AndAlso IsNumeric(duoi) AndAlso CInt(duoi) > so Then so = CInt(duoi)
            Next
            ' This returns so + 1 padded to at least four digits. For example, 12 gives "AB10013",
            ' and with no rows the result is "AB10001". Numbers past 9999 grow to five digits.
            Return dau & (so + 1).ToString("0000")
        End Function

        Public Function Load_HoSoTuyenSinh_KDCN_CMND_Exits(ByVal CMND As String) As Boolean
            ' A blank or Nothing ID returns False without querying. Otherwise the trimmed value is
            ' compared.
            If If(CMND, "").Trim = "" Then Return False
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svHoSoTuyenSinhKDCN WHERE CMND = @CMND", "@CMND", CMND.Trim)) > 0
        End Function

        ''' <summary>
        ''' Each value is read by reflection from the entity property named like the column. A name
        ''' with no such property makes GetProperty return Nothing, and the call then fails.
        ''' </summary>
        Public Function Insert_HoSoTuyenSinh_KDCN(ByVal HoSo As HoSoTuyenSinhKDCN) As Integer
            Dim args As New List(Of Object)
            For Each c As String In mCot
                Dim v As Object = GetType(HoSoTuyenSinhKDCN).GetProperty(c).GetValue(HoSo, Nothing)
                ' Dates before 1900, such as an unset Date.MinValue, are stored as NULL; other
                ' dates lose their time part.
                If TypeOf v Is Date Then v = If(CDate(v).Year < 1900, DBNull.Value, CObj(CDate(v).Date))
                ' A Nothing value, such as an unset string, is stored as "".
                If v Is Nothing Then v = ""
                args.Add("@" & c)
                args.Add(v)
            Next
            args.Add("@CreateDate")
            args.Add(Date.Now)
            ' The column list and the parameter list are built from the same array, so they line
            ' up. For example, "Ma_ho_so, So_ho_so" pairs with "@Ma_ho_so, @So_ho_so".
            Return UDB.InsertIdentity("INSERT INTO svHoSoTuyenSinhKDCN (" & String.Join(", ", mCot) & ", CreateDate) VALUES (@" & String.Join(", @", mCot) & ", @CreateDate)",
                                      args.ToArray())
        End Function

        Public Sub Update_HoSoTuyenSinh_NhapHoc(ByVal HoSo As HoSoTuyenSinhKDCN)
            ' Only the enrolment place, address and time change, plus the modify stamp. Nothing
            ' becomes "".
            UDB.ExecuteSQL("UPDATE svHoSoTuyenSinhKDCN SET Dia_diem_nhap_hoc = @Dia_diem, Dia_chi_nhap_hoc = @Dia_chi, Thoi_gian_nhap_hoc = @Thoi_gian," &
                           " ModifyDate = @Ngay, ModifyUserName = @User WHERE ID_ho_so = @ID_ho_so", "@Dia_diem", If(HoSo.Dia_diem_nhap_hoc, ""),
                           "@Dia_chi", If(HoSo.Dia_chi_nhap_hoc, ""), "@Thoi_gian", If(HoSo.Thoi_gian_nhap_hoc, ""), "@Ngay", Date.Now,
                           "@User", If(HoSo.ModifyUserName, ""), "@ID_ho_so", HoSo.ID_ho_so)
        End Sub

        Public Sub Transfer_HoSoTuyenSinh_KDCN_SoHS(ByVal Nam_tuyen_sinh As Integer, ByVal So_ho_so As String)
            ' Chép hồ sơ vừa nhập (số hồ sơ So_ho_so của năm) vào danh sách hồ sơ tuyển sinh, mã hồ sơ là số hồ
            ' sơ; hồ sơ đã có trong danh sách thì không chép lại.
            If CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svHoSoTuyenSinh WHERE Nam_tuyen_sinh = @Nam AND Ma_ho_so = @So",
                                      "@Nam", Nam_tuyen_sinh, "@So", So_ho_so)) > 0 Then Exit Sub
            ' The copy uses INSERT ... SELECT, so zero matching source rows insert nothing and
            ' several matching rows insert several. Both Ngay_tiep_nhan and CreateDate get the
            ' current time.
            UDB.ExecuteSQL("INSERT INTO svHoSoTuyenSinh (Ma_ho_so, Ho_ten, Ngay_sinh, ID_gioi_tinh, CMND, Dienthoai_canhan, Email, Dia_chi_bao_tin," &
                           " ID_khu_vuc_tuyen_sinh, ID_nganh_nhap_hoc, ID_to_hop_xet_tuyen, Diem1, Diem2, Diem3, Diem_UT_DT, Diem_UT_KV, Tong_diem, Nam_tot_nghiep," &
                           " Nam_tuyen_sinh, Ngay_tiep_nhan, CreateDate)" &
                           " SELECT So_ho_so, Ho_ten, Ngay_sinh, ID_gioi_tinh, CMND, Dienthoai_canhan, Email, Dia_chi_bao_tin, ID_khu_vuc_tuyen_sinh, ID_nganh_nhap_hoc," &
                           " ID_to_hop_xet_tuyen, Diem1, Diem2, Diem3, Diem_UT_DT, Diem_UT_KV, Tong_diem, Nam_tot_nghiep, Nam_tuyen_sinh, @Ngay, @Ngay" &
                           " FROM svHoSoTuyenSinhKDCN WHERE Nam_tuyen_sinh = @Nam AND So_ho_so = @So", "@Nam", Nam_tuyen_sinh, "@So", So_ho_so, "@Ngay", Date.Now)
        End Sub

        Public Function Load_DiaDiemNhapHoc_KDCN_List() As DataTable
            ' Places are ordered by their ID.
            Return UDB.SelectTable("SELECT ID_dia_diem_nhap_hoc, Dia_diem_nhap_hoc, Dia_chi_nhap_hoc, Thoi_gian_nhap_hoc FROM svDiaDiemNhapHocKDCN ORDER BY ID_dia_diem_nhap_hoc")
        End Function

        Public Function Insert_DiaDiemNhapHoc_KDCN(ByVal Dia_diem_nhap_hoc As String, ByVal Dia_chi_nhap_hoc As String, ByVal Thoi_gian_nhap_hoc As String) As Integer
            ' Nothing arguments are stored as "".
            Return UDB.InsertIdentity("INSERT INTO svDiaDiemNhapHocKDCN (Dia_diem_nhap_hoc, Dia_chi_nhap_hoc, Thoi_gian_nhap_hoc) VALUES (@Dia_diem, @Dia_chi, @Thoi_gian)",
                                      "@Dia_diem", If(Dia_diem_nhap_hoc, ""), "@Dia_chi", If(Dia_chi_nhap_hoc, ""), "@Thoi_gian", If(Thoi_gian_nhap_hoc, ""))
        End Function

        Public Sub Update_DiaDiemNhapHoc_KDCN(ByVal ID_dia_diem_nhap_hoc As Integer, ByVal Dia_diem_nhap_hoc As String, ByVal Dia_chi_nhap_hoc As String, ByVal Thoi_gian_nhap_hoc As String)
            ' This updates by ID_dia_diem_nhap_hoc and stores Nothing arguments as "", as
            ' Insert_DiaDiemNhapHoc_KDCN does.
            UDB.ExecuteSQL("UPDATE svDiaDiemNhapHocKDCN SET Dia_diem_nhap_hoc = @Dia_diem, Dia_chi_nhap_hoc = @Dia_chi, Thoi_gian_nhap_hoc = @Thoi_gian" &
                           " WHERE ID_dia_diem_nhap_hoc = @ID", "@Dia_diem", If(Dia_diem_nhap_hoc, ""), "@Dia_chi", If(Dia_chi_nhap_hoc, ""),
                           "@Thoi_gian", If(Thoi_gian_nhap_hoc, ""), "@ID", ID_dia_diem_nhap_hoc)
        End Sub

        ' Các cột svHoSoTuyenSinhKDCN ghi khi thêm (tên cột là tên thuộc tính của thực thể).
        Private Shared ReadOnly mCot() As String = {"Ma_ho_so", "So_ho_so", "Ma_sinh_vien", "Ma_vach", "SBD", "Ho_ten", "Ngay_sinh", "ID_gioi_tinh", "CMND",
            "Dienthoai_canhan", "Email", "Dia_chi_bao_tin", "Doi_tuong", "ID_khu_vuc_tuyen_sinh", "ID_nganh_nhap_hoc", "ID_to_hop_xet_tuyen", "ID_truong_THPT",
            "Ma_tinh_THPT", "Ma_huyen_THPT", "Diem1", "Diem2", "Diem3", "Diem_UT_DT", "Diem_UT_KV", "Tong_diem", "Nam_tot_nghiep", "Nam_tuyen_sinh",
            "Dot_thi_tuyen_sinh", "Khoa_nhap_hoc", "So_ban_nhap_hoc", "Xep_hang_hanh_kiem", "Xep_hang_hoc_luc", "TTTT", "Xet_diem_hoc_ba", "Dang_xet_tuyen",
            "Dia_diem_nhap_hoc", "Dia_chi_nhap_hoc", "Thoi_gian_nhap_hoc"}
    End Class
End Namespace
