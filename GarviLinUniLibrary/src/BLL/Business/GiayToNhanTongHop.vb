Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Tổng hợp giấy tờ đã nộp của sinh viên.</summary>
    Public Class GiayToNhanTongHop
        ''' <summary>
        ''' Each call to Load_DanhSachSinhVien_GiayToNop_TongHop replaces this with the
        ''' required-document list it used, so callers can caption the GT columns. It is Nothing
        ''' until the first call.
        ''' </summary>
        Private mdvGiayToYeuCau As DataView

        ''' <summary>Các giấy tờ yêu cầu của lần liệt kê gần nhất.</summary>
        Public ReadOnly Property dvGiayToYeuCau() As DataView
            Get
                Return mdvGiayToYeuCau
            End Get
        End Property

        ''' <summary>
        ''' The three filter arguments are Object, so any value that is Nothing, not numeric or not
        ''' above zero drops that filter. For example, ID_he "abc" or 0 gives He = 0, which also
        ''' makes the required-document query below return every document type.
        ''' </summary>
        Public Function Load_DanhSachSinhVien_GiayToNop_TongHop(ByVal Nam_tuyen_sinh As Object, ByVal ID_he As Object, ByVal ID_nganh As Object, ByVal objLop As Global.GarviLin.Entity.Entity.Lop) As DataView
            ' Sinh viên nhập học theo năm tuyển sinh, hệ, ngành nhập học và (khi đã chọn đến hệ, khoa, khóa hay lớp) các lớp đang chọn;
            ' mỗi giấy tờ yêu cầu một cột "GT<ID_giay_to>" đánh "x" khi đã nộp, Ghi_chu_giay_to gộp ghi chú nộp.
            Dim args As New List(Of Object)
            ' Canh_bao_xet_tuyen treats a NULL student score as 0, so any student with a threshold
            ' row but no score is flagged. So_tien sums fees for the school year built from the
            ' intake year, e.g. intake N matches Nam_hoc "N-(N+1)".
            Dim sql As String = "SELECT S.ID_sv, S.SBD, S.Ma_ho_so, S.Ma_dinh_danh, S.Ma_sv, S.Ho_ten, S.Ngay_sinh, GT.Gioi_tinh," &
                " IF(XT.Tong_diem IS NOT NULL AND IFNULL(S.Tong_diem, 0) < XT.Tong_diem, 'Dưới điểm xét tuyển', '') AS Canh_bao_xet_tuyen," &
                " S.Dienthoai_canhan, S.Email, S.He_nhap_hoc, S.Nganh_tuyen_sinh, IFNULL(NDT.Ten_nhom, '') AS Ten_nhom_dt, IFNULL(KV.Ten_kv, '') AS Khu_vuc_tuyen_sinh," &
                " S.CMND, IFNULL(T.Ten_tinh, '') AS Ten_tinh, IFNULL(H.Ten_huyen, '') AS Ten_huyen, S.Xa_phuong_tt AS Ten_xa_phuong_tt, S.Dia_chi_tt," &
                " S.Ten_truong_THPT AS THPT, S.Tong_diem, S.Khoi_thi, S.Ghi_chu, S.Ngay_nhap_hoc, S.UserName_tiep_nhan, S.UserName_tiep_nhan AS Nguoi_thu," &
                " (SELECT SUM(KT.So_tien) FROM svKhoanThuNhapHoc KT WHERE KT.ID_he = S.ID_he_nhap_hoc AND KT.ID_nganh = S.ID_nganh_nhap_hoc" &
                " AND KT.Nam_hoc = CONCAT(S.Nam_nhap_hoc, '-', S.Nam_nhap_hoc + 1)) AS So_tien" &
                " FROM svHoSoSinhVien S LEFT JOIN svGioiTinh GT ON GT.ID_gioi_tinh = S.ID_gioi_tinh LEFT JOIN svNhomDoiTuong NDT ON NDT.ID_nhom_doi_tuong = S.ID_nhom_doi_tuong" &
                " LEFT JOIN svKhuVuc KV ON KV.ID_kv = S.ID_kv LEFT JOIN svTinh T ON T.ID_tinh = S.ID_tinh_tt LEFT JOIN svHuyen H ON H.ID_huyen = S.ID_huyen_tt" &
                " LEFT JOIN svXetTuyenSinh XT ON XT.Nam_tuyen_sinh = S.Nam_nhap_hoc AND XT.ID_he = S.ID_he_nhap_hoc AND XT.ID_chuyen_nganh = S.ID_chuyen_nganh_nhap_hoc" &
                " WHERE 1 = 1"
            If Nam_tuyen_sinh IsNot Nothing AndAlso IsNumeric(Nam_tuyen_sinh) AndAlso CInt(Nam_tuyen_sinh) > 0 Then
                sql &= " AND S.Nam_nhap_hoc = @Nam" : args.AddRange(New Object() {"@Nam", CInt(Nam_tuyen_sinh)})
            End If
            ' He is kept as an Integer because the required-document query below reuses it,
            ' including the value 0.
            Dim He As Integer = If(ID_he IsNot Nothing AndAlso IsNumeric(ID_he), CInt(ID_he), 0)
            If He > 0 Then sql &= " AND S.ID_he_nhap_hoc = @ID_he" : args.AddRange(New Object() {"@ID_he", He})
            If ID_nganh IsNot Nothing AndAlso IsNumeric(ID_nganh) AndAlso CInt(ID_nganh) > 0 Then
                sql &= " AND S.ID_nganh_nhap_hoc = @ID_nganh" : args.AddRange(New Object() {"@ID_nganh", CInt(ID_nganh)})
            End If
            ' When objLop is Nothing, no class filter is added.
            If objLop IsNot Nothing Then
                Dim dsLop As String = ""
                ' Only digits and commas are kept before the list is placed inside IN (...). For
                ' example, "12, 15;x" becomes "12,15".
                For Each c As Char In If(objLop.dsID_lop, "")
                    If Char.IsDigit(c) OrElse c = ","c Then dsLop &= c
                Next
                ' Trimming commas removes the empty items that a leading or trailing comma would
                ' leave, e.g. ",12,15," becomes "12,15".
                dsLop = dsLop.Trim(","c)
                ' With no list but a positive ID_lop, the single class is used. For example,
                ' dsID_lop "" and ID_lop 7 give "7".
                If objLop.ID_lop > 0 AndAlso dsLop = "" Then dsLop = objLop.ID_lop.ToString
                ' The filter needs a chosen level or a single non-zero number. For example, "3,4"
                ' with ID_he, ID_khoa and Khoa_hoc all 0 adds no filter, while "7" alone does. "0"
                ' alone adds no filter either.
                If dsLop <> "" AndAlso (objLop.ID_he > 0 OrElse objLop.ID_khoa > 0 OrElse objLop.Khoa_hoc > 0 OrElse (IsNumeric(dsLop) AndAlso dsLop <> "0")) Then
                    sql &= " AND S.ID_sv IN (SELECT D.ID_sv FROM svDanhSach D WHERE D.ID_lop IN (" & dsLop & "))"
                End If
            End If
            sql &= " ORDER BY S.Ho_ten, S.Ma_sv"
            Dim dt As DataTable = UDB.SelectTable(sql, args.ToArray)

            ' Giấy tờ yêu cầu: của hệ đang chọn và của mọi hệ.
            Dim dtGiayTo As DataTable = UDB.SelectTable("SELECT ID_giay_to, Ma_giay_to, Ten_giay_to, Bat_buoc FROM svLoaiGiayTo WHERE @ID_he = 0 OR IFNULL(ID_he, 0) IN (0, @ID_he)" &
                                                        " ORDER BY STT, ID_giay_to", "@ID_he", He)
            mdvGiayToYeuCau = dtGiayTo.DefaultView
            For Each g As DataRow In dtGiayTo.Rows
                dt.Columns.Add("GT" & g("ID_giay_to").ToString, GetType(String))
            Next
            dt.Columns.Add("Ghi_chu_giay_to", GetType(String))
            ' With no students, the submission query is skipped, and the GT and note columns stay
            ' empty.
            If dt.Rows.Count > 0 Then
                ' Joining to the student query itself limits submissions to the listed students,
                ' and that needs the identical args array.
                Dim dtNop As DataTable = UDB.SelectTable("SELECT N.ID_sv, N.ID_giay_to, N.Ghi_chu_nop FROM svHoSoNop N INNER JOIN (" & sql & ") X ON X.ID_sv = N.ID_sv", args.ToArray)
                ' This maps ID_sv to its row; if ID_sv repeats, the later row wins.
                Dim dong As New Dictionary(Of Integer, DataRow)
                For Each r As DataRow In dt.Rows
                    dong(CInt(r("ID_sv"))) = r
                Next
                For Each n As DataRow In dtNop.Rows
                    Dim r As DataRow = Nothing
                    If Not dong.TryGetValue(CInt(n("ID_sv")), r) Then Continue For
                    Dim Cot As String = "GT" & n("ID_giay_to").ToString
                    ' A submission of a type outside the required list gets no mark, but its note
                    ' is still merged below.
                    If dt.Columns.Contains(Cot) Then r(Cot) = "x"
                    If n("Ghi_chu_nop").ToString.Trim <> "" Then
                        ' Notes are joined with "; " in the order dtNop returns them. For example,
                        ' "copy" then "original" gives "copy; original". Blank notes are skipped.
                        r("Ghi_chu_giay_to") = If(r("Ghi_chu_giay_to").ToString = "", "", r("Ghi_chu_giay_to").ToString & "; ") & n("Ghi_chu_nop").ToString.Trim
                    End If
                Next
            End If
            ' AcceptChanges makes the filled-in marks and notes count as unmodified data rather
            ' than pending edits.
            dt.AcceptChanges()
            Return dt.DefaultView
        End Function

    End Class
End Namespace
