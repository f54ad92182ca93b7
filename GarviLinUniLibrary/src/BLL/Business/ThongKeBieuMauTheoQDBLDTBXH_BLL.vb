Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Các biểu mẫu thống kê theo quy định của Bộ Lao động - Thương binh và Xã hội, theo năm và khoảng ngày.</summary>
    Public Class ThongKeBieuMauTheoQDBLDTBXH_BLL

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Biểu 01: theo ngành, kế hoạch tuyển sinh năm Nam (chỉ tiêu), kết quả tuyển sinh (sinh viên nhập học từ Tu_ngay
        ''' đến Den_ngay) chia theo trình độ cao đẳng / trung cấp / sơ cấp, và kế hoạch năm sau.
        ''' </summary>
        Public Function ThongKe_BieuMauSo01_Load_List(ByVal Nam As Integer, ByVal Tu_ngay As Date, ByVal Den_ngay As Date) As DataTable
            Dim cot As String() = {"Tong_so_TS_KH", "Tong_CD_TS_KH", "Tong_TC_TS_KH", "Tong_SC_TS_KH", "Tong_so_TS_KQ", "Tong_CD_TS_KQ", "Tong_CDTM_TS_KQ", "Tong_CDLT_TS_KQ",
                                   "Tong_TC_TS_KQ", "Tong_TCTHCS_TS_KQ", "Tong_TCTHPT_TS_KQ", "Tong_SC_TS_KQ", "Tong_so_TS_KH1", "Tong_CD_TS_KH1", "Tong_TC_TS_KH1", "Tong_SC_TS_KH1"}
            Dim kq As DataTable = BangNganh(cot, Nam, Tu_ngay, Den_ngay)
            ' Kết quả: sinh viên nhập học trong khoảng ngày, theo hệ và ngành nhập học.
            Dim sv As DataTable = UDB.SelectTable("SELECT S.ID_sv, S.Hoc_van_hoa_THPT, S.Trinh_do_van_hoa, H.Ten_he, N.Ten_nganh" &
                " FROM svHoSoSinhVien S LEFT JOIN svHe H ON H.ID_he=S.ID_he_nhap_hoc LEFT JOIN svNganh N ON N.ID_nganh=S.ID_nganh_nhap_hoc" &
                " WHERE S.Ngay_nhap_hoc>=@Tu_ngay AND S.Ngay_nhap_hoc<@Den_ngay ORDER BY N.Ten_nganh",
                "@Tu_ngay", Tu_ngay.Date, "@Den_ngay", Den_ngay.Date.AddDays(1))
            For Each r As DataRow In sv.Rows
                Dim dr As DataRow = DongNganh(kq, r("Ten_nganh").ToString, cot, Nam, Tu_ngay, Den_ngay)
                Cong(dr, "Tong_so_TS_KQ", 1)
                Select Case TrinhDo(r("Ten_he").ToString)
                    Case "CD"
                        Cong(dr, "Tong_CD_TS_KQ", 1)
                        Cong(dr, If(r("Ten_he").ToString.ToLower.Contains("liên thông"), "Tong_CDLT_TS_KQ", "Tong_CDTM_TS_KQ"), 1)
                    Case "TC"
                        Cong(dr, "Tong_TC_TS_KQ", 1)
                        Dim thpt As Boolean = (Not IsDBNull(r("Hoc_van_hoa_THPT")) AndAlso CBool(r("Hoc_van_hoa_THPT"))) OrElse r("Trinh_do_van_hoa").ToString.Split("/"c)(0).Contains("12")
                        Cong(dr, If(thpt, "Tong_TCTHPT_TS_KQ", "Tong_TCTHCS_TS_KQ"), 1)
                    Case "SC"
                        Cong(dr, "Tong_SC_TS_KQ", 1)
                End Select
            Next
            ' Kế hoạch: chỉ tiêu tuyển sinh của năm Nam và năm sau.
            Dim dtChiTieu As DataTable = ChiTieu(Nam)
            If dtChiTieu IsNot Nothing Then
                For Each r As DataRow In dtChiTieu.Rows
                    Dim dr As DataRow = DongNganh(kq, r("Ten_nganh").ToString, cot, Nam, Tu_ngay, Den_ngay)
                    Dim hau_to As String = If(CInt(r("Nam_tuyen_sinh")) = Nam, "_TS_KH", "_TS_KH1")
                    Dim so As Integer = If(IsDBNull(r("Chi_tieu_tuyen_sinh")), 0, CInt(r("Chi_tieu_tuyen_sinh")))
                    Cong(dr, "Tong_so" & hau_to, so)
                    Dim td As String = TrinhDo(r("Ten_he").ToString)
                    If td <> "" Then Cong(dr, "Tong_" & td & hau_to, so)
                Next
            End If
            kq.AcceptChanges()
            Return kq
        End Function

        ''' <summary>
        ''' Biểu 02: theo ngành, kết quả tốt nghiệp năm Nam của các lớp đã ra trường có niên khóa kết thúc năm Nam:
        ''' số đã vào lớp, số đủ điều kiện và số tốt nghiệp (đang ở lớp), tỷ lệ tốt nghiệp khá giỏi (xếp loại khá trở lên, % số tốt nghiệp).
        ''' </summary>
        Public Function ThongKe_BieuMauSo02_Load_List(ByVal Nam As Integer, ByVal Tu_ngay As Date, ByVal Den_ngay As Date) As DataTable
            Dim cot As String() = {"Tong_so_tot_nghiep", "Tong_so_CD_nhap_hoc", "Tong_so_CD_Dudk_tot_nghiep", "Tong_so_CD_tot_nghiep", "Tong_so_CD_kha_gioi",
                                   "Tong_so_TC_nhap_hoc", "Tong_so_TC_Dudk_tot_nghiep", "Tong_so_TC_tot_nghiep", "Tong_so_TC_kha_gioi",
                                   "Tong_so_SC_nhap_hoc", "Tong_so_SC_Dudk_tot_nghiep", "Tong_so_SC_tot_nghiep"}
            Dim kq As DataTable = BangNganh(cot, Nam, Tu_ngay, Den_ngay)
            Dim sv As DataTable = UDB.SelectTable("SELECT V.ID_sv, V.Dang_hoc, V.Xep_loai_tot_nghiep, V.Ten_he, V.Ten_nganh, V.Nien_khoa" &
                " FROM v_svHoSoSinhVien V INNER JOIN svLop L ON L.ID_lop=V.ID_lop WHERE L.Ra_truong=1 ORDER BY V.Ten_nganh")
            For Each r As DataRow In sv.Rows
                Dim nk As String = r("Nien_khoa").ToString.Trim
                Dim namRa As Integer
                If nk.Length < 4 OrElse Not Integer.TryParse(nk.Substring(nk.Length - 4), namRa) OrElse namRa <> Nam Then Continue For
                Dim td As String = TrinhDo(r("Ten_he").ToString)
                If td = "" Then Continue For
                Dim dr As DataRow = DongNganh(kq, r("Ten_nganh").ToString, cot, Nam, Tu_ngay, Den_ngay)
                Cong(dr, "Tong_so_" & td & "_nhap_hoc", 1)
                If CInt(r("Dang_hoc")) <> 0 Then
                    Cong(dr, "Tong_so_" & td & "_Dudk_tot_nghiep", 1)
                    Cong(dr, "Tong_so_" & td & "_tot_nghiep", 1)
                    Cong(dr, "Tong_so_tot_nghiep", 1)
                    Dim xl As String = r("Xep_loai_tot_nghiep").ToString.Trim.ToLower
                    If td <> "SC" AndAlso (xl = "khá" Or xl = "giỏi" Or xl = "xuất sắc") Then Cong(dr, "Tong_so_" & td & "_kha_gioi", 1)
                End If
            Next
            For Each dr As DataRow In kq.Rows
                For Each td As String In {"CD", "TC"}
                    If CInt(dr("Tong_so_" & td & "_tot_nghiep")) > 0 Then dr("Tong_so_" & td & "_kha_gioi") = Math.Round(CInt(dr("Tong_so_" & td & "_kha_gioi")) * 100.0 / CInt(dr("Tong_so_" & td & "_tot_nghiep")), 2)
                Next
            Next
            kq.AcceptChanges()
            Return kq
        End Function

        Private Shared Function BangNganh(ByVal Cot As String(), ByVal Nam As Integer, ByVal Tu_ngay As Date, ByVal Den_ngay As Date) As DataTable
            Dim kq As New DataTable("BieuMau")
            kq.Columns.Add("Ten_nganh", GetType(String))
            For Each c As String In Cot
                kq.Columns.Add(c, If(c.EndsWith("_kha_gioi"), GetType(Double), GetType(Integer)))
            Next
            kq.Columns.Add("Ghi_chu", GetType(String))
            kq.Columns.Add("Nam", GetType(Integer))
            kq.Columns.Add("Tu_ngay", GetType(Date))
            kq.Columns.Add("Den_ngay", GetType(Date))
            Return kq
        End Function

        ''' <summary>Dòng của ngành (thêm khi chưa có, các số bằng 0).</summary>
        Private Shared Function DongNganh(ByVal kq As DataTable, ByVal Ten_nganh As String, ByVal Cot As String(), ByVal Nam As Integer, ByVal Tu_ngay As Date, ByVal Den_ngay As Date) As DataRow
            For Each dr As DataRow In kq.Rows
                If dr("Ten_nganh").ToString = Ten_nganh Then Return dr
            Next
            Dim moi As DataRow = kq.NewRow
            moi("Ten_nganh") = Ten_nganh
            For Each c As String In Cot
                moi(c) = 0
            Next
            moi("Ghi_chu") = ""
            moi("Nam") = Nam
            moi("Tu_ngay") = Tu_ngay.Date
            moi("Den_ngay") = Den_ngay.Date
            kq.Rows.Add(moi)
            Return moi
        End Function

        Private Shared Sub Cong(ByVal dr As DataRow, ByVal Cot As String, ByVal So As Integer)
            dr(Cot) = CInt(dr(Cot)) + So
        End Sub

        ''' <summary>Trình độ theo tên hệ: CD cao đẳng, TC trung cấp, SC sơ cấp, "" khác.</summary>
        Private Shared Function TrinhDo(ByVal Ten_he As String) As String
            Dim s As String = Ten_he.ToLower
            If s.Contains("cao đẳng") Then Return "CD"
            If s.Contains("trung cấp") Then Return "TC"
            If s.Contains("sơ cấp") Then Return "SC"
            Return ""
        End Function

        ''' <summary>Chỉ tiêu tuyển sinh của năm Nam và năm sau (bảng chỉ tiêu của phần tuyển sinh); Nothing khi chưa có bảng.</summary>
        Private Shared Function ChiTieu(ByVal Nam As Integer) As DataTable
            Try
                Return UDB.SelectTable("SELECT C.Nam_tuyen_sinh, C.Chi_tieu_tuyen_sinh, H.Ten_he, N.Ten_nganh FROM svChiTieuTuyenSinh C" &
                    " LEFT JOIN svHe H ON H.ID_he=C.ID_he LEFT JOIN svNganh N ON N.ID_nganh=C.ID_nganh" &
                    " WHERE C.Nam_tuyen_sinh=@Nam OR C.Nam_tuyen_sinh=@Nam1", "@Nam", Nam, "@Nam1", Nam + 1)
            Catch ex As Exception
                Return Nothing
            End Try
        End Function
    End Class
End Namespace
