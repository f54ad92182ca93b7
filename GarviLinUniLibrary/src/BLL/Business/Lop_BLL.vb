Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>
    ''' Lớp học (svLop) và các danh mục hệ, khoa, khóa học, ngành, chuyên ngành của các lớp mà người
    ''' dùng được xem. dsID_lop là đoạn SQL người gọi đưa vào (danh sách ID_lop "0,12,15" hoặc câu
    ''' "SELECT ID_lop FROM svLop WHERE ..."), dùng nguyên văn trong IN (...); rỗng là mọi lớp.
    ''' </summary>
    Public Class Lop_BLL
        Private mdsID_lop As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal dsID_lop As String)
            mdsID_lop = If(dsID_lop, "").Trim
        End Sub

        ' Điều kiện giới hạn theo các lớp được xem, cho bảng svLop có bí danh L.
        Private Function DieuKienLop() As String
            If mdsID_lop = "" Then Return ""
            Return " AND L.ID_lop IN (" & mdsID_lop & ")"
        End Function

        Private Const FROM_LOP As String = " FROM svLop L" &
            " LEFT JOIN svHe H ON H.ID_he = L.ID_he" &
            " LEFT JOIN svKhoa K ON K.ID_khoa = L.ID_khoa" &
            " LEFT JOIN svChuyenNganh CN ON CN.ID_chuyen_nganh = L.ID_chuyen_nganh" &
            " LEFT JOIN svNganh N ON N.ID_nganh = IFNULL(NULLIF(L.ID_nganh, 0), CN.ID_nganh)"

        Private Const COT_LOP As String = "SELECT L.ID_lop, L.Ten_lop, L.ID_he, L.ID_khoa, L.Khoa_hoc, L.ID_nganh, L.ID_chuyen_nganh," &
            " L.Nien_khoa, L.ID_dt, L.So_sv, L.Ra_truong, H.Ten_he, H.Ma_he, K.Ten_khoa, K.Ma_khoa, N.Ma_nganh, N.Ten_nganh," &
            " CN.Ma_chuyen_nganh, CN.Chuyen_nganh, CN.Chuyen_nganh AS Ten_chuyen_nganh, CN.Chuyen_nganh_viet_tat"

        ''' <summary>Các lớp đang học (chưa ra trường), xếp theo hệ, khoa, khóa học, chuyên ngành, tên lớp.</summary>
        Public Function Danh_sach_lop_dang_hoc() As DataTable
            Dim dt As DataTable = UDB.SelectTable(COT_LOP & FROM_LOP & " WHERE IFNULL(L.Ra_truong, 0) = 0" & DieuKienLop() &
                                                  " ORDER BY L.ID_he, L.ID_khoa, L.Khoa_hoc, L.ID_chuyen_nganh, L.Ten_lop")
            ' Chon: lớp được đánh dấu trên lưới chọn lớp (màn hình phân lớp).
            dt.Columns.Add("Chon", GetType(Boolean)).DefaultValue = False
            For Each dr As DataRow In dt.Rows
                dr("Chon") = False
            Next
            dt.AcceptChanges()
            Return dt
        End Function

        ''' <summary>Mọi lớp được xem, cả lớp đã ra trường.</summary>
        Public Function Danh_sach_lop() As DataTable
            Return UDB.SelectTable(COT_LOP & FROM_LOP & " WHERE 1 = 1" & DieuKienLop() &
                                   " ORDER BY L.ID_he, L.ID_khoa, L.Khoa_hoc, L.ID_chuyen_nganh, L.Ten_lop")
        End Function

        Public Function Load_Lop_List() As DataTable
            Return Danh_sach_lop()
        End Function

        ''' <summary>ID_lop, Ten_lop của các lớp đang học.</summary>
        Public Function Lop() As DataTable
            Return UDB.SelectTable("SELECT L.ID_lop, L.Ten_lop, L.ID_he, L.ID_khoa, L.Khoa_hoc, L.ID_chuyen_nganh FROM svLop L" &
                                   " WHERE IFNULL(L.Ra_truong, 0) = 0" & DieuKienLop() & " ORDER BY L.Ten_lop")
        End Function

        Public Function He_dao_tao() As DataTable
            Return UDB.SelectTable("SELECT DISTINCT H.ID_he, H.Ten_he, H.Ma_he FROM svHe H INNER JOIN svLop L ON L.ID_he = H.ID_he" &
                                   " WHERE 1 = 1" & DieuKienLop() & " ORDER BY H.Ten_he")
        End Function

        ''' <summary>Các khoa có lớp của hệ ID_he (0 là mọi hệ), with the ID_he asked for: 215 filters this list by the class filter's ID_he.</summary>
        Public Function Khoa(Optional ByVal ID_he As Integer = 0) As DataTable
            Return UDB.SelectTable("SELECT DISTINCT K.ID_khoa, K.Ten_khoa, K.Ma_khoa, @ID_he AS ID_he FROM svKhoa K INNER JOIN svLop L ON L.ID_khoa = K.ID_khoa" &
                                   " WHERE (@ID_he = 0 OR L.ID_he = @ID_he)" & DieuKienLop() & " ORDER BY K.Ten_khoa", "@ID_he", ID_he)
        End Function

        ''' <summary>Các khóa học của lớp đang học: Khoa_hoc và bản sao Khoa_hoc1 để hiển thị.</summary>
        Public Function Khoa_hoc() As DataTable
            Return Khoa_hoc1(0, 0)
        End Function

        Public Function Khoa_hoc1(ByVal ID_he As Integer, ByVal ID_khoa As Integer) As DataTable
            Return UDB.SelectTable("SELECT DISTINCT L.Khoa_hoc, L.Khoa_hoc AS Khoa_hoc1 FROM svLop L" &
                                   " WHERE IFNULL(L.Ra_truong, 0) = 0 AND (@ID_he = 0 OR L.ID_he = @ID_he) AND (@ID_khoa = 0 OR L.ID_khoa = @ID_khoa)" &
                                   DieuKienLop() & " ORDER BY L.Khoa_hoc DESC", "@ID_he", ID_he, "@ID_khoa", ID_khoa)
        End Function

        ''' <summary>Các cặp hệ, khóa học (lọc theo ID_he ở phía người gọi).</summary>
        Public Function Khoa_hoc_By_He() As DataTable
            Return UDB.SelectTable("SELECT DISTINCT L.ID_he, L.Khoa_hoc, L.Khoa_hoc AS Khoa_hoc1 FROM svLop L" &
                                   " WHERE IFNULL(L.Ra_truong, 0) = 0" & DieuKienLop() & " ORDER BY L.ID_he, L.Khoa_hoc DESC")
        End Function

        Public Function Nganh_dao_tao() As DataTable
            Return UDB.SelectTable("SELECT DISTINCT N.ID_nganh, N.Ten_nganh, N.Ma_nganh" & FROM_LOP &
                                   " WHERE N.ID_nganh IS NOT NULL" & DieuKienLop() & " ORDER BY N.Ten_nganh")
        End Function

        ''' <summary>Chuyên ngành của các lớp đang học, kèm hệ/khoa để người gọi lọc (RowFilter).</summary>
        Public Function Chuyen_nganh_dao_tao(Optional ByVal ID_he As Integer = 0, Optional ByVal ID_khoa As Integer = 0, Optional ByVal Khoa_hoc As Integer = 0) As DataTable
            Return UDB.SelectTable("SELECT DISTINCT CN.ID_chuyen_nganh, CN.Chuyen_nganh AS Ten_chuyen_nganh, CN.Chuyen_nganh, CN.Ma_chuyen_nganh," &
                                   " N.ID_nganh, N.Ten_nganh, L.ID_he, L.ID_khoa" & FROM_LOP &
                                   " WHERE CN.ID_chuyen_nganh IS NOT NULL AND IFNULL(L.Ra_truong, 0) = 0" &
                                   " AND (@ID_he = 0 OR L.ID_he = @ID_he) AND (@ID_khoa = 0 OR L.ID_khoa = @ID_khoa) AND (@Khoa_hoc = 0 OR L.Khoa_hoc = @Khoa_hoc)" &
                                   DieuKienLop() & " ORDER BY CN.Chuyen_nganh",
                                   "@ID_he", ID_he, "@ID_khoa", ID_khoa, "@Khoa_hoc", Khoa_hoc)
        End Function

        ''' <summary>Chuyên ngành cho màn hình phân lớp: ID_chuyen_nganh, Chuyen_nganh, rồi hệ/khoa/khóa học để lọc.</summary>
        Public Function Chuyen_nganh_dao_tao_phan_lop() As DataTable
            Return UDB.SelectTable("SELECT DISTINCT CN.ID_chuyen_nganh, CN.Chuyen_nganh, L.ID_he, L.ID_khoa, L.Khoa_hoc" & FROM_LOP &
                                   " WHERE CN.ID_chuyen_nganh IS NOT NULL AND IFNULL(L.Ra_truong, 0) = 0" & DieuKienLop() &
                                   " ORDER BY CN.Chuyen_nganh")
        End Function

        ''' <summary>Các lớp đang học theo hệ, khoa, khóa học, chuyên ngành (0 hoặc rỗng là mọi giá trị).</summary>
        Public Function Lop_hoc(ByVal ID_he As Object, ByVal ID_khoa As Object, ByVal Khoa_hoc As Object, ByVal ID_chuyen_nganh As Object) As DataTable
            Return UDB.SelectTable("SELECT L.ID_lop, L.Ten_lop, L.ID_he, L.ID_khoa, L.Khoa_hoc, L.ID_chuyen_nganh, L.Nien_khoa, L.ID_dt FROM svLop L" &
                                   " WHERE IFNULL(L.Ra_truong, 0) = 0 AND (@ID_he = 0 OR L.ID_he = @ID_he) AND (@ID_khoa = 0 OR L.ID_khoa = @ID_khoa)" &
                                   " AND (@Khoa_hoc = 0 OR L.Khoa_hoc = @Khoa_hoc) AND (@ID_chuyen_nganh = 0 OR L.ID_chuyen_nganh = @ID_chuyen_nganh)" &
                                   DieuKienLop() & " ORDER BY L.Ten_lop",
                                   "@ID_he", So(ID_he), "@ID_khoa", So(ID_khoa), "@Khoa_hoc", So(Khoa_hoc), "@ID_chuyen_nganh", So(ID_chuyen_nganh))
        End Function

        ' Giá trị của combo (có thể Nothing/DBNull/rỗng) thành số, mặc định 0.
        Private Shared Function So(ByVal Gia_tri As Object) As Integer
            If Gia_tri Is Nothing OrElse IsDBNull(Gia_tri) OrElse Not IsNumeric(Gia_tri) Then Return 0
            Return CInt(Gia_tri)
        End Function

        ''' <summary>Các ngành của một hệ, khoa (theo các lớp đã có và các chuyên ngành của ngành).</summary>
        Public Function Load_DanhMucNganh_List(ByVal ID_he As Object, ByVal ID_khoa As Object) As DataTable
            Return UDB.SelectTable("SELECT N.ID_nganh, N.Ten_nganh, N.Ma_nganh, N.ID_khoa FROM svNganh N" &
                                   " WHERE (@ID_khoa = 0 OR IFNULL(N.ID_khoa, 0) IN (0, @ID_khoa))" &
                                   " OR N.ID_nganh IN (SELECT L.ID_nganh FROM svLop L WHERE L.ID_he = @ID_he AND L.ID_khoa = @ID_khoa)" &
                                   " ORDER BY N.Ten_nganh", "@ID_he", So(ID_he), "@ID_khoa", So(ID_khoa))
        End Function

        Public Function Load_DanhMucChuyenNganh_List(ByVal ID_nganh As Object) As DataTable
            Return UDB.SelectTable("SELECT CN.ID_chuyen_nganh, CN.Chuyen_nganh, CN.Ma_chuyen_nganh, CN.ID_nganh FROM svChuyenNganh CN" &
                                   " WHERE (@ID_nganh = 0 OR CN.ID_nganh = @ID_nganh) ORDER BY CN.Chuyen_nganh", "@ID_nganh", So(ID_nganh))
        End Function

        Public Function Insert_Lop(ByVal obj As Global.GarviLin.Entity.Entity.Lop) As Integer
            Return UDB.InsertIdentity("INSERT INTO svLop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_nganh, ID_chuyen_nganh, Nien_khoa, So_sv, ID_dt, Ra_truong)" &
                                      " VALUES (@Ten_lop, @ID_he, @ID_khoa, @Khoa_hoc, @ID_nganh, @ID_chuyen_nganh, @Nien_khoa, @So_sv, @ID_dt, 0)",
                                      "@Ten_lop", obj.Ten_lop, "@ID_he", obj.ID_he, "@ID_khoa", obj.ID_khoa, "@Khoa_hoc", obj.Khoa_hoc,
                                      "@ID_nganh", obj.ID_nganh, "@ID_chuyen_nganh", obj.ID_chuyen_nganh, "@Nien_khoa", obj.Nien_khoa,
                                      "@So_sv", obj.So_sv, "@ID_dt", obj.ID_dt)
        End Function

        Public Function Update_Lop(ByVal obj As Global.GarviLin.Entity.Entity.Lop, ByVal ID_lop As Integer) As Integer
            Return UDB.ExecuteSQL("UPDATE svLop SET Ten_lop = @Ten_lop, ID_he = @ID_he, ID_khoa = @ID_khoa, Khoa_hoc = @Khoa_hoc, ID_nganh = @ID_nganh," &
                                  " ID_chuyen_nganh = @ID_chuyen_nganh, Nien_khoa = @Nien_khoa, So_sv = @So_sv WHERE ID_lop = @ID_lop",
                                  "@Ten_lop", obj.Ten_lop, "@ID_he", obj.ID_he, "@ID_khoa", obj.ID_khoa, "@Khoa_hoc", obj.Khoa_hoc,
                                  "@ID_nganh", obj.ID_nganh, "@ID_chuyen_nganh", obj.ID_chuyen_nganh, "@Nien_khoa", obj.Nien_khoa,
                                  "@So_sv", obj.So_sv, "@ID_lop", ID_lop)
        End Function

        Public Function Delete_svLop(ByVal ID_lop As Integer) As Integer
            Return UDB.ExecuteSQL("DELETE FROM svLop WHERE ID_lop = @ID_lop", "@ID_lop", ID_lop)
        End Function

        ''' <summary>Sĩ số lớp theo số sinh viên trong danh sách lớp.</summary>
        Public Function UpdateSoSVTheoDanhSach(ByVal ID_lop As Integer) As Integer
            Return UDB.ExecuteSQL("UPDATE svLop SET So_sv = (SELECT COUNT(*) FROM svDanhSach D WHERE D.ID_lop = @ID_lop) WHERE ID_lop = @ID_lop",
                                  "@ID_lop", ID_lop)
        End Function

        Public Function Update_Lop_RaTruong(ByVal ID_lop As Integer) As Integer
            Return UDB.ExecuteSQL("UPDATE svLop SET Ra_truong = 1 WHERE ID_lop = @ID_lop", "@ID_lop", ID_lop)
        End Function

        Public Function Update_Lop_VaoTruong(ByVal ID_lop As Integer) As Integer
            Return UDB.ExecuteSQL("UPDATE svLop SET Ra_truong = 0 WHERE ID_lop = @ID_lop", "@ID_lop", ID_lop)
        End Function

        ''' <summary>Đổi hệ đào tạo của các lớp một khóa học; trả về 1 khi có lớp được đổi, 0 khi không.</summary>
        Public Function ChuyenHeDaoTao(ByVal ID_he_cu As Integer, ByVal Khoa_hoc As Integer, ByVal ID_he_moi As Integer) As Integer
            Dim n As Integer = UDB.ExecuteSQL("UPDATE svLop SET ID_he = @ID_he_moi WHERE ID_he = @ID_he_cu AND Khoa_hoc = @Khoa_hoc",
                                              "@ID_he_moi", ID_he_moi, "@ID_he_cu", ID_he_cu, "@Khoa_hoc", Khoa_hoc)
            Return If(n > 0, 1, 0)
        End Function

        ''' <summary>Hồ sơ và lớp hiện tại của một sinh viên.</summary>
        Public Function GetInFoSv(ByVal ID_sv As Integer) As DataTable
            Return UDB.SelectTable("SELECT S.*, L.Ten_lop, L.ID_lop, L.Khoa_hoc, L.Nien_khoa, L.ID_he, L.ID_khoa FROM svHoSoSinhVien S" &
                                   " LEFT JOIN svDanhSach D ON D.ID_sv = S.ID_sv LEFT JOIN svLop L ON L.ID_lop = D.ID_lop" &
                                   " WHERE S.ID_sv = @ID_sv", "@ID_sv", ID_sv)
        End Function
    End Class
End Namespace
