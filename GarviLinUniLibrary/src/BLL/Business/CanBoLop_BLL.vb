Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Cán bộ lớp (svCanBoLop).</summary>
    Public Class CanBoLop_BLL
        ''' <summary>
        ''' Caller's class-ID fragment, pasted as is inside "V.ID_lop IN (...)" by
        ''' Load_CanBoLop_List. It must be a comma-separated list or a SELECT of ID_lop. An empty
        ''' value means no class filter.
        ''' </summary>
        Private mID_lops As String = ""
        ''' <summary>
        ''' Same as mID_lops, but it limits Load_CanBoLop_List to these ID_sv values. It stays ""
        ''' unless the two-argument constructor is used.
        ''' </summary>
        Private mID_svs As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_lops As String)
            ' Nothing becomes "" so that the Trim checks in Load_CanBoLop_List never meet a null.
            mID_lops = If(ID_lops, "")
        End Sub

        Public Sub New(ByVal ID_lops As String, ByVal ID_svs As String)
            ' Both fragments are coerced from Nothing to "" for the same reason as the
            ' one-argument constructor.
            mID_lops = If(ID_lops, "")
            mID_svs = If(ID_svs, "")
        End Sub

        ''' <summary>
        ''' The triple (ID_sv, Nam_bat_dau, ID_chuc_danh) is the row key that Update_CanBoLop and
        ''' Delete_CanBoLop match on. A count above 0 means inserting the same triple again would
        ''' duplicate that row.
        ''' </summary>
        Public Function CheckExist_svCanBoLop(ByVal ID_sv As Integer, ByVal Nam_bat_dau As Integer, ByVal ID_chuc_danh As Integer) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svCanBoLop WHERE ID_sv = @ID_sv AND Nam_bat_dau = @Nam AND ID_chuc_danh = @ID_chuc_danh",
                                          "@ID_sv", ID_sv, "@Nam", Nam_bat_dau, "@ID_chuc_danh", ID_chuc_danh)) > 0
        End Function

        ''' <summary>
        ''' A null Chuc_danh_kiem or Ghi_chu_can_bo_lop is stored as an empty string. The result is
        ''' whatever UDB.ExecuteSQL returns.
        ''' </summary>
        Public Function Insert_CanBoLop(ByVal obj As Global.GarviLin.Entity.Entity.CanBoLop) As Integer
            Return UDB.ExecuteSQL("INSERT INTO svCanBoLop (ID_sv, ID_chuc_danh, Nam_bat_dau, Nam_ket_thuc, Chuc_danh_kiem, Ghi_chu_can_bo_lop)" &
                                  " VALUES (@ID_sv, @ID_chuc_danh, @Nam_bat_dau, @Nam_ket_thuc, @Chuc_danh_kiem, @Ghi_chu)",
                                  "@ID_sv", obj.ID_sv, "@ID_chuc_danh", obj.ID_chuc_danh, "@Nam_bat_dau", obj.Nam_bat_dau, "@Nam_ket_thuc", obj.Nam_ket_thuc,
                                  "@Chuc_danh_kiem", If(obj.Chuc_danh_kiem, ""), "@Ghi_chu", If(obj.Ghi_chu_can_bo_lop, ""))
        End Function

        ''' <summary>
        ''' The row is found by its old key (ID_sv, old Nam_bat_dau, old title). The SET clause may
        ''' move both the title and the start year. The new title comes from the ID_chuc_danh
        ''' argument, not obj.ID_chuc_danh, and the student from the ID_sv argument.
        ''' </summary>
        Public Function Update_CanBoLop(ByVal obj As Global.GarviLin.Entity.Entity.CanBoLop, ByVal ID_sv As Integer, ByVal Nam_bat_dau As Integer, ByVal ID_chuc_danh_cu As Integer, ByVal ID_chuc_danh As Integer) As Integer
            ' ID_chuc_danh_cu 0 (sinh viên chưa có chức danh trên lưới) là dòng mang chức danh mới.
            If ID_chuc_danh_cu <= 0 Then ID_chuc_danh_cu = ID_chuc_danh
            ' Example: ID_chuc_danh_cu = 0 and ID_chuc_danh = 5 make the WHERE clause match
            ' ID_chuc_danh = 5. The row that already carries the new title is then rewritten.
            Return UDB.ExecuteSQL("UPDATE svCanBoLop SET ID_chuc_danh = @ID_chuc_danh, Nam_bat_dau = @Nam_bat_dau_moi, Nam_ket_thuc = @Nam_ket_thuc," &
                                  " Chuc_danh_kiem = @Chuc_danh_kiem, Ghi_chu_can_bo_lop = @Ghi_chu" &
                                  " WHERE ID_sv = @ID_sv AND Nam_bat_dau = @Nam_bat_dau AND ID_chuc_danh = @ID_chuc_danh_cu",
                                  "@ID_chuc_danh", ID_chuc_danh, "@Nam_bat_dau_moi", obj.Nam_bat_dau, "@Nam_ket_thuc", obj.Nam_ket_thuc,
                                  "@Chuc_danh_kiem", If(obj.Chuc_danh_kiem, ""), "@Ghi_chu", If(obj.Ghi_chu_can_bo_lop, ""),
                                  "@ID_sv", ID_sv, "@Nam_bat_dau", Nam_bat_dau, "@ID_chuc_danh_cu", ID_chuc_danh_cu)
        End Function

        Public Function Delete_CanBoLop(ByVal ID_sv As Integer, ByVal Nam_bat_dau As Integer, ByVal ID_chuc_danh As Integer) As Integer
            ' Deletes by the same three-column key that CheckExist_svCanBoLop tests.
            Return UDB.ExecuteSQL("DELETE FROM svCanBoLop WHERE ID_sv = @ID_sv AND Nam_bat_dau = @Nam AND ID_chuc_danh = @ID_chuc_danh",
                                  "@ID_sv", ID_sv, "@Nam", Nam_bat_dau, "@ID_chuc_danh", ID_chuc_danh)
        End Function

        Public Function Load_CanBoLop_List() As DataTable
            ' Cán bộ của các lớp (mID_lops, đoạn SQL của người gọi); mID_svs giới hạn ở các sinh viên đó.
            ' Cùng các cột, cùng thứ tự với DanhSachSinhVien_BLL.Danh_sach_sinh_vien_can_bo.
            Dim sql As String = "SELECT V.ID_sv, V.Ma_sv, V.Ho_ten, V.Ngay_sinh, V.ID_lop, V.Ten_lop, C.ID_chuc_danh, CD.Chuc_danh, C.Chuc_danh_kiem," &
                                " C.Nam_bat_dau, C.Nam_ket_thuc, C.Ghi_chu_can_bo_lop, V.Dienthoai_canhan AS DienThoai_CaNhan" &
                                " FROM svCanBoLop C INNER JOIN v_svHoSoSinhVien V ON V.ID_sv = C.ID_sv AND V.Dang_hoc = 1" &
                                " LEFT JOIN svChucDanh CD ON CD.ID_chuc_danh = C.ID_chuc_danh WHERE 1 = 1"
            ' The query ends in "WHERE 1 = 1", so each optional filter can start with AND.
            ' Example: mID_lops = "3,7" appends " AND V.ID_lop IN (3,7)".
            If mID_lops.Trim <> "" Then sql &= " AND V.ID_lop IN (" & mID_lops & ")"
            If mID_svs.Trim <> "" Then sql &= " AND V.ID_sv IN (" & mID_svs & ")"
            ' Rows are sorted by class, then given name, then family name, then start year and
            ' title. A student's terms are therefore grouped in order.
            Dim dt As DataTable = UDB.SelectTable(sql & " ORDER BY V.Ten_lop, V.Ten, V.Ho, C.Nam_bat_dau, C.ID_chuc_danh")
            ' The Chon tick column is added after loading, because the query does not return it.
            Dim c As DataColumn = dt.Columns.Add("Chon", GetType(Boolean))
            c.DefaultValue = False
            For Each dr As DataRow In dt.Rows
                dr("Chon") = False
            Next
            ' Moving Chon to ordinal 0 makes it the first column of the grid.
            c.SetOrdinal(0)
            ' AcceptChanges makes the False values just written count as original data, not
            ' pending edits.
            dt.AcceptChanges()
            Return dt
        End Function

    End Class
End Namespace
