Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Chỉ tiêu tuyển sinh theo hệ, ngành và năm; điểm chênh của tổ hợp xét tuyển.</summary>
    Public Class ChiTieuTuyenSinh_BLL

        Public Sub New()
        End Sub

        Public Function Load_ChiTieuTuyenSinh_Load_List(ByVal Nam_tuyen_sinh As Integer) As DataTable
            ' The LEFT JOINs keep targets whose level or major row is missing; Ten_he or Ten_nganh
            ' is then null. Only the requested admission year is returned.
            Return UDB.SelectTable("SELECT C.*, H.Ten_he, N.Ten_nganh FROM svChiTieuTuyenSinh C LEFT JOIN svHe H ON H.ID_he = C.ID_he" &
                                   " LEFT JOIN svNganh N ON N.ID_nganh = C.ID_nganh WHERE C.Nam_tuyen_sinh = @Nam ORDER BY H.Ten_he, N.Ten_nganh", "@Nam", Nam_tuyen_sinh)
        End Function

        Public Function Load_ChiTieuTuyenSinh_Load_List(ByVal ID_he As Integer, ByVal Nam_tuyen_sinh As Integer, ByVal Dot_xet As Integer) As DataTable
            ' Mọi ngành, với chỉ tiêu của hệ và năm (0 khi chưa nhập) và số thí sinh đã xét trúng tuyển
            ' theo từng phương thức trong đợt xét (Dot_xet 0: mọi đợt). Lưới sửa được các cột chỉ tiêu.
            Dim dt As DataTable = UDB.SelectTable("SELECT C.ID_chi_tieu_tuyen_sinh, N.ID_nganh, N.Ma_nganh, N.Ten_nganh," &
                " IFNULL(C.Chi_tieu_tuyen_sinh, 0) AS Chi_tieu_tuyen_sinh, IFNULL(C.Chi_tieu_tuyen_sinh1, 0) AS Chi_tieu_tuyen_sinh1," &
                " IFNULL(C.Diem_san_xet_tuyen, 0) AS Diem_san_xet_tuyen," &
                " (SELECT COUNT(DISTINCT D.ID_ho_so) FROM svTuyenSinhDangKyXetTuyen D INNER JOIN svHoSoTuyenSinh T ON T.ID_ho_so = D.ID_ho_so" &
                "   WHERE D.Trung_tuyen = 1 AND D.ID_phuong_thuc_xet_tuyen = 1 AND D.ID_nganh = N.ID_nganh AND T.ID_he_nhap_hoc = @ID_he" &
                "   AND T.Nam_tuyen_sinh = @Nam AND (@Dot = 0 OR D.Dot_xet = @Dot)) AS So_thi_sinh_da_trung_tuyen," &
                " (SELECT COUNT(DISTINCT D.ID_ho_so) FROM svTuyenSinhDangKyXetTuyen D INNER JOIN svHoSoTuyenSinh T ON T.ID_ho_so = D.ID_ho_so" &
                "   WHERE D.Trung_tuyen = 1 AND D.ID_phuong_thuc_xet_tuyen = 2 AND D.ID_nganh = N.ID_nganh AND T.ID_he_nhap_hoc = @ID_he" &
                "   AND T.Nam_tuyen_sinh = @Nam AND (@Dot = 0 OR D.Dot_xet = @Dot)) AS So_thi_sinh_da_trung_tuyen1" &
                " FROM svNganh N LEFT JOIN svChiTieuTuyenSinh C ON C.ID_nganh = N.ID_nganh AND C.ID_he = @ID_he AND C.Nam_tuyen_sinh = @Nam" &
                " ORDER BY N.Ma_nganh", "@ID_he", ID_he, "@Nam", Nam_tuyen_sinh, "@Dot", Dot_xet)
            ' The percentage is computed here in code, not in SQL.
            dt.Columns.Add("Phan_tram_trung_tuyen1", GetType(Double))
            For Each r As DataRow In dt.Rows
                ' Only the method-1 count is compared with Chi_tieu_tuyen_sinh. Example: 45
                ' admitted against a target of 120 gives 37.5. A target of 0, which also covers a
                ' major with no target row, leaves the cell DBNull and so avoids dividing by zero.
                If CDbl(r("Chi_tieu_tuyen_sinh")) > 0 Then r("Phan_tram_trung_tuyen1") = Math.Round(CDbl(r("So_thi_sinh_da_trung_tuyen")) * 100 / CDbl(r("Chi_tieu_tuyen_sinh")), 2)
            Next
            ' ReadOnly is cleared on every column, whatever the load set. The grid can then edit
            ' the target columns and write into the added percentage column.
            For Each c As DataColumn In dt.Columns
                c.ReadOnly = False
            Next
            ' AcceptChanges keeps the computed percentages from marking rows as modified. Only the
            ' user's edits stay pending.
            dt.AcceptChanges()
            Return dt
        End Function

        Public Function CheckExits_ChiTieuTuyenSinh(ByVal ID_he As Integer, ByVal ID_nganh As Integer, ByVal Nam_tuyen_sinh As Integer) As Boolean
            ' The key tested here is the triple (he, major, year). It matches the LEFT JOIN
            ' condition of the three-argument grid load, so a true result means the grid row
            ' already has an ID_chi_tieu_tuyen_sinh.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svChiTieuTuyenSinh WHERE ID_he = @ID_he AND ID_nganh = @ID_nganh AND Nam_tuyen_sinh = @Nam",
                                           "@ID_he", ID_he, "@ID_nganh", ID_nganh, "@Nam", Nam_tuyen_sinh)) > 0
        End Function

        Public Function Insert_ChiTieuTuyenSinh(ByVal ChiTieu As ChiTieuTuyenSinh) As Integer
            ' The result is UDB.InsertIdentity's return value. The caller can keep it as
            ' ID_chi_tieu_tuyen_sinh for later Update or Delete calls.
            Return UDB.InsertIdentity("INSERT INTO svChiTieuTuyenSinh (ID_he, ID_nganh, Nam_tuyen_sinh, Chi_tieu_tuyen_sinh, Chi_tieu_tuyen_sinh1, Diem_san_xet_tuyen)" &
                                       " VALUES (@ID_he, @ID_nganh, @Nam, @Chi_tieu, @Chi_tieu1, @Diem_san)", "@ID_he", ChiTieu.ID_he, "@ID_nganh", ChiTieu.ID_nganh,
                                       "@Nam", ChiTieu.Nam_tuyen_sinh, "@Chi_tieu", ChiTieu.Chi_tieu_tuyen_sinh, "@Chi_tieu1", ChiTieu.Chi_tieu_tuyen_sinh1, "@Diem_san", ChiTieu.Diem_san_xet_tuyen)
        End Function

        Public Sub Update_ChiTieuTuyenSinh(ByVal ChiTieu As ChiTieuTuyenSinh)
            ' The row is matched by ID only. ID_he, ID_nganh and Nam_tuyen_sinh are rewritten too,
            ' so an update can move a target to another level, major or year.
            UDB.ExecuteSQL("UPDATE svChiTieuTuyenSinh SET ID_he = @ID_he, ID_nganh = @ID_nganh, Nam_tuyen_sinh = @Nam, Chi_tieu_tuyen_sinh = @Chi_tieu," &
                           " Chi_tieu_tuyen_sinh1 = @Chi_tieu1, Diem_san_xet_tuyen = @Diem_san WHERE ID_chi_tieu_tuyen_sinh = @ID", "@ID_he", ChiTieu.ID_he, "@ID_nganh", ChiTieu.ID_nganh,
                           "@Nam", ChiTieu.Nam_tuyen_sinh, "@Chi_tieu", ChiTieu.Chi_tieu_tuyen_sinh, "@Chi_tieu1", ChiTieu.Chi_tieu_tuyen_sinh1, "@Diem_san", ChiTieu.Diem_san_xet_tuyen,
                           "@ID", ChiTieu.ID_chi_tieu_tuyen_sinh)
        End Sub

        Public Sub Delete_ChiTieuTuyenSinh(ByVal ID_chi_tieu_tuyen_sinh As Integer)
            ' Removes one target row by ID. Admission registrations are not touched.
            UDB.ExecuteSQL("DELETE FROM svChiTieuTuyenSinh WHERE ID_chi_tieu_tuyen_sinh = @ID", "@ID", ID_chi_tieu_tuyen_sinh)
        End Sub

        Public Function Load_TuyenSinhToHopXetTuyen_Load_List(ByVal ID_nganh As Integer, ByVal Nam_tuyen_sinh As Integer) As DataTable
            ' Tổ hợp xét tuyển của ngành trong năm; lưới sửa được điểm chênh.
            Dim dt As DataTable = UDB.SelectTable("SELECT ID_to_hop_xet_tuyen, ID_nganh_tuyen_sinh, Ma_to_hop, Ten_to_hop_xet_tuyen, Diem_chenh_to_hop" &
                                                  " FROM svTuyenSinhToHopXetTuyen WHERE ID_nganh_tuyen_sinh = @ID_nganh AND Nam_tuyen_sinh = @Nam ORDER BY Ma_to_hop",
                                                  "@ID_nganh", ID_nganh, "@Nam", Nam_tuyen_sinh)
            ' As in the target grid, every column is made writable so that Diem_chenh_to_hop can
            ' be edited in place.
            For Each c As DataColumn In dt.Columns
                c.ReadOnly = False
            Next
            Return dt
        End Function

        Public Sub Update_TuyenSinhToHopXetTuyen_DiemChenh(ByVal ID_to_hop_xet_tuyen As Integer, ByVal Diem_chenh_to_hop As Double)
            ' Only the bonus score changes. The combination's code, name and major keep their
            ' values.
            UDB.ExecuteSQL("UPDATE svTuyenSinhToHopXetTuyen SET Diem_chenh_to_hop = @Diem WHERE ID_to_hop_xet_tuyen = @ID", "@Diem", Diem_chenh_to_hop, "@ID", ID_to_hop_xet_tuyen)
        End Sub
    End Class
End Namespace
