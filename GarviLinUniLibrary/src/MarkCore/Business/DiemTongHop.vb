Imports GarviLin.MarkCore.Entity

Namespace Global.GarviLin.MarkCore.Business
    ''' <summary>
    ''' Tổng hợp điểm học tập của các lớp theo học kỳ, năm học hoặc toàn khóa, từ các bảng điểm do
    ''' chương trình quản lý điểm ghi.
    ''' </summary>
    Public Class DiemTongHop
        Private mID_he As Integer
        ''' <summary>
        ''' Written into the Nguoi_tong_hop column of every summary row.
        ''' </summary>
        Private mUserName As String = ""

        ''' <summary>Đơn vị sử dụng (mã trường) của bản cài đặt.</summary>
        Public Property Don_vi_su_dung As String = ""
        ''' <summary>Quy chế đào tạo của hệ.</summary>
        Public Property QuyChe As GarviLin.BLL.Business.QuyCheDaoTao
        ''' <summary>Các học phần có trong lần tổng hợp gần nhất.</summary>
        Public Property MonHoc As New ChuongTrinhDaoTaoCollection
        ''' <summary>Các thành phần điểm có trong lần tổng hợp gần nhất.</summary>
        Public Property ThanhPhanDiem As New ThanhPhanDiemCollection
        ''' <summary>Danh sách học phần (ID_mon, Ky_hieu, Ten_mon, So_hoc_trinh) của lần tổng hợp gần nhất.</summary>
        Public Property DanhSachMonHoc As DataTable

        Public Sub New()
            ' TinhTongHop falls back to 2 decimal places whenever QuyChe.ID_he is 0.
            QuyChe = New GarviLin.BLL.Business.QuyCheDaoTao()
        End Sub

        Public Sub New(ByVal ID_he As Integer, ByVal UserName As String)
            mID_he = ID_he
            mUserName = UserName
            QuyChe = New GarviLin.BLL.Business.QuyCheDaoTao(ID_he)
        End Sub

        ''' <summary>
        ''' Computes the scholarship table, where a resit does not replace the first exam, and
        ''' caches it under a key built from semester, year and the normalised class list.
        ''' </summary>
        Public Sub TongHopDiemHocKy_XetHocBong(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop)
            mBangTongHop = TinhTongHop(objLop, Hoc_ky, Nam_hoc, True)
            ' Normalising the class list lets "12, 15" and "12,15" produce the same key.
            mKhoaTongHop = "HK|" & Hoc_ky.ToString & "|" & Nam_hoc & "|" & DanhSachLop(objLop)
        End Sub

        ''' <summary>
        ''' This is the whole-year counterpart of the semester method above. Its key starts with
        ''' "NH", so a year cache never matches a semester request.
        ''' </summary>
        Public Sub TongHopDiemNamHoc_XetHocBong(ByVal Nam_hoc As String, ByVal objLop As Lop)
            mBangTongHop = TinhTongHop(objLop, 0, Nam_hoc, True)
            mKhoaTongHop = "NH|" & Nam_hoc & "|" & DanhSachLop(objLop)
        End Sub

        Public Function Load_DiemTongHopHocKy(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Loai_diem As Integer) As DataTable
            ' Always recomputes, with Xet_hoc_bong False, so a resit score replaces the first exam
            ' score.
            Return TinhTongHop(objLop, Hoc_ky, Nam_hoc, False)
        End Function

        Public Function Load_DiemTongHopHocKy_XetHocBong(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Loai_diem As Integer,
                                                         Optional ByVal Hien_thi_ghi_chu As Boolean = False, Optional ByVal Hien_thi_hp_khong_tinh_TBC As Boolean = False,
                                                         Optional ByVal Hien_thi_diem_thanh_phan As Boolean = False, Optional ByVal Xet_hoc_bong As Boolean = False) As DataTable
            ' The cache is used only in scholarship mode and only when the key matches exactly. A
            ' copy is returned, so a caller's edits never change the cached table.
            If Xet_hoc_bong AndAlso mBangTongHop IsNot Nothing AndAlso mKhoaTongHop = "HK|" & Hoc_ky.ToString & "|" & Nam_hoc & "|" & DanhSachLop(objLop) Then
                Return mBangTongHop.Copy()
            End If
            ' A cache miss recomputes the table without storing it, so the cache changes only
            ' through the TongHop...XetHocBong subs.
            Return TinhTongHop(objLop, Hoc_ky, Nam_hoc, Xet_hoc_bong)
        End Function

        Public Function Load_DiemTongHopNamHoc(ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Loai_diem As Integer,
                                               ByVal Hien_thi_ghi_chu As Boolean, ByVal Hien_thi_hp_khong_tinh_TBC As Boolean,
                                               ByVal Hien_thi_diem_thanh_phan As Boolean, ByVal Hien_thi_hoc_ky As Boolean, ByVal Xet_hoc_bong As Boolean) As DataTable
            ' Hoc_ky 0 takes every semester of Nam_hoc.
            Return TinhTongHop(objLop, 0, Nam_hoc, Xet_hoc_bong)
        End Function

        Public Function Load_DiemTongHopNamHoc_XetHocBong(ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Loai_diem As Integer,
                                                          ByVal Hien_thi_ghi_chu As Boolean, ByVal Hien_thi_hp_khong_tinh_TBC As Boolean,
                                                          ByVal Hien_thi_diem_thanh_phan As Boolean, ByVal Xet_hoc_bong As Boolean) As DataTable
            ' Same cache rule as the semester version, using the year key.
            If Xet_hoc_bong AndAlso mBangTongHop IsNot Nothing AndAlso mKhoaTongHop = "NH|" & Nam_hoc & "|" & DanhSachLop(objLop) Then
                Return mBangTongHop.Copy()
            End If
            Return TinhTongHop(objLop, 0, Nam_hoc, Xet_hoc_bong)
        End Function

        Public Function Load_DiemTongHopToanKhoa(ByVal objLop As Lop, ByVal Loai_diem As Integer,
                                                 ByVal Hien_thi_ghi_chu As Boolean, ByVal Hien_thi_hp_khong_tinh_TBC As Boolean,
                                                 ByVal Hien_thi_diem_thanh_phan As Boolean, Optional ByVal Xet_hoc_bong As Boolean = False) As DataTable
            ' An empty Nam_hoc together with Hoc_ky 0 takes every mark of the classes.
            Return TinhTongHop(objLop, 0, "", Xet_hoc_bong)
        End Function

        ''' <summary>Dòng tóm tắt số lượng, tỷ lệ sinh viên theo xếp loại thang điểm 10 của bảng tổng hợp Dv.</summary>
        Public Function get_TongHopPhanLoaiKetQuaKiem_Thang10(ByVal Dv As DataView) As String
            ' The counts come from the Xep_loai10 column that TinhTongHop fills.
            Return TomTatXepLoai(Dv, "Xep_loai10")
        End Function

        ''' <summary>Dòng tóm tắt số lượng, tỷ lệ sinh viên theo xếp loại thang điểm 4 của bảng tổng hợp Dv.</summary>
        Public Function get_TongHopPhanLoaiKetQuaKiem_Thang4(ByVal Dv As DataView) As String
            Return TomTatXepLoai(Dv, "Xep_loai4")
        End Function

        ''' <summary>
        ''' mBangTongHop and mKhoaTongHop are always set together, so the key describes exactly the
        ''' cached table.
        ''' </summary>
        Private mBangTongHop As DataTable
        Private mKhoaTongHop As String = ""

        ''' <summary>
        ''' Builds the list that is placed inside SQL IN (...). It keeps only digits and commas and
        ''' strips outer commas, so "12, 15;" becomes "12,15".
        ''' </summary>
        Private Shared Function DanhSachLop(ByVal objLop As Lop) As String
            Dim s As String = ""
            If objLop IsNot Nothing AndAlso objLop.dsID_lop IsNot Nothing Then
                For Each c As Char In objLop.dsID_lop
                    If Char.IsDigit(c) OrElse c = ","c Then s &= c
                Next
            End If
            s = s.Trim(","c)
            ' With no usable list, the single ID_lop is used, and finally "0", so the IN list is
            ' never empty.
            If s = "" AndAlso objLop IsNot Nothing AndAlso objLop.ID_lop > 0 Then s = objLop.ID_lop.ToString
            If s = "" Then s = "0"
            Return s
        End Function

        ''' <summary>Quy đổi điểm học phần thang 10 sang thang 4 (A từ 8,5; B từ 7,0; C từ 5,5; D từ 4,0).</summary>
        Public Shared Function QuyDoiThang4(ByVal Diem10 As Double) As Double
            ' For example, 7.4 gives 3 and 3.9 gives 0. A score below 4 is treated as owed in
            ' TinhTongHop.
            If Diem10 >= 8.5 Then Return 4
            If Diem10 >= 7 Then Return 3
            If Diem10 >= 5.5 Then Return 2
            If Diem10 >= 4 Then Return 1
            Return 0
        End Function

        ''' <summary>Tên xếp loại của điểm Diem theo bảng xếp loại (Xep_loai, Tu_diem): mức có Tu_diem lớn nhất không vượt quá điểm.</summary>
        Public Shared Function XepLoai(ByVal dtXepLoai As DataTable, ByVal Diem As Double) As String
            Dim kq As String = ""
            ' Tracking the highest matching Tu_diem makes the result independent of the table's
            ' row order. For example, with tiers from 8, 6.5 and 5, a score of 7.2 gives the 6.5
            ' tier.
            Dim muc As Double = Double.MinValue
            For Each r As DataRow In dtXepLoai.Rows
                Dim tu As Double = CDbl(r("Tu_diem"))
                ' The score is rounded to 2 decimals first, so 6.996 is compared as 7.
                If Math.Round(Diem, 2) >= tu AndAlso tu > muc Then
                    muc = tu
                    kq = r("Xep_loai").ToString()
                End If
            Next
            Return kq
        End Function

        ''' <summary>
        ''' Tổng hợp điểm học tập các sinh viên đang học của các lớp: học kỳ (Hoc_ky &gt; 0), năm học (Hoc_ky = 0)
        ''' hoặc toàn khóa (Nam_hoc rỗng). Mỗi học phần lấy lần học sau cùng; học phần Khong_tinh_TBC không vào
        ''' điểm trung bình. Khi xét học bổng điểm thi lại không thay điểm thi lần đầu.
        ''' </summary>
        Private Function TinhTongHop(ByVal objLop As Lop, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Xet_hoc_bong As Boolean) As DataTable
            Dim dsLop As String = DanhSachLop(objLop)
            ' Only students currently studying (Dang_hoc = 1) get a row, ordered by class and then
            ' name.
            Dim dtSV As DataTable = GarviLin.Machine.UDB.SelectTable("SELECT ID_sv, Ma_sv, Ho_ten, Ho, Ten, Ngay_sinh, Noi_sinh, Gioi_tinh, ID_lop, Ten_lop, ID_dt_lop AS ID_dt, Ten_khoa, Khoa_hoc " &
                "FROM v_svHoSoSinhVien WHERE ID_lop IN (" & dsLop & ") AND Dang_hoc = 1 ORDER BY Ten_lop, Ten, Ho")
            Dim sql As String = "SELECT d.ID_sv, d.ID_mon, d.Hoc_ky, d.Nam_hoc, d.Lan_hoc, d.Diem_kiem_tra, d.Diem_thi, d.Diem_thi_lai, d.TBCHP, d.Khong_tinh_TBC, " &
                "m.Ky_hieu, m.Ten_mon, m.So_hoc_trinh FROM mkDiem d INNER JOIN mkMonHoc m ON m.ID_mon = d.ID_mon " &
                "INNER JOIN svDanhSach ds ON ds.ID_sv = d.ID_sv WHERE ds.ID_lop IN (" & dsLop & ")"
            If Nam_hoc IsNot Nothing AndAlso Nam_hoc <> "" Then sql &= " AND d.Nam_hoc = @Nam_hoc"
            If Hoc_ky > 0 Then sql &= " AND d.Hoc_ky = @Hoc_ky"
            ' With this order, the last row for each student and subject is the latest attempt.
            ' The dictionary assignment below keeps exactly that row.
            sql &= " ORDER BY d.ID_sv, d.ID_mon, d.Nam_hoc, d.Hoc_ky, d.Lan_hoc"
            Dim dtDiem As DataTable = GarviLin.Machine.UDB.SelectTable(sql, "@Nam_hoc", If(Nam_hoc, ""), "@Hoc_ky", Hoc_ky)
            Dim dtXL10 As DataTable = GarviLin.Machine.UDB.SelectTable("SELECT Xep_loai, Tu_diem FROM svXepLoaiHocTap10")
            Dim dtXL4 As DataTable = GarviLin.Machine.UDB.SelectTable("SELECT Xep_loai, Tu_diem FROM svXepLoaiHocTap")
            ' Quy chế chưa đọc (không có hệ): 2 chữ số thập phân.
            Dim lamTron As Integer = If(QuyChe Is Nothing OrElse QuyChe.ID_he = 0, 2, QuyChe.TBCHT_lam_tron)

            Dim kq As New DataTable("DiemTongHop")
            ' Chon starts False on each row so that screens can tick students.
            kq.Columns.Add("Chon", GetType(Boolean))
            For Each c As DataColumn In dtSV.Columns
                kq.Columns.Add(c.ColumnName, c.DataType)
            Next
            kq.Columns.Add("TBCHT10", GetType(Double))
            kq.Columns.Add("TBCHT4", GetType(Double))
            kq.Columns.Add("Xep_loai10", GetType(String))
            kq.Columns.Add("Xep_loai4", GetType(String))
            kq.Columns.Add("Tong_so_hoc_trinh", GetType(Double))
            kq.Columns.Add("So_mon", GetType(Integer))
            kq.Columns.Add("Tong_so_mon_khong_dat_kiem_tra", GetType(Integer))
            kq.Columns.Add("Tong_so_mon_khong_dat_thi", GetType(Integer))
            kq.Columns.Add("Tong_so_mon_khong_dat_tbchp", GetType(Integer))
            kq.Columns.Add("So_mon_thi_lai", GetType(Integer))
            kq.Columns.Add("So_mon_hoc_lai", GetType(Integer))
            kq.Columns.Add("So_mon_diem_thi_duoi_5", GetType(Integer))
            kq.Columns.Add("Diem_thuong_hoc_bong", GetType(Double))
            kq.Columns.Add("So_mon_no", GetType(Integer))
            kq.Columns.Add("So_tin_chi_no", GetType(Double))

            ' Lần học sau cùng của mỗi học phần, theo sinh viên
            Dim cuoi As New Dictionary(Of Integer, Dictionary(Of Integer, DataRow))
            Dim dtMon As New DataTable("MonHoc")
            dtMon.Columns.Add("ID_mon", GetType(Integer)) : dtMon.Columns.Add("Ky_hieu", GetType(String))
            dtMon.Columns.Add("Ten_mon", GetType(String)) : dtMon.Columns.Add("So_hoc_trinh", GetType(Double))
            For Each r As DataRow In dtDiem.Rows
                Dim idSv As Integer = CInt(r("ID_sv"))
                If Not cuoi.ContainsKey(idSv) Then cuoi(idSv) = New Dictionary(Of Integer, DataRow)
                cuoi(idSv)(CInt(r("ID_mon"))) = r
                ' Subjects are collected once each, in the order first met in the sorted marks.
                If dtMon.Select("ID_mon = " & r("ID_mon").ToString()).Length = 0 Then dtMon.Rows.Add(r("ID_mon"), r("Ky_hieu"), r("Ten_mon"), r("So_hoc_trinh"))
            Next
            DanhSachMonHoc = dtMon
            ' Mỗi học phần một cột điểm "M<ID_mon>_<số tín chỉ>", kiểu chuỗi: các bản in lọc học phần có điểm bằng [M...] <> ''
            Me.MonHoc = New ChuongTrinhDaoTaoCollection
            For Each m As DataRow In dtMon.Rows
                Dim ct As New ChuongTrinhDaoTaoChiTiet With {.ID_mon = CInt(m("ID_mon")), .Ky_hieu = m("Ky_hieu").ToString(), .Ten_mon = m("Ten_mon").ToString(), .So_hoc_trinh = CDbl(m("So_hoc_trinh"))}
                Me.MonHoc.Add(ct)
                ' The column name comes from CotMon. Because dtMon holds each ID_mon once, the
                ' Contains check only guards against a repeated name.
                If Not kq.Columns.Contains(CotMon(ct)) Then kq.Columns.Add(CotMon(ct), GetType(String))
            Next
            kq.Columns.Add("Ngay_tong_hop", GetType(Date))
            kq.Columns.Add("Nguoi_tong_hop", GetType(String))

            For Each sv As DataRow In dtSV.Rows
                Dim nr As DataRow = kq.NewRow()
                nr("Chon") = False
                For Each c As DataColumn In dtSV.Columns
                    nr(c.ColumnName) = sv(c.ColumnName)
                Next
                Dim tong10 As Double = 0, tong4 As Double = 0, tongTC As Double = 0
                Dim soNo As Integer = 0, tcNo As Double = 0
                Dim soMon As Integer = 0, kdKT As Integer = 0, kdThi As Integer = 0, kdHP As Integer = 0, thiLai As Integer = 0, hocLai As Integer = 0, thiDuoi5 As Integer = 0
                ' A student with no marks still gets a row, with zero counts and empty averages.
                If cuoi.ContainsKey(CInt(sv("ID_sv"))) Then
                    For Each d As DataRow In cuoi(CInt(sv("ID_sv"))).Values
                        Dim kt As Double = If(IsDBNull(d("Diem_kiem_tra")), -1, CDbl(d("Diem_kiem_tra")))
                        Dim thi As Double = If(IsDBNull(d("Diem_thi")), -1, CDbl(d("Diem_thi")))
                        ' A resit always counts toward thiLai. Only in normal mode does it replace
                        ' the exam score used below.
                        If Not IsDBNull(d("Diem_thi_lai")) Then
                            thiLai += 1
                            If Not Xet_hoc_bong Then thi = CDbl(d("Diem_thi_lai"))
                        End If
                        If CInt(d("Lan_hoc")) > 1 Then hocLai += 1
                        Dim hp As Double
                        ' In scholarship mode a stored TBCHP is kept even after a resit. In normal
                        ' mode a resit forces recomputation, for example test 5 and resit 7 give
                        ' 1.5 + 4.9 = 6.4.
                        If Not IsDBNull(d("TBCHP")) AndAlso (Xet_hoc_bong OrElse IsDBNull(d("Diem_thi_lai"))) Then
                            hp = CDbl(d("TBCHP"))
                        ElseIf thi >= 0 Then
                            hp = Math.Round(If(kt >= 0, kt * 0.3 + thi * 0.7, thi), 1)
                        Else
                            ' A skipped row adds nothing to soMon or the averages, but its resit
                            ' and repeat have already been counted.
                            Continue For
                        End If
                        soMon += 1
                        ' The scholarship pass thresholds come from the regulation. Without one,
                        ' these three counts stay 0.
                        If QuyChe IsNot Nothing Then
                            If kt >= 0 AndAlso kt < QuyChe.Diem_kiem_tra_dat_xethocbong Then kdKT += 1
                            If thi >= 0 AndAlso thi < QuyChe.Diem_thi_dat_xethocbong Then kdThi += 1
                            If hp < QuyChe.Diem_hoc_phan_dat_xethocbong Then kdHP += 1
                        End If
                        If thi >= 0 AndAlso thi < 5 Then thiDuoi5 += 1
                        Dim tc As Double = CDbl(d("So_hoc_trinh"))
                        ' Built the same way as CotMon, so for example ID_mon 12 with 2.5 credits
                        ' maps to "M12_2_5" whatever the decimal separator.
                        Dim cotMon As String = "M" & d("ID_mon").ToString() & "_" & tc.ToString().Replace(",", "_").Replace(".", "_")
                        If kq.Columns.Contains(cotMon) Then nr(cotMon) = hp
                        ' Owed subjects are those with a score below 4, counted even when
                        ' Khong_tinh_TBC excludes them from the average.
                        If hp < 4 Then
                            soNo += 1
                            tcNo += tc
                        End If
                        If CBool(d("Khong_tinh_TBC")) Then Continue For
                        tong10 += hp * tc
                        tong4 += QuyDoiThang4(hp) * tc
                        tongTC += tc
                    Next
                End If
                ' With no counted credits, TBCHT10, TBCHT4 and the classifications stay DBNull.
                If tongTC > 0 Then
                    nr("TBCHT10") = Math.Round(tong10 / tongTC, lamTron)
                    nr("TBCHT4") = Math.Round(tong4 / tongTC, lamTron)
                    nr("Xep_loai10") = XepLoai(dtXL10, CDbl(nr("TBCHT10")))
                    nr("Xep_loai4") = XepLoai(dtXL4, CDbl(nr("TBCHT4")))
                End If
                nr("Tong_so_hoc_trinh") = tongTC
                nr("So_mon") = soMon
                nr("Tong_so_mon_khong_dat_kiem_tra") = kdKT
                nr("Tong_so_mon_khong_dat_thi") = kdThi
                nr("Tong_so_mon_khong_dat_tbchp") = kdHP
                nr("So_mon_thi_lai") = thiLai
                nr("So_mon_hoc_lai") = hocLai
                nr("So_mon_diem_thi_duoi_5") = thiDuoi5
                ' This summary sets the scholarship bonus to 0 for every student.
                nr("Diem_thuong_hoc_bong") = 0
                nr("So_mon_no") = soNo
                nr("So_tin_chi_no") = tcNo
                nr("Ngay_tong_hop") = Now
                nr("Nguoi_tong_hop") = mUserName
                kq.Rows.Add(nr)
            Next
            ' AcceptChanges leaves every row unchanged, so the RowState of a returned table starts
            ' from Unchanged.
            kq.AcceptChanges()
            Return kq
        End Function

        ''' <summary>Tên cột điểm của học phần trong bảng tổng hợp.</summary>
        Private Shared Function CotMon(ByVal ct As ChuongTrinhDaoTaoChiTiet) As String
            Return "M" & ct.ID_mon.ToString() & "_" & ct.So_hoc_trinh.ToString().Replace(",", "_").Replace(".", "_")
        End Function

        Private Shared Function TomTatXepLoai(ByVal Dv As DataView, ByVal Cot As String) As String
            ' Returns "" for a missing or empty view, or when the classification column is absent.
            If Dv Is Nothing OrElse Dv.Count = 0 OrElse Not Dv.Table.Columns.Contains(Cot) Then Return ""
            Dim dem As New Dictionary(Of String, Integer)
            ' Tiers appear in the order first met in the view, so the summary follows the view's
            ' sort.
            Dim thuTu As New List(Of String)
            For Each r As DataRowView In Dv
                Dim xl As String = r(Cot).ToString()
                If xl = "" Then Continue For
                If Not dem.ContainsKey(xl) Then
                    dem(xl) = 0
                    thuTu.Add(xl)
                End If
                dem(xl) += 1
            Next
            Dim kq As String = ""
            For Each xl As String In thuTu
                If kq <> "" Then kq &= "; "
                ' The share is taken over all rows of the view, including those with no
                ' classification. For example, 10 of 40 rows gives 25%.
                kq &= xl & ": " & dem(xl).ToString() & " (" & Math.Round(dem(xl) * 100.0 / Dv.Count, 2).ToString() & "%)"
            Next
            Return kq
        End Function
    End Class
End Namespace
