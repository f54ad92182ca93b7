Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Gọi nhập học thí sinh trúng tuyển.</summary>
    Public Class GoiNhapHoc_BLL
        ' Thí sinh gọi nhập học: hồ sơ, lớp (nếu đã phân), giới tính, tên tách họ/tên, số tiền đã nộp trên phiếu thu, lệ phí nộp trên hồ sơ tuyển sinh đã chuyển thành sinh viên; Dang_ky_hoc, Da_nop_tien, Nop_le_phi kiểu có/không.
        Private Const SELECT_GOI_NHAP_HOC As String = "SELECT S.ID_sv, S.SBD, S.Ma_ho_so, S.Ma_sv, S.Ho_ten," &
            " TRIM(LEFT(S.Ho_ten, CHAR_LENGTH(S.Ho_ten) - CHAR_LENGTH(SUBSTRING_INDEX(TRIM(S.Ho_ten), ' ', -1)))) AS Ho," &
            " SUBSTRING_INDEX(TRIM(S.Ho_ten), ' ', -1) AS Ten, S.Ngay_sinh, S.ID_gioi_tinh, G.Gioi_tinh, S.Dienthoai_canhan, S.Tong_diem, S.Khoi_thi," &
            " S.ID_he_nhap_hoc, IFNULL(S.He_nhap_hoc, '') AS He_nhap_hoc, S.ID_nganh_nhap_hoc, IFNULL(S.Nganh_tuyen_sinh, '') AS Nganh_tuyen_sinh," &
            " S.ID_chuyen_nganh_nhap_hoc, IFNULL(S.Chuyen_nganh_dang_ky, '') AS Chuyen_nganh_dang_ky, IFNULL(S.Xep_loai_tot_nghiep, '') AS Xep_loai_tot_nghiep," &
            " S.Nam_nhap_hoc, S.Khoa_hoc_nhap_hoc, S.Ngay_nhap_hoc, S.Dang_ky_hoc, S.UserID_tiep_nhan, IFNULL(S.UserName_tiep_nhan, '') AS UserName_tiep_nhan," &
            " IFNULL(S.UserName_tiep_nhan, '') AS Nguoi_thu, S.Ghi_chu_hoso AS Ghi_chu, L.ID_lop, IFNULL(L.Ten_lop, '') AS Ten_lop," &
            " (SELECT COUNT(*) FROM svDanhSach D2 WHERE D2.ID_sv = S.ID_sv) AS Da_phan_lop," &
            " (SELECT MAX(T.Nop_le_phi) FROM svHoSoTuyenSinh T WHERE T.ID_sv = S.ID_sv) AS Nop_le_phi," &
            " CAST(B.So_tien AS DECIMAL(18, 0)) AS So_tien, B.ID_sv IS NOT NULL AS Da_nop_tien" &
            " FROM svHoSoSinhVien S LEFT JOIN svGioiTinh G ON G.ID_gioi_tinh = S.ID_gioi_tinh" &
            " LEFT JOIN (SELECT ID_sv, SUM(So_tien_thu_chi) AS So_tien FROM svBienLaiThu WHERE Loai = 1 AND Huy_phieu = 0 GROUP BY ID_sv) B ON B.ID_sv = S.ID_sv" &
            " LEFT JOIN svLop L ON L.ID_lop = (SELECT MIN(D.ID_lop) FROM svDanhSach D WHERE D.ID_sv = S.ID_sv)" &
            " WHERE IFNULL(S.Rut_ho_so, 0) = 0"

        ' Dang_ky_hoc, Da_nop_tien, Nop_le_phi thành cột có/không (màn hình lọc Dang_ky_hoc=True và đánh dấu trên lưới).
        Private Shared Function Cot_co_khong(ByVal dt As DataTable) As DataTable
            ' Each named integer column is replaced by a Boolean column at the same position. A
            ' value of 1 becomes True, while 0 and NULL become False. A missing column is added at
            ' the end as all False.
            For Each ten As String In {"Dang_ky_hoc", "Da_nop_tien", "Nop_le_phi"}
                Dim cu As DataColumn = If(dt.Columns.Contains(ten), dt.Columns(ten), Nothing)
                ' The temporary "_" suffix avoids a name clash while the old column still exists.
                Dim c As DataColumn = dt.Columns.Add(ten & "_", GetType(Boolean))
                For Each dr As DataRow In dt.Rows
                    dr(c) = cu IsNot Nothing AndAlso Not IsDBNull(dr(cu)) AndAlso CInt(dr(cu)) <> 0
                Next
                If cu IsNot Nothing Then
                    ' SetOrdinal runs before Remove so the new column takes the old column's place
                    ' in the column order.
                    c.SetOrdinal(cu.Ordinal)
                    dt.Columns.Remove(cu)
                End If
                ' Renaming only after the removal lets the Boolean column take the original name
                ' that screens filter on.
                c.ColumnName = ten
            Next
            ' AcceptChanges marks the converted values as unchanged, so they are not treated as
            ' user edits.
            dt.AcceptChanges()
            Return dt
        End Function

        ''' <summary>Ghi đăng ký nhập học (Dang_ky_hoc = 1: hệ, ngành, chuyên ngành, người và ngày tiếp nhận) hoặc hủy (0: xóa người, ngày tiếp nhận).</summary>
        Public Function UpdateDangKyHoc(ByVal obj As Global.GarviLin.Entity.Entity.GoiNhapHoc) As Integer
            ' Only 0 takes the cancel path, and any other value registers. Cancelling clears
            ' Dang_ky_hoc and Ngay_nhap_hoc and writes the user who cancelled. The system, major
            ' and note columns keep their stored values.
            If obj.Dang_ky_hoc = 0 Then
                Return UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Dang_ky_hoc = 0, UserID_tiep_nhan = @UserID_tiep_nhan, UserName_tiep_nhan = @UserName_tiep_nhan," &
                                      " Ngay_nhap_hoc = NULL WHERE ID_sv = @ID_sv",
                                      "@UserID_tiep_nhan", obj.UserID_tiep_nhan, "@UserName_tiep_nhan", obj.UserName_tiep_nhan, "@ID_sv", obj.ID_sv)
            End If
            ' ID values of 0 or below keep the stored ID, but the text columns He_nhap_hoc,
            ' Nganh_tuyen_sinh and Chuyen_nganh_dang_ky are written as given either way. A
            ' Date.MinValue Ngay_nhap_hoc is stored as NULL.
            Return UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Dang_ky_hoc = @Dang_ky_hoc, UserID_tiep_nhan = @UserID_tiep_nhan, UserName_tiep_nhan = @UserName_tiep_nhan," &
                                  " Ngay_nhap_hoc = @Ngay_nhap_hoc, ID_he_nhap_hoc = IF(@ID_he_nhap_hoc > 0, @ID_he_nhap_hoc, ID_he_nhap_hoc), He_nhap_hoc = @He_nhap_hoc," &
                                  " ID_nganh_nhap_hoc = IF(@ID_nganh_nhap_hoc > 0, @ID_nganh_nhap_hoc, ID_nganh_nhap_hoc), Nganh_tuyen_sinh = @Nganh_tuyen_sinh," &
                                  " ID_chuyen_nganh_nhap_hoc = IF(@ID_chuyen_nganh_nhap_hoc > 0, @ID_chuyen_nganh_nhap_hoc, ID_chuyen_nganh_nhap_hoc)," &
                                  " Chuyen_nganh_dang_ky = @Chuyen_nganh_dang_ky, Xep_loai_tot_nghiep = @Xep_loai_tot_nghiep, Ghi_chu_hoso = @Ghi_chu_hoso WHERE ID_sv = @ID_sv",
                                  "@Dang_ky_hoc", obj.Dang_ky_hoc, "@UserID_tiep_nhan", obj.UserID_tiep_nhan, "@UserName_tiep_nhan", obj.UserName_tiep_nhan,
                                  "@Ngay_nhap_hoc", If(obj.Ngay_nhap_hoc = Date.MinValue, CType(DBNull.Value, Object), obj.Ngay_nhap_hoc),
                                  "@ID_he_nhap_hoc", obj.ID_he_nhap_hoc, "@He_nhap_hoc", obj.He_nhap_hoc, "@ID_nganh_nhap_hoc", obj.ID_nganh_nhap_hoc,
                                  "@Nganh_tuyen_sinh", obj.Nganh_tuyen_sinh, "@ID_chuyen_nganh_nhap_hoc", obj.ID_chuyen_nganh_nhap_hoc,
                                  "@Chuyen_nganh_dang_ky", obj.Chuyen_nganh_dang_ky, "@Xep_loai_tot_nghiep", obj.Xep_loai_tot_nghiep,
                                  "@Ghi_chu_hoso", obj.Ghi_chu_hoso, "@ID_sv", obj.ID_sv)
        End Function

        ''' <summary>Mọi thí sinh gọi nhập học (mọi năm).</summary>
        Public Function DanhSachSv() As DataTable
            ' SELECT_GOI_NHAP_HOC already excludes withdrawn records. Rows are ordered newest
            ' intake year first, then by SBD.
            Return Cot_co_khong(UDB.SelectTable(SELECT_GOI_NHAP_HOC & " ORDER BY S.Nam_nhap_hoc DESC, S.SBD"))
        End Function

        ''' <summary>Thí sinh gọi nhập học của một năm tuyển sinh (Nam_nhap_hoc).</summary>
        Public Function Load_DanhSachSinhVien_GoiNhapHoc_List(ByVal Nam_tuyen_sinh As Integer) As DataTable
            ' The year filter is appended with AND because SELECT_GOI_NHAP_HOC ends in a WHERE
            ' clause.
            Return Cot_co_khong(UDB.SelectTable(SELECT_GOI_NHAP_HOC & " AND S.Nam_nhap_hoc = @Nam ORDER BY S.SBD", "@Nam", Nam_tuyen_sinh))
        End Function

    End Class
End Namespace
