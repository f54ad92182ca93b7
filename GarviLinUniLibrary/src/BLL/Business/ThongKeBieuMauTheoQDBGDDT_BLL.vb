Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Các biểu mẫu thống kê theo quy định của Bộ Giáo dục và Đào tạo, theo năm học và khoảng khóa học.</summary>
    Public Class ThongKeBieuMauTheoQDBGDDT_BLL

        Public Sub New()
        End Sub

        ''' <summary>Biểu 02: sinh viên đang học theo hệ (tổng, nam, nữ, dân tộc ít người, nữ dân tộc ít người).</summary>
        Public Function ThongKe_BieuMauSo02DH_Load_List(ByVal Nam_hoc As String, ByVal Tu_khoa As Integer, ByVal Den_khoa As Integer) As DataTable
            Return TongHop(SinhVien(False, Tu_khoa, Den_khoa), "Ten_he", New String() {"Tong_so_sv_nam", "Tong_so_sv_nu", "Tong_so_sv_dan_toc", "Tong_so_sv_dan_toc_nu"},
                           Function(r As DataRow) CotGioiDanToc(r))
        End Function

        ''' <summary>Biểu 02A: sinh viên đang học theo hệ, chia theo tuổi (17 đến 24, 25 trở lên) tính đến năm đầu của năm học.</summary>
        Public Function ThongKe_BieuMauSo02ADH_Load_List(ByVal Nam_hoc As String, ByVal Tu_khoa As Integer, ByVal Den_khoa As Integer) As DataTable
            Dim nam As Integer = NamDau(Nam_hoc)
            Dim cot As New List(Of String)
            For t As Integer = 17 To 25
                cot.Add("Tong_so_sv_" & t.ToString)
            Next
            Return TongHop(SinhVien(False, Tu_khoa, Den_khoa), "Ten_he", cot.ToArray,
                           Function(r As DataRow)
                               Dim kq As New List(Of String)
                               If Not IsDBNull(r("Ngay_sinh")) Then
                                   Dim tuoi As Integer = nam - CDate(r("Ngay_sinh")).Year
                                   If tuoi >= 25 Then
                                       kq.Add("Tong_so_sv_25")
                                   ElseIf tuoi >= 17 Then
                                       kq.Add("Tong_so_sv_" & tuoi.ToString)
                                   End If
                               End If
                               Return kq
                           End Function)
        End Function

        ''' <summary>Biểu 02.1: sinh viên đang học theo ngành (giới, dân tộc) và theo năm đào tạo (năm thứ 1 đến 6, tính từ niên khóa của lớp).</summary>
        Public Function ThongKe_BieuMauSo02_1DH_Load_List(ByVal Nam_hoc As String, ByVal Tu_khoa As Integer, ByVal Den_khoa As Integer) As DataTable
            Dim nam As Integer = NamDau(Nam_hoc)
            Dim cot As New List(Of String)(New String() {"Tong_so_sv_nam", "Tong_so_sv_nu", "Tong_so_sv_dan_toc", "Tong_so_sv_dan_toc_nu"})
            For t As Integer = 1 To 6
                cot.Add("Tong_so_sv_nam" & t.ToString)
            Next
            Return TongHop(SinhVien(False, Tu_khoa, Den_khoa), "Ten_nganh", cot.ToArray,
                           Function(r As DataRow)
                               Dim kq As List(Of String) = CotGioiDanToc(r)
                               Dim nk As String = r("Nien_khoa").ToString.Trim
                               Dim namVao As Integer
                               If nk.Length >= 4 AndAlso Integer.TryParse(nk.Substring(0, 4), namVao) Then
                                   Dim thu As Integer = nam - namVao + 1
                                   If thu >= 1 And thu <= 6 Then kq.Add("Tong_so_sv_nam" & thu.ToString)
                               End If
                               Return kq
                           End Function)
        End Function

        ''' <summary>Biểu 4.1.1: sinh viên tốt nghiệp (lớp đã ra trường) theo hệ, giới, dân tộc và xếp loại tốt nghiệp.</summary>
        Public Function ThongKe_BieuMauSo411TNDH_Load_List(ByVal Nam_hoc As String, ByVal Tu_khoa As Integer, ByVal Den_khoa As Integer) As DataTable
            Return TongHop(SinhVien(True, Tu_khoa, Den_khoa), "Ten_he", CotTotNghiep, Function(r As DataRow) CotTotNghiepCuaSV(r))
        End Function

        ''' <summary>Biểu 4.1.2: sinh viên tốt nghiệp theo ngành.</summary>
        Public Function ThongKe_BieuMauSo412TNDHNganh_Load_List(ByVal Nam_hoc As String, ByVal Tu_khoa As Integer, ByVal Den_khoa As Integer) As DataTable
            Return TongHop(SinhVien(True, Tu_khoa, Den_khoa), "Ten_nganh", CotTotNghiep, Function(r As DataRow) CotTotNghiepCuaSV(r))
        End Function

        Private Shared ReadOnly CotTotNghiep As String() = {"Tong_so_sv_tn", "Tong_so_sv_nam", "Tong_so_sv_nu", "Tong_so_sv_dan_toc", "Tong_so_sv_dan_toc_nu",
                                                           "Tong_so_sv_XS", "Tong_so_sv_Gioi", "Tong_so_sv_Kha", "Tong_so_sv_TB_kha", "Tong_so_sv_TB"}

        ''' <summary>Sinh viên đang ở lớp (Ra_truong của lớp theo Tot_nghiep), theo khoảng khóa học, kèm tên dân tộc.</summary>
        Private Shared Function SinhVien(ByVal Tot_nghiep As Boolean, ByVal Tu_khoa As Integer, ByVal Den_khoa As Integer) As DataTable
            Dim args As New List(Of Object)
            Dim sql As String = "SELECT V.ID_sv, V.Ngay_sinh, V.ID_gioi_tinh, V.ID_dan_toc, V.Xep_loai_tot_nghiep, V.Ten_he, V.Ten_nganh, V.Nien_khoa, DT.Dan_toc" &
                " FROM v_svHoSoSinhVien V INNER JOIN svLop L ON L.ID_lop=V.ID_lop LEFT JOIN svDanToc DT ON DT.ID_dan_toc=V.ID_dan_toc" &
                " WHERE V.Dang_hoc=1 AND L.Ra_truong=@Ra_truong"
            args.Add("@Ra_truong") : args.Add(Tot_nghiep)
            If Tu_khoa > 0 Then
                sql &= " AND L.Khoa_hoc>=@Tu_khoa"
                args.Add("@Tu_khoa") : args.Add(Tu_khoa)
            End If
            If Den_khoa > 0 Then
                sql &= " AND L.Khoa_hoc<=@Den_khoa"
                args.Add("@Den_khoa") : args.Add(Den_khoa)
            End If
            sql &= " ORDER BY V.Ten_he, V.Ten_nganh"
            Return UDB.SelectTable(sql, args.ToArray)
        End Function

        ''' <summary>Một dòng cho mỗi giá trị của CotNhom: Tong_so_sv, các cột đếm, Ghi_chu. CotCuaSV cho các cột mà sinh viên được đếm vào.</summary>
        Private Shared Function TongHop(ByVal dtSV As DataTable, ByVal CotNhom As String, ByVal Cot As String(), ByVal CotCuaSV As Func(Of DataRow, List(Of String))) As DataTable
            Dim kq As New DataTable("BieuMau")
            kq.Columns.Add(CotNhom, GetType(String))
            kq.Columns.Add("Tong_so_sv", GetType(Integer))
            For Each c As String In Cot
                kq.Columns.Add(c, GetType(Integer))
            Next
            kq.Columns.Add("Ghi_chu", GetType(String))
            Dim dong As New Dictionary(Of String, DataRow)
            For Each r As DataRow In dtSV.Rows
                Dim ten As String = r(CotNhom).ToString
                Dim dr As DataRow = Nothing
                If Not dong.TryGetValue(ten, dr) Then
                    dr = kq.NewRow
                    dr(CotNhom) = ten
                    dr("Tong_so_sv") = 0
                    For Each c As String In Cot
                        dr(c) = 0
                    Next
                    dr("Ghi_chu") = ""
                    kq.Rows.Add(dr)
                    dong(ten) = dr
                End If
                dr("Tong_so_sv") = CInt(dr("Tong_so_sv")) + 1
                For Each c As String In CotCuaSV(r)
                    dr(c) = CInt(dr(c)) + 1
                Next
            Next
            kq.AcceptChanges()
            Return kq
        End Function

        Private Shared Function CotGioiDanToc(ByVal r As DataRow) As List(Of String)
            Dim kq As New List(Of String)
            Dim nu As Boolean = Not IsDBNull(r("ID_gioi_tinh")) AndAlso CInt(r("ID_gioi_tinh")) = 1
            kq.Add(If(nu, "Tong_so_sv_nu", "Tong_so_sv_nam"))
            ' Dân tộc ít người: có dân tộc và không phải dân tộc Kinh.
            Dim dt As String = r("Dan_toc").ToString.Trim
            If dt <> "" AndAlso String.Compare(dt, "Kinh", True) <> 0 Then
                kq.Add("Tong_so_sv_dan_toc")
                If nu Then kq.Add("Tong_so_sv_dan_toc_nu")
            End If
            Return kq
        End Function

        Private Shared Function CotTotNghiepCuaSV(ByVal r As DataRow) As List(Of String)
            Dim kq As List(Of String) = CotGioiDanToc(r)
            kq.Add("Tong_so_sv_tn")
            Select Case r("Xep_loai_tot_nghiep").ToString.Trim.ToLower
                Case "xuất sắc" : kq.Add("Tong_so_sv_XS")
                Case "giỏi" : kq.Add("Tong_so_sv_Gioi")
                Case "khá" : kq.Add("Tong_so_sv_Kha")
                Case "trung bình khá" : kq.Add("Tong_so_sv_TB_kha")
                Case "trung bình" : kq.Add("Tong_so_sv_TB")
            End Select
            Return kq
        End Function

        ''' <summary>Năm đầu của năm học "2025-2026"; năm nay khi không chọn.</summary>
        Private Shared Function NamDau(ByVal Nam_hoc As String) As Integer
            Dim n As Integer
            If (Nam_hoc & "").Trim.Length >= 4 AndAlso Integer.TryParse(Nam_hoc.Trim.Substring(0, 4), n) Then Return n
            Return Date.Today.Year
        End Function
    End Class
End Namespace
