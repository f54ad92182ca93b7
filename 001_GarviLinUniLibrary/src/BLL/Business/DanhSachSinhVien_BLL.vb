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
            Throw New NotImplementedException()
        End Function

        ''' <summary>Sinh viên đang ở các lớp (màn hình phân lớp), cột Chon kiểu số 0/1.</summary>
        Public Function Danh_sach_sinh_vien_Phan_lop() As DataTable
            Return PhanLop_BLL.ThemCotChon(UDB.SelectTable(SELECT_SV & DieuKienLop(mdsID_lop) & ORDER_SV))
        End Function

        Public Function Danh_sach_sinh_vien_bang_diem(ByVal dsID_lop As String, ByVal Hoc_ky As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Danh_sach_sinh_vien_ngung_thoi_hoc(ByVal dsID_lop As String) As DataTable
            Return ThemCotChon(UDB.SelectTable(SELECT_SV & DieuKienLop(dsID_lop) & " AND V.Dang_hoc = 0" & ORDER_SV))
        End Function

        Public Function Load_DanhSachSinhVien_List(ByVal dsID_lop As String, ByVal Ra_truong As Boolean) As DataTable
            Dim sql As String = SELECT_SV & DieuKienLop(dsID_lop)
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
            Throw New NotImplementedException()
        End Function

        Public Function DanhSachSinhVien_DuyetTuyen(ByVal dsID_lop As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function CheckExits_NhanXetTotNghiep(ByVal ID_sv As Integer) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_NhanXetTotNghiep(ByVal ID_sv As Integer, ByVal Nhan_xet_tot_nghiep As String) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_NhanXetTotNghiep(ByVal ID_sv As Integer, ByVal Nhan_xet_tot_nghiep As String) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function ThongKeBienDongSV_SiSo_Lop_HienTai_Load_List(ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_nganh As Integer, ByVal ID_chuyen_nganh As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function ThongKeBienDongSV_QuyetDinh_ThoiHoc_Load_List(ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_nganh As Integer, ByVal ID_chuyen_nganh As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function UpdateImage(ByVal ID_sv As Integer, ByVal Anh As Byte()) As Integer
            Return UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Anh = @Anh WHERE ID_sv = @ID_sv", "@Anh", Anh, "@ID_sv", ID_sv)
        End Function

        Public Function UpdateNgoaiNganSachArr(ByVal ID_sv As Integer, ByVal Ngoai_ngan_sach As Integer) As Integer
            Return UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Ngoai_ngan_sach = @Ngoai_ngan_sach WHERE ID_sv = @ID_sv",
                                  "@Ngoai_ngan_sach", Ngoai_ngan_sach <> 0, "@ID_sv", ID_sv)
        End Function

    End Class
End Namespace
