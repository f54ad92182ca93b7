Imports GarviLin.MarkCore.Entity

Namespace Global.GarviLin.MarkCore.Business
    ''' <summary>Bảng điểm của một sinh viên (học kỳ, năm học, toàn khóa) và điểm tổng kết.</summary>
    Public Class DiemSinhVien
        ''' <summary>
        ''' The student whose marks BangDiem reads. Only the three-argument constructor sets it, so
        ''' an instance built with the parameterless constructor queries ID_sv 0.
        ''' </summary>
        Private mID_he As Integer
        Private mID_sv As Integer
        Private mID_dt As Integer

        ''' <summary>
        ''' Supplies the rounding digits: TBCHT_lam_tron for the score sheet and TBCRL_lam_tron for
        ''' the conduct table.
        ''' </summary>
        Public Property QuyChe As GarviLin.BLL.Business.QuyCheDaoTao
        ''' <summary>
        ''' Holds the summary of the most recent BangDiem call, so read it only after one of the
        ''' Load_BangDiem functions has run.
        ''' </summary>
        Public Property DiemTongKet As New DiemTongKet

        Public Sub New()
            QuyChe = New GarviLin.BLL.Business.QuyCheDaoTao()
        End Sub

        Public Sub New(ByVal ID_he As Integer, ByVal ID_sv As Integer, ByVal ID_dt As Integer)
            mID_he = ID_he
            mID_sv = ID_sv
            mID_dt = ID_dt
            ' The regulation is loaded for the given system so that its rounding settings apply to
            ' every later calculation on this instance.
            QuyChe = New GarviLin.BLL.Business.QuyCheDaoTao(ID_he)
        End Sub

        ''' <summary>
        ''' Semester sheet: BangDiem filters on both Hoc_ky and Nam_hoc. Like the other two loaders,
        ''' it also replaces DiemTongKet.
        ''' </summary>
        Public Function Load_BangDiemHocKy(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataView
            Return BangDiem(Hoc_ky, Nam_hoc).DefaultView
        End Function

        ''' <summary>
        ''' Hoc_ky 0 adds no semester filter, so every semester of Nam_hoc is merged into one sheet.
        ''' </summary>
        Public Function Load_BangDiemNamHoc(ByVal Nam_hoc As String) As DataView
            Return BangDiem(0, Nam_hoc).DefaultView
        End Function

        ''' <summary>
        ''' With an empty Nam_hoc and Hoc_ky 0 no period filter is added, so all of the student's
        ''' marks are used.
        ''' </summary>
        Public Function Load_BangDiemToanKhoa() As DataView
            Return BangDiem(0, "").DefaultView
        End Function

        Public Function Load_BangDiemRenLuyenToanKhoaTungNam(ByVal ID_sv As Integer) As DataView
            ' Kết quả rèn luyện từng năm học của sinh viên ID_sv: một dòng mỗi năm (Nam_thu, Nam_hoc, Tong_diem_ky1..3,
            ' Tong_diem_rl là trung bình các kỳ, Xep_loai), kèm thông tin sinh viên và Tong_diem_toan_khoa, Xep_loai_toan_khoa.
            Dim dtSV As DataTable = GarviLin.Machine.UDB.SelectTable("SELECT V.ID_sv, V.Ma_sv, V.Ho_ten, V.Ngay_sinh, V.Ten_lop, V.Ten_khoa, V.Ten_nganh, V.Nien_khoa" &
                " FROM v_svHoSoSinhVien V WHERE V.ID_sv = @ID_sv ORDER BY V.Dang_hoc DESC LIMIT 1", "@ID_sv", ID_sv)
            ' Clone copies the student columns without rows, so each year row can be seeded later
            ' from the student's ItemArray.
            Dim dt As DataTable = dtSV.Clone()
            dt.Columns.Add("Nam_thu", GetType(Integer))
            dt.Columns.Add("Nam_hoc", GetType(String))
            For Hoc_ky As Integer = 1 To 3
                dt.Columns.Add("Tong_diem_ky" & Hoc_ky, GetType(Double))
            Next
            dt.Columns.Add("Tong_diem_rl", GetType(Double))
            dt.Columns.Add("Xep_loai", GetType(String))
            dt.Columns.Add("Tong_diem_toan_khoa", GetType(Double))
            dt.Columns.Add("Xep_loai_toan_khoa", GetType(String))
            ' If no student is found, the caller still gets the full column set, with no rows.
            If dtSV.Rows.Count = 0 Then Return dt.DefaultView
            ' The class-list argument is a subquery. TongDiemHocKy places it inside IN (...),
            ' which selects every student of every class this student has been in. The Select
            ' below then narrows the result to ID_sv.
            Dim dtTong As DataTable = DiemRenLuyenTongHop.TongDiemHocKy("SELECT L.ID_lop FROM svDanhSach L WHERE L.ID_sv = " & ID_sv.ToString, 0, "")
            Dim dtXepLoai As DataTable = DiemRenLuyenTongHop.Load_XepLoai()
            ' This uses the same rounding rule as LamTron in DiemRenLuyenTongHop: TBCRL_lam_tron
            ' digits when positive, otherwise 0.
            Dim So_chu_so As Integer = If(QuyChe IsNot Nothing AndAlso QuyChe.TBCRL_lam_tron > 0, QuyChe.TBCRL_lam_tron, 0)
            Dim dr As DataRow = Nothing
            Dim Tong_ky As Double = 0, So_ky As Integer = 0, Tong_nam As Double = 0
            ' Sorting by Nam_hoc and then Hoc_ky keeps all semesters of a year together, so a
            ' change in Nam_hoc marks the start of a new year row.
            For Each t As DataRow In dtTong.Select("ID_sv = " & ID_sv, "Nam_hoc, Hoc_ky")
                If dr Is Nothing OrElse dr("Nam_hoc").ToString <> t("Nam_hoc").ToString Then
                    ' Closes the previous year with the mean of its rounded semester scores and
                    ' adds it to Tong_nam. For example, 80 and 71 give 75.5, which rounds to 76
                    ' with 0 digits, away from zero.
                    If dr IsNot Nothing Then dr("Tong_diem_rl") = Math.Round(Tong_ky / So_ky, So_chu_so, MidpointRounding.AwayFromZero) : Tong_nam += CDbl(dr("Tong_diem_rl"))
                    dr = dt.Rows.Add(dtSV.Rows(0).ItemArray)
                    ' The row count is read just after the add, so the first year is 1, the second
                    ' 2, and so on.
                    dr("Nam_thu") = dt.Rows.Count
                    dr("Nam_hoc") = t("Nam_hoc").ToString
                    Tong_ky = 0 : So_ky = 0
                End If
                Dim Diem As Double = Math.Round(CDbl(t("Tong")), So_chu_so, MidpointRounding.AwayFromZero)
                ' A semester outside 1 to 3 has no column of its own but still counts in the
                ' year's mean.
                If CInt(t("Hoc_ky")) >= 1 And CInt(t("Hoc_ky")) <= 3 Then dr("Tong_diem_ky" & t("Hoc_ky").ToString) = Diem
                Tong_ky += Diem
                So_ky += 1
            Next
            ' Closes the last year. When there are no scores, dr is Nothing, the table has no rows
            ' and the loop below does nothing.
            If dr IsNot Nothing Then dr("Tong_diem_rl") = Math.Round(Tong_ky / So_ky, So_chu_so, MidpointRounding.AwayFromZero) : Tong_nam += CDbl(dr("Tong_diem_rl"))
            For Each r As DataRow In dt.Rows
                r("Xep_loai") = DiemRenLuyenTongHop.XepLoai(dtXepLoai, CDbl(r("Tong_diem_rl")))
                ' Every row gets the same whole-course value: the mean of the rounded year scores,
                ' for example (76 + 82) / 2 = 79.
                r("Tong_diem_toan_khoa") = Math.Round(Tong_nam / dt.Rows.Count, So_chu_so, MidpointRounding.AwayFromZero)
                r("Xep_loai_toan_khoa") = DiemRenLuyenTongHop.XepLoai(dtXepLoai, CDbl(r("Tong_diem_toan_khoa")))
            Next
            Return dt.DefaultView
        End Function

        ''' <summary>Chuyển điểm của sinh viên học tiếp từ năm học cũ sang năm học mới; trả về số bản ghi đã chuyển.</summary>
        Public Function Transfer_From_NamHocCu_To_NamHocMoi_SinhVienHocTiep(ByVal ID_sv As Integer, ByVal UserName As String) As Integer
            ' Sinh viên học tiếp ở lớp mới (dòng svDanhSach đang học) sau lớp cũ (dòng đã thôi, vào lớp gần nhất): điểm đã có
            ' dời năm học theo độ lệch khóa học của hai lớp, ví dụ lớp khóa 10 sang khóa 11: 2023-2024 thành 2024-2025.
            Dim dtLop As DataTable = GarviLin.Machine.UDB.SelectTable("SELECT D.Active, L.Khoa_hoc FROM svDanhSach D INNER JOIN svLop L ON L.ID_lop = D.ID_lop" &
                                                                      " WHERE D.ID_sv = @ID_sv ORDER BY D.Active DESC, D.Ngay_vao_lop DESC", "@ID_sv", ID_sv)
            ' The query sorts active rows first, newest entry date first, so index 0 of each array
            ' is the latest active class and the latest class the student has left.
            Dim drMoi() As DataRow = dtLop.Select("Active = True")
            Dim drCu() As DataRow = dtLop.Select("Active = False")
            If drMoi.Length = 0 OrElse drCu.Length = 0 Then Return 0
            ' The shift in years equals the difference in Khoa_hoc between the two classes. A zero
            ' shift leaves the marks untouched and returns 0.
            Dim Lech As Integer = CInt(drMoi(0)("Khoa_hoc")) - CInt(drCu(0)("Khoa_hoc"))
            If Lech = 0 Then Return 0
            Dim dtNam As DataTable = GarviLin.Machine.UDB.SelectTable("SELECT DISTINCT Nam_hoc FROM mkDiem WHERE ID_sv = @ID_sv", "@ID_sv", ID_sv)
            Dim Doi As New Dictionary(Of String, String)
            For Each r As DataRow In dtNam.Rows
                ' Only values shaped like "a-b" with numeric parts are mapped. Any other Nam_hoc
                ' stays as it is.
                Dim Nam() As String = r("Nam_hoc").ToString.Split("-"c)
                If Nam.Length = 2 AndAlso IsNumeric(Nam(0)) AndAlso IsNumeric(Nam(1)) Then
                    Doi(r("Nam_hoc").ToString) = (CInt(Nam(0)) + Lech).ToString & "-" & (CInt(Nam(1)) + Lech).ToString
                End If
            Next
            ' Dời lên thì đổi từ năm muộn nhất (dời xuống từ năm sớm nhất) để một năm đã dời không bị dời lần nữa.
            Dim Thu_tu As New List(Of String)(Doi.Keys)
            ' For four-digit years, sorting the strings gives chronological order. For example,
            ' with a shift of +1 on 2022-2023 and 2023-2024, 2023-2024 moves to 2024-2025 first,
            ' then 2022-2023 moves to 2023-2024.
            Thu_tu.Sort()
            If Lech > 0 Then Thu_tu.Reverse()
            Dim So_ban_ghi As Integer = 0
            For Each Nam_cu As String In Thu_tu
                ' Sums the affected-row counts that ExecuteSQL returns, so the result is the
                ' number of mark records moved.
                So_ban_ghi += GarviLin.Machine.UDB.ExecuteSQL("UPDATE mkDiem SET Nam_hoc = @Nam_moi WHERE ID_sv = @ID_sv AND Nam_hoc = @Nam_cu",
                                                             "@Nam_moi", Doi(Nam_cu), "@ID_sv", ID_sv, "@Nam_cu", Nam_cu)
            Next
            Return So_ban_ghi
        End Function
        ''' <summary>
        ''' Bảng điểm của sinh viên: học kỳ (Hoc_ky &gt; 0), năm học (Hoc_ky = 0) hoặc toàn khóa (Nam_hoc rỗng), một dòng mỗi học phần
        ''' với điểm lần thi đầu (TBCMH_lan1) và điểm cao nhất các lần (TBCMH_max); tính DiemTongKet theo điểm cao nhất.
        ''' </summary>
        Private Function BangDiem(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataTable
            Dim sql As String = "SELECT d.ID_mon, d.Hoc_ky, d.Nam_hoc, d.Lan_hoc, d.Diem_kiem_tra, d.Diem_thi, d.Diem_thi_lai, d.TBCHP, d.Khong_tinh_TBC," &
                " m.Ky_hieu, m.Ten_mon, m.So_hoc_trinh FROM mkDiem d INNER JOIN mkMonHoc m ON m.ID_mon = d.ID_mon WHERE d.ID_sv = @ID_sv"
            ' @Nam_hoc and @Hoc_ky are always passed below, even when these conditions are not
            ' added to the SQL.
            If Nam_hoc IsNot Nothing AndAlso Nam_hoc <> "" Then sql &= " AND d.Nam_hoc = @Nam_hoc"
            If Hoc_ky > 0 Then sql &= " AND d.Hoc_ky = @Hoc_ky"
            ' Ordering by Nam_hoc, Hoc_ky and then Lan_hoc makes a subject's earliest attempt the
            ' first row seen. That attempt fills the *_lan1 columns.
            sql &= " ORDER BY d.Nam_hoc, d.Hoc_ky, m.Ky_hieu, d.Lan_hoc"
            Dim dtDiem As DataTable = GarviLin.Machine.UDB.SelectTable(sql, "@ID_sv", mID_sv, "@Nam_hoc", If(Nam_hoc, ""), "@Hoc_ky", Hoc_ky)
            ' Uses 2 decimal places when the regulation is missing or TBCHT_lam_tron is not
            ' positive.
            Dim lamTron As Integer = If(QuyChe Is Nothing OrElse QuyChe.TBCHT_lam_tron <= 0, 2, QuyChe.TBCHT_lam_tron)

            Dim kq As New DataTable("BangDiem")
            kq.Columns.Add("ID_mon", GetType(Integer))
            kq.Columns.Add("Ky_hieu", GetType(String))
            kq.Columns.Add("Ten_mon", GetType(String))
            kq.Columns.Add("So_tin_chi", GetType(Double))
            kq.Columns.Add("Hoc_ky", GetType(Integer))
            kq.Columns.Add("Nam_hoc", GetType(String))
            kq.Columns.Add("Lan_hoc", GetType(Integer))
            kq.Columns.Add("TBCMH_lan1", GetType(Double))
            kq.Columns.Add("Diem_so_lan1", GetType(Double))
            kq.Columns.Add("Diem_chu_lan1", GetType(String))
            kq.Columns.Add("TBCMH_max", GetType(Double))
            kq.Columns.Add("Diem_so_max", GetType(Double))
            kq.Columns.Add("Diem_chu_max", GetType(String))
            kq.Columns.Add("Thi_lai", GetType(Boolean))
            kq.Columns.Add("Khong_tinh_TBC", GetType(Boolean))

            Dim tong10 As Double = 0, tong4 As Double = 0, tongTC As Double = 0, tong4TL As Double = 0, tcTL As Double = 0
            Dim hocLai As Integer = 0, thiLai As Integer = 0
            Dim dong As New Dictionary(Of Integer, DataRow)
            For Each d As DataRow In dtDiem.Rows
                ' -1 marks a missing score, so the checks below can use >= 0 in place of DBNull
                ' tests.
                Dim kt As Double = If(IsDBNull(d("Diem_kiem_tra")), -1, CDbl(d("Diem_kiem_tra")))
                Dim thi As Double = If(IsDBNull(d("Diem_thi")), -1, CDbl(d("Diem_thi")))
                ' Điểm lần thi đầu: TBCHP đã ghi hoặc 30% kiểm tra + 70% thi; điểm thi lại cho điểm lần sau.
                Dim hp As Double
                ' A stored TBCHP is trusted only when there is no resit. Otherwise the
                ' first-attempt score is recomputed from Diem_thi, for example test 6 and exam 8
                ' give 1.8 + 5.6 = 7.4.
                If Not IsDBNull(d("TBCHP")) AndAlso IsDBNull(d("Diem_thi_lai")) Then
                    hp = CDbl(d("TBCHP"))
                ElseIf thi >= 0 Then
                    hp = Math.Round(If(kt >= 0, kt * 0.3 + thi * 0.7, thi), 1)
                Else
                    ' A row with neither a usable TBCHP nor an exam score is skipped. It adds no
                    ' subject row and no counts.
                    Continue For
                End If
                Dim hpMax As Double = hp
                If Not IsDBNull(d("Diem_thi_lai")) Then
                    ' The resit replaces the exam in the same 30/70 weighting, for example test 6
                    ' and resit 9 give 8.1. The better of the two results is kept.
                    hpMax = Math.Max(hp, Math.Round(If(kt >= 0, kt * 0.3 + CDbl(d("Diem_thi_lai")) * 0.7, CDbl(d("Diem_thi_lai"))), 1))
                End If
                Dim idMon As Integer = CInt(d("ID_mon"))
                Dim r As DataRow
                ' Each subject gets one row. Later attempts only raise TBCMH_max, while the lines
                ' after this block overwrite Hoc_ky, Nam_hoc, Lan_hoc and Khong_tinh_TBC with the
                ' latest attempt's values.
                If Not dong.ContainsKey(idMon) Then
                    r = kq.NewRow()
                    r("ID_mon") = idMon
                    r("Ky_hieu") = d("Ky_hieu")
                    r("Ten_mon") = d("Ten_mon")
                    r("So_tin_chi") = d("So_hoc_trinh")
                    r("TBCMH_lan1") = hp
                    r("Diem_so_lan1") = DiemTongHop.QuyDoiThang4(hp)
                    r("Diem_chu_lan1") = DiemChu(hp)
                    r("TBCMH_max") = hpMax
                    r("Thi_lai") = False
                    kq.Rows.Add(r)
                    dong(idMon) = r
                Else
                    r = dong(idMon)
                    r("TBCMH_max") = Math.Max(CDbl(r("TBCMH_max")), hpMax)
                End If
                r("Hoc_ky") = d("Hoc_ky")
                r("Nam_hoc") = d("Nam_hoc")
                r("Lan_hoc") = d("Lan_hoc")
                r("Khong_tinh_TBC") = d("Khong_tinh_TBC")
                ' Once any attempt of the subject has a resit, Thi_lai stays True.
                If Not IsDBNull(d("Diem_thi_lai")) Then r("Thi_lai") = True
            Next
            For Each r As DataRow In kq.Rows
                Dim hpMax As Double = CDbl(r("TBCMH_max"))
                ' The max-based 4-point score and letter are computed only after all attempts are
                ' merged, because TBCMH_max can rise with each attempt.
                r("Diem_so_max") = DiemTongHop.QuyDoiThang4(hpMax)
                r("Diem_chu_max") = DiemChu(hpMax)
                ' Lan_hoc here belongs to the last attempt, so a subject counts as repeated when
                ' that attempt is above 1.
                If CInt(r("Lan_hoc")) > 1 Then hocLai += 1
                If CBool(r("Thi_lai")) Then thiLai += 1
                ' Subjects excluded from the average still count in the repeat and resit totals
                ' above.
                If CBool(r("Khong_tinh_TBC")) Then Continue For
                Dim tc As Double = CDbl(r("So_tin_chi"))
                tong10 += hpMax * tc
                tong4 += DiemTongHop.QuyDoiThang4(hpMax) * tc
                tongTC += tc
                ' Accumulated credits include only subjects whose best score is 4 or more, which
                ' is grade D or better.
                If hpMax >= 4 Then
                    tong4TL += DiemTongHop.QuyDoiThang4(hpMax) * tc
                    tcTL += tc
                End If
            Next
            kq.AcceptChanges()

            ' A new object is created on each call, so the TBCHT fields are simply left unset when
            ' no credits count.
            DiemTongKet = New DiemTongKet
            With DiemTongKet
                If tongTC > 0 Then
                    ' Both averages are weighted by credits. For example, 3 credits at 8.0 and 2
                    ' at 6.0 give (24 + 12) / 5 = 7.2 on the 10 scale, and (3×3 + 2×2) / 5 = 2.6
                    ' on the 4 scale.
                    .TBCHT10 = Math.Round(tong10 / tongTC, lamTron)
                    .TBCHT4 = Math.Round(tong4 / tongTC, lamTron)
                    ' DiemTongHop.XepLoai picks the tier with the highest Tu_diem that does not
                    ' exceed the average.
                    .Xep_loai10 = DiemTongHop.XepLoai(GarviLin.Machine.UDB.SelectTable("SELECT Xep_loai, Tu_diem FROM svXepLoaiHocTap10"), .TBCHT10)
                    .Xep_loai4 = DiemTongHop.XepLoai(GarviLin.Machine.UDB.SelectTable("SELECT Xep_loai, Tu_diem FROM svXepLoaiHocTap"), .TBCHT4)
                End If
                If tcTL > 0 Then .TBCHT4_tich_luy = Math.Round(tong4TL / tcTL, lamTron)
                .Tong_so_hoc_trinh_tich_luy = tcTL
                .Tong_so_mon_hoc_lai = hocLai
                .Tong_so_mon_thi_lai = thiLai
            End With
            Return kq
        End Function

        ''' <summary>Điểm chữ của điểm học phần thang 10 (A từ 8,5; B từ 7,0; C từ 5,5; D từ 4,0; còn lại F).</summary>
        Private Shared Function DiemChu(ByVal Diem10 As Double) As String
            ' These thresholds match DiemTongHop.QuyDoiThang4, so A, B, C, D and F line up with 4,
            ' 3, 2, 1 and 0.
            If Diem10 >= 8.5 Then Return "A"
            If Diem10 >= 7 Then Return "B"
            If Diem10 >= 5.5 Then Return "C"
            If Diem10 >= 4 Then Return "D"
            Return "F"
        End Function
    End Class
End Namespace
