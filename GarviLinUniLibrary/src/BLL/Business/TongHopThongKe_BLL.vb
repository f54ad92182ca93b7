Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Thống kê biến động sinh viên và sĩ số của các lớp.</summary>
    Public Class TongHopThongKe_BLL

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Biến động sinh viên của từng lớp: tổng số đã vào lớp, đang học, đã thôi học, nữ, và số sinh viên
        ''' được khen thưởng / bị kỷ luật trong học kỳ, năm học (0 / "" : mọi kỳ). Tu_khoa, Den_khoa: khoảng khóa học (0: không giới hạn).
        ''' </summary>
        Public Function ThongKe_BienDong_SinhVien_NEW(ByVal dsID_lop As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Tu_khoa As Integer, ByVal Den_khoa As Integer) As DataTable
            Dim args As New List(Of Object)
            ' The alias "Q" matches the alias of the reward and discipline tables inside both
            ' EXISTS subqueries, so the term filter is pasted into each of them. Its parameters go
            ' into args once, but both subqueries use the same names. With Hoc_ky = 0 and a blank
            ' Nam_hoc the filter is empty, so a reward or a penalty in any term counts.
            Dim kyKT As String = DieuKienKy("Q", Hoc_ky, Nam_hoc, args)
            ' Because the joins start from the class and are LEFT JOINs, a class with no students
            ' still gives one row: COUNT(D.ID_sv) is 0 and every CASE falls to ELSE 0. The reward
            ' and discipline counts use EXISTS, so a student with three rewards adds 1, not 3.
            ' Only students with Active = 1 are counted in those two columns.
            Dim sql As String = "SELECT L.ID_lop, H.Ten_he, K.Ten_khoa, L.Khoa_hoc, N.Ten_nganh, CN.Chuyen_nganh, L.Ten_lop, L.Nien_khoa," &
                " COUNT(D.ID_sv) AS Tong_so_sv," &
                " SUM(CASE WHEN D.Active=1 THEN 1 ELSE 0 END) AS So_sv_dang_hoc," &
                " SUM(CASE WHEN D.Active=0 THEN 1 ELSE 0 END) AS So_sv_thoi_hoc," &
                " SUM(CASE WHEN D.Active=1 AND S.ID_gioi_tinh=1 THEN 1 ELSE 0 END) AS So_sv_nu," &
                " SUM(CASE WHEN D.Active=1 AND EXISTS (SELECT 1 FROM svKhenThuongSinhVien KS INNER JOIN svKhenThuong Q ON Q.ID_khen_thuong=KS.ID_khen_thuong WHERE KS.ID_sv=D.ID_sv" & kyKT & ") THEN 1 ELSE 0 END) AS So_sv_khen_thuong," &
                " SUM(CASE WHEN D.Active=1 AND EXISTS (SELECT 1 FROM svKyLuatSinhVien KS INNER JOIN svKyLuat Q ON Q.ID_ky_luat=KS.ID_ky_luat WHERE KS.ID_sv=D.ID_sv" & kyKT & ") THEN 1 ELSE 0 END) AS So_sv_ky_luat" &
                TuLopNhom(dsID_lop, Tu_khoa, Den_khoa, args) &
                " GROUP BY L.ID_lop, H.Ten_he, K.Ten_khoa, L.Khoa_hoc, N.Ten_nganh, CN.Chuyen_nganh, L.Ten_lop, L.Nien_khoa" &
                " ORDER BY H.Ten_he, L.Khoa_hoc, K.Ten_khoa, L.Ten_lop"
            ' One row per class that passed the filters in TuLopNhom, sorted by system, course
            ' year, faculty, then class name.
            Return UDB.SelectTable(sql, args.ToArray)
        End Function

        ''' <summary>Sĩ số từng lớp (đang học, nam, nữ, đã thôi học), theo khoảng khóa học.</summary>
        Public Function ThongKe_Siso(ByVal dsID_lop As String, ByVal Nam_hoc As String, ByVal Tu_khoa As Integer, ByVal Den_khoa As Integer) As DataTable
            Dim args As New List(Of Object)
            ' The query groups by L.ID_lop, so So_lop is 1 on each row, and adding it up over the
            ' rows gives the number of classes.
            Dim sql As String = "SELECT L.ID_lop, H.Ten_he, K.Ten_khoa, L.Khoa_hoc, N.Ten_nganh, CN.Chuyen_nganh, L.Ten_lop, L.Nien_khoa, COUNT(DISTINCT L.ID_lop) AS So_lop," &
                SiSoCot() & TuLopNhom(dsID_lop, Tu_khoa, Den_khoa, args) &
                " GROUP BY L.ID_lop, H.Ten_he, K.Ten_khoa, L.Khoa_hoc, N.Ten_nganh, CN.Chuyen_nganh, L.Ten_lop, L.Nien_khoa" &
                " ORDER BY H.Ten_he, K.Ten_khoa, N.Ten_nganh, L.Khoa_hoc, L.Ten_lop"
            ' Nam_hoc takes no part in the query, so the counts are the same for any school year.
            ' ThemNamHoc only writes the year into the result.
            Dim dt As DataTable = UDB.SelectTable(sql, args.ToArray)
            ThemNamHoc(dt, Nam_hoc)
            Return dt
        End Function

        ''' <summary>Sĩ số theo hệ đào tạo: số lớp, đang học, nam, nữ, đã thôi học.</summary>
        Public Function ThongKe_Siso_TheoHe(ByVal dsID_lop As String, ByVal Nam_hoc As String, ByVal Tu_khoa As Integer, ByVal Den_khoa As Integer) As DataTable
            Dim args As New List(Of Object)
            ' One class joined to its students repeats once per student, so DISTINCT is needed to
            ' count classes. For example, two classes of 30 and 25 students give 55 joined rows,
            ' but So_lop = 2.
            Dim sql As String = "SELECT L.ID_he, H.Ten_he, COUNT(DISTINCT L.ID_lop) AS So_lop," &
                SiSoCot() & TuLopNhom(dsID_lop, Tu_khoa, Den_khoa, args) &
                " GROUP BY L.ID_he, H.Ten_he ORDER BY H.Ten_he"
            Dim dt As DataTable = UDB.SelectTable(sql, args.ToArray)
            ThemNamHoc(dt, Nam_hoc)
            Return dt
        End Function

        ''' <summary>
        ''' This column list is shared by both head-count reports and relies on the S and D aliases
        ''' from TuLopNhom. ID_gioi_tinh 0 counts as male and 1 as female. An active student with
        ''' any other or a null value counts in Si_so but in neither gender column. A class with no
        ''' students has D.Active null, so it adds to none of the four columns.
        ''' </summary>
        Private Shared Function SiSoCot() As String
            Return " SUM(CASE WHEN D.Active=1 THEN 1 ELSE 0 END) AS Si_so," &
                " SUM(CASE WHEN D.Active=1 AND S.ID_gioi_tinh=0 THEN 1 ELSE 0 END) AS So_sv_nam," &
                " SUM(CASE WHEN D.Active=1 AND S.ID_gioi_tinh=1 THEN 1 ELSE 0 END) AS So_sv_nu," &
                " SUM(CASE WHEN D.Active=0 THEN 1 ELSE 0 END) AS So_sv_thoi_hoc"
        End Function

        ''' <summary>Phần FROM ... WHERE chung: lớp (L) chưa ra trường trong danh sách, sinh viên của lớp (D, S), tên hệ, khoa, ngành.</summary>
        Private Shared Function TuLopNhom(ByVal dsID_lop As String, ByVal Tu_khoa As Integer, ByVal Den_khoa As Integer, ByVal args As List(Of Object)) As String
            ' svLop is the base table and every join is LEFT, so classes without students, system,
            ' faculty or specialization are kept. The major comes from the class's own ID_nganh
            ' when it is positive, and otherwise from its specialization. Graduated classes
            ' (Ra_truong <> 0) are always left out.
            Dim s As String = " FROM svLop L" &
                " LEFT JOIN svDanhSach D ON D.ID_lop=L.ID_lop" &
                " LEFT JOIN svHoSoSinhVien S ON S.ID_sv=D.ID_sv" &
                " LEFT JOIN svHe H ON H.ID_he=L.ID_he" &
                " LEFT JOIN svKhoa K ON K.ID_khoa=L.ID_khoa" &
                " LEFT JOIN svChuyenNganh CN ON CN.ID_chuyen_nganh=L.ID_chuyen_nganh" &
                " LEFT JOIN svNganh N ON N.ID_nganh=CASE WHEN L.ID_nganh>0 THEN L.ID_nganh ELSE CN.ID_nganh END" &
                " WHERE L.Ra_truong=0"
            ' args receives alternating parameter names and values, appended after anything the
            ' caller already put there.
            Dim lst As New List(Of String)
            ' Appending "" turns Nothing into an empty string. Blank, non-numeric, zero and
            ' negative entries are skipped. For example, "12, x,0,7" gives @l0 = 12 and @l1 = 7,
            ' and adds " AND L.ID_lop IN (@l0,@l1)".
            For Each x As String In (dsID_lop & "").Split(","c)
                Dim id As Integer
                If Integer.TryParse(x.Trim, id) AndAlso id > 0 Then
                    ' The name is taken from lst.Count before the add, so the names run @l0, @l1,
                    ' … and never repeat.
                    lst.Add("@l" & lst.Count.ToString)
                    args.Add(lst(lst.Count - 1)) : args.Add(id)
                End If
            Next
            If lst.Count > 0 Then
                s &= " AND L.ID_lop IN (" & String.Join(",", lst.ToArray) & ")"
            Else
                ' With no valid class ID the query returns no rows, not every class.
                s &= " AND 1=0"
            End If
            ' A value of 0 or less puts no lower bound on the course year. Den_khoa below works
            ' the same way for the upper bound.
            If Tu_khoa > 0 Then
                s &= " AND L.Khoa_hoc>=@Tu_khoa"
                args.Add("@Tu_khoa") : args.Add(Tu_khoa)
            End If
            If Den_khoa > 0 Then
                s &= " AND L.Khoa_hoc<=@Den_khoa"
                args.Add("@Den_khoa") : args.Add(Den_khoa)
            End If
            Return s
        End Function

        ''' <summary>
        ''' BiDanh is the alias of the table being filtered. Each piece starts with AND because it
        ''' is appended to an existing WHERE. The method returns "" when neither a term nor a year
        ''' is given.
        ''' </summary>
        Private Shared Function DieuKienKy(ByVal BiDanh As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal args As List(Of Object)) As String
            Dim s As String = ""
            If Hoc_ky > 0 Then
                s &= " AND " & BiDanh & ".Hoc_ky=@Hoc_ky"
                args.Add("@Hoc_ky") : args.Add(Hoc_ky)
            End If
            ' A Nothing or all-blank year counts as no year filter. The value stored as a
            ' parameter is trimmed.
            If (Nam_hoc & "").Trim <> "" Then
                s &= " AND " & BiDanh & ".Nam_hoc=@Nam_hoc"
                args.Add("@Nam_hoc") : args.Add(Nam_hoc.Trim)
            End If
            Return s
        End Function

        ''' <summary>Cột Nam_hoc (năm học đang thống kê) cho báo cáo.</summary>
        Private Shared Sub ThemNamHoc(ByVal dt As DataTable, ByVal Nam_hoc As String)
            ' The column is added only when the query did not return one, and every row gets the
            ' same year. Nothing is written as "".
            If Not dt.Columns.Contains("Nam_hoc") Then dt.Columns.Add("Nam_hoc", GetType(String))
            For Each r As DataRow In dt.Rows
                r("Nam_hoc") = Nam_hoc & ""
            Next
            ' AcceptChanges marks the filled rows as unchanged, so the added values do not show up
            ' as pending edits.
            dt.AcceptChanges()
        End Sub
    End Class
End Namespace
