Imports GarviLin.MarkCore.Entity
Imports GarviLin.Machine

Namespace Global.GarviLin.MarkCore.Business
    ''' <summary>Tổng hợp điểm rèn luyện theo học kỳ, năm học và toàn khóa.</summary>
    Public Class DiemRenLuyenTongHop
        Private mID_he As Integer
        Private mUserName As String = ""

        Public Property QuyChe As GarviLin.BLL.Business.QuyCheDaoTao
        ''' <summary>Các loại (tiêu chí) rèn luyện có trong lần tổng hợp gần nhất.</summary>
        Public Property dtLoaiRenLuyen As DataTable

        Public Sub New()
            QuyChe = New GarviLin.BLL.Business.QuyCheDaoTao()
        End Sub

        Public Sub New(ByVal ID_he As Integer, ByVal UserName As String)
            mID_he = ID_he
            mUserName = UserName
            QuyChe = New GarviLin.BLL.Business.QuyCheDaoTao(ID_he)
        End Sub

        ''' <summary>
        ''' Thêm vào dtDanhSach điểm từng tiêu chí (cột "T" & ID_loai_rl), điểm thưởng (Diem_thuong_RL), tổng điểm
        ''' (Tong_diem_rl), xếp loại (Xep_loai) và kỷ luật (Ky_luat) của học kỳ Hoc_ky năm học Nam_hoc.
        ''' </summary>
        Public Function TongHopDiemRenLuyenHocKy(ByVal dtDanhSach As DataTable, ByVal objLop As Lop, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataTable
            Dim dsID_lop As String = objLop.dsID_lop
            dtLoaiRenLuyen = UDB.SelectTable("SELECT ID_loai_rl, IFNULL(Ky_hieu, '') AS Ky_hieu, IFNULL(Ten_loai, '') AS Ten_loai, Diem_toi_da, Diem_tru, Hoc_tap" &
                                             " FROM svLoaiRenLuyen ORDER BY ID_loai_rl")
            ThemHoten_Order(dtDanhSach)
            For Each r As DataRow In dtLoaiRenLuyen.Rows
                ThemCot(dtDanhSach, "T" & r("ID_loai_rl").ToString, GetType(Double))
            Next
            ThemCot(dtDanhSach, "Diem_thuong_RL", GetType(Double))
            ThemCot(dtDanhSach, "Tong_diem_rl", GetType(Double))
            ThemCot(dtDanhSach, "Xep_loai", GetType(String))
            ThemCot(dtDanhSach, "Ky_luat", GetType(String))

            Dim dtDiem As DataTable = UDB.SelectTable("SELECT R.ID_sv, R.ID_loai_rl, R.Diem FROM svDiemRenLuyen R" &
                                                     " WHERE R.Hoc_ky = @Hoc_ky AND R.Nam_hoc = @Nam_hoc AND R.Diem IS NOT NULL" & DieuKienSV("R", dsID_lop),
                                                     "@Hoc_ky", Hoc_ky, "@Nam_hoc", Nam_hoc)
            Dim dtTong As DataTable = TongDiemHocKy(dsID_lop, Hoc_ky, Nam_hoc)
            Dim dtXepLoai As DataTable = Load_XepLoai()
            Dim dicKyLuat As Dictionary(Of Integer, String) = KyLuat(dsID_lop, Hoc_ky, Nam_hoc)

            For Each dr As DataRow In dtDanhSach.Rows
                Dim ID_sv As Integer = CInt(dr("ID_sv"))
                For Each d As DataRow In dtDiem.Select("ID_sv = " & ID_sv)
                    If dtDanhSach.Columns.Contains("T" & d("ID_loai_rl").ToString) Then dr("T" & d("ID_loai_rl").ToString) = d("Diem")
                Next
                Dim t() As DataRow = dtTong.Select("ID_sv = " & ID_sv)
                If t.Length > 0 Then
                    If CDbl(t(0)("Diem_thuong")) <> 0 Then dr("Diem_thuong_RL") = t(0)("Diem_thuong")
                    Dim Tong As Double = LamTron(CDbl(t(0)("Tong")))
                    dr("Tong_diem_rl") = Tong
                    dr("Xep_loai") = XepLoai(dtXepLoai, Tong)
                Else
                    dr("Tong_diem_rl") = DBNull.Value
                    dr("Xep_loai") = ""
                End If
                dr("Ky_luat") = If(dicKyLuat.ContainsKey(ID_sv), dicKyLuat(ID_sv), "")
            Next
            Return dtDanhSach
        End Function

        ''' <summary>
        ''' Thêm vào dtDanhSach tổng điểm từng học kỳ của năm học (Tong_diem_ky1, Tong_diem_ky2, Tong_diem_ky3), điểm năm
        ''' (trung bình các học kỳ có điểm, Tong_diem_rl), xếp loại và kỷ luật trong năm.
        ''' </summary>
        Public Function TongHopDiemRenLuyenNam(ByVal dtDanhSach As DataTable, ByVal objLop As Lop, ByVal Nam_hoc As String) As DataTable
            Dim dsID_lop As String = objLop.dsID_lop
            ThemHoten_Order(dtDanhSach)
            For Hoc_ky As Integer = 1 To 3
                ThemCot(dtDanhSach, "Tong_diem_ky" & Hoc_ky, GetType(Double))
            Next
            ThemCot(dtDanhSach, "Tong_diem_rl", GetType(Double))
            ThemCot(dtDanhSach, "Xep_loai", GetType(String))
            ThemCot(dtDanhSach, "Ky_luat", GetType(String))

            Dim dtTong As DataTable = TongDiemHocKy(dsID_lop, 0, Nam_hoc)
            Dim dtXepLoai As DataTable = Load_XepLoai()
            Dim dicKyLuat As Dictionary(Of Integer, String) = KyLuat(dsID_lop, 0, Nam_hoc)
            For Each dr As DataRow In dtDanhSach.Rows
                Dim ID_sv As Integer = CInt(dr("ID_sv"))
                Dim Tong As Double = 0, So_ky As Integer = 0
                For Each t As DataRow In dtTong.Select("ID_sv = " & ID_sv, "Hoc_ky")
                    Dim Diem As Double = LamTron(CDbl(t("Tong")))
                    If CInt(t("Hoc_ky")) >= 1 And CInt(t("Hoc_ky")) <= 3 Then dr("Tong_diem_ky" & t("Hoc_ky").ToString) = Diem
                    Tong += Diem
                    So_ky += 1
                Next
                If So_ky > 0 Then
                    dr("Tong_diem_rl") = LamTron(Tong / So_ky)
                    dr("Xep_loai") = XepLoai(dtXepLoai, CDbl(dr("Tong_diem_rl")))
                Else
                    dr("Tong_diem_rl") = DBNull.Value
                    dr("Xep_loai") = ""
                End If
                dr("Ky_luat") = If(dicKyLuat.ContainsKey(ID_sv), dicKyLuat(ID_sv), "")
            Next
            Return dtDanhSach
        End Function

        ''' <summary>
        ''' Điểm rèn luyện toàn khóa: theo từng năm học của sinh viên (Tong_diem_nam1, 2...) hoặc, khi Ky, theo từng học kỳ
        ''' (Tong_diem_ky1, 2...), theo thứ tự thời gian; Tong_diem_rl là trung bình các năm (các kỳ). dtNam nhận một cột cho
        ''' mỗi năm ("N1", "N2"...) hoặc mỗi kỳ ("K1", "K2"...) để màn hình dựng cột, và một dòng ghi năm học (học kỳ) của
        ''' từng cột, dòng thứ hai của tiêu đề cột trên bản in.
        ''' </summary>
        Public Function TongHopDiemRenLuyenToanKhoa(ByVal dtDanhSach As DataTable, ByVal objLop As Lop, ByVal Ky As Boolean, ByRef dtNam As DataTable) As DataTable
            Dim dsID_lop As String = objLop.dsID_lop
            ThemHoten_Order(dtDanhSach)
            Dim dtTong As DataTable = TongDiemHocKy(dsID_lop, 0, "")
            Dim dtXepLoai As DataTable = Load_XepLoai()
            Dim dicKyLuat As Dictionary(Of Integer, String) = KyLuat(dsID_lop, 0, "")
            Dim Ten_cot As String = If(Ky, "Tong_diem_ky", "Tong_diem_nam")

            ' Điểm từng giai đoạn (năm, hoặc kỳ) của mỗi sinh viên, theo thứ tự thời gian.
            Dim dicGiaiDoan As New Dictionary(Of Integer, List(Of Double))
            Dim So_giai_doan As Integer = 0
            Dim Ten_giai_doan As New List(Of String)
            For Each dr As DataRow In dtDanhSach.Rows
                Dim ID_sv As Integer = CInt(dr("ID_sv"))
                Dim lst As New List(Of Double)
                If Ky Then
                    For Each t As DataRow In dtTong.Select("ID_sv = " & ID_sv, "Nam_hoc, Hoc_ky")
                        lst.Add(LamTron(CDbl(t("Tong"))))
                        If lst.Count > Ten_giai_doan.Count Then Ten_giai_doan.Add("HK" & t("Hoc_ky").ToString & " " & t("Nam_hoc").ToString)
                    Next
                Else
                    Dim Nam As String = Nothing, Tong As Double = 0, So_ky As Integer = 0
                    For Each t As DataRow In dtTong.Select("ID_sv = " & ID_sv, "Nam_hoc, Hoc_ky")
                        If Nam IsNot Nothing AndAlso t("Nam_hoc").ToString <> Nam Then
                            lst.Add(LamTron(Tong / So_ky))
                            Tong = 0 : So_ky = 0
                        End If
                        If Nam <> t("Nam_hoc").ToString AndAlso lst.Count = Ten_giai_doan.Count Then Ten_giai_doan.Add(t("Nam_hoc").ToString)
                        Nam = t("Nam_hoc").ToString
                        Tong += LamTron(CDbl(t("Tong")))
                        So_ky += 1
                    Next
                    If So_ky > 0 Then lst.Add(LamTron(Tong / So_ky))
                End If
                dicGiaiDoan(ID_sv) = lst
                If lst.Count > So_giai_doan Then So_giai_doan = lst.Count
            Next

            dtNam = New DataTable
            For i As Integer = 1 To So_giai_doan
                dtNam.Columns.Add(If(Ky, "K", "N") & i.ToString, GetType(String))
                ThemCot(dtDanhSach, Ten_cot & i.ToString, GetType(Double))
            Next
            dtNam.Rows.Add(Ten_giai_doan.ToArray())
            ThemCot(dtDanhSach, "Tong_diem_rl", GetType(Double))
            ThemCot(dtDanhSach, "Xep_loai", GetType(String))
            ThemCot(dtDanhSach, "Ky_luat", GetType(String))

            For Each dr As DataRow In dtDanhSach.Rows
                Dim ID_sv As Integer = CInt(dr("ID_sv"))
                Dim lst As List(Of Double) = dicGiaiDoan(ID_sv)
                For i As Integer = 0 To lst.Count - 1
                    dr(Ten_cot & (i + 1).ToString) = lst(i)
                Next
                If lst.Count > 0 Then
                    Dim Tong As Double = 0
                    For Each d As Double In lst
                        Tong += d
                    Next
                    dr("Tong_diem_rl") = LamTron(Tong / lst.Count)
                    dr("Xep_loai") = XepLoai(dtXepLoai, CDbl(dr("Tong_diem_rl")))
                Else
                    dr("Tong_diem_rl") = DBNull.Value
                    dr("Xep_loai") = ""
                End If
                dr("Ky_luat") = If(dicKyLuat.ContainsKey(ID_sv), dicKyLuat(ID_sv), "")
            Next
            Return dtDanhSach
        End Function

        ' Làm tròn điểm rèn luyện theo tham số quy chế TBCRL_lam_tron (số chữ số thập phân).
        Private Function LamTron(ByVal Diem As Double) As Double
            Dim So_chu_so As Integer = 0
            If QuyChe IsNot Nothing AndAlso QuyChe.TBCRL_lam_tron > 0 Then So_chu_so = QuyChe.TBCRL_lam_tron
            Return Math.Round(Diem, So_chu_so, MidpointRounding.AwayFromZero)
        End Function

        ' Điều kiện "sinh viên thuộc các lớp dsID_lop" trên bảng có bí danh Bang (cột ID_sv); rỗng là mọi sinh viên.
        Friend Shared Function DieuKienSV(ByVal Bang As String, ByVal dsID_lop As String) As String
            If If(dsID_lop, "").Trim = "" Then Return ""
            Return " AND " & Bang & ".ID_sv IN (SELECT DS.ID_sv FROM svDanhSach DS WHERE DS.ID_lop IN (" & dsID_lop & "))"
        End Function

        ''' <summary>
        ''' Tổng điểm rèn luyện mỗi học kỳ của sinh viên các lớp: tổng điểm các tiêu chí (tiêu chí trừ điểm đã lưu số âm)
        ''' cộng điểm thưởng, trong khoảng 0 đến 100. Hoc_ky = 0: mọi học kỳ; Nam_hoc rỗng: mọi năm học.
        ''' Cột: ID_sv, Hoc_ky, Nam_hoc, Diem_rl, Diem_thuong, Tong.
        ''' </summary>
        Friend Shared Function TongDiemHocKy(ByVal dsID_lop As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataTable
            Dim dk As String = ""
            Dim args As New List(Of Object)
            If Hoc_ky > 0 Then dk &= " AND X.Hoc_ky = @Hoc_ky" : args.AddRange(New Object() {"@Hoc_ky", Hoc_ky})
            If If(Nam_hoc, "").Trim <> "" Then dk &= " AND X.Nam_hoc = @Nam_hoc" : args.AddRange(New Object() {"@Nam_hoc", Nam_hoc.Trim})
            dk &= DieuKienSV("X", dsID_lop)
            Dim dtRL As DataTable = UDB.SelectTable("SELECT X.ID_sv, X.Hoc_ky, X.Nam_hoc, SUM(X.Diem) AS Diem FROM svDiemRenLuyen X WHERE X.Diem IS NOT NULL" & dk &
                                                    " GROUP BY X.ID_sv, X.Hoc_ky, X.Nam_hoc", args.ToArray)
            Dim dtThuong As DataTable = UDB.SelectTable("SELECT X.ID_sv, X.Hoc_ky, X.Nam_hoc, SUM(X.Diem) AS Diem FROM svDiemThuongRenLuyen X WHERE X.Diem IS NOT NULL" & dk &
                                                        " GROUP BY X.ID_sv, X.Hoc_ky, X.Nam_hoc", args.ToArray)
            Dim dt As New DataTable
            dt.Columns.Add("ID_sv", GetType(Integer))
            dt.Columns.Add("Hoc_ky", GetType(Integer))
            dt.Columns.Add("Nam_hoc", GetType(String))
            dt.Columns.Add("Diem_rl", GetType(Double))
            dt.Columns.Add("Diem_thuong", GetType(Double))
            dt.Columns.Add("Tong", GetType(Double))
            Dim dic As New Dictionary(Of String, DataRow)
            For Each src As DataTable In New DataTable() {dtRL, dtThuong}
                For Each r As DataRow In src.Rows
                    Dim key As String = r("ID_sv").ToString & "|" & r("Hoc_ky").ToString & "|" & r("Nam_hoc").ToString
                    If Not dic.ContainsKey(key) Then
                        dic(key) = dt.Rows.Add(CInt(r("ID_sv")), CInt(r("Hoc_ky")), r("Nam_hoc").ToString, 0.0, 0.0, 0.0)
                    End If
                    dic(key)(If(src Is dtRL, "Diem_rl", "Diem_thuong")) = CDbl(r("Diem"))
                Next
            Next
            For Each r As DataRow In dt.Rows
                r("Tong") = Math.Max(0, Math.Min(100, CDbl(r("Diem_rl")) + CDbl(r("Diem_thuong"))))
            Next
            Return dt
        End Function

        ''' <summary>Các mức xếp loại rèn luyện, điểm cao trước.</summary>
        Friend Shared Function Load_XepLoai() As DataTable
            Return UDB.SelectTable("SELECT ID_xep_loai, Ma_xep_loai, Xep_loai, Tu_diem, Den_diem FROM svXepLoaiRenLuyen ORDER BY Tu_diem DESC")
        End Function

        ''' <summary>Xếp loại của một tổng điểm: mức có Tu_diem lớn nhất không vượt quá điểm; "" khi không có mức nào.</summary>
        Friend Shared Function XepLoai(ByVal dtXepLoai As DataTable, ByVal Diem As Double) As String
            For Each r As DataRow In dtXepLoai.Rows
                If Not IsDBNull(r("Tu_diem")) AndAlso Diem >= CDbl(r("Tu_diem")) Then Return r("Xep_loai").ToString
            Next
            Return ""
        End Function

        ''' <summary>Hình thức kỷ luật (chưa xoá) của sinh viên các lớp trong học kỳ / năm học (0 / rỗng: mọi kỳ / năm), nối bằng "; ".</summary>
        Friend Shared Function KyLuat(ByVal dsID_lop As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Dictionary(Of Integer, String)
            Dim sql As String = "SELECT KS.ID_sv, K.So_QD, X.Xu_ly FROM svKyLuatSinhVien KS INNER JOIN svKyLuat K ON K.ID_ky_luat = KS.ID_ky_luat" &
                                " LEFT JOIN svXuLy X ON X.ID_xu_ly = K.ID_xu_ly WHERE KS.Xoa_ky_luat = 0"
            Dim args As New List(Of Object)
            If Hoc_ky > 0 Then sql &= " AND K.Hoc_ky = @Hoc_ky" : args.AddRange(New Object() {"@Hoc_ky", Hoc_ky})
            If If(Nam_hoc, "").Trim <> "" Then sql &= " AND K.Nam_hoc = @Nam_hoc" : args.AddRange(New Object() {"@Nam_hoc", Nam_hoc.Trim})
            sql &= DieuKienSV("KS", dsID_lop) & " ORDER BY K.Ngay_QD"
            Dim dic As New Dictionary(Of Integer, String)
            For Each r As DataRow In UDB.SelectTable(sql, args.ToArray).Rows
                Dim s As String = r("Xu_ly").ToString.Trim
                If s = "" Then s = r("So_QD").ToString.Trim
                Dim ID_sv As Integer = CInt(r("ID_sv"))
                dic(ID_sv) = If(dic.ContainsKey(ID_sv), dic(ID_sv) & "; " & s, s)
            Next
            Return dic
        End Function

        Friend Shared Sub ThemCot(ByVal dt As DataTable, ByVal Ten_cot As String, ByVal Kieu As Type)
            If Not dt.Columns.Contains(Ten_cot) Then dt.Columns.Add(Ten_cot, Kieu)
        End Sub

        ' Hoten_Order (tên rồi họ đệm) để các màn hình xếp theo tên, khi danh sách chưa có.
        Friend Shared Sub ThemHoten_Order(ByVal dt As DataTable)
            If dt.Columns.Contains("Hoten_Order") Then Exit Sub
            dt.Columns.Add("Hoten_Order", GetType(String))
            For Each r As DataRow In dt.Rows
                If dt.Columns.Contains("Ten") Then
                    r("Hoten_Order") = (r("Ten").ToString & " " & If(dt.Columns.Contains("Ho"), r("Ho").ToString, "")).Trim
                ElseIf dt.Columns.Contains("Ho_ten") Then
                    Dim Ho_ten As String = r("Ho_ten").ToString.Trim
                    Dim k As Integer = Ho_ten.LastIndexOf(" "c)
                    r("Hoten_Order") = If(k < 0, Ho_ten, Ho_ten.Substring(k + 1) & " " & Ho_ten.Substring(0, k))
                End If
            Next
        End Sub
    End Class
End Namespace
