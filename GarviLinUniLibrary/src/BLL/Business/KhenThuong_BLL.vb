Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace Global.GarviLin.BLL.Business
    ''' <summary>
    ''' Quyết định khen thưởng (svKhenThuong) và các sinh viên được khen thưởng theo quyết định
    ''' (svKhenThuongSinhVien). Danh sách lớp (ID_lops) là danh sách ID_lop cách nhau dấu phẩy hoặc một
    ''' câu SELECT ID_lop do chương trình dựng sẵn; cả hai đều đặt được vào IN (...).
    ''' </summary>
    Public Class KhenThuong_BLL
        ' Các ID lấy từ bảng nối (ks): khi lọc theo một quyết định, bảng quyết định chỉ có một dòng và
        ' khoá chính của nó được báo là khoá của kết quả, DataTable.Load sẽ gộp các dòng sinh viên làm một.
        Private Const SQL_SINH_VIEN_KHEN_THUONG As String = _
            "SELECT ks.ID_khen_thuong, kt.So_QD, kt.Ngay_QD, kt.Hoc_ky, kt.Nam_hoc, kt.ID_loai_kt, lkt.Loai_khen_thuong, " & _
            "kt.ID_cap, cap.Ten_cap, kt.Hinh_thuc, ks.ID_sv, a.Ma_sv, a.Ho_ten, a.Ngay_sinh, c.ID_lop, c.Ten_lop " & _
            "FROM svKhenThuong kt INNER JOIN svKhenThuongSinhVien ks ON ks.ID_khen_thuong = kt.ID_khen_thuong " & _
            "INNER JOIN svHoSoSinhVien a ON a.ID_sv = ks.ID_sv " & _
            "INNER JOIN svDanhSach b ON b.ID_sv = a.ID_sv " & _
            "INNER JOIN svLop c ON c.ID_lop = b.ID_lop " & _
            "LEFT JOIN svLoaiKhenThuong lkt ON lkt.ID_loai_kt = kt.ID_loai_kt " & _
            "LEFT JOIN svCapKhenThuongKyLuat cap ON cap.ID_cap = kt.ID_cap " & _
            "WHERE 1=1"

        Public Sub New()
        End Sub

        ''' <summary>Các sinh viên của một quyết định khen thưởng (cột Chon để chọn trên lưới).</summary>
        Public Function Load_KhenThuong_SinhVien_QuyetDinh(ByVal ID_khen_thuong As Integer) As DataTable
            Dim dt As DataTable = UDB.SelectTable(SQL_SINH_VIEN_KHEN_THUONG & " AND ks.ID_khen_thuong = @ID_khen_thuong ORDER BY c.Ten_lop, a.Ma_sv", _
                                                  "@ID_khen_thuong", ID_khen_thuong)
            Dim col As New DataColumn("Chon", GetType(Boolean))
            col.DefaultValue = False
            dt.Columns.Add(col)
            col.SetOrdinal(0)
            For Each r As DataRow In dt.Rows
                r("Chon") = False
            Next
            dt.AcceptChanges()
            Return dt
        End Function

        ''' <summary>Danh sách sinh viên được khen thưởng của các lớp.</summary>
        Public Function Load_KhenThuong_List(ByVal ID_lops As String) As DataTable
            Dim sql As String = SQL_SINH_VIEN_KHEN_THUONG
            If ID_lops IsNot Nothing AndAlso ID_lops.Trim <> "" Then sql &= " AND b.ID_lop IN (" & ID_lops & ")"
            sql &= " ORDER BY kt.Nam_hoc, kt.Hoc_ky, kt.ID_khen_thuong, c.Ten_lop, a.Ma_sv"
            Return KyLuat_BLL.Them_cot_ho_ten(UDB.SelectTable(sql))
        End Function

        ''' <summary>Một quyết định khen thưởng.</summary>
        Public Function Load_KhenThuong(ByVal ID_khen_thuong As Integer) As KhenThuong
            Dim obj As New KhenThuong
            Dim dt As DataTable = UDB.SelectTable("SELECT * FROM svKhenThuong WHERE ID_khen_thuong = @ID_khen_thuong", "@ID_khen_thuong", ID_khen_thuong)
            If dt.Rows.Count > 0 Then
                Dim r As DataRow = dt.Rows(0)
                obj.ID_khen_thuong = CInt(r("ID_khen_thuong"))
                obj.So_QD = r("So_QD").ToString
                If Not IsDBNull(r("Ngay_QD")) Then obj.Ngay_QD = CDate(r("Ngay_QD"))
                If Not IsDBNull(r("Hoc_ky")) Then obj.Hoc_ky = CInt(r("Hoc_ky"))
                obj.Nam_hoc = r("Nam_hoc").ToString
                If Not IsDBNull(r("ID_loai_kt")) Then obj.ID_loai_kt = CInt(r("ID_loai_kt"))
                If Not IsDBNull(r("ID_cap")) Then obj.ID_cap = CInt(r("ID_cap"))
                obj.Hinh_thuc = r("Hinh_thuc").ToString
            End If
            Return obj
        End Function

        ''' <summary>Đã có quyết định khen thưởng mang số này chưa.</summary>
        Public Function CheckExist_svKhenThuong(ByVal So_QD As String) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svKhenThuong WHERE So_QD = @So_QD", "@So_QD", So_QD)) > 0
        End Function

        Public Function CheckExist_svKhenThuongSinhVien(ByVal ID_sv As Integer, ByVal ID_khen_thuong As Integer) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svKhenThuongSinhVien WHERE ID_sv = @ID_sv AND ID_khen_thuong = @ID_khen_thuong", _
                                          "@ID_sv", ID_sv, "@ID_khen_thuong", ID_khen_thuong)) > 0
        End Function

        ''' <summary>ID của quyết định khen thưởng thêm sau cùng (0 khi chưa có).</summary>
        Public Function GetMaxID_svKhenThuong() As Integer
            Dim id As Object = UDB.ExecuteScalar("SELECT MAX(ID_khen_thuong) FROM svKhenThuong")
            If id Is Nothing OrElse IsDBNull(id) Then Return 0
            Return CInt(id)
        End Function

        Public Function Insert_KhenThuong(ByVal obj As KhenThuong) As Integer
            Return UDB.InsertIdentity("INSERT INTO svKhenThuong (So_QD, Ngay_QD, Hoc_ky, Nam_hoc, ID_loai_kt, ID_cap, Hinh_thuc) " & _
                                      "VALUES (@So_QD, @Ngay_QD, @Hoc_ky, @Nam_hoc, @ID_loai_kt, @ID_cap, @Hinh_thuc)", _
                                      "@So_QD", obj.So_QD, "@Ngay_QD", obj.Ngay_QD, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", obj.Nam_hoc, _
                                      "@ID_loai_kt", obj.ID_loai_kt, "@ID_cap", obj.ID_cap, "@Hinh_thuc", obj.Hinh_thuc)
        End Function

        Public Function Update_KhenThuong(ByVal obj As KhenThuong, ByVal ID_khen_thuong As Integer) As Integer
            Return UDB.ExecuteSQL("UPDATE svKhenThuong SET So_QD = @So_QD, Ngay_QD = @Ngay_QD, Hoc_ky = @Hoc_ky, Nam_hoc = @Nam_hoc, " & _
                                  "ID_loai_kt = @ID_loai_kt, ID_cap = @ID_cap, Hinh_thuc = @Hinh_thuc WHERE ID_khen_thuong = @ID_khen_thuong", _
                                  "@So_QD", obj.So_QD, "@Ngay_QD", obj.Ngay_QD, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", obj.Nam_hoc, _
                                  "@ID_loai_kt", obj.ID_loai_kt, "@ID_cap", obj.ID_cap, "@Hinh_thuc", obj.Hinh_thuc, _
                                  "@ID_khen_thuong", ID_khen_thuong)
        End Function

        Public Function Delete_KhenThuong(ByVal ID_khen_thuong As Integer) As Integer
            Return UDB.ExecuteSQL("DELETE FROM svKhenThuong WHERE ID_khen_thuong = @ID_khen_thuong", "@ID_khen_thuong", ID_khen_thuong)
        End Function

        Public Function Insert_KhenThuongSinhVien(ByVal ID_sv As Integer, ByVal ID_khen_thuong As Integer) As Integer
            Return UDB.ExecuteSQL("INSERT INTO svKhenThuongSinhVien (ID_khen_thuong, ID_sv) VALUES (@ID_khen_thuong, @ID_sv)", _
                                  "@ID_khen_thuong", ID_khen_thuong, "@ID_sv", ID_sv)
        End Function

        ''' <summary>Xoá mọi sinh viên khỏi một quyết định khen thưởng.</summary>
        Public Function Delete_KhenThuongSinhVien(ByVal ID_khen_thuong As Integer) As Integer
            Return UDB.ExecuteSQL("DELETE FROM svKhenThuongSinhVien WHERE ID_khen_thuong = @ID_khen_thuong", "@ID_khen_thuong", ID_khen_thuong)
        End Function
    End Class
End Namespace
