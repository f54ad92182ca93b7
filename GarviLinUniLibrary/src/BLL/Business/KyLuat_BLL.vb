Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace Global.GarviLin.BLL.Business
    ''' <summary>
    ''' Quyết định kỷ luật (svKyLuat) và các sinh viên bị kỷ luật theo quyết định (svKyLuatSinhVien).
    ''' Danh sách lớp (ID_lops) là danh sách ID_lop cách nhau dấu phẩy hoặc một câu SELECT ID_lop do
    ''' chương trình dựng sẵn; cả hai đều đặt được vào IN (...).
    ''' </summary>
    Public Class KyLuat_BLL
        Private mID_lops As String = ""
        Private mLoad_all As Boolean = False

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_lops As String)
            mID_lops = ID_lops
        End Sub

        Public Sub New(ByVal ID_lops As String, ByVal Load_all As Boolean)
            mID_lops = ID_lops
            mLoad_all = Load_all
        End Sub

        ' Điều kiện lọc theo danh sách lớp; không có danh sách lớp thì không lọc.
        Private Function Dieu_kien_lop(ByVal Cot_ID_lop As String) As String
            If mID_lops Is Nothing OrElse mID_lops.Trim = "" Then Return ""
            Return " AND " & Cot_ID_lop & " IN (" & mID_lops & ")"
        End Function

        ' Các ID lấy từ bảng nối (ks): khi lọc theo một quyết định, bảng quyết định chỉ có một dòng và
        ' khoá chính của nó được báo là khoá của kết quả, DataTable.Load sẽ gộp các dòng sinh viên làm một.
        Private Const SQL_SINH_VIEN_KY_LUAT As String = _
            "SELECT ks.ID_ky_luat, kl.So_QD, kl.Ngay_QD, kl.Hoc_ky, kl.Nam_hoc, kl.ID_hanh_vi, hv.Hanh_vi, " & _
            "kl.ID_xu_ly, xl.Xu_ly, kl.ID_cap, cap.Ten_cap AS Cap_ky_luat, kl.Noi_dung, " & _
            "ks.Xoa_ky_luat, ks.Ngay_xoa, IFNULL(ks.Lydo_xoa, '') AS Lydo_xoa, ks.So_QD_xoa, " & _
            "ks.ID_sv, a.Ma_sv, a.Ho_ten, a.Ngay_sinh, c.ID_lop, c.Ten_lop " & _
            "FROM svKyLuat kl INNER JOIN svKyLuatSinhVien ks ON ks.ID_ky_luat = kl.ID_ky_luat " & _
            "INNER JOIN svHoSoSinhVien a ON a.ID_sv = ks.ID_sv " & _
            "INNER JOIN svDanhSach b ON b.ID_sv = a.ID_sv " & _
            "INNER JOIN svLop c ON c.ID_lop = b.ID_lop " & _
            "LEFT JOIN svHanhVi hv ON hv.ID_hanh_vi = kl.ID_hanh_vi " & _
            "LEFT JOIN svXuLy xl ON xl.ID_xu_ly = kl.ID_xu_ly " & _
            "LEFT JOIN svCapKhenThuongKyLuat cap ON cap.ID_cap = kl.ID_cap " & _
            "WHERE 1=1"

        ''' <summary>Tất cả kỷ luật của sinh viên các lớp.</summary>
        Public Function Load_KyLuat() As DataTable
            Dim sql As String = SQL_SINH_VIEN_KY_LUAT & Dieu_kien_lop("b.ID_lop") & " ORDER BY kl.Nam_hoc, kl.Hoc_ky, kl.ID_ky_luat"
            Return Them_cot_ho_ten(UDB.SelectTable(sql))
        End Function

        ''' <summary>Kỷ luật của sinh viên các lớp trong năm học; Hoc_ky = 0 là cả năm học.</summary>
        Public Function Load_KyLuat(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataTable
            Dim sql As String = SQL_SINH_VIEN_KY_LUAT & Dieu_kien_lop("b.ID_lop") & " AND kl.Nam_hoc = @Nam_hoc"
            If Hoc_ky > 0 Then sql &= " AND kl.Hoc_ky = @Hoc_ky"
            sql &= " ORDER BY kl.Hoc_ky, kl.ID_ky_luat"
            Return Them_cot_ho_ten(UDB.SelectTable(sql, "@Nam_hoc", Nam_hoc, "@Hoc_ky", Hoc_ky))
        End Function

        ''' <summary>Một quyết định kỷ luật.</summary>
        Public Function Load_KyLuat(ByVal ID_ky_luat As Integer) As KyLuat
            Dim obj As New KyLuat
            Dim dt As DataTable = UDB.SelectTable("SELECT * FROM svKyLuat WHERE ID_ky_luat = @ID_ky_luat", "@ID_ky_luat", ID_ky_luat)
            If dt.Rows.Count > 0 Then
                Dim r As DataRow = dt.Rows(0)
                obj.ID_ky_luat = CInt(r("ID_ky_luat"))
                obj.So_qd = r("So_QD").ToString
                If Not IsDBNull(r("Ngay_QD")) Then obj.Ngay_qd = CDate(r("Ngay_QD"))
                obj.Hoc_ky = So_nguyen(r("Hoc_ky"))
                obj.Nam_hoc = r("Nam_hoc").ToString
                obj.ID_hanh_vi = So_nguyen(r("ID_hanh_vi"))
                obj.ID_xu_ly = So_nguyen(r("ID_xu_ly"))
                obj.ID_cap = So_nguyen(r("ID_cap"))
                obj.ID_cap_ky_luat = obj.ID_cap
                obj.Noi_dung = r("Noi_dung").ToString
            End If
            Return obj
        End Function

        ''' <summary>Danh sách sinh viên bị kỷ luật theo học kỳ, năm học (Hoc_ky = 0: cả năm; Nam_hoc rỗng: mọi năm).</summary>
        Public Function Load_KyLuat_SQD_NEW(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataTable
            Dim sql As String = SQL_SINH_VIEN_KY_LUAT & Dieu_kien_lop("b.ID_lop")
            If Hoc_ky > 0 Then sql &= " AND kl.Hoc_ky = @Hoc_ky"
            If Nam_hoc IsNot Nothing AndAlso Nam_hoc.Trim <> "" Then sql &= " AND kl.Nam_hoc = @Nam_hoc"
            sql &= " ORDER BY kl.ID_ky_luat, c.Ten_lop, a.Ma_sv"
            Return Them_cot_ho_ten(UDB.SelectTable(sql, "@Hoc_ky", Hoc_ky, "@Nam_hoc", Nam_hoc))
        End Function

        ''' <summary>Các sinh viên của một quyết định kỷ luật (cột Chon để chọn trên lưới).</summary>
        Public Function Load_SinhVienKyLuat(ByVal ID_ky_luat As Integer) As DataTable
            Dim sql As String = SQL_SINH_VIEN_KY_LUAT & " AND ks.ID_ky_luat = @ID_ky_luat" & Dieu_kien_lop("b.ID_lop") & " ORDER BY c.Ten_lop, a.Ma_sv"
            Dim dt As DataTable = Them_cot_ho_ten(UDB.SelectTable(sql, "@ID_ky_luat", ID_ky_luat))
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

        Public Function Insert_KyLuat(ByVal obj As KyLuat) As Integer
            Return UDB.InsertIdentity("INSERT INTO svKyLuat (So_QD, Ngay_QD, Hoc_ky, Nam_hoc, ID_hanh_vi, ID_xu_ly, ID_cap, Noi_dung) " & _
                                      "VALUES (@So_QD, @Ngay_QD, @Hoc_ky, @Nam_hoc, @ID_hanh_vi, @ID_xu_ly, @ID_cap, @Noi_dung)", _
                                      "@So_QD", obj.So_qd, "@Ngay_QD", obj.Ngay_qd, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", obj.Nam_hoc, _
                                      "@ID_hanh_vi", obj.ID_hanh_vi, "@ID_xu_ly", obj.ID_xu_ly, "@ID_cap", Cap_ky_luat(obj), "@Noi_dung", obj.Noi_dung)
        End Function

        Public Function Update_KyLuat(ByVal obj As KyLuat, ByVal ID_ky_luat As Integer) As Integer
            Return UDB.ExecuteSQL("UPDATE svKyLuat SET So_QD = @So_QD, Ngay_QD = @Ngay_QD, Hoc_ky = @Hoc_ky, Nam_hoc = @Nam_hoc, " & _
                                  "ID_hanh_vi = @ID_hanh_vi, ID_xu_ly = @ID_xu_ly, ID_cap = @ID_cap, Noi_dung = @Noi_dung WHERE ID_ky_luat = @ID_ky_luat", _
                                  "@So_QD", obj.So_qd, "@Ngay_QD", obj.Ngay_qd, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", obj.Nam_hoc, _
                                  "@ID_hanh_vi", obj.ID_hanh_vi, "@ID_xu_ly", obj.ID_xu_ly, "@ID_cap", Cap_ky_luat(obj), "@Noi_dung", obj.Noi_dung, _
                                  "@ID_ky_luat", ID_ky_luat)
        End Function

        Public Function Delete_KyLuat(ByVal ID_ky_luat As Integer) As Integer
            Return UDB.ExecuteSQL("DELETE FROM svKyLuat WHERE ID_ky_luat = @ID_ky_luat", "@ID_ky_luat", ID_ky_luat)
        End Function

        ''' <summary>Xoá mọi sinh viên khỏi một quyết định kỷ luật.</summary>
        Public Function Delete_KyLuatSinhvien(ByVal ID_ky_luat As Integer) As Integer
            Return UDB.ExecuteSQL("DELETE FROM svKyLuatSinhVien WHERE ID_ky_luat = @ID_ky_luat", "@ID_ky_luat", ID_ky_luat)
        End Function

        Public Function CheckExist_svKyLuatSinhVien(ByVal ID_sv As Integer, ByVal ID_ky_luat As Integer) As Boolean
            Return So_nguyen(UDB.ExecuteScalar("SELECT COUNT(*) FROM svKyLuatSinhVien WHERE ID_sv = @ID_sv AND ID_ky_luat = @ID_ky_luat", _
                                               "@ID_sv", ID_sv, "@ID_ky_luat", ID_ky_luat)) > 0
        End Function

        ''' <summary>Thêm sinh viên vào quyết định kỷ luật; ngày và lý do xoá kỷ luật chỉ lưu khi Xoa_ky_luat khác 0.</summary>
        Public Function Insert_KyLuatSinhvien(ByVal ID_sv As Integer, ByVal ID_ky_luat As Integer, ByVal Xoa_ky_luat As Integer, ByVal Ngay_xoa As Date, ByVal Ly_do As String) As Integer
            Dim da_xoa As Boolean = (Xoa_ky_luat <> 0)
            Return UDB.ExecuteSQL("INSERT INTO svKyLuatSinhVien (ID_ky_luat, ID_sv, Xoa_ky_luat, Ngay_xoa, Lydo_xoa) VALUES (@ID_ky_luat, @ID_sv, @Xoa_ky_luat, @Ngay_xoa, @Lydo_xoa)", _
                                  "@ID_ky_luat", ID_ky_luat, "@ID_sv", ID_sv, "@Xoa_ky_luat", da_xoa, _
                                  "@Ngay_xoa", If(da_xoa, CObj(Ngay_xoa), DBNull.Value), "@Lydo_xoa", If(da_xoa, CObj(Ly_do), DBNull.Value))
        End Function

        ''' <summary>Xoá kỷ luật (xoá án) cho một sinh viên: số quyết định, ngày và lý do xoá.</summary>
        Public Function Update_KyLuatSinhvien(ByVal ID_sv As Integer, ByVal ID_ky_luat As Integer, ByVal So_quyet_dinh As String, ByVal Ngay_xoa As Date, ByVal Nguyen_nhan As String) As Integer
            Return UDB.ExecuteSQL("UPDATE svKyLuatSinhVien SET Xoa_ky_luat = @Xoa_ky_luat, So_QD_xoa = @So_QD_xoa, Ngay_xoa = @Ngay_xoa, Lydo_xoa = @Lydo_xoa " & _
                                  "WHERE ID_sv = @ID_sv AND ID_ky_luat = @ID_ky_luat", _
                                  "@Xoa_ky_luat", True, "@So_QD_xoa", So_quyet_dinh, "@Ngay_xoa", Ngay_xoa, "@Lydo_xoa", Nguyen_nhan, _
                                  "@ID_sv", ID_sv, "@ID_ky_luat", ID_ky_luat)
        End Function

        ' Cấp kỷ luật: ID_cap_ky_luat khi có, nếu không thì ID_cap.
        Private Shared Function Cap_ky_luat(ByVal obj As KyLuat) As Integer
            If obj.ID_cap_ky_luat > 0 Then Return obj.ID_cap_ky_luat
            Return obj.ID_cap
        End Function

        Private Shared Function So_nguyen(ByVal value As Object) As Integer
            If value Is Nothing OrElse IsDBNull(value) Then Return 0
            Return CInt(value)
        End Function

        ' Thêm Ho, Ten (tách từ Ho_ten), Hoten_Order (Ten rồi Ho, để xếp theo tên) và Gioi_tinh nếu chưa có.
        Friend Shared Function Them_cot_ho_ten(ByVal dt As DataTable) As DataTable
            If Not dt.Columns.Contains("Ho") Then dt.Columns.Add("Ho", GetType(String))
            If Not dt.Columns.Contains("Ten") Then dt.Columns.Add("Ten", GetType(String))
            If Not dt.Columns.Contains("Hoten_Order") Then dt.Columns.Add("Hoten_Order", GetType(String))
            If Not dt.Columns.Contains("Gioi_tinh") Then dt.Columns.Add("Gioi_tinh", GetType(String))
            If Not dt.Columns.Contains("Ho_ten") Then Return dt
            For Each r As DataRow In dt.Rows
                Dim ho_ten As String = r("Ho_ten").ToString.Trim
                Dim k As Integer = ho_ten.LastIndexOf(" "c)
                Dim ten As String = If(k >= 0, ho_ten.Substring(k + 1), ho_ten)
                Dim ho As String = If(k >= 0, ho_ten.Substring(0, Math.Max(k, 0)), "")
                r("Ho") = ho
                r("Ten") = ten
                r("Hoten_Order") = (ten & " " & ho).Trim
            Next
            dt.AcceptChanges()
            Return dt
        End Function
    End Class
End Namespace
