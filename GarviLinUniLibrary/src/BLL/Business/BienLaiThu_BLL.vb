Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Biên lai thu tiền của sinh viên.</summary>
    Public Class BienLaiThu_BLL
        Public Function ConvertToNumber(ByVal strUnicode As String, ByVal So_phieu As String) As String
            ' Khóa sắp xếp của số phiếu theo thứ tự chữ cái tiếng Việt: mỗi ký tự thành ba chữ số, chữ số
            ' trước (000-009), chữ cái theo vị trí trong strUnicode (100...), ký tự khác sau cùng (999).
            Dim s As New System.Text.StringBuilder
            For Each c As Char In If(So_phieu, "").Trim
                Dim i As Integer = strUnicode.IndexOf(c)
                If Char.IsDigit(c) Then
                    s.Append("00" & c)
                ElseIf i >= 0 Then
                    s.Append((100 + i).ToString("000"))
                Else
                    s.Append("999")
                End If
            Next
            Return s.ToString
        End Function

        Public Function DanhSachBL_CacKhoanThu(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Loai As Integer, ByVal dsID_sv As String) As DataTable
            ' Các khoản trên biên lai (không tính phiếu hủy) của học kỳ, loại phiếu (1 thu, 0 chi); năm học
            ' rỗng là mọi năm, dsID_sv ("1,2,3") rỗng là mọi sinh viên.
            Dim sql As String = "SELECT B.ID_bien_lai, B.So_phieu, B.ID_sv, B.Hoc_ky, B.Nam_hoc, B.Loai, B.ID_thu_chi, B.So_tien_thu_chi, B.Ngay_thu" &
                                " FROM svBienLaiThu B WHERE B.Huy_phieu = 0 AND B.Hoc_ky = @Hoc_ky AND B.Loai = @Loai"
            If If(Nam_hoc, "").Trim <> "" Then sql &= " AND B.Nam_hoc = @Nam_hoc"
            Dim ds As String = DanhSachSo(dsID_sv)
            If ds <> "" Then sql &= " AND B.ID_sv IN (" & ds & ")"
            Return UDB.SelectTable(sql & " ORDER BY B.ID_sv, B.Ngay_thu, B.ID_bien_lai", "@Hoc_ky", Hoc_ky, "@Loai", Loai, "@Nam_hoc", If(Nam_hoc, "").Trim)
        End Function

        Public Function Load_DanhsachKhoanThuNhapHoc_Tuyensinh(ByVal ID_he As Integer, ByVal ID_nganh As Integer, ByVal Nam_hoc As String) As DataTable
            ' Các khoản thu nhập học của hệ và ngành trúng tuyển trong năm học ("2026-2027"), in trên giấy báo.
            Return UDB.SelectTable("SELECT STT, Ten_khoan_thu, So_tien FROM svKhoanThuNhapHoc WHERE ID_he = @ID_he AND ID_nganh = @ID_nganh AND Nam_hoc = @Nam_hoc" &
                                   " ORDER BY STT, ID_khoan_thu", "@ID_he", ID_he, "@ID_nganh", ID_nganh, "@Nam_hoc", Nam_hoc)
        End Function

        Public Function getID_sv(ByVal Ma_sv As String) As Integer
            ' ID_sv của sinh viên có mã Ma_sv; 0 khi không có.
            Dim v As Object = GarviLin.Machine.UDB.ExecuteScalar("SELECT ID_sv FROM svHoSoSinhVien WHERE Ma_sv = @Ma_sv", "@Ma_sv", If(Ma_sv, "").Trim)
            If v Is Nothing OrElse IsDBNull(v) Then Return 0
            Return CInt(v)
        End Function

        Public Function TongHop_No_HocPhi_KinhPhiDT_ToanKhoa(ByVal ID_lops As String, ByVal Hoc_ky As Integer, ByVal Loai As Integer, ByVal Tu_ngay As Date, ByVal Den_ngay As Date) As DataTable
            ' Nợ học phí, kinh phí đào tạo cả khóa của sinh viên các lớp: tổng phải nộp (svHocPhiPhaiNop, khoản
            ' Loai; 0 là mọi khoản) của mọi học kỳ (cả khóa, Hoc_ky không lọc), trừ tổng đã nộp trên phiếu thu trong khoảng ngày.
            ' Thieu_thua dương là còn nợ.
            Dim ds As String = DanhSachSo(ID_lops)
            If ds = "" Then ds = "0"
            Return UDB.SelectTable("SELECT S.ID_sv, S.Ma_sv, S.Ho_ten," &
                " IFNULL((SELECT SUM(P.So_tien) FROM svHocPhiPhaiNop P WHERE P.ID_sv = S.ID_sv AND (@Loai = 0 OR P.Loai_khoan = @Loai)), 0) AS Phai_nop," &
                " IFNULL((SELECT SUM(B.So_tien_thu_chi) FROM svBienLaiThu B WHERE B.ID_sv = S.ID_sv AND B.Loai = 1 AND B.Huy_phieu = 0" &
                "   AND B.Ngay_thu >= @Tu_ngay AND B.Ngay_thu < @Den_ngay), 0) AS Da_nop," &
                " IFNULL((SELECT SUM(P.So_tien) FROM svHocPhiPhaiNop P WHERE P.ID_sv = S.ID_sv AND (@Loai = 0 OR P.Loai_khoan = @Loai)), 0)" &
                " - IFNULL((SELECT SUM(B.So_tien_thu_chi) FROM svBienLaiThu B WHERE B.ID_sv = S.ID_sv AND B.Loai = 1 AND B.Huy_phieu = 0" &
                "   AND B.Ngay_thu >= @Tu_ngay AND B.Ngay_thu < @Den_ngay), 0) AS Thieu_thua" &
                " FROM svHoSoSinhVien S WHERE S.ID_sv IN (SELECT D.ID_sv FROM svDanhSach D WHERE D.ID_lop IN (" & ds & "))" &
                " ORDER BY S.ID_sv", "@Hoc_ky", Hoc_ky, "@Loai", Loai, "@Tu_ngay", Tu_ngay.Date, "@Den_ngay", Den_ngay.Date.AddDays(If(Den_ngay.Year < 9999, 1, 0)))
        End Function

        ' Danh sách số nguyên "1,2,3" (các phần không phải số bị bỏ), dùng trong IN (...).
        Private Shared Function DanhSachSo(ByVal ds As String) As String
            Dim so As New List(Of String)
            For Each s As String In If(ds, "").Split(","c)
                Dim n As Integer
                If Integer.TryParse(s.Trim, n) Then so.Add(n.ToString)
            Next
            Return String.Join(",", so)
        End Function

    End Class
End Namespace
