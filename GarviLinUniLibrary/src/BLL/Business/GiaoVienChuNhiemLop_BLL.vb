Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Giáo viên chủ nhiệm lớp (svGiaoVienChuNhiemLop, một dòng mỗi lớp).</summary>
    Public Class GiaoVienChuNhiemLop_BLL
        ''' <summary>
        ''' Comma-separated class IDs; when it is blank or Nothing, every class in svLop is listed.
        ''' </summary>
        Private mID_lops As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_lops As String)
            mID_lops = ID_lops
        End Sub

        ''' <summary>Các lớp được xem, kèm giáo viên chủ nhiệm (rỗng khi chưa có).</summary>
        Public Function GiaoVienChuNhiemLop() As DataTable
            ' Gives one row per class, even a class with no homeroom row, because of the LEFT
            ' JOIN. So_sv counts only Active = 1 list rows, and the IFNULLs turn a missing
            ' teacher, phone or note into "".
            Dim sql As String = "SELECT L.ID_lop, L.Ten_lop, L.Nien_khoa, L.Khoa_hoc, K.Ten_khoa, CN.Chuyen_nganh, H.Ten_he, " & _
                "(SELECT COUNT(*) FROM svDanhSach D WHERE D.ID_lop = L.ID_lop AND D.Active = 1) AS So_sv, " & _
                "IFNULL(G.Giao_vien_chu_nhiem, '') AS Giao_vien_chu_nhiem, IFNULL(G.So_dien_thoai, '') AS So_dien_thoai, " & _
                "IFNULL(G.Ghi_chu_chu_nhiem, '') AS Ghi_chu_chu_nhiem " & _
                "FROM svLop L LEFT JOIN svKhoa K ON K.ID_khoa = L.ID_khoa LEFT JOIN svChuyenNganh CN ON CN.ID_chuyen_nganh = L.ID_chuyen_nganh " & _
                "LEFT JOIN svHe H ON H.ID_he = L.ID_he LEFT JOIN svGiaoVienChuNhiemLop G ON G.ID_lop = L.ID_lop WHERE 1=1"
            ' WHERE 1=1 lets this optional filter start with AND.
            If If(mID_lops, "").Trim <> "" Then sql &= " AND L.ID_lop IN (" & mID_lops & ")"
            ' Lists the newest Khoa_hoc first, then classes by name.
            Return UDB.SelectTable(sql & " ORDER BY L.Khoa_hoc DESC, L.Ten_lop")
        End Function

        Public Function CheckExit_GiaoVienChuNhiem(ByVal ID_lop As Integer) As Boolean
            ' Checks by ID_lop, the same key Update_GiaoVienGiaoVienChuNhiemLop uses to find its
            ' row.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svGiaoVienChuNhiemLop WHERE ID_lop = @ID_lop", "@ID_lop", ID_lop)) > 0
        End Function

        Public Function Insert_GiaoVienChuNhiemLop(ByVal obj As Global.GarviLin.Entity.Entity.GiaoVienChuNhiemLop) As Integer
            Return UDB.ExecuteSQL("INSERT INTO svGiaoVienChuNhiemLop (ID_lop, Giao_vien_chu_nhiem, So_dien_thoai, Ghi_chu_chu_nhiem) " & _
                                  "VALUES (@ID_lop, @Giao_vien_chu_nhiem, @So_dien_thoai, @Ghi_chu_chu_nhiem)", _
                                  "@ID_lop", obj.ID_lop, "@Giao_vien_chu_nhiem", obj.Giao_vien_chu_nhiem, _
                                  "@So_dien_thoai", obj.So_dien_thoai, "@Ghi_chu_chu_nhiem", obj.Ghi_chu_chu_nhiem)
        End Function

        ''' <summary>
        ''' The row is chosen by the ID_lop argument; obj.ID_lop is not read here.
        ''' </summary>
        Public Function Update_GiaoVienGiaoVienChuNhiemLop(ByVal obj As Global.GarviLin.Entity.Entity.GiaoVienChuNhiemLop, ByVal ID_lop As Integer) As Integer
            Return UDB.ExecuteSQL("UPDATE svGiaoVienChuNhiemLop SET Giao_vien_chu_nhiem = @Giao_vien_chu_nhiem, So_dien_thoai = @So_dien_thoai, " & _
                                  "Ghi_chu_chu_nhiem = @Ghi_chu_chu_nhiem WHERE ID_lop = @ID_lop", _
                                  "@Giao_vien_chu_nhiem", obj.Giao_vien_chu_nhiem, "@So_dien_thoai", obj.So_dien_thoai, _
                                  "@Ghi_chu_chu_nhiem", obj.Ghi_chu_chu_nhiem, "@ID_lop", ID_lop)
        End Function

        ''' <summary>Mã dòng chủ nhiệm của lớp (0 khi lớp chưa có giáo viên chủ nhiệm).</summary>
        Public Function Load_GiaoVienChuNhiemLop_ID_lop(ByVal ID_lop As Integer) As Integer
            ' A row with a NULL or empty teacher name is treated as no teacher, and ExecuteScalar
            ' gives Nothing when no row matches; both cases return 0.
            Dim id As Object = UDB.ExecuteScalar("SELECT ID_gvcn FROM svGiaoVienChuNhiemLop WHERE ID_lop = @ID_lop AND IFNULL(Giao_vien_chu_nhiem, '') <> ''", "@ID_lop", ID_lop)
            If id Is Nothing OrElse IsDBNull(id) Then Return 0
            Return CInt(id)
        End Function
    End Class
End Namespace
