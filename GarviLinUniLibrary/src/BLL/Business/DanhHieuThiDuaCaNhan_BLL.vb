Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Xét danh hiệu thi đua cá nhân.</summary>
    Public Class DanhHieuThiDuaCaNhan_BLL
        Private mID_lops As String
        Private mID_he As Integer
        Private mXet_theo_nam As Integer
        Private mXet_toan_khoa As Boolean

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Stores the filter settings given by the caller. The listing methods below take the
        ''' level, year mode and whole-course flag as their own arguments.
        ''' </summary>
        Public Sub New(ByVal ID_lops As String, ByVal ID_he As Integer, ByVal Xet_theo_nam As Integer, ByVal Xet_toan_khoa As Boolean)
            mID_lops = ID_lops
            mID_he = ID_he
            mXet_theo_nam = Xet_theo_nam
            mXet_toan_khoa = Xet_toan_khoa
        End Sub

        ''' <summary>
        ''' Sinh viên của bảng điểm tổng hợp dtDiem đạt danh hiệu cá nhân và chưa được lưu danh hiệu của kỳ xét: danh hiệu
        ''' cao nhất của danh mục (svDanhHieu, cá nhân) có điểm học tập (thang 10 khi Thang_diem = 0, thang 4 khi khác)
        ''' và tổng điểm rèn luyện đạt; sinh viên bị kỷ luật (chưa xóa) không được xét.
        ''' </summary>
        Public Function DanhSach_XetDanhHieu_Lite(ByVal ID_he As Object, ByVal dtDiem As DataTable, ByVal dtKyLuat As DataTable, ByVal dtRenLuyen As DataTable, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Thang_diem As Integer, ByVal Xet_theo_nam As Integer, ByVal Xet_toan_khoa As Boolean) As DataView
            ' The saved-period key comes from KyXet. Yearly and whole-course evaluations use
            ' semester 0, and whole-course also uses an empty school year.
            ' Insert_DanhHieuThiDuaCaNhan marks those rows Toan_khoa.
            Dim hk As Integer = KyXet(Hoc_ky, Xet_theo_nam, Xet_toan_khoa)
            Dim nh As String = If(Xet_toan_khoa, "", Nam_hoc)
            ' Students who already have a saved title for this period are collected into a set and
            ' left out of the candidates.
            Dim dtDaLuu As DataTable = UDB.SelectTable("SELECT ID_sv FROM svDanhHieuThiDuaCaNhan WHERE Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc", "@Hoc_ky", hk, "@Nam_hoc", nh)
            Dim daLuu As New HashSet(Of Integer)
            For Each r As DataRow In dtDaLuu.Rows
                daLuu.Add(CInt(r("ID_sv")))
            Next
            ' Only individual titles (Tap_the = 0) are read, highest Thu_tu first. The first row
            ' whose thresholds a student meets is therefore the best title they earn.
            Dim dtDanhHieu As DataTable = UDB.SelectTable("SELECT ID_danh_hieu, Ma_danh_hieu, Danh_hieu, Tu_diem10, Tu_diem4, Tu_diem_rl, Thu_tu FROM svDanhHieu WHERE Tap_the = 0 ORDER BY Thu_tu DESC")
            Dim kq As DataTable = BangDanhHieu()
            ' TBCHT10 is used when Thang_diem = 0 and TBCHT4 otherwise. The matching threshold
            ' column below follows the same choice.
            Dim cot As String = If(Thang_diem = 0, "TBCHT10", "TBCHT4")
            For Each d As DataRow In dtDiem.Rows
                ' A student with no average on the chosen scale is never considered.
                If IsDBNull(d(cot)) Then Continue For
                Dim id As Integer = CInt(d("ID_sv"))
                If daLuu.Contains(id) Then Continue For
                ' If any discipline row for the student has Xoa_ky_luat not true, the student is
                ' blocked; null Xoa_ky_luat counts as active. Without a Xoa_ky_luat column, any
                ' row blocks. Without an ID_sv column, no discipline check is made.
                If dtKyLuat IsNot Nothing AndAlso dtKyLuat.Columns.Contains("ID_sv") Then
                    Dim biKyLuat As Boolean = False
                    For Each k As DataRow In dtKyLuat.Select("ID_sv = " & id.ToString())
                        If dtKyLuat.Columns.Contains("Xoa_ky_luat") AndAlso Not IsDBNull(k("Xoa_ky_luat")) AndAlso CBool(k("Xoa_ky_luat")) Then Continue For
                        biKyLuat = True
                    Next
                    If biKyLuat Then Continue For
                End If
                Dim rl As Double = 0
                Dim xlRL As Object = DBNull.Value
                ' The first conduct row of the student supplies the score and classification. If
                ' there is none, rl stays 0, so only titles with Tu_diem_rl <= 0 can be reached.
                If dtRenLuyen IsNot Nothing Then
                    Dim a() As DataRow = dtRenLuyen.Select("ID_sv = " & id.ToString())
                    If a.Length > 0 Then
                        If Not IsDBNull(a(0)("Tong_diem_rl")) Then rl = CDbl(a(0)("Tong_diem_rl"))
                        xlRL = XepLoaiRenLuyen(a(0))
                    End If
                End If
                Dim diem As Double = CDbl(d(cot))
                Dim dh As DataRow = Nothing
                ' Example: titles with Thu_tu 3 (8.0, 80) and 2 (7.0, 65), score 7.5 and conduct
                ' 85. Title 3 fails because 7.5 < 8, and title 2 passes, so the student gets
                ' Thu_tu 2. If no title matches, the student is left out.
                For Each x As DataRow In dtDanhHieu.Rows
                    If diem >= CDbl(x(If(Thang_diem = 0, "Tu_diem10", "Tu_diem4"))) AndAlso rl >= CDbl(x("Tu_diem_rl")) Then
                        dh = x
                        Exit For
                    End If
                Next
                If dh Is Nothing Then Continue For
                Dim nr As DataRow = kq.NewRow()
                ThongTinSinhVien(nr, d)
                nr("TBCHT10") = d("TBCHT10")
                nr("TBCHT4") = d("TBCHT4")
                nr("Xep_loai10") = d("Xep_loai10")
                nr("Xep_loai4") = d("Xep_loai4")
                nr("Tong_diem_rl") = rl
                nr("Xep_loai_rl") = xlRL
                ' The conduct score is converted to a 10-point scale, e.g. 85 becomes 8.5.
                nr("DiemRLQD") = Math.Round(rl / 10.0, 2)
                ' On scale 10, TBCMR = 7.5 + 85/10 = 16.0. On scale 4 it is the score plus
                ' rl*4/100, e.g. 3.2 + 3.4 = 6.6.
                nr("TBCMR") = Math.Round(diem + If(Thang_diem = 0, rl / 10.0, rl * 4 / 100.0), 2)
                nr("ID_danh_hieu") = dh("ID_danh_hieu")
                nr("Ma_danh_hieu") = dh("Ma_danh_hieu")
                nr("Danh_hieu") = dh("Danh_hieu")
                nr("Danh_hieu_order") = dh("Thu_tu")
                kq.Rows.Add(nr)
            Next
            kq.AcceptChanges()
            ' The DefaultView is returned unsorted and unfiltered. Danh_hieu_order lets the caller
            ' sort by title rank.
            Return kq.DefaultView
        End Function

        ''' <summary>
        ''' Danh hiệu đã lưu của các sinh viên dtSinhVien trong kỳ xét (học kỳ, năm học hoặc toàn khóa). Màn hình lưu không ghi
        ''' Tong_diem_rl: tổng điểm rèn luyện lấy từ điểm rèn luyện đã tổng hợp vào dtSinhVien (cột Tong_diem_rl), khi có.
        ''' </summary>
        Public Function DanhSach_DaXet(ByVal dtSinhVien As DataTable, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Xet_theo_nam As Integer, ByVal Xet_toan_khoa As Boolean) As DataTable
            ' The same period key as DanhSach_XetDanhHieu_Lite is used, so records saved there are
            ' found here.
            Dim hk As Integer = KyXet(Hoc_ky, Xet_theo_nam, Xet_toan_khoa)
            Dim nh As String = If(Xet_toan_khoa, "", Nam_hoc)
            Dim dt As DataTable = UDB.SelectTable("SELECT c.ID_sv, c.ID_danh_hieu, c.TBCHT10, c.TBCHT4, c.TBCMR, c.DRL, c.Tong_diem_rl, d.Ma_danh_hieu, d.Danh_hieu, d.Thu_tu " &
                "FROM svDanhHieuThiDuaCaNhan c LEFT JOIN svDanhHieu d ON d.ID_danh_hieu = c.ID_danh_hieu WHERE c.Hoc_ky = @Hoc_ky AND c.Nam_hoc = @Nam_hoc",
                "@Hoc_ky", hk, "@Nam_hoc", nh)
            ' The three classification tables are loaded once per call and reused for every
            ' student row.
            Dim dtXL10 As DataTable = UDB.SelectTable("SELECT Xep_loai, Tu_diem FROM svXepLoaiHocTap10")
            Dim dtXL4 As DataTable = UDB.SelectTable("SELECT Xep_loai, Tu_diem FROM svXepLoaiHocTap")
            Dim dtXLRL As DataTable = UDB.SelectTable("SELECT Xep_loai, Tu_diem FROM svXepLoaiRenLuyen")
            Dim kq As DataTable = BangDanhHieu()
            ' A null student table yields the empty result with the full column set, so the caller
            ' can still bind it.
            If dtSinhVien Is Nothing Then Return kq
            For Each sv As DataRow In dtSinhVien.Rows
                ' The first saved record for the student is used. Students with no saved title for
                ' the period are skipped.
                Dim a() As DataRow = dt.Select("ID_sv = " & sv("ID_sv").ToString())
                If a.Length = 0 Then Continue For
                Dim nr As DataRow = kq.NewRow()
                ThongTinSinhVien(nr, sv)
                nr("TBCHT10") = a(0)("TBCHT10")
                nr("TBCHT4") = a(0)("TBCHT4")
                nr("TBCMR") = a(0)("TBCMR")
                nr("DiemRLQD") = a(0)("DRL")
                ' A Tong_diem_rl column in dtSinhVien takes precedence. Otherwise the stored value
                ' is used.
                nr("Tong_diem_rl") = If(sv.Table.Columns.Contains("Tong_diem_rl"), sv("Tong_diem_rl"), a(0)("Tong_diem_rl"))
                ' Classifications are not stored; they are recomputed from the saved averages by
                ' DiemTongHop.XepLoai with the matching table.
                If Not IsDBNull(a(0)("TBCHT10")) Then nr("Xep_loai10") = GarviLin.MarkCore.Business.DiemTongHop.XepLoai(dtXL10, CDbl(a(0)("TBCHT10")))
                If Not IsDBNull(a(0)("TBCHT4")) Then nr("Xep_loai4") = GarviLin.MarkCore.Business.DiemTongHop.XepLoai(dtXL4, CDbl(a(0)("TBCHT4")))
                ' A conduct classification is set only when there is a conduct score and
                ' svXepLoaiRenLuyen has rows.
                If Not IsDBNull(nr("Tong_diem_rl")) AndAlso dtXLRL.Rows.Count > 0 Then nr("Xep_loai_rl") = GarviLin.MarkCore.Business.DiemTongHop.XepLoai(dtXLRL, CDbl(nr("Tong_diem_rl")))
                nr("ID_danh_hieu") = a(0)("ID_danh_hieu")
                nr("Ma_danh_hieu") = a(0)("Ma_danh_hieu")
                nr("Danh_hieu") = a(0)("Danh_hieu")
                ' The title join is a LEFT JOIN, so a title missing from svDanhHieu gives a null
                ' Thu_tu, which is replaced by 0 for sorting.
                nr("Danh_hieu_order") = If(IsDBNull(a(0)("Thu_tu")), 0, a(0)("Thu_tu"))
                kq.Rows.Add(nr)
            Next
            kq.AcceptChanges()
            Return kq
        End Function

        Public Function CheckExist_svDanhHieuThiDuaCaNhan(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Boolean
            ' A null Nam_hoc becomes "", the whole-course key written by KyXet's callers and
            ' Insert_DanhHieuThiDuaCaNhan.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhHieuThiDuaCaNhan WHERE ID_sv = @ID_sv AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc",
                                          "@ID_sv", ID_sv, "@Hoc_ky", Hoc_ky, "@Nam_hoc", If(Nam_hoc, ""))) > 0
        End Function

        Public Function Insert_DanhHieuThiDuaCaNhan(ByVal obj As GarviLin.Entity.Entity.DanhHieuThiDuaCaNhan) As Integer
            ' Hoc_ky is stored as obj carries it. The listing methods look up KyXet's value, so a
            ' yearly or whole-course save must pass 0 to be found again. Toan_khoa is true exactly
            ' when Nam_hoc is empty or null.
            Return UDB.ExecuteSQL("INSERT INTO svDanhHieuThiDuaCaNhan (ID_sv, Hoc_ky, Nam_hoc, ID_danh_hieu, TBCHT10, TBCHT4, TBCMR, DRL, Tong_diem_rl, Toan_khoa) " &
                                  "VALUES (@ID_sv, @Hoc_ky, @Nam_hoc, @ID_danh_hieu, @TBCHT10, @TBCHT4, @TBCMR, @DRL, @Tong_diem_rl, @Toan_khoa)",
                                  "@ID_sv", obj.ID_sv, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", If(obj.Nam_hoc, ""), "@ID_danh_hieu", obj.ID_danh_hieu,
                                  "@TBCHT10", obj.TBCHT10, "@TBCHT4", obj.TBCHT4, "@TBCMR", obj.TBCMR, "@DRL", obj.DRL, "@Tong_diem_rl", obj.Tong_diem_rl,
                                  "@Toan_khoa", If(obj.Nam_hoc, "") = "")
        End Function

        Public Function Update_DanhHieuThiDuaCaNhan(ByVal obj As GarviLin.Entity.Entity.DanhHieuThiDuaCaNhan) As Integer
            ' The row is matched by (ID_sv, Hoc_ky, Nam_hoc). Toan_khoa and those key columns are
            ' left unchanged.
            Return UDB.ExecuteSQL("UPDATE svDanhHieuThiDuaCaNhan SET ID_danh_hieu = @ID_danh_hieu, TBCHT10 = @TBCHT10, TBCHT4 = @TBCHT4, TBCMR = @TBCMR, DRL = @DRL, " &
                                  "Tong_diem_rl = @Tong_diem_rl WHERE ID_sv = @ID_sv AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc",
                                  "@ID_danh_hieu", obj.ID_danh_hieu, "@TBCHT10", obj.TBCHT10, "@TBCHT4", obj.TBCHT4, "@TBCMR", obj.TBCMR, "@DRL", obj.DRL,
                                  "@Tong_diem_rl", obj.Tong_diem_rl, "@ID_sv", obj.ID_sv, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", If(obj.Nam_hoc, ""))
        End Function

        Public Function Delete_DanhHieuThiDuaCaNhan(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Integer
            ' Deletes by the same key, with a null Nam_hoc meaning the whole-course record.
            Return UDB.ExecuteSQL("DELETE FROM svDanhHieuThiDuaCaNhan WHERE ID_sv = @ID_sv AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc",
                                  "@ID_sv", ID_sv, "@Hoc_ky", Hoc_ky, "@Nam_hoc", If(Nam_hoc, ""))
        End Function

        ''' <summary>Học kỳ lưu danh hiệu: 0 khi xét theo năm (Xet_theo_nam = 0, như màn hình lưu) hoặc toàn khóa.</summary>
        Private Shared Function KyXet(ByVal Hoc_ky As Integer, ByVal Xet_theo_nam As Integer, ByVal Xet_toan_khoa As Boolean) As Integer
            ' Example: Hoc_ky 2 with Xet_theo_nam 0 gives 0; with Xet_theo_nam 1 it gives 2;
            ' Xet_toan_khoa True always gives 0.
            If Xet_toan_khoa OrElse Xet_theo_nam = 0 Then Return 0
            Return Hoc_ky
        End Function

        ''' <summary>
        ''' Both listing methods build their rows on this schema, so their results have the same
        ''' columns and types.
        ''' </summary>
        Private Shared Function BangDanhHieu() As DataTable
            Dim kq As New DataTable("DanhHieuThiDuaCaNhan")
            kq.Columns.Add("Chon", GetType(Boolean))
            kq.Columns.Add("ID_sv", GetType(Integer))
            For Each c As String In New String() {"Ma_sv", "Ho_ten", "Ho", "Ten", "Ten_lop"}
                kq.Columns.Add(c, GetType(String))
            Next
            kq.Columns.Add("ID_lop", GetType(Integer))
            kq.Columns.Add("Ngay_sinh", GetType(Date))
            kq.Columns.Add("DiemRLQD", GetType(Double))
            kq.Columns.Add("ID_danh_hieu", GetType(Integer))
            kq.Columns.Add("Ma_danh_hieu", GetType(String))
            kq.Columns.Add("Danh_hieu", GetType(String))
            kq.Columns.Add("Danh_hieu_order", GetType(Integer))
            kq.Columns.Add("TBCHT10", GetType(Double))
            kq.Columns.Add("TBCHT4", GetType(Double))
            kq.Columns.Add("Tong_diem_rl", GetType(Double))
            kq.Columns.Add("Xep_loai10", GetType(String))
            kq.Columns.Add("Xep_loai4", GetType(String))
            kq.Columns.Add("Xep_loai_rl", GetType(String))
            kq.Columns.Add("TBCMR", GetType(Double))
            Return kq
        End Function

        Private Shared Sub ThongTinSinhVien(ByVal nr As DataRow, ByVal sv As DataRow)
            nr("Chon") = False
            ' Only the identity columns present in the source are copied. Missing ones stay
            ' DBNull.
            For Each c As String In New String() {"ID_sv", "Ma_sv", "Ho_ten", "Ho", "Ten", "Ten_lop", "ID_lop", "Ngay_sinh"}
                If sv.Table.Columns.Contains(c) Then nr(c) = sv(c)
            Next
        End Sub

        ''' <summary>Xếp loại rèn luyện của dòng tổng hợp điểm rèn luyện (cột Xep_loai_rl, hoặc Xep_loai).</summary>
        Private Shared Function XepLoaiRenLuyen(ByVal r As DataRow) As Object
            ' Xep_loai_rl is preferred and Xep_loai is the fallback. If neither column exists,
            ' DBNull is returned.
            If r.Table.Columns.Contains("Xep_loai_rl") Then Return r("Xep_loai_rl")
            If r.Table.Columns.Contains("Xep_loai") Then Return r("Xep_loai")
            Return DBNull.Value
        End Function
    End Class
End Namespace
