Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>
    ''' Nội trú, ngoại trú của sinh viên (svNoiNgoaiTru): mỗi lần đổi nơi ở là một dòng từ ngày Tu_ngay;
    ''' dòng chưa có Den_ngay là nơi ở hiện tại. Nội trú: ID_phong_ktx > 0; ngoại trú: địa chỉ, phường.
    ''' </summary>
    Public Class NoiNgoaiTru_BLL
        Private mID_lops As String

        ''' <summary>
        ''' Shared column list for every stay query: Noi_o reads "Nội trú: phòng …" when
        ''' ID_phong_ktx &gt; 0, otherwise "Ngoại trú: address" when a stay row was joined (NT.ID_sv
        ''' not null), otherwise NULL; a NULL ID_phong_ktx fails the first test and falls through.
        ''' It ends with a space so callers can append ", more columns" or "FROM …" directly.
        ''' </summary>
        Private Const SELECT_NOI_O As String = "SELECT NT.ID_noi_ngoai_tru, NT.ID_sv, NT.Tu_ngay, NT.Den_ngay, IFNULL(NT.Ten_chu_ho, '') AS Ten_chu_ho, " & _
            "IFNULL(NT.Dia_chi, '') AS Dia_chi, IFNULL(NT.Dien_thoai, '') AS Dien_thoai, NT.ID_phuong, P.Ten_phuong, NT.ID_nha_ktx, N.Ten_nha, " & _
            "NT.ID_tang, NT.ID_phong_ktx, PH.So_phong_ktx, NT.Trang_thai, IFNULL(NT.Ghi_chu, '') AS Ghi_chu, " & _
            "CASE WHEN NT.ID_phong_ktx > 0 THEN CONCAT('Nội trú: phòng ', IFNULL(PH.So_phong_ktx, ''), ' - ', IFNULL(N.Ten_nha, '')) " & _
            "WHEN NT.ID_sv IS NOT NULL THEN CONCAT('Ngoại trú: ', IFNULL(NT.Dia_chi, '')) ELSE NULL END AS Noi_o "
        ''' <summary>
        ''' The building comes from the stay row unless its ID_nha_ktx is 0 or NULL; NULLIF turns 0
        ''' into NULL, so IFNULL falls back to the room's building. For example, a stay row holding
        ''' 0 with a room in building 3 joins building 3.
        ''' </summary>
        Private Const JOIN_NOI_O As String = "LEFT JOIN svPhuong P ON P.ID_phuong = NT.ID_phuong " & _
            "LEFT JOIN svPhongKyTucXa PH ON PH.ID_phong_ktx = NT.ID_phong_ktx " & _
            "LEFT JOIN svToaNhaKyTucXa N ON N.ID_nha_ktx = IFNULL(NULLIF(NT.ID_nha_ktx, 0), PH.ID_nha_ktx) "

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_lops As String)
            mID_lops = ID_lops
        End Sub

        ''' <summary>
        ''' An empty, blank or Nothing list adds no filter, so all classes are loaded. Otherwise the
        ''' text goes inside IN (...) as a comma-separated id list, so "3,7" gives " AND V.ID_lop IN
        ''' (3,7)"; the leading space lets it follow the WHERE clause directly.
        ''' </summary>
        Private Shared Function DieuKienLop(ByVal ID_lops As String) As String
            If If(ID_lops, "").Trim = "" Then Return ""
            Return " AND V.ID_lop IN (" & ID_lops & ")"
        End Function

        ''' <summary>Sinh viên đang học của các lớp với nơi ở hiện tại (trống khi chưa nhập).</summary>
        Public Function Load_NoiNgoaiTru(ByVal ID_lops As String) As DataTable
            ' Replace swaps only the selected NT.ID_sv column for V.ID_sv, because the Noi_o test
            ' uses "NT.ID_sv IS", which has no comma. A student with no open stay is still listed
            ' with a real ID_sv, empty stay columns and a NULL Noi_o. The LEFT JOIN takes only the
            ' row with Den_ngay NULL, which is the current stay.
            Return UDB.SelectTable(SELECT_NOI_O.Replace("NT.ID_sv,", "V.ID_sv,") & ", V.Ma_sv, V.Ho_ten, V.Ho, V.Ten, V.Ngay_sinh, V.Gioi_tinh, V.ID_lop, V.Ten_lop " & _
                                   "FROM v_svHoSoSinhVien V LEFT JOIN svNoiNgoaiTru NT ON NT.ID_sv = V.ID_sv AND NT.Den_ngay IS NULL " & JOIN_NOI_O & _
                                   "WHERE V.ID_lop IS NOT NULL AND V.Dang_hoc = 1" & DieuKienLop(ID_lops) & " ORDER BY V.Ten_lop, V.Ten, V.Ho")
        End Function

        ''' <summary>Sinh viên đang ở ký túc xá của các lớp.</summary>
        Public Function Load_NoiNgoaiTru_DanhSachNoiTru(ByVal ID_lops As String) As DataTable
            ' The INNER JOIN keeps only students whose open stay has a room (> 0). Ordering by
            ' building and room groups the list by dormitory.
            Return UDB.SelectTable(SELECT_NOI_O & ", V.Ma_sv, V.Ho_ten, V.Ho, V.Ten, V.Ngay_sinh, V.Gioi_tinh, V.ID_lop, V.Ten_lop, V.Khoa_hoc, V.Ten_khoa " & _
                                   "FROM v_svHoSoSinhVien V INNER JOIN svNoiNgoaiTru NT ON NT.ID_sv = V.ID_sv AND NT.Den_ngay IS NULL AND NT.ID_phong_ktx > 0 " & JOIN_NOI_O & _
                                   "WHERE V.ID_lop IS NOT NULL AND V.Dang_hoc = 1" & DieuKienLop(ID_lops) & " ORDER BY N.Ten_nha, PH.So_phong_ktx, V.Ten_lop, V.Ten")
        End Function

        ''' <summary>Các lớp, với sĩ số (Tong_so) và cột Noi_tru, Ngoai_tru để người gọi điền.</summary>
        Public Function loadNoiNgoaiTruLop(ByVal ID_lops As String) As DataTable
            ' Noi_tru and Ngoai_tru are constant 0 placeholders. Tong_so counts only active
            ' svDanhSach rows of each class.
            Dim sql As String = "SELECT L.ID_lop, L.Ten_lop, L.Khoa_hoc, L.Nien_khoa, H.Ten_he, K.Ten_khoa, " & _
                "(SELECT COUNT(*) FROM svDanhSach D WHERE D.ID_lop = L.ID_lop AND D.Active = 1) AS Tong_so, 0 AS Noi_tru, 0 AS Ngoai_tru " & _
                "FROM svLop L LEFT JOIN svHe H ON H.ID_he = L.ID_he LEFT JOIN svKhoa K ON K.ID_khoa = L.ID_khoa WHERE 1=1"
            ' As in DieuKienLop, a blank list means every class.
            If If(ID_lops, "").Trim <> "" Then sql &= " AND L.ID_lop IN (" & ID_lops & ")"
            Dim dt As DataTable = UDB.SelectTable(sql & " ORDER BY L.Khoa_hoc DESC, L.Ten_lop")
            ' Columns computed in SQL are unlocked here so the caller can write its counts into
            ' them.
            For Each c As String In New String() {"Noi_tru", "Ngoai_tru"}
                dt.Columns(c).ReadOnly = False
            Next
            Return dt
        End Function

        ''' <summary>Số sinh viên đang học của lớp ở nội trú (Trang_thai 0) hay ngoại trú (Trang_thai -1), trong cột Tong_so.</summary>
        Public Function loadNoiNgoaiTruLop(ByVal ID_lop As String, ByVal Trang_thai As Integer) As DataTable
            ' Only Trang_thai 0 selects dormitory stays. Any other value, not just -1, selects
            ' ID_phong_ktx = 0, and a NULL room falls in neither count.
            Dim dieu_kien As String = If(Trang_thai = 0, "NT.ID_phong_ktx > 0", "NT.ID_phong_ktx = 0")
            ' COUNT(DISTINCT) counts a student once even if several open rows match. Val turns
            ' "12abc" into 12 and non-numeric text into 0. A class with no match yields an empty
            ' table, not a row holding 0, because GROUP BY has no group to return.
            Return UDB.SelectTable("SELECT D.ID_lop, COUNT(DISTINCT D.ID_sv) AS Tong_so FROM svDanhSach D " & _
                                   "INNER JOIN svNoiNgoaiTru NT ON NT.ID_sv = D.ID_sv AND NT.Den_ngay IS NULL AND " & dieu_kien & " " & _
                                   "WHERE D.ID_lop = @ID_lop AND D.Active = 1 GROUP BY D.ID_lop", "@ID_lop", CInt(Val(ID_lop)))
        End Function

        ''' <summary>Các lần nội trú, ngoại trú của một sinh viên, mới nhất trước.</summary>
        Public Function loadNoiNgoaiTruSinhVien(ByVal ID_sv As Integer) As DataTable
            ' Closed stays are included as well as the open one.
            Return UDB.SelectTable(SELECT_NOI_O & "FROM svNoiNgoaiTru NT " & JOIN_NOI_O & "WHERE NT.ID_sv = @ID_sv ORDER BY NT.Tu_ngay DESC", "@ID_sv", ID_sv)
        End Function

        Public Function Load_PhongKyTucXa() As DataTable
            Return UDB.SelectTable("SELECT PH.ID_phong_ktx, PH.So_phong_ktx, PH.ID_nha_ktx, PH.ID_tang, PH.Suc_chua, N.Ten_nha " & _
                                   "FROM svPhongKyTucXa PH LEFT JOIN svToaNhaKyTucXa N ON N.ID_nha_ktx = PH.ID_nha_ktx ORDER BY N.Ten_nha, PH.ID_tang, PH.So_phong_ktx")
        End Function

        ''' <summary>Sinh viên đã có nơi ở nào chưa.</summary>
        Public Function CheckExist_svNoiNgoaiTru(ByVal ID_sv As Integer) As Boolean
            ' Any row counts, whether open or closed.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svNoiNgoaiTru WHERE ID_sv = @ID_sv", "@ID_sv", ID_sv)) > 0
        End Function

        ''' <summary>Sinh viên đã có nơi ở từ ngày Tu_ngay trở về sau chưa (nơi ở mới phải bắt đầu muộn hơn).</summary>
        Public Function CheckExist_svNoiNgoaiTru(ByVal ID_sv As Integer, ByVal Tu_ngay As Date) As Boolean
            ' Only the date part of Tu_ngay is passed. A stay already starting on the same day D,
            ' or later, returns True.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svNoiNgoaiTru WHERE ID_sv = @ID_sv AND Tu_ngay >= @Tu_ngay", _
                                          "@ID_sv", ID_sv, "@Tu_ngay", Tu_ngay.Date)) > 0
        End Function

        ''' <summary>
        ''' INSERT … SELECT copies the building and floor from the room; an unknown room id inserts
        ''' nothing and returns 0. Neither insert sets Den_ngay or closes the current stay, so
        ''' ending the previous stay is a separate call to Update_NoiNgoaiTru_DenNgay.
        ''' </summary>
        Public Function Insert_NoiTru(ByVal obj As GarviLin.Entity.Entity.NoiNgoaiTru) As Integer
            ' Toà nhà và tầng lấy theo phòng.
            Return UDB.ExecuteSQL("INSERT INTO svNoiNgoaiTru (ID_sv, Tu_ngay, ID_nha_ktx, ID_tang, ID_phong_ktx, Trang_thai, Ghi_chu) " & _
                                  "SELECT @ID_sv, @Tu_ngay, IFNULL(PH.ID_nha_ktx, 0), PH.ID_tang, PH.ID_phong_ktx, @Trang_thai, @Ghi_chu " & _
                                  "FROM svPhongKyTucXa PH WHERE PH.ID_phong_ktx = @ID_phong_ktx", _
                                  "@ID_sv", obj.ID_sv, "@Tu_ngay", obj.Tu_ngay.Date, "@Trang_thai", obj.Trang_thai, "@Ghi_chu", obj.Ghi_chu, _
                                  "@ID_phong_ktx", obj.ID_phong_ktx)
        End Function

        ''' <summary>
        ''' The dormitory columns are left unset, so ID_phong_ktx is not given a value here.
        ''' </summary>
        Public Function Insert_NgoaiTru(ByVal obj As GarviLin.Entity.Entity.NoiNgoaiTru) As Integer
            Return UDB.ExecuteSQL("INSERT INTO svNoiNgoaiTru (ID_sv, Tu_ngay, Ten_chu_ho, Dia_chi, Dien_thoai, ID_phuong, Trang_thai, Ghi_chu) " & _
                                  "VALUES (@ID_sv, @Tu_ngay, @Ten_chu_ho, @Dia_chi, @Dien_thoai, @ID_phuong, @Trang_thai, @Ghi_chu)", _
                                  "@ID_sv", obj.ID_sv, "@Tu_ngay", obj.Tu_ngay.Date, "@Ten_chu_ho", obj.Ten_chu_ho, "@Dia_chi", obj.Dia_chi, _
                                  "@Dien_thoai", obj.Dien_thoai, "@ID_phuong", obj.ID_phuong, "@Trang_thai", obj.Trang_thai, "@Ghi_chu", obj.Ghi_chu)
        End Function

        ''' <summary>
        ''' Sửa lần ở của sinh viên bắt đầu ngày Tu_ngay; khi ngày bắt đầu vừa được sửa (không còn dòng nào
        ''' của ngày đó), sửa nơi ở hiện tại. Den_ngay trống: lần ở chưa kết thúc.
        ''' </summary>
        Public Function Update_NoiNgoaiTru(ByVal obj As GarviLin.Entity.Entity.NoiNgoaiTru, ByVal ID_sv As Integer, ByVal Tu_ngay As Date) As Integer
            ' Matches on the day only, ignoring any stored time part.
            Dim id As Object = UDB.ExecuteScalar("SELECT ID_noi_ngoai_tru FROM svNoiNgoaiTru WHERE ID_sv = @ID_sv AND DATE(Tu_ngay) = @Tu_ngay", _
                                                 "@ID_sv", ID_sv, "@Tu_ngay", Tu_ngay.Date)
            If id Is Nothing OrElse IsDBNull(id) Then
                ' Fallback ordering: (Den_ngay IS NULL) is 1 for the open row, so DESC puts the
                ' current stay first, then the latest start.
                id = UDB.ExecuteScalar("SELECT ID_noi_ngoai_tru FROM svNoiNgoaiTru WHERE ID_sv = @ID_sv ORDER BY (Den_ngay IS NULL) DESC, Tu_ngay DESC LIMIT 1", "@ID_sv", ID_sv)
            End If
            ' A student with no rows at all gets 0 and nothing is written.
            If id Is Nothing OrElse IsDBNull(id) Then Return 0
            Dim nha As Integer = obj.ID_nha_KTX
            ' ID_tang is text; Nothing becomes "" and Val gives 0.
            Dim tang As Integer = CInt(Val(If(obj.ID_tang, "")))
            ' When a room is given, its building and floor override the values in obj. A NULL
            ' building in the room keeps obj's building.
            If obj.ID_phong_ktx > 0 Then
                Dim dt As DataTable = UDB.SelectTable("SELECT ID_nha_ktx, ID_tang FROM svPhongKyTucXa WHERE ID_phong_ktx = @ID", "@ID", obj.ID_phong_ktx)
                If dt.Rows.Count > 0 Then
                    If Not IsDBNull(dt.Rows(0)("ID_nha_ktx")) Then nha = CInt(dt.Rows(0)("ID_nha_ktx"))
                    tang = CInt(dt.Rows(0)("ID_tang"))
                End If
            End If
            ' Every column is overwritten, including those of the other kind of stay, so obj must
            ' carry the full row. An empty Den_ngay writes NULL, which makes the row the open
            ' stay. Otherwise the text is parsed by CDate under the current culture.
            Return UDB.ExecuteSQL("UPDATE svNoiNgoaiTru SET Tu_ngay = @Tu_ngay, Den_ngay = @Den_ngay, Ten_chu_ho = @Ten_chu_ho, Dia_chi = @Dia_chi, Dien_thoai = @Dien_thoai, " & _
                                  "ID_phuong = @ID_phuong, ID_nha_ktx = @ID_nha_ktx, ID_tang = @ID_tang, ID_phong_ktx = @ID_phong_ktx, Trang_thai = @Trang_thai, " & _
                                  "Ghi_chu = @Ghi_chu WHERE ID_noi_ngoai_tru = @ID", _
                                  "@Tu_ngay", obj.Tu_ngay.Date, "@Den_ngay", If(String.IsNullOrEmpty(obj.Den_ngay), DBNull.Value, CObj(CDate(obj.Den_ngay).Date)), "@Ten_chu_ho", obj.Ten_chu_ho, "@Dia_chi", obj.Dia_chi, "@Dien_thoai", obj.Dien_thoai, _
                                  "@ID_phuong", obj.ID_phuong, "@ID_nha_ktx", nha, "@ID_tang", tang, "@ID_phong_ktx", obj.ID_phong_ktx, _
                                  "@Trang_thai", obj.Trang_thai, "@Ghi_chu", obj.Ghi_chu, "@ID", id)
        End Function

        ''' <summary>Kết thúc nơi ở hiện tại của sinh viên vào ngày Den_ngay.</summary>
        Public Function Update_NoiNgoaiTru_DenNgay(ByVal ID_sv As Integer, ByVal Den_ngay As Date) As Integer
            ' Closes every open row of the student and returns how many there were, 0 when none
            ' was open.
            Return UDB.ExecuteSQL("UPDATE svNoiNgoaiTru SET Den_ngay = @Den_ngay WHERE ID_sv = @ID_sv AND Den_ngay IS NULL", _
                                  "@Den_ngay", Den_ngay.Date, "@ID_sv", ID_sv)
        End Function

        Public Function Update_NoiNgoaiTru_TrangThai(ByVal ID_sv As Integer, ByVal Tu_ngay As Date, ByVal Trang_thai As Integer) As Integer
            ' Matches by day only, like Update_NoiNgoaiTru.
            Return UDB.ExecuteSQL("UPDATE svNoiNgoaiTru SET Trang_thai = @Trang_thai WHERE ID_sv = @ID_sv AND DATE(Tu_ngay) = @Tu_ngay", _
                                  "@Trang_thai", Trang_thai, "@ID_sv", ID_sv, "@Tu_ngay", Tu_ngay.Date)
        End Function

        Public Function Update_NoiNgoaiTru_TrangThaiAll(ByVal ID_sv As Integer, ByVal Trang_thai As Integer) As Integer
            ' Touches every stay of the student, open and closed.
            Return UDB.ExecuteSQL("UPDATE svNoiNgoaiTru SET Trang_thai = @Trang_thai WHERE ID_sv = @ID_sv", "@Trang_thai", Trang_thai, "@ID_sv", ID_sv)
        End Function

        ''' <summary>Xoá một lần ở; khi đó là nơi ở hiện tại, lần ở trước đó lại thành nơi ở hiện tại.</summary>
        Public Function Delete_NoiNgoaiTru(ByVal ID_sv As Integer, ByVal Tu_ngay As Date) As Integer
            Dim n As Integer = UDB.ExecuteSQL("DELETE FROM svNoiNgoaiTru WHERE ID_sv = @ID_sv AND DATE(Tu_ngay) = @Tu_ngay", "@ID_sv", ID_sv, "@Tu_ngay", Tu_ngay.Date)
            ' Reopening happens only when a row was deleted and no open row is left. For example,
            ' with closed stay A and open stay B, deleting B clears A's Den_ngay, while deleting A
            ' leaves B open and changes nothing else.
            If n > 0 AndAlso CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svNoiNgoaiTru WHERE ID_sv = @ID_sv AND Den_ngay IS NULL", "@ID_sv", ID_sv)) = 0 Then
                ' The latest start wins, whatever its Den_ngay.
                Dim id As Object = UDB.ExecuteScalar("SELECT ID_noi_ngoai_tru FROM svNoiNgoaiTru WHERE ID_sv = @ID_sv ORDER BY Tu_ngay DESC LIMIT 1", "@ID_sv", ID_sv)
                If id IsNot Nothing AndAlso Not IsDBNull(id) Then UDB.ExecuteSQL("UPDATE svNoiNgoaiTru SET Den_ngay = NULL WHERE ID_noi_ngoai_tru = @ID", "@ID", id)
            End If
            ' Returns only the deleted count; the reopening update is not added.
            Return n
        End Function
    End Class
End Namespace
