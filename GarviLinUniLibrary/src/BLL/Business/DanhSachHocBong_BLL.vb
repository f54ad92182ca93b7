Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Xét và lưu danh sách học bổng.</summary>
    Public Class DanhSachHocBong_BLL
        ''' <summary>
        ''' Default class list and system, read by Load_DanhSachSV_DaXet_HocBong when objLop is
        ''' Nothing. mID_he also selects the scholarship catalogue and the training regulation in
        ''' DanhSachSV_XetHocBong_Lite.
        ''' </summary>
        Private mID_lops As String
        Private mID_he As Integer
        ''' <summary>
        ''' Converter that DanhSachSV_XetHocBong_Lite uses to express conduct points on the 10 and 4
        ''' scales. It is created with the instance, so both constructors have it.
        ''' </summary>
        Private mDiemRenLuyenQuyDoi As New GarviLin.Entity.Entity.DiemRenLuyenQuyDoi
        ''' <summary>
        ''' Typed as Object and filled only by the parameterised constructor. After the
        ''' parameterless constructor it stays Nothing.
        ''' </summary>
        Private mXepLoaiHocTap As Object
        Private mXepLoaiHocTap10 As Object

        ''' <summary>
        ''' Leaves the class list, system and grading bands unset. Load_DanhSachSV_DaXet_HocBong
        ''' then depends on objLop. With the system at 0, the catalogue query matches only rows that
        ''' name no system.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Loads both grading band tables once, highest Tu_diem first, with two database reads per
        ''' call.
        ''' </summary>
        Public Sub New(ByVal ID_lops As String, ByVal ID_he As Integer)
            mID_lops = ID_lops
            mID_he = ID_he
            Dim xl4 As New GarviLin.Entity.Entity.XepLoaiHocTap
            xl4.Load(UDB.SelectTable("SELECT ID_xep_loai, Ma_xep_loai, Xep_loai, Tu_diem, Den_diem FROM svXepLoaiHocTap ORDER BY Tu_diem DESC").CreateDataReader())
            mXepLoaiHocTap = xl4
            Dim xl10 As New GarviLin.Entity.Entity.Xeploaihoctap_thangdiem10
            xl10.Load(UDB.SelectTable("SELECT ID_xep_loai, Ma_xep_loai, Xep_loai, Tu_diem, Den_diem FROM svXepLoaiHocTap10 ORDER BY Tu_diem DESC").CreateDataReader())
            mXepLoaiHocTap10 = xl10
        End Sub

        ''' <summary>Quy đổi điểm rèn luyện sang thang điểm 10 và 4.</summary>
        Public ReadOnly Property dsDiemRenLuyenQuyDoi() As GarviLin.Entity.Entity.DiemRenLuyenQuyDoi
            Get
                Return mDiemRenLuyenQuyDoi
            End Get
        End Property

        ''' <summary>Xếp loại học tập thang 4 (GarviLin.Entity.Entity.XepLoaiHocTap).</summary>
        Public ReadOnly Property dsXepLoaiHocTap() As Object
            Get
                Return mXepLoaiHocTap
            End Get
        End Property

        ''' <summary>Xếp loại học tập thang 10 (GarviLin.Entity.Entity.Xeploaihoctap_thangdiem10).</summary>
        Public ReadOnly Property dsXepLoaiHocTap10() As Object
            Get
                Return mXepLoaiHocTap10
            End Get
        End Property

        ''' <summary>
        ''' Sinh viên của các lớp đã được xét học bổng học kỳ theo phương án, với điểm học tập tổng hợp của học kỳ
        ''' và mức học bổng đã lưu.
        ''' </summary>
        Public Function Load_DanhSachSV_DaXet_HocBong(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Phuong_an As Integer, ByVal objLop As Object) As DataTable
            ' objLop, when given, overrides both the stored class list and the system. It is late
            ' bound, so it must expose dsID_lop and ID_he.
            Dim dsLop As String = mID_lops
            If objLop IsNot Nothing Then dsLop = objLop.dsID_lop
            Dim lop As New GarviLin.MarkCore.Entity.Lop
            lop.dsID_lop = dsLop
            Dim idHe As Integer = mID_he
            If objLop IsNot Nothing Then idHe = objLop.ID_he
            ' Per-student semester aggregate scores for the classes. These decide which saved
            ' scholarship rows appear, because saved rows without a matching student are skipped
            ' below.
            Dim clsDiem As New GarviLin.MarkCore.Business.DiemTongHop(idHe, "")
            Dim dtDiem As DataTable = clsDiem.Load_DiemTongHopHocKy_XetHocBong(Hoc_ky, Nam_hoc, lop, 0, False, False, False, True)
            ' Saved results for this semester, year and plan, limited to students of the classes.
            ' The class list passes through DanhSachLop, so only digits and commas reach the SQL.
            ' The LEFT JOIN keeps saved rows whose band no longer exists, with null code and name.
            Dim dtHB As DataTable = UDB.SelectTable("SELECT hb.ID_sv, hb.ID_phan_bo, hb.ID_xep_loai_hb, hb.HB_HT, hb.HB_CS, IFNULL(hb.Ghi_chu, '') AS Ghi_chu, hb.Phuong_an_xet, " &
                "xl.Ma_xep_loai, xl.Xep_loai FROM svDanhSachHocBong hb LEFT JOIN svXepLoaiHocBong xl ON xl.ID_xep_loai_hb = hb.ID_xep_loai_hb " &
                "WHERE hb.Hoc_ky = @Hoc_ky AND hb.Nam_hoc = @Nam_hoc AND hb.Phuong_an_xet = @Phuong_an_xet " &
                "AND hb.ID_sv IN (SELECT ID_sv FROM svDanhSach WHERE ID_lop IN (" & DanhSachLop(dsLop) & "))",
                "@Hoc_ky", Hoc_ky, "@Nam_hoc", Nam_hoc, "@Phuong_an_xet", Phuong_an.ToString())
            ' Used only to rebuild each row's band rank.
            Dim dtMuc As DataTable = Load_DanhMucXepLoaiHb(idHe)
            ' Clone copies the score columns without rows. The scholarship, note and plan columns
            ' are then appended so the layout matches the rows that DanhSachSV_XetHocBong_Lite
            ' computes.
            Dim kq As DataTable = dtDiem.Clone()
            ThemCotHocBong(kq)
            kq.Columns.Add("Ghi_chu", GetType(String))
            kq.Columns.Add("Phuong_an_xet", GetType(String))
            ' Xếp loại rèn luyện: màn hình tổng hợp điểm rèn luyện vào cột Xep_loai; lưới và mẫu in đọc Xep_loai_rl.
            If Not kq.Columns.Contains("Xep_loai") Then kq.Columns.Add("Xep_loai", GetType(String))
            ' Expression column that always shows the Xep_loai value of the same row.
            kq.Columns.Add("Xep_loai_rl", GetType(String), "Xep_loai")
            For Each hb As DataRow In dtHB.Rows
                ' The unquoted filter expects a numeric ID_sv. Only the first matching score row
                ' is copied, and students missing from dtDiem are left out.
                Dim sv() As DataRow = dtDiem.Select("ID_sv = " & hb("ID_sv").ToString())
                If sv.Length = 0 Then Continue For
                Dim nr As DataRow = kq.NewRow()
                For Each c As DataColumn In dtDiem.Columns
                    nr(c.ColumnName) = sv(0)(c.ColumnName)
                Next
                nr("ID_xep_loai_HB") = hb("ID_xep_loai_hb")
                nr("Ma_xep_loai_HB") = hb("Ma_xep_loai")
                nr("Xep_loai_HB") = hb("Xep_loai")
                ' Rank is rebuilt from the catalogue, with the lowest band as 1 and 0 when the
                ' band is gone. This lets XetHocBong_Lite sort saved rows the same way as freshly
                ' computed ones.
                nr("Xep_loai_HB_order") = ThuTuMuc(dtMuc, CInt(hb("ID_xep_loai_hb")))
                nr("HB_HT") = hb("HB_HT")
                nr("HB_CS") = hb("HB_CS")
                ' So_tien carries only the study amount HB_HT. HB_CS stays in its own column.
                nr("So_tien") = hb("HB_HT")
                nr("Ghi_chu") = hb("Ghi_chu")
                nr("Phuong_an_xet") = hb("Phuong_an_xet")
                kq.Rows.Add(nr)
            Next
            ' Marks the built rows Unchanged, as if they had been read from the database.
            kq.AcceptChanges()
            Return kq
        End Function

        ''' <summary>
        ''' Xếp mức học bổng cho từng sinh viên của bảng điểm tổng hợp dtDiem: điểm xét là TBCHT (thang 10 khi
        ''' Thang_diem = 0, thang 4 khi khác 0) hoặc TBC mở rộng (cộng điểm rèn luyện quy đổi) khi TBCMR = 1; mức cao
        ''' nhất của danh mục xếp loại học bổng có Tu_diem và Tu_diem_ren_luyen thỏa. Không xét sinh viên có học phần
        ''' dưới điểm đạt (học phần, thi, kiểm tra) hoặc chưa đủ số tín chỉ So_tin_chi; kỷ luật hạ một mức (quy chế
        ''' Muc_xu_ly_ky_luat = 1: khiển trách hạ một mức, nặng hơn không được học bổng).
        ''' </summary>
        Public Function DanhSachSV_XetHocBong_Lite(ByVal dtDiem As DataTable, ByVal dtKyLuat As DataTable, ByVal dtRenLuyen As DataTable, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal prgBar As ToolStripProgressBar, ByVal Muc_HB_XS As Double, ByVal Muc_HB_Gioi As Double, ByVal Muc_HB_Kha As Double, ByVal dsXepLoaiHocTap As Object, ByVal dsXepLoaiHocTap10 As Object, ByVal Diem_kiem_tra_dat As Double, ByVal Diem_hoc_phan_dat As Double, ByVal Diem_thi_dat As Double, ByVal Thang_diem As Integer, ByVal Diem_RL_QD_LamTron As Integer, ByVal TBCMR As Integer, ByVal TBCHT_lam_tron As Integer, ByVal Diem_RL_lam_tron As Integer, ByVal So_tin_chi As Double) As DataTable
            ' Works on a copy, so dtDiem is untouched. Every student stays in the result, and
            ' those who do not qualify keep a null band and zero amounts.
            Dim kq As DataTable = dtDiem.Copy()
            ThemCotHocBong(kq)
            ' These columns are added only when missing, so columns already in dtDiem keep their
            ' types.
            If Not kq.Columns.Contains("Tong_diem_rl") Then kq.Columns.Add("Tong_diem_rl", GetType(Double))
            If Not kq.Columns.Contains("Xep_loai_rl") Then kq.Columns.Add("Xep_loai_rl", GetType(String))
            For Each c As String In New String() {"Diem_RL_QD10", "Diem_RL_QD4", "TBCMR10", "TBCMR4"}
                If Not kq.Columns.Contains(c) Then kq.Columns.Add(c, GetType(Double))
            Next
            If Not kq.Columns.Contains("Xu_ly_ky_luat") Then kq.Columns.Add("Xu_ly_ky_luat", GetType(String))
            ' The regulation's Muc_xu_ly_ky_luat decides below whether a non-reprimand measure
            ' excludes the student outright.
            Dim Muc_xu_ly As Double = New QuyCheDaoTao(mID_he).Muc_xu_ly_ky_luat
            Dim dtMuc As DataTable = Load_DanhMucXepLoaiHb(mID_he)
            ' Highest Tu_diem first, so the first band whose thresholds are met is the best one
            ' reachable.
            Dim dvMuc As New DataView(dtMuc, "", "Tu_diem DESC", DataViewRowState.CurrentRows)
            If prgBar IsNot Nothing Then
                prgBar.Minimum = 0
                ' Math.Max keeps Maximum at least 1 for an empty table. The check inside the loop
                ' stops Value from passing Maximum.
                prgBar.Maximum = Math.Max(1, kq.Rows.Count)
                prgBar.Value = 0
            End If
            For Each r As DataRow In kq.Rows
                If prgBar IsNot Nothing AndAlso prgBar.Value < prgBar.Maximum Then prgBar.Value += 1
                Dim id As String = r("ID_sv").ToString()
                Dim rl As Double = 0
                If dtRenLuyen IsNot Nothing Then
                    ' Takes the conduct total from the first matching row. A missing student or a
                    ' null total leaves rl at 0, which also fails any band with a positive
                    ' Tu_diem_ren_luyen.
                    Dim a() As DataRow = dtRenLuyen.Select("ID_sv = " & id)
                    If a.Length > 0 Then
                        If Not IsDBNull(a(0)("Tong_diem_rl")) Then rl = CDbl(a(0)("Tong_diem_rl"))
                        r("Xep_loai_rl") = XepLoaiRenLuyen(a(0))
                    End If
                End If
                r("Tong_diem_rl") = rl
                r("Diem_RL_QD10") = Math.Round(mDiemRenLuyenQuyDoi.QuyDoiDiemRenLuyenThang10(rl), Diem_RL_QD_LamTron)
                r("Diem_RL_QD4") = Math.Round(mDiemRenLuyenQuyDoi.QuyDoiDiemRenLuyenThang4(rl), Diem_RL_QD_LamTron)
                ' The extended average is the rounded academic average plus the converted conduct
                ' points, rounded again. For example, TBCHT10 7.456 at 2 decimals gives 7.46, and
                ' adding 0.5 gives 7.96. A null average leaves the extended column null, and that
                ' student is skipped later.
                If Not IsDBNull(r("TBCHT10")) Then r("TBCMR10") = Math.Round(Math.Round(CDbl(r("TBCHT10")), TBCHT_lam_tron) + CDbl(r("Diem_RL_QD10")), TBCHT_lam_tron)
                If Not IsDBNull(r("TBCHT4")) Then r("TBCMR4") = Math.Round(Math.Round(CDbl(r("TBCHT4")), TBCHT_lam_tron) + CDbl(r("Diem_RL_QD4")), TBCHT_lam_tron)

                ' Kỷ luật trong học kỳ (chưa xóa)
                Dim xuLy As String = ""
                Dim nang As Boolean = False
                If dtKyLuat IsNot Nothing AndAlso dtKyLuat.Columns.Contains("ID_sv") Then
                    ' Every measure not marked Xoa_ky_luat is appended to Xu_ly_ky_luat, and an
                    ' empty Xu_ly becomes a generic label. Under regulation level 1, any measure
                    ' whose text lacks the reprimand wording sets nang.
                    For Each k As DataRow In dtKyLuat.Select("ID_sv = " & id)
                        If dtKyLuat.Columns.Contains("Xoa_ky_luat") AndAlso Not IsDBNull(k("Xoa_ky_luat")) AndAlso CBool(k("Xoa_ky_luat")) Then Continue For
                        Dim t As String = If(dtKyLuat.Columns.Contains("Xu_ly"), k("Xu_ly").ToString(), "")
                        If t = "" Then t = "Kỷ luật"
                        If xuLy <> "" Then xuLy &= "; "
                        xuLy &= t
                        If Muc_xu_ly = 1 AndAlso Not t.ToLower().Contains("khiển trách") Then nang = True
                    Next
                End If
                r("Xu_ly_ky_luat") = xuLy
                ' Reset before the checks, so a skipped student ends with no band and zero amounts
                ' even if dtDiem already held values.
                r("ID_xep_loai_HB") = DBNull.Value
                r("Xep_loai_HB_order") = 0
                r("HB_HT") = 0
                r("HB_CS") = 0
                r("So_tien") = 0

                ' TBCMR = 1 picks the extended average, otherwise the academic average is used.
                ' Thang_diem 0 means the 10 scale, and any other value means the 4 scale.
                Dim cot As String = If(TBCMR = 1, If(Thang_diem = 0, "TBCMR10", "TBCMR4"), If(Thang_diem = 0, "TBCHT10", "TBCHT4"))
                If IsDBNull(r(cot)) Then Continue For
                ' The failed-module check always applies. The exam and test checks apply only when
                ' their pass mark is positive, and the credit check only when So_tin_chi is
                ' positive. The count columns must exist in dtDiem.
                If CInt(r("Tong_so_mon_khong_dat_tbchp")) > 0 Then Continue For
                If Diem_thi_dat > 0 AndAlso CInt(r("Tong_so_mon_khong_dat_thi")) > 0 Then Continue For
                If Diem_kiem_tra_dat > 0 AndAlso CInt(r("Tong_so_mon_khong_dat_kiem_tra")) > 0 Then Continue For
                If So_tin_chi > 0 AndAlso CDbl(r("Tong_so_hoc_trinh")) < So_tin_chi Then Continue For
                If nang Then Continue For
                Dim diem As Double = CDbl(r(cot))
                Dim viTri As Integer = -1
                ' Finds the first band from the top whose Tu_diem and conduct threshold are both
                ' met. A null Tu_diem_ren_luyen counts as 0.
                For i As Integer = 0 To dvMuc.Count - 1
                    Dim tuRL As Double = If(IsDBNull(dvMuc(i)("Tu_diem_ren_luyen")), 0, CDbl(dvMuc(i)("Tu_diem_ren_luyen")))
                    If diem >= CDbl(dvMuc(i)("Tu_diem")) AndAlso rl >= tuRL Then
                        viTri = i
                        Exit For
                    End If
                Next
                ' Any remaining measure, including a reprimand, moves the student one band down.
                ' For example, meeting the second of four bands (index 1) gives index 2. Meeting
                ' no band, or dropping past the last one, gives no scholarship.
                If viTri >= 0 AndAlso xuLy <> "" Then viTri += 1
                If viTri < 0 OrElse viTri >= dvMuc.Count Then Continue For
                Dim muc As DataRowView = dvMuc(viTri)
                r("ID_xep_loai_HB") = muc("ID_xep_loai_hb")
                r("Ma_xep_loai_HB") = muc("Ma_xep_loai")
                r("Xep_loai_HB") = muc("Xep_loai")
                ' Rank counts from the bottom. With 4 bands, index 0 gives 4 and index 3 gives 1,
                ' so a larger value means a better band.
                r("Xep_loai_HB_order") = dvMuc.Count - viTri
                ' Starts from the catalogue amount. For codes XS, GI and KH it is replaced by the
                ' caller's value when that value is positive.
                Dim tien As Double = If(IsDBNull(muc("So_tien")), 0, CDbl(muc("So_tien")))
                Select Case muc("Ma_xep_loai").ToString().ToUpper()
                    Case "XS" : If Muc_HB_XS > 0 Then tien = Muc_HB_XS
                    Case "GI" : If Muc_HB_Gioi > 0 Then tien = Muc_HB_Gioi
                    Case "KH" : If Muc_HB_Kha > 0 Then tien = Muc_HB_Kha
                End Select
                r("HB_HT") = tien
                r("So_tien") = tien
            Next
            kq.AcceptChanges()
            Return kq
        End Function

        ''' <summary>Sinh viên của dtSinhVien chưa có trong danh sách đã xét (và danh sách trợ cấp), xếp theo mức, điểm.</summary>
        Public Function DanhSachSV_Chua_XetHocBong(ByVal dtSinhVien As DataTable, ByVal dtDaXet As DataTable, ByVal dtTroCap As DataTable, ByVal Uu_tien_diem_hoc_tap As Integer, ByVal Thang_diem As Integer) As DataTable
            Dim kq As DataTable = dtSinhVien.Copy()
            ' Walks backward because Delete removes a row at once when it is in the Added state. A
            ' null dtDaXet or dtTroCap, or one without ID_sv, excludes nobody.
            For i As Integer = kq.Rows.Count - 1 To 0 Step -1
                Dim id As String = kq.Rows(i)("ID_sv").ToString()
                Dim bo As Boolean = False
                If dtDaXet IsNot Nothing AndAlso dtDaXet.Columns.Contains("ID_sv") AndAlso dtDaXet.Select("ID_sv = " & id).Length > 0 Then bo = True
                If dtTroCap IsNot Nothing AndAlso dtTroCap.Columns.Contains("ID_sv") AndAlso dtTroCap.Select("ID_sv = " & id).Length > 0 Then bo = True
                If bo Then kq.Rows(i).Delete()
            Next
            ' Drops the rows marked Deleted before sorting.
            kq.AcceptChanges()
            ' ToTable returns a new table in the ThuTuXep order.
            kq.DefaultView.Sort = ThuTuXep(kq, Uu_tien_diem_hoc_tap, Thang_diem)
            kq = kq.DefaultView.ToTable()
            kq.AcceptChanges()   ' như dòng đọc từ cơ sở dữ liệu: Delete chỉ đánh dấu, dòng vẫn ở chỗ cũ
            Return kq
        End Function

        ''' <summary>
        ''' Chọn sinh viên được học bổng trong số đủ điều kiện, theo thứ tự mức, điểm: tối đa So_xuat_hb suất, hoặc
        ''' Ty_le % số sinh viên, hoặc đến hết quỹ So_tien; không giới hạn khi cả ba bằng 0. Hon: lấy thêm các sinh viên
        ''' bằng điểm người cuối (hoặc người vượt quỹ); Kem: bỏ cả nhóm bằng điểm ở ranh giới.
        ''' </summary>
        Public Function XetHocBong_Lite(ByVal dtXetHocBong As DataTable, ByVal So_xuat_hb As Integer, ByVal Ty_le As Double, ByVal So_tien As Double, ByVal Hon As Boolean, ByVal Kem As Boolean, ByVal Uu_tien_diem_hoc_tap As Integer, ByVal Thang_diem As Integer) As DataTable
            ' Candidates are only rows with a band, ordered the same way ThuTuXep orders them.
            Dim dv As New DataView(dtXetHocBong, "ID_xep_loai_HB > 0", ThuTuXep(dtXetHocBong, Uu_tien_diem_hoc_tap, Thang_diem), DataViewRowState.CurrentRows)
            Dim ds As New List(Of DataRow)
            For Each r As DataRowView In dv
                ds.Add(r.Row)
            Next
            ' The limits apply in priority order: So_xuat_hb, else Ty_le, else So_tien. When all
            ' three are 0, every candidate is kept.
            Dim n As Integer = ds.Count
            If So_xuat_hb > 0 Then
                n = Math.Min(So_xuat_hb, ds.Count)
            ElseIf Ty_le > 0 Then
                ' The percentage is taken of all rows in dtXetHocBong, not only candidates. For
                ' example, 45 rows at 10% gives 4.5, which rounds away from zero to 5 and is then
                ' capped by the candidate count.
                n = Math.Min(CInt(Math.Round(dtXetHocBong.Rows.Count * Ty_le / 100.0, MidpointRounding.AwayFromZero)), ds.Count)
            ElseIf So_tien > 0 Then
                Dim tong As Double = 0
                n = 0
                ' Adds HB_HT in order until the next amount would exceed So_tien, and with Hon
                ' that student is still taken. For example, with a fund of 10 and amounts 4, 4, 4,
                ' the total reaches 8 and the third would make 12, so n is 2, or 3 with Hon.
                While n < ds.Count
                    Dim t As Double = CDbl(ds(n)("HB_HT"))
                    If tong + t > So_tien Then
                        If Hon Then n += 1
                        Exit While
                    End If
                    tong += t
                    n += 1
                End While
            End If
            ' Ties at the cut are handled only for the count and percentage limits, when the last
            ' taken row and the first left-out row are equal under BangDiem.
            If (So_xuat_hb > 0 OrElse Ty_le > 0) AndAlso n > 0 AndAlso n < ds.Count AndAlso BangDiem(ds(n - 1), ds(n), Uu_tien_diem_hoc_tap, Thang_diem) Then
                If Hon Then
                    ' Hon takes every following row equal to the last taken one.
                    While n < ds.Count AndAlso BangDiem(ds(n - 1), ds(n), Uu_tien_diem_hoc_tap, Thang_diem)
                        n += 1
                    End While
                ElseIf Kem Then
                    ' Kem gives back the whole tie group of the first excluded row. For example,
                    ' with n = 5 and rows 3 to 6 (1-based) equal, n becomes 2. Without Hon or Kem,
                    ' the cut can fall inside a tie group.
                    Dim bien As DataRow = ds(n)
                    While n > 0 AndAlso BangDiem(ds(n - 1), bien, Uu_tien_diem_hoc_tap, Thang_diem)
                        n -= 1
                    End While
                End If
            End If
            ' Clone plus ImportRow keeps the schema and the chosen order. dtXetHocBong is not
            ' changed.
            Dim kq As DataTable = dtXetHocBong.Clone()
            For i As Integer = 0 To n - 1
                kq.ImportRow(ds(i))
            Next
            kq.AcceptChanges()
            Return kq
        End Function

        Public Function Insert_DanhSachHocBong(ByVal obj As GarviLin.Entity.Entity.DanhSachHocBong) As Integer
            Return UDB.InsertIdentity("INSERT INTO svDanhSachHocBong (ID_sv, ID_phan_bo, ID_xep_loai_hb, HB_HT, HB_CS, Hoc_ky, Nam_hoc, Phuong_an_xet, Ghi_chu) " &
                                      "VALUES (@ID_sv, @ID_phan_bo, @ID_xep_loai_hb, @HB_HT, @HB_CS, @Hoc_ky, @Nam_hoc, @Phuong_an_xet, @Ghi_chu)",
                                      "@ID_sv", obj.ID_sv, "@ID_phan_bo", obj.ID_phan_bo, "@ID_xep_loai_hb", obj.ID_xep_loai_hb, "@HB_HT", obj.HB_HT,
                                      "@HB_CS", obj.HB_CS, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", obj.Nam_hoc, "@Phuong_an_xet", obj.Phuong_an_xet, "@Ghi_chu", obj.Ghi_chu)
        End Function

        ''' <summary>
        ''' Removes the saved results of one semester, year and plan for every student in the listed
        ''' classes. The class IDs pass through DanhSachLop.
        ''' </summary>
        Public Function Delete_DanhSachHocBong(ByVal ID_lops As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Phuong_an_xet As String) As Integer
            Return UDB.ExecuteSQL("DELETE FROM svDanhSachHocBong WHERE Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc AND Phuong_an_xet = @Phuong_an_xet " &
                                  "AND ID_sv IN (SELECT ID_sv FROM svDanhSach WHERE ID_lop IN (" & DanhSachLop(ID_lops) & "))",
                                  "@Hoc_ky", Hoc_ky, "@Nam_hoc", Nam_hoc, "@Phuong_an_xet", Phuong_an_xet)
        End Function

        ''' <summary>Xóa sinh viên khỏi danh sách học bổng của phương án (ID_phan_bo = 0: mọi phân bổ).</summary>
        Public Function Delete_DanhSachHocBong_SinhVien(ByVal ID_phan_bo As Integer, ByVal ID_sv As Integer, ByVal Phuong_an_xet As String) As Integer
            Return UDB.ExecuteSQL("DELETE FROM svDanhSachHocBong WHERE ID_sv = @ID_sv AND Phuong_an_xet = @Phuong_an_xet AND (@ID_phan_bo = 0 OR ID_phan_bo = @ID_phan_bo)",
                                  "@ID_sv", ID_sv, "@Phuong_an_xet", Phuong_an_xet, "@ID_phan_bo", ID_phan_bo)
        End Function

        ''' <summary>Danh mục xếp loại học bổng của hệ (dòng không ghi hệ dùng cho mọi hệ).</summary>
        Public Function Load_DanhMucXepLoaiHb(ByVal ID_he As Integer) As DataTable
            ' Rows whose ID_he is null or 0 are shared by all systems. Rows come top band first.
            Return UDB.SelectTable("SELECT ID_xep_loai_hb, Ma_xep_loai, Xep_loai, ID_he, Tu_diem, Den_diem, Tu_diem_ren_luyen, So_tien FROM svXepLoaiHocBong " &
                                   "WHERE IFNULL(ID_he, 0) = 0 OR ID_he = @ID_he ORDER BY Tu_diem DESC", "@ID_he", ID_he)
        End Function

        ''' <summary>
        ''' Keeps only digits and commas, then trims commas from both ends. For example, "12, 15;x"
        ''' gives "12,15". Null or empty input gives "0", so the IN list is never empty.
        ''' </summary>
        Private Shared Function DanhSachLop(ByVal ID_lops As String) As String
            Dim s As String = ""
            If ID_lops IsNot Nothing Then
                For Each c As Char In ID_lops
                    If Char.IsDigit(c) OrElse c = ","c Then s &= c
                Next
            End If
            s = s.Trim(","c)
            If s = "" Then s = "0"
            Return s
        End Function

        ''' <summary>
        ''' Adds each scholarship column only when missing, so it is safe to call again on the same
        ''' table.
        ''' </summary>
        Private Shared Sub ThemCotHocBong(ByVal dt As DataTable)
            If Not dt.Columns.Contains("ID_xep_loai_HB") Then dt.Columns.Add("ID_xep_loai_HB", GetType(Integer))
            If Not dt.Columns.Contains("Ma_xep_loai_HB") Then dt.Columns.Add("Ma_xep_loai_HB", GetType(String))
            If Not dt.Columns.Contains("Xep_loai_HB") Then dt.Columns.Add("Xep_loai_HB", GetType(String))
            If Not dt.Columns.Contains("Xep_loai_HB_order") Then dt.Columns.Add("Xep_loai_HB_order", GetType(Integer))
            If Not dt.Columns.Contains("HB_HT") Then dt.Columns.Add("HB_HT", GetType(Double))
            If Not dt.Columns.Contains("HB_CS") Then dt.Columns.Add("HB_CS", GetType(Double))
            If Not dt.Columns.Contains("So_tien") Then dt.Columns.Add("So_tien", GetType(Double))
        End Sub

        ''' <summary>Thứ tự của mức trong danh mục (mức thấp nhất là 1).</summary>
        Private Shared Function ThuTuMuc(ByVal dtMuc As DataTable, ByVal ID_xep_loai_hb As Integer) As Integer
            ' Counts catalogue rows whose Tu_diem is at most the band's own. For example,
            ' thresholds 9, 8, 7 give rank 2 for the band at 8. The invariant culture keeps a
            ' decimal point in the filter text.
            Dim a() As DataRow = dtMuc.Select("ID_xep_loai_hb = " & ID_xep_loai_hb.ToString())
            If a.Length = 0 Then Return 0
            Return dtMuc.Select("Tu_diem <= " & CDbl(a(0)("Tu_diem")).ToString(Globalization.CultureInfo.InvariantCulture)).Length
        End Function

        ''' <summary>
        ''' Band rank comes first when that column exists. Uu_tien_diem_hoc_tap 1 puts the average
        ''' before the conduct total, and any other value reverses them. For example, the 10 scale
        ''' with priority 0 gives "Xep_loai_HB_order DESC, Tong_diem_rl DESC, TBCHT10 DESC".
        ''' </summary>
        Private Shared Function ThuTuXep(ByVal dt As DataTable, ByVal Uu_tien_diem_hoc_tap As Integer, ByVal Thang_diem As Integer) As String
            Dim diem As String = If(Thang_diem = 0, "TBCHT10", "TBCHT4")
            Dim s As String = ""
            If dt.Columns.Contains("Xep_loai_HB_order") Then s = "Xep_loai_HB_order DESC, "
            If Uu_tien_diem_hoc_tap = 1 Then
                s &= diem & " DESC"
                If dt.Columns.Contains("Tong_diem_rl") Then s &= ", Tong_diem_rl DESC"
            Else
                If dt.Columns.Contains("Tong_diem_rl") Then s &= "Tong_diem_rl DESC, "
                s &= diem & " DESC"
            End If
            Return s
        End Function

        ''' <summary>
        ''' Tie test over the same keys that ThuTuXep sorts on, comparing values as text. Band rank
        ''' and average are always compared, and the conduct total whenever the column exists,
        ''' whatever the priority. Both rows need a Xep_loai_HB_order column.
        ''' </summary>
        Private Shared Function BangDiem(ByVal a As DataRow, ByVal b As DataRow, ByVal Uu_tien_diem_hoc_tap As Integer, ByVal Thang_diem As Integer) As Boolean
            Dim diem As String = If(Thang_diem = 0, "TBCHT10", "TBCHT4")
            If a("Xep_loai_HB_order").ToString() <> b("Xep_loai_HB_order").ToString() Then Return False
            If a(diem).ToString() <> b(diem).ToString() Then Return False
            If Uu_tien_diem_hoc_tap <> 1 OrElse a.Table.Columns.Contains("Tong_diem_rl") Then
                If a.Table.Columns.Contains("Tong_diem_rl") AndAlso a("Tong_diem_rl").ToString() <> b("Tong_diem_rl").ToString() Then Return False
            End If
            Return True
        End Function

        ''' <summary>Xếp loại rèn luyện của dòng tổng hợp điểm rèn luyện (cột Xep_loai_rl, hoặc Xep_loai).</summary>
        Private Shared Function XepLoaiRenLuyen(ByVal r As DataRow) As Object
            ' Prefers Xep_loai_rl, then Xep_loai. When neither exists, the target cell gets null.
            If r.Table.Columns.Contains("Xep_loai_rl") Then Return r("Xep_loai_rl")
            If r.Table.Columns.Contains("Xep_loai") Then Return r("Xep_loai")
            Return DBNull.Value
        End Function
    End Class
End Namespace
