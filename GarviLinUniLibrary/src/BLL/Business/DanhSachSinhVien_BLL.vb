Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Danh sách sinh viên của các lớp.</summary>
    Public Class DanhSachSinhVien_BLL
        Private mdsID_lop As String = ""
        Private mRa_truong As Boolean = False

        Public Sub New()
        End Sub

        Public Sub New(ByVal dsID_lop As String)
            mdsID_lop = If(dsID_lop, "").Trim
        End Sub

        ''' <summary>dsID_lop: các lớp (đoạn SQL của người gọi, dùng trong IN (...)); Ra_truong: cả sinh viên đã ra trường/thôi học.</summary>
        Public Sub New(ByVal dsID_lop As String, ByVal Ra_truong As Boolean)
            mdsID_lop = If(dsID_lop, "").Trim
            mRa_truong = Ra_truong
        End Sub

        ' Các lớp được xem (đoạn SQL của người gọi) thành điều kiện trên V.ID_lop; rỗng là mọi lớp.
        Private Shared Function DieuKienLop(ByVal dsID_lop As String) As String
            If If(dsID_lop, "").Trim = "" Then Return ""
            Return " AND V.ID_lop IN (" & dsID_lop & ")"
        End Function

        ' Các ID_sv (mảng, ArrayList...) thành danh sách số cho IN (...); chỉ giữ giá trị là số.
        Private Shared Function DanhSachID(ByVal arrID_sv As IEnumerable) As String
            Dim ds As New List(Of String)
            If arrID_sv IsNot Nothing Then
                For Each v As Object In arrID_sv
                    If v IsNot Nothing AndAlso IsNumeric(v.ToString.Trim) Then ds.Add(CLng(v.ToString.Trim).ToString)
                Next
            End If
            If ds.Count = 0 Then ds.Add("0")
            Return String.Join(",", ds)
        End Function

        ' Thêm cột Chon (đánh dấu chọn trên lưới), mặc định False.
        Private Shared Function ThemCotChon(ByVal dt As DataTable) As DataTable
            If Not dt.Columns.Contains("Chon") Then
                Dim c As DataColumn = dt.Columns.Add("Chon", GetType(Boolean))
                c.DefaultValue = False
                For Each dr As DataRow In dt.Rows
                    dr("Chon") = False
                Next
                c.SetOrdinal(0)
            End If
            ' Hoten_Order: tên rồi họ đệm, để xếp theo tên (màn hình lập mã sắp theo cột này).
            If dt.Columns.Contains("Ten") AndAlso Not dt.Columns.Contains("Hoten_Order") Then
                dt.Columns.Add("Hoten_Order", GetType(String))
                For Each dr As DataRow In dt.Rows
                    dr("Hoten_Order") = (dr("Ten").ToString & " " & dr("Ho").ToString).Trim
                Next
            End If
            Return dt
        End Function

        Private Const SELECT_SV As String = "SELECT V.* FROM v_svHoSoSinhVien V WHERE V.ID_lop IS NOT NULL"
        Private Const ORDER_SV As String = " ORDER BY V.Ten_lop, V.Ten, V.Ho, V.Ngay_sinh"

        ''' <summary>Sinh viên của các lớp (đang học; cả đã thôi học khi Ra_truong), kèm cột Chon.</summary>
        Public Function Danh_sach_sinh_vien() As DataTable
            Return Load_DanhSachSinhVien_List(mdsID_lop, mRa_truong)
        End Function

        Public Function Danh_sach_sinh_vien(ByVal arrID_sv As IEnumerable) As DataTable
            Return ThemCotChon(UDB.SelectTable("SELECT V.* FROM v_svHoSoSinhVien V WHERE V.ID_sv IN (" & DanhSachID(arrID_sv) & ")" & ORDER_SV))
        End Function

        Public Function Danh_sach_sinh_vien_can_bo(ByVal arrID_sv As IEnumerable, ByVal dsID_lop As String) As DataTable
            Return ThemCotChon(UDB.SelectTable(SELECT_CAN_BO & " WHERE V.ID_sv IN (" & DanhSachID(arrID_sv) & ")" & DieuKienLop(dsID_lop) & " AND V.Dang_hoc = 1" & ORDER_SV))
        End Function

        ''' <summary>Sinh viên đang ở các lớp (màn hình phân lớp), cột Chon kiểu số 0/1.</summary>
        Public Function Danh_sach_sinh_vien_Phan_lop() As DataTable
            Return PhanLop_BLL.ThemCotChon(UDB.SelectTable(SELECT_SV & DieuKienLop(mdsID_lop) & ORDER_SV))
        End Function

        Public Function Danh_sach_sinh_vien_bang_diem(ByVal dsID_lop As String, ByVal Hoc_ky As Integer) As DataTable
            ' Sinh viên đang học của các lớp, kèm điểm tổng kết học tập (Hoc_ky 0: toàn khóa; một học kỳ: học kỳ đó các năm).
            Dim dt As DataTable = ThemCotChon(UDB.SelectTable(SELECT_SV_LOP & DieuKienLop(dsID_lop) & " AND V.Dang_hoc = 1" & ORDER_SV))
            For Each Cot As String In New String() {"TBCHT10", "TBCHT4", "Tong_so_hoc_trinh"}
                If Not dt.Columns.Contains(Cot) Then dt.Columns.Add(Cot, GetType(Double))
            Next
            For Each Cot As String In New String() {"Xep_loai10", "Xep_loai4"}
                If Not dt.Columns.Contains(Cot) Then dt.Columns.Add(Cot, GetType(String))
            Next
            If If(dsID_lop, "").Trim = "" OrElse dt.Rows.Count = 0 Then Return dt
            Dim objLop As New GarviLin.MarkCore.Entity.Lop
            objLop.dsID_lop = dsID_lop
            Dim clsDiem As New GarviLin.MarkCore.Business.DiemTongHop
            Dim dtDiem As DataTable
            If Hoc_ky > 0 Then
                dtDiem = clsDiem.Load_DiemTongHopHocKy(Hoc_ky, "", objLop, 0)
            Else
                dtDiem = clsDiem.Load_DiemTongHopToanKhoa(objLop, 0, False, False, False)
            End If
            For Each dr As DataRow In dt.Rows
                For Each d As DataRow In dtDiem.Select("ID_sv = " & dr("ID_sv").ToString)
                    For Each Cot As String In New String() {"TBCHT10", "TBCHT4", "Tong_so_hoc_trinh", "Xep_loai10", "Xep_loai4"}
                        dr(Cot) = d(Cot)
                    Next
                Next
            Next
            dt.AcceptChanges()
            Return dt
        End Function

        Public Function Danh_sach_sinh_vien_ngung_thoi_hoc(ByVal dsID_lop As String) As DataTable
            Return ThemCotChon(UDB.SelectTable(SELECT_SV_LOP & DieuKienLop(dsID_lop) & " AND V.Dang_hoc = 0" & ORDER_SV))
        End Function

        Public Function Load_DanhSachSinhVien_List(ByVal dsID_lop As String, ByVal Ra_truong As Boolean) As DataTable
            Dim sql As String = SELECT_SV_LOP & DieuKienLop(dsID_lop)
            If Not Ra_truong Then sql &= " AND V.Dang_hoc = 1"
            Return ThemCotChon(UDB.SelectTable(sql & ORDER_SV))
        End Function

        ' Số dòng của dv có giới tính ID_gioi_tinh (0 Nam, 1 Nữ).
        Private Shared Function Dem_gioi_tinh(ByVal dv As DataView, ByVal ID_gioi_tinh As Integer) As Integer
            If dv Is Nothing OrElse Not dv.Table.Columns.Contains("ID_gioi_tinh") Then Return 0
            Dim n As Integer = 0
            For Each drv As DataRowView In dv
                If Not IsDBNull(drv("ID_gioi_tinh")) AndAlso CInt(drv("ID_gioi_tinh")) = ID_gioi_tinh Then n += 1
            Next
            Return n
        End Function

        Public Function So_sv_nam(ByVal dv As DataView) As Integer
            Return Dem_gioi_tinh(dv, 0)
        End Function

        Public Function So_sv_nu(ByVal dv As DataView) As Integer
            Return Dem_gioi_tinh(dv, 1)
        End Function

        Public Function DanhSachSinhVien_LamThe(ByVal dsID_lop As String, ByVal objUser As Object) As DataTable
            Return UDB.SelectTable("SELECT V.ID_sv, V.Ma_sv, V.Ho_ten, V.Ngay_sinh, V.Dia_chi_tt, @Truong AS Truong, '' AS Noi_tru, '' AS Ngoai_tru," &
                                   " V.Khoa_hoc, V.Ten_lop, IFNULL(V.Chuyen_nganh, V.Ten_nganh) AS Nganh_hoc, V.So_the_thu_vien" &
                                   " FROM v_svHoSoSinhVien V WHERE V.Dang_hoc = 1" & DieuKienLop(dsID_lop) & ORDER_SV,
                                   "@Truong", Ten_truong())
        End Function

        Public Function DanhSachSinhVien_DuyetTuyen(ByVal dsID_lop As String) As DataTable
            Return UDB.SelectTable("SELECT V.ID_sv, V.SBD, V.Ma_sv, V.Ho_ten, V.Ngay_sinh, V.Gioi_tinh, V.Ten_lop, DT.Dan_toc, QT.Quoc_tich, V.CMND," &
                                   " V.Noi_cap_CMND AS Noi_cap, V.Nganh_tuyen_sinh, T.Ten_tinh, T.Ma_tinh, H.Ten_huyen, H.Ma_huyen, D.Ten_dt, KV.Ten_kv," &
                                   " V.Khoi_thi, V.Diem1, V.Diem2, V.Diem3, IFNULL(V.Diem_UT_KV, 0) + IFNULL(V.Diem_UT_DT, 0) AS Diem_thuong, V.Tong_diem, V.Nam_tot_nghiep" &
                                   " FROM v_svHoSoSinhVien V LEFT JOIN svDanToc DT ON DT.ID_dan_toc = V.ID_dan_toc" &
                                   " LEFT JOIN svQuocTich QT ON QT.ID_quoc_tich = V.ID_quoc_tich LEFT JOIN svTinh T ON T.ID_tinh = V.ID_tinh_tt" &
                                   " LEFT JOIN svHuyen H ON H.ID_huyen = V.ID_huyen_tt LEFT JOIN svDoiTuong D ON D.ID_dt = V.ID_dt" &
                                   " LEFT JOIN svKhuVuc KV ON KV.ID_kv = V.ID_kv WHERE V.Dang_hoc = 1" & DieuKienLop(dsID_lop) & ORDER_SV)
        End Function

        Public Function CheckExits_NhanXetTotNghiep(ByVal ID_sv As Integer) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svNhanXetTotNghiep WHERE ID_sv = @ID_sv", "@ID_sv", ID_sv)) > 0
        End Function

        Public Function Insert_NhanXetTotNghiep(ByVal ID_sv As Integer, ByVal Nhan_xet_tot_nghiep As String) As Integer
            Return UDB.ExecuteSQL("INSERT INTO svNhanXetTotNghiep (ID_sv, Nhan_xet_tot_nghiep) VALUES (@ID_sv, @Nhan_xet)", "@ID_sv", ID_sv, "@Nhan_xet", Nhan_xet_tot_nghiep)
        End Function

        Public Function Update_NhanXetTotNghiep(ByVal ID_sv As Integer, ByVal Nhan_xet_tot_nghiep As String) As Integer
            Return UDB.ExecuteSQL("UPDATE svNhanXetTotNghiep SET Nhan_xet_tot_nghiep = @Nhan_xet WHERE ID_sv = @ID_sv", "@Nhan_xet", Nhan_xet_tot_nghiep, "@ID_sv", ID_sv)
        End Function

        ''' <summary>
        ''' Sĩ số hiện tại (sinh viên đang học) của từng lớp chưa ra trường theo hệ, khoa, khóa học, ngành, chuyên ngành
        ''' (0: mọi giá trị), kèm tháng và năm hiện tại (Thang, Nam).
        ''' </summary>
        Public Function ThongKeBienDongSV_SiSo_Lop_HienTai_Load_List(ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_nganh As Integer, ByVal ID_chuyen_nganh As Integer) As DataTable
            Dim args As New List(Of Object)
            Dim sql As String = "SELECT L.ID_lop, H.Ten_he, K.Ten_khoa, L.Khoa_hoc, N.Ten_nganh, CN.Chuyen_nganh, L.Ten_lop, L.Nien_khoa," &
                " @Thang AS Thang, @Nam AS Nam, (SELECT COUNT(*) FROM svDanhSach D WHERE D.ID_lop=L.ID_lop AND D.Active=1) AS So_sv" &
                " FROM svLop L LEFT JOIN svHe H ON H.ID_he=L.ID_he LEFT JOIN svKhoa K ON K.ID_khoa=L.ID_khoa" &
                " LEFT JOIN svChuyenNganh CN ON CN.ID_chuyen_nganh=L.ID_chuyen_nganh" &
                " LEFT JOIN svNganh N ON N.ID_nganh=CASE WHEN L.ID_nganh>0 THEN L.ID_nganh ELSE CN.ID_nganh END" &
                " WHERE L.Ra_truong=0" & DieuKienLopBienDong(ID_he, ID_khoa, Khoa_hoc, ID_nganh, ID_chuyen_nganh, args) &
                " ORDER BY H.Ten_he, K.Ten_khoa, L.Khoa_hoc, L.Ten_lop"
            args.Add("@Thang") : args.Add(Date.Today.Month)
            args.Add("@Nam") : args.Add(Date.Today.Year)
            Return UDB.SelectTable(sql, args.ToArray)
        End Function

        ''' <summary>
        ''' Thay đổi sĩ số của từng lớp (ID_lop, Nam, Thang, Tang, Giam) khi màn hình lùi từ tháng sau về tháng Thang
        ''' (số tháng Thang = số tháng sau - Giam + Tang): Giam là sinh viên vào lớp (svDanhSach.Ngay_vao_lop) trong tháng sau,
        ''' Tang là sinh viên thôi học, ngừng học hay chuyển đi theo quyết định (ngày quyết định) trong tháng sau.
        ''' </summary>
        Public Function ThongKeBienDongSV_QuyetDinh_ThoiHoc_Load_List(ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_nganh As Integer, ByVal ID_chuyen_nganh As Integer) As DataTable
            Dim args As New List(Of Object)
            Dim dk As String = DieuKienLopBienDong(ID_he, ID_khoa, Khoa_hoc, ID_nganh, ID_chuyen_nganh, args)
            Dim sql As String = "SELECT X.ID_lop, X.Nam, X.Thang, SUM(X.Tang) AS Tang, SUM(X.Giam) AS Giam FROM (" &
                " SELECT D.ID_lop, YEAR(D.Ngay_vao_lop - INTERVAL 1 MONTH) AS Nam, MONTH(D.Ngay_vao_lop - INTERVAL 1 MONTH) AS Thang, 0 AS Tang, 1 AS Giam" &
                "  FROM svDanhSach D INNER JOIN svLop L ON L.ID_lop=D.ID_lop LEFT JOIN svChuyenNganh CN ON CN.ID_chuyen_nganh=L.ID_chuyen_nganh" &
                "  WHERE D.Ngay_vao_lop IS NOT NULL AND L.Ra_truong=0" & dk &
                " UNION ALL" &
                " SELECT C.ID_lop_cu AS ID_lop, YEAR(Q.Ngay_qd - INTERVAL 1 MONTH) AS Nam, MONTH(Q.Ngay_qd - INTERVAL 1 MONTH) AS Thang, 1 AS Tang, 0 AS Giam" &
                "  FROM svQuyetDinhThoiHocChiTiet C INNER JOIN svQuyetDinhThoiHoc Q ON Q.ID_qd=C.ID_qd" &
                "  INNER JOIN svLop L ON L.ID_lop=C.ID_lop_cu LEFT JOIN svChuyenNganh CN ON CN.ID_chuyen_nganh=L.ID_chuyen_nganh" &
                "  WHERE Q.Ngay_qd IS NOT NULL AND L.Ra_truong=0" & dk &
                " ) X GROUP BY X.ID_lop, X.Nam, X.Thang"
            Return UDB.SelectTable(sql, args.ToArray)
        End Function

        Private Shared Function DieuKienLopBienDong(ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_nganh As Integer, ByVal ID_chuyen_nganh As Integer, ByVal args As List(Of Object)) As String
            Dim s As String = ""
            If ID_he > 0 Then s &= " AND L.ID_he=@ID_he"
            If ID_khoa > 0 Then s &= " AND L.ID_khoa=@ID_khoa"
            If Khoa_hoc > 0 Then s &= " AND L.Khoa_hoc=@Khoa_hoc"
            If ID_nganh > 0 Then s &= " AND (L.ID_nganh=@ID_nganh OR CN.ID_nganh=@ID_nganh)"
            If ID_chuyen_nganh > 0 Then s &= " AND L.ID_chuyen_nganh=@ID_chuyen_nganh"
            If args.Count = 0 Then
                args.AddRange(New Object() {"@ID_he", ID_he, "@ID_khoa", ID_khoa, "@Khoa_hoc", Khoa_hoc, "@ID_nganh", ID_nganh, "@ID_chuyen_nganh", ID_chuyen_nganh})
            End If
            Return s
        End Function

        Public Function UpdateImage(ByVal ID_sv As Integer, ByVal Anh As Byte()) As Integer
            Return UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Anh = @Anh WHERE ID_sv = @ID_sv", "@Anh", Anh, "@ID_sv", ID_sv)
        End Function

        Public Function UpdateNgoaiNganSachArr(ByVal ID_sv As Integer, ByVal Ngoai_ngan_sach As Integer) As Integer
            Return UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Ngoai_ngan_sach = @Ngoai_ngan_sach WHERE ID_sv = @ID_sv",
                                  "@Ngoai_ngan_sach", Ngoai_ngan_sach <> 0, "@ID_sv", ID_sv)
        End Function

        ''' <summary>Bằng tốt nghiệp phổ thông của sinh viên đang học các lớp.</summary>
        Public Function DanhSachBangPhoThong() As DataTable
            Return UDB.SelectTable("SELECT V.ID_sv, V.Ma_sv, V.Ho_ten, V.Ngay_sinh, V.Gioi_tinh, V.ID_lop, V.Ten_lop, V.Ten_truong_THPT, V.Dia_chi_truong_THPT, " & _
                                   "V.Nam_tot_nghiep, V.Xep_loai_tot_nghiep, V.Trinh_do_van_hoa FROM v_svHoSoSinhVien V WHERE V.ID_lop IS NOT NULL AND V.Dang_hoc = 1" & _
                                   DieuKienLop(mdsID_lop) & ORDER_SV)
        End Function

        ' Danh sách lớp kèm các cột màn hình danh sách lớp đọc: dân tộc, tỉnh/huyện, thứ tự theo tên,
        ' đã tốt nghiệp (lớp đã ra trường), xử lý kỷ luật gần nhất, lớp cũ (lớp của sinh viên đã thôi học) và
        ' nhận xét cuối khoá (Nhan_xet_tot_nghiep).
        Private Const SELECT_SV_LOP As String = "SELECT V.*, DT.Dan_toc, T.Ten_tinh, T.Ma_tinh, H.Ten_huyen, H.Ma_huyen," &
            " CONCAT(IFNULL(V.Ten, ''), ' ', IFNULL(V.Ho, '')) AS Hoten_order, IFNULL(LP.Ra_truong, 0) + 0 AS Da_tot_nghiep," &
            " IFNULL((SELECT K.ID_xu_ly FROM svKyLuat K INNER JOIN svKyLuatSinhVien KS ON KS.ID_ky_luat = K.ID_ky_luat" &
            " WHERE KS.ID_sv = V.ID_sv ORDER BY K.Ngay_QD DESC, K.ID_ky_luat DESC LIMIT 1), 0) AS ID_xu_ly," &
            " IF(V.Dang_hoc = 0, V.Ten_lop, '') AS Ten_lop_cu, HS.SoQD_tuyen_sinh, NX.Nhan_xet_tot_nghiep" &
            " FROM v_svHoSoSinhVien V LEFT JOIN svDanToc DT ON DT.ID_dan_toc = V.ID_dan_toc" &
            " LEFT JOIN svTinh T ON T.ID_tinh = V.ID_tinh_ns LEFT JOIN svHuyen H ON H.ID_huyen = V.ID_huyen_tt" &
            " LEFT JOIN svLop LP ON LP.ID_lop = V.ID_lop LEFT JOIN svHoSoSinhVien HS ON HS.ID_sv = V.ID_sv" &
            " LEFT JOIN svNhanXetTotNghiep NX ON NX.ID_sv = V.ID_sv WHERE V.ID_lop IS NOT NULL"

        ' Sinh viên kèm chức danh cán bộ lớp (chưa có chức danh: ID_chuc_danh 0); cùng các cột, cùng thứ tự
        ' với CanBoLop_BLL.Load_CanBoLop_List, vì frmCanBoLop chép dòng của bảng này sang bảng kia.
        Friend Const SELECT_CAN_BO As String = "SELECT V.ID_sv, V.Ma_sv, V.Ho_ten, V.Ngay_sinh, V.ID_lop, V.Ten_lop," &
            " 0 AS ID_chuc_danh, CAST('' AS CHAR(200)) AS Chuc_danh, CAST('' AS CHAR(200)) AS Chuc_danh_kiem," &
            " CAST(NULL AS SIGNED) AS Nam_bat_dau, CAST(NULL AS SIGNED) AS Nam_ket_thuc, CAST('' AS CHAR(500)) AS Ghi_chu_can_bo_lop," &
            " V.Dienthoai_canhan AS DienThoai_CaNhan FROM v_svHoSoSinhVien V"

        Private Shared Function Ten_truong() As String
            Dim v As Object = UDB.ExecuteScalar("SELECT Gia_tri FROM htThamSoHeThong WHERE ID_tham_so = @ID", "@ID", "Ten_truong")
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Return v.ToString
        End Function

    End Class
End Namespace
