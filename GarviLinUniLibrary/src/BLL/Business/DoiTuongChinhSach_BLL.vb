Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Đối tượng chính sách của sinh viên theo học kỳ (svDoiTuongChinhSach).</summary>
    Public Class DoiTuongChinhSach_BLL
        ''' <summary>
        ''' Comma-separated class IDs that DieuKienLop pastes into an IN (...) list; when it is
        ''' Nothing or blank, neither query filters by class.
        ''' </summary>
        Private mID_lops As String
        ''' <summary>
        ''' Stays 0 unless the three-argument constructor sets it; together with mNam_hoc it decides
        ''' which join DanhSachDoiTuongChinhSach builds.
        ''' </summary>
        Private mHoc_ky As Integer
        Private mNam_hoc As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_lops As String)
            mID_lops = ID_lops
        End Sub

        Public Sub New(ByVal ID_lops As String, ByVal Hoc_ky As String, ByVal Nam_hoc As String)
            mID_lops = ID_lops
            ' Val reads the leading number of the text, so "2" gives 2 and "" or non-numeric text
            ' gives 0, which counts as no semester.
            mHoc_ky = Val(Hoc_ky)
            mNam_hoc = Nam_hoc
        End Sub

        ''' <summary>
        ''' Uses the policy group stored on the student profile, not the per-semester table; NULLIF
        ''' turns a stored 0 into NULL, and the LEFT JOIN keeps students with no group, whose Ma_dt
        ''' and Ten_dt come back NULL.
        ''' </summary>
        Public Function DanhSachChuaCoDoiTuongChinhSach(ByVal dtSinhVien As DataTable) As DataView
            ' Mọi sinh viên của danh sách, kèm đối tượng chính sách ghi trong hồ sơ (ID_dt, Ma_dt, Ten_dt).
            Dim dt As DataTable = UDB.SelectTable("SELECT V.ID_sv, V.Ma_sv, V.Ho_ten, V.Ho, V.Ten, V.Ngay_sinh, V.Gioi_tinh, V.ID_lop, V.Ten_lop, " & _
                "NULLIF(V.ID_dt, 0) AS ID_dt, D.Ma_dt, D.Ten_dt, D.Phan_tram_mien_giam " & _
                "FROM v_svHoSoSinhVien V LEFT JOIN svDoiTuong D ON D.ID_dt = V.ID_dt " & _
                "WHERE V.ID_sv IN (" & DanhSachID(dtSinhVien) & ")" & DieuKienLop() & " ORDER BY V.Ten_lop, V.Ten, V.Ho")
            ' The grid receives a view over a table whose first column is the Chon flag, with
            ' every row Unchanged.
            Return ThemCotChon(dt).DefaultView
        End Function

        Public Function DanhSachDoiTuongChinhSach(ByVal dtSinhVien As DataTable) As DataView
            ' Sinh viên của danh sách với đối tượng chính sách theo học kỳ (khi có học kỳ, năm học) hay mọi học kỳ;
            ' sinh viên chưa có đối tượng trong học kỳ có Ma_dt rỗng.
            Dim sql As String = "SELECT V.ID_sv, V.Ma_sv, V.Ho_ten, V.Ho, V.Ten, V.Ngay_sinh, V.Gioi_tinh, V.ID_lop, V.Ten_lop, V.Ten_khoa, V.Ten_he, V.Khoa_hoc, " & _
                "CS.ID_dt, CS.ID_dt AS ID_doi_tuong_chinh_sach, CS.Hoc_ky, CS.Nam_hoc, CS.So_QD, D.Ma_dt, D.Ten_dt, D.Phan_tram_mien_giam " & _
                "FROM v_svHoSoSinhVien V "
            Dim args As New List(Of Object)
            ' Setting either value picks the per-semester join, and both are then matched exactly;
            ' for example, Hoc_ky 2 with Nam_hoc "" matches only rows stored with an empty
            ' Nam_hoc.
            If mHoc_ky > 0 OrElse If(mNam_hoc, "") <> "" Then
                sql &= "LEFT JOIN svDoiTuongChinhSach CS ON CS.ID_sv = V.ID_sv AND CS.Hoc_ky = @Hoc_ky AND CS.Nam_hoc = @Nam_hoc "
                ' Parameters are passed as flat name and value pairs, and the list stays empty
                ' when the join needs none.
                args.AddRange(New Object() {"@Hoc_ky", mHoc_ky, "@Nam_hoc", mNam_hoc})
            Else
                ' With no semester, a student with rows in three semesters gives three rows, and a
                ' student with none gives one row with NULL policy columns.
                sql &= "LEFT JOIN svDoiTuongChinhSach CS ON CS.ID_sv = V.ID_sv "
            End If
            ' Sorting last by CS.Nam_hoc and CS.Hoc_ky lists each student's semesters in order.
            sql &= "LEFT JOIN svDoiTuong D ON D.ID_dt = CS.ID_dt " & _
                "WHERE V.ID_sv IN (" & DanhSachID(dtSinhVien) & ")" & DieuKienLop() & " ORDER BY V.Ten_lop, V.Ten, V.Ho, CS.Nam_hoc, CS.Hoc_ky"
            Return ThemCotChon(UDB.SelectTable(sql, args.ToArray)).DefaultView
        End Function

        Public Function CheckExist_svDoiTuongChinhSach_HocKy(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Boolean
            ' Nam_hoc is compared as given, without trimming, so it must have the same form that
            ' Insert_DoiTuongChinhSach stored.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDoiTuongChinhSach WHERE ID_sv = @ID_sv AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc", _
                                          "@ID_sv", ID_sv, "@Hoc_ky", Hoc_ky, "@Nam_hoc", Nam_hoc)) > 0
        End Function

        Public Function Insert_DoiTuongChinhSach(ByVal obj As GarviLin.Entity.Entity.DoiTuongChinhSach) As Integer
            ' Update and Delete find a row by the same three values: ID_sv, Hoc_ky and Nam_hoc.
            Return UDB.ExecuteSQL("INSERT INTO svDoiTuongChinhSach (ID_sv, Hoc_ky, Nam_hoc, ID_dt, So_QD) VALUES (@ID_sv, @Hoc_ky, @Nam_hoc, @ID_dt, @So_QD)", _
                                  "@ID_sv", obj.ID_sv, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", obj.Nam_hoc, "@ID_dt", obj.ID_dt, "@So_QD", obj.So_QD)
        End Function

        Public Function Update_DoiTuongChinhSach(ByVal obj As GarviLin.Entity.Entity.DoiTuongChinhSach) As Integer
            Return UDB.ExecuteSQL("UPDATE svDoiTuongChinhSach SET ID_dt = @ID_dt, So_QD = @So_QD WHERE ID_sv = @ID_sv AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc", _
                                  "@ID_dt", obj.ID_dt, "@So_QD", obj.So_QD, "@ID_sv", obj.ID_sv, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", obj.Nam_hoc)
        End Function

        Public Function Update_DoiTuongChinhSach_So_QD(ByVal obj As GarviLin.Entity.Entity.DoiTuongChinhSach) As Integer
            ' Changes only the decision number and leaves ID_dt as it is.
            Return UDB.ExecuteSQL("UPDATE svDoiTuongChinhSach SET So_QD = @So_QD WHERE ID_sv = @ID_sv AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc", _
                                  "@So_QD", obj.So_QD, "@ID_sv", obj.ID_sv, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", obj.Nam_hoc)
        End Function

        Public Function Delete_DoiTuongChinhSach(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Integer
            Return UDB.ExecuteSQL("DELETE FROM svDoiTuongChinhSach WHERE ID_sv = @ID_sv AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc", _
                                  "@ID_sv", ID_sv, "@Hoc_ky", Hoc_ky, "@Nam_hoc", Nam_hoc)
        End Function
        ' Các lớp được xem (đoạn SQL của người gọi) thành điều kiện trên V.ID_lop.
        Private Function DieuKienLop() As String
            ' No classes given means no class condition, so every student from dtSinhVien is kept
            ' whatever their class.
            If If(mID_lops, "").Trim = "" Then Return ""
            Return " AND V.ID_lop IN (" & mID_lops & ")"
        End Function

        ' Các ID_sv của bảng sinh viên thành danh sách số cho IN (...).
        Friend Shared Function DanhSachID(ByVal dtSinhVien As DataTable) As String
            Dim ds As New List(Of String)
            If dtSinhVien IsNot Nothing AndAlso dtSinhVien.Columns.Contains("ID_sv") Then
                For Each r As DataRow In dtSinhVien.Rows
                    ' Deleted rows are skipped because reading their values throws, and DBNull IDs
                    ' are skipped too; CLng turns each ID into plain digits.
                    If r.RowState <> DataRowState.Deleted AndAlso Not IsDBNull(r("ID_sv")) Then ds.Add(CLng(r("ID_sv")).ToString)
                Next
            End If
            ' An empty or missing student table becomes "0", so the IN (...) list is still valid
            ' SQL.
            If ds.Count = 0 Then ds.Add("0")
            Return String.Join(",", ds)
        End Function

        ' Thêm cột Chon (đánh dấu trên lưới), mặc định False.
        Friend Shared Function ThemCotChon(ByVal dt As DataTable) As DataTable
            ' Columns.Add throws if the table already has a Chon column, so it must be given a
            ' freshly queried table.
            Dim c As DataColumn = dt.Columns.Add("Chon", GetType(Boolean))
            c.DefaultValue = False
            For Each r As DataRow In dt.Rows
                r("Chon") = False
            Next
            ' Moves Chon to the first column, where the grid shows the tick box.
            c.SetOrdinal(0)
            ' Accepting changes makes setting Chon on every row leave no Modified rows.
            dt.AcceptChanges()
            Return dt
        End Function
    End Class
End Namespace
