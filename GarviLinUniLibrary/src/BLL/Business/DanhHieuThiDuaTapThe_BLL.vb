Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Xét danh hiệu thi đua tập thể.</summary>
    Public Class DanhHieuThiDuaTapThe_BLL
        Private mID_lops As String
        Private mID_he As Integer
        Private mXet_theo_nam As Integer
        Private mPhuong_an As String
        Private mID_dt As Integer
        Private mHoc_ky As Integer
        Private mNam_hoc As String
        Private mdtSinhVien As DataTable
        Private mDiem_RL_QD_LamTron As Integer
        Private mTBCHT_lam_tron As Integer
        Private mTBCRL_lam_tron As Integer

        ''' <summary>
        ''' Sets only the class list, system and yearly flag; every other field keeps its default
        ''' (Nothing or 0).
        ''' </summary>
        Public Sub New(ByVal ID_lops As String, ByVal ID_he As Integer, ByVal Xet_theo_nam As Integer)
            mID_lops = ID_lops
            mID_he = ID_he
            mXet_theo_nam = Xet_theo_nam
        End Sub

        ''' <summary>
        ''' Stores each argument in its field as given, with no checks or conversion.
        ''' </summary>
        Public Sub New(ByVal ID_lops As String, ByVal Phuong_an As String, ByVal ID_dt As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal dtSinhVien As DataTable, ByVal ID_he As Integer, ByVal Xet_theo_nam As Integer, ByVal Diem_RL_QD_LamTron As Integer, ByVal TBCHT_lam_tron As Integer, ByVal TBCRL_lam_tron As Integer)
            mID_lops = ID_lops
            mPhuong_an = Phuong_an
            mID_dt = ID_dt
            mHoc_ky = Hoc_ky
            mNam_hoc = Nam_hoc
            mdtSinhVien = dtSinhVien
            mID_he = ID_he
            mXet_theo_nam = Xet_theo_nam
            mDiem_RL_QD_LamTron = Diem_RL_QD_LamTron
            mTBCHT_lam_tron = TBCHT_lam_tron
            mTBCRL_lam_tron = TBCRL_lam_tron
        End Sub

        ''' <summary>Các lớp của dtLop đã được lưu danh hiệu tập thể trong kỳ xét.</summary>
        Public Function DanhSach_LopDaXet_Lite(ByVal dtLop As DataTable, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Xet_theo_nam As Integer) As DataTable
            ' Reads every saved collective title of the term for all classes at once, then matches
            ' them to dtLop in memory. The LEFT JOINs keep a saved row even when its title or
            ' level lookup row is gone, leaving the names DBNull, and a NULL reason comes back as
            ' an empty string.
            Dim dt As DataTable = UDB.SelectTable("SELECT t.ID_lop, t.ID_danh_hieu, d.Danh_hieu, t.ID_cap, c.Ten_cap, IFNULL(t.Ly_do, '') AS Ly_do " &
                "FROM svDanhHieuThiDuaTapThe t LEFT JOIN svDanhHieu d ON d.ID_danh_hieu = t.ID_danh_hieu " &
                "LEFT JOIN svCapKhenThuongKyLuat c ON c.ID_cap = t.ID_cap WHERE t.Hoc_ky = @Hoc_ky AND t.Nam_hoc = @Nam_hoc",
                "@Hoc_ky", Hoc_ky, "@Nam_hoc", Nam_hoc)
            ' The result schema is the shared class columns plus level, level name and reason.
            Dim kq As DataTable = BangLop()
            kq.Columns.Add("ID_cap", GetType(Integer))
            kq.Columns.Add("Ten_cap", GetType(String))
            kq.Columns.Add("Ly_do", GetType(String))
            ' With no class table the caller still gets an empty table with the full schema.
            If dtLop Is Nothing Then Return kq
            For Each l As DataRow In dtLop.Rows
                ' The filter text is built from the class ID, so ID_lop must be numeric. A class
                ' with no saved row is left out, and if several rows match, only the first is
                ' used.
                Dim a() As DataRow = dt.Select("ID_lop = " & l("ID_lop").ToString())
                If a.Length = 0 Then Continue For
                Dim nr As DataRow = kq.NewRow()
                ThongTinLop(nr, l)
                nr("ID_danh_hieu") = a(0)("ID_danh_hieu")
                nr("Danh_hieu") = a(0)("Danh_hieu")
                nr("ID_cap") = a(0)("ID_cap")
                nr("Ten_cap") = a(0)("Ten_cap")
                nr("Ly_do") = a(0)("Ly_do")
                kq.Rows.Add(nr)
            Next
            ' Marks the built rows Unchanged, so later edits made on them are the only pending
            ' changes.
            kq.AcceptChanges()
            Return kq
        End Function

        ''' <summary>
        ''' Các lớp của dtLop với điểm trung bình học tập của lớp (trung bình TBCHT các sinh viên có điểm trong dtDiem) và
        ''' danh hiệu tập thể cao nhất (svDanhHieu, tập thể) mà điểm trung bình đạt; Danh_hieu rỗng khi lớp chưa đạt.
        ''' </summary>
        Public Function DanhSach_LopChuaXet_Lite(ByVal dtLop As DataTable, ByVal dtDiem As DataTable, ByVal Thang_diem As Integer) As DataTable
            ' Titles come highest Thu_tu first. The loop below takes the first title whose
            ' threshold the class average meets, so this order decides which title wins.
            Dim dtDanhHieu As DataTable = UDB.SelectTable("SELECT ID_danh_hieu, Danh_hieu, Tu_diem10, Tu_diem4 FROM svDanhHieu WHERE Tap_the = 1 ORDER BY Thu_tu DESC")
            ' Thang_diem 0 selects the 10-point columns and any other value selects the 4-point
            ' ones, both here and at the threshold lookup.
            Dim cot As String = If(Thang_diem = 0, "TBCHT10", "TBCHT4")
            Dim kq As DataTable = BangLop()
            kq.Columns.Add("So_sv", GetType(Integer))
            kq.Columns.Add("TBCHT", GetType(Double))
            If dtLop Is Nothing Then Return kq
            For Each l As DataRow In dtLop.Rows
                Dim nr As DataRow = kq.NewRow()
                ThongTinLop(nr, l)
                Dim tong As Double = 0
                Dim so As Integer = 0
                If dtDiem IsNot Nothing Then
                    For Each d As DataRow In dtDiem.Select("ID_lop = " & l("ID_lop").ToString())
                        ' Students with no score in that column are skipped and do not count
                        ' toward So_sv or the average.
                        If IsDBNull(d(cot)) Then Continue For
                        tong += CDbl(d(cot))
                        so += 1
                    Next
                End If
                nr("So_sv") = so
                nr("Danh_hieu") = ""
                ' Example: scores 8.0, 7.5 and one missing give so = 2, tong = 15.5 and an average
                ' of 7.75; with thresholds 8.0 then 7.0, the first fails and the second is taken.
                ' With no scored student TBCHT stays DBNull, and when no threshold is met
                ' Danh_hieu stays "" and ID_danh_hieu stays DBNull.
                If so > 0 Then
                    ' The comparison uses the rounded value, so an average of 7.996 becomes 8.0
                    ' and meets an 8.0 threshold.
                    Dim tb As Double = Math.Round(tong / so, 2)
                    nr("TBCHT") = tb
                    For Each x As DataRow In dtDanhHieu.Rows
                        If tb >= CDbl(x(If(Thang_diem = 0, "Tu_diem10", "Tu_diem4"))) Then
                            nr("ID_danh_hieu") = x("ID_danh_hieu")
                            nr("Danh_hieu") = x("Danh_hieu")
                            Exit For
                        End If
                    Next
                End If
                kq.Rows.Add(nr)
            Next
            kq.AcceptChanges()
            Return kq
        End Function

        ''' <summary>
        ''' Returns True when at least one row exists for this class in the term and year.
        ''' </summary>
        Public Function CheckExist_svDanhHieuThiDuaTapThe(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_lop As Integer) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhHieuThiDuaTapThe WHERE Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc AND ID_lop = @ID_lop",
                                          "@Hoc_ky", Hoc_ky, "@Nam_hoc", Nam_hoc, "@ID_lop", ID_lop)) > 0
        End Function

        ''' <summary>
        ''' Adds a row without checking whether one exists and returns whatever UDB.ExecuteSQL
        ''' returns.
        ''' </summary>
        Public Function Insert_DanhHieuThiDuaTapThe(ByVal obj As GarviLin.Entity.Entity.DanhHieuThiDuaTapThe) As Integer
            Return UDB.ExecuteSQL("INSERT INTO svDanhHieuThiDuaTapThe (ID_lop, Hoc_ky, Nam_hoc, ID_danh_hieu, ID_cap, Ly_do) VALUES (@ID_lop, @Hoc_ky, @Nam_hoc, @ID_danh_hieu, @ID_cap, @Ly_do)",
                                  "@ID_lop", obj.ID_lop, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", obj.Nam_hoc, "@ID_danh_hieu", obj.ID_danh_hieu, "@ID_cap", obj.ID_cap, "@Ly_do", obj.Ly_do)
        End Function

        ''' <summary>
        ''' Changes only the title, level and reason on every row matching the class, term and year;
        ''' obj's key fields select the rows and are not themselves changed.
        ''' </summary>
        Public Function Update_DanhHieuThiDuaTapThe(ByVal obj As GarviLin.Entity.Entity.DanhHieuThiDuaTapThe) As Integer
            Return UDB.ExecuteSQL("UPDATE svDanhHieuThiDuaTapThe SET ID_danh_hieu = @ID_danh_hieu, ID_cap = @ID_cap, Ly_do = @Ly_do WHERE ID_lop = @ID_lop AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc",
                                  "@ID_danh_hieu", obj.ID_danh_hieu, "@ID_cap", obj.ID_cap, "@Ly_do", obj.Ly_do, "@ID_lop", obj.ID_lop, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", obj.Nam_hoc)
        End Function

        ''' <summary>
        ''' Removes every row for the class in that term and year.
        ''' </summary>
        Public Function Delete_DanhHieuThiDuaTapThe(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_lop As Integer) As Integer
            Return UDB.ExecuteSQL("DELETE FROM svDanhHieuThiDuaTapThe WHERE Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc AND ID_lop = @ID_lop",
                                  "@Hoc_ky", Hoc_ky, "@Nam_hoc", Nam_hoc, "@ID_lop", ID_lop)
        End Function

        ''' <summary>
        ''' Base schema shared by both list methods. Chon is a Boolean selection column, and each
        ''' caller appends its own extra columns before filling rows.
        ''' </summary>
        Private Shared Function BangLop() As DataTable
            Dim kq As New DataTable("DanhHieuThiDuaTapThe")
            kq.Columns.Add("Chon", GetType(Boolean))
            kq.Columns.Add("ID_lop", GetType(Integer))
            kq.Columns.Add("Ten_lop", GetType(String))
            kq.Columns.Add("Khoa_hoc", GetType(Integer))
            kq.Columns.Add("Ten_he", GetType(String))
            kq.Columns.Add("Ten_khoa", GetType(String))
            kq.Columns.Add("Chuyen_nganh", GetType(String))
            kq.Columns.Add("ID_danh_hieu", GetType(Integer))
            kq.Columns.Add("Danh_hieu", GetType(String))
            Return kq
        End Function

        ''' <summary>
        ''' Sets Chon to False and copies only those of the six class columns that the source table
        ''' has, so a missing column leaves DBNull instead of failing.
        ''' </summary>
        Private Shared Sub ThongTinLop(ByVal nr As DataRow, ByVal l As DataRow)
            nr("Chon") = False
            For Each c As String In New String() {"ID_lop", "Ten_lop", "Khoa_hoc", "Ten_he", "Ten_khoa", "Chuyen_nganh"}
                If l.Table.Columns.Contains(c) Then nr(c) = l(c)
            Next
        End Sub
    End Class
End Namespace
