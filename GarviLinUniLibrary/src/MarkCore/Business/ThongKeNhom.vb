Imports GarviLin.Machine

Namespace Global.GarviLin.MarkCore.Business
    ''' <summary>
    ''' Phần chung của các thống kê theo nhóm: lọc sinh viên theo danh sách lớp, đặt tên nhóm
    ''' (lớp, khóa học, khoa, ngành, chuyên ngành, hệ...) và dựng bảng kết quả
    ''' Ten_lop, Tong_so_sv, {Tien_to_so}1..n, {Tien_to_pt}1..n, Ngay_tong_hop, Ghi_chu.
    ''' </summary>
    Friend Module ThongKeNhom

        ''' <summary>Điều kiện "Cot IN (@l0,@l1,...)" từ danh sách ID_lop dạng "0,12,15"; thêm tham số vào args.</summary>
        Public Function DieuKienLop(ByVal Cot As String, ByVal dsID_lop As String, ByVal args As List(Of Object)) As String
            Dim lst As New List(Of String)
            For Each s As String In (dsID_lop & "").Split(","c)
                Dim id As Integer
                If Integer.TryParse(s.Trim, id) AndAlso id > 0 Then
                    Dim ten As String = "@l" & lst.Count.ToString
                    lst.Add(ten)
                    args.Add(ten)
                    args.Add(id)
                End If
            Next
            If lst.Count = 0 Then Return "1=0"
            Return Cot & " IN (" & String.Join(",", lst.ToArray) & ")"
        End Function

        ''' <summary>Sinh viên của các lớp (từ v_svHoSoSinhVien); Chi_dang_hoc: chỉ sinh viên đang học.</summary>
        Public Function SinhVienCuaLop(ByVal dsID_lop As String, ByVal Chi_dang_hoc As Boolean) As DataTable
            Dim args As New List(Of Object)
            Dim sql As String = "SELECT * FROM v_svHoSoSinhVien WHERE " & DieuKienLop("ID_lop", dsID_lop, args)
            If Chi_dang_hoc Then sql &= " AND Dang_hoc=1"
            sql &= " ORDER BY Khoa_hoc, Ten_lop, Ten, Ho"
            Return UDB.SelectTable(sql, args.ToArray)
        End Function

        ''' <summary>Tên nhóm của một sinh viên theo chỉ số nhóm (0 lớp, 1 khóa học, 2 khoa, 3 ngành, 4 chuyên ngành, 5 hệ, 6 khóa-ngành, 7 khóa-khoa, 8 khóa-chuyên ngành, khác: toàn trường).</summary>
        Public Function TenNhom(ByVal r As DataRow, ByVal Nhom As Integer) As String
            Select Case Nhom
                Case 0 : Return r("Ten_lop").ToString
                Case 1 : Return "Khóa " & r("Khoa_hoc").ToString
                Case 2 : Return r("Ten_khoa").ToString
                Case 3 : Return r("Ten_nganh").ToString
                Case 4 : Return r("Chuyen_nganh").ToString
                Case 5 : Return r("Ten_he").ToString
                Case 6 : Return "Khóa " & r("Khoa_hoc").ToString & " - " & r("Ten_nganh").ToString
                Case 7 : Return "Khóa " & r("Khoa_hoc").ToString & " - " & r("Ten_khoa").ToString
                Case 8 : Return "Khóa " & r("Khoa_hoc").ToString & " - " & r("Chuyen_nganh").ToString
                Case Else : Return "Toàn trường"
            End Select
        End Function

        ''' <summary>
        ''' Dựng bảng thống kê: mỗi nhóm một dòng (theo thứ tự gặp trong dtSV), mỗi mục của dtDM một cặp
        ''' cột số lượng / phần trăm. LoaiCuaSV(ID_sv) cho các ID mục (cột khóa KhoaDM của dtDM) của sinh viên;
        ''' một sinh viên được đếm một lần cho mỗi mục.
        ''' </summary>
        Public Function DungBang(ByVal dtSV As DataTable, ByVal Nhom As Integer, ByVal dtDM As DataTable, ByVal KhoaDM As String,
                                 ByVal LoaiCuaSV As Func(Of DataRow, IEnumerable(Of Integer)), ByVal TienToSo As String, ByVal TienToPt As String,
                                 ByVal xName As List(Of String)) As DataTable
            Dim kq As New DataTable("ThongKe")
            kq.Columns.Add("Ten_lop", GetType(String))
            kq.Columns.Add("Tong_so_sv", GetType(Integer))
            ' Mỗi mục một cặp cột liền nhau (số lượng, %), để tiêu đề tên mục gộp trên cả hai.
            For i As Integer = 1 To dtDM.Rows.Count
                kq.Columns.Add(TienToSo & i.ToString, GetType(Integer))
                kq.Columns.Add(TienToPt & i.ToString, GetType(Double))
            Next
            kq.Columns.Add("Ngay_tong_hop", GetType(String))
            kq.Columns.Add("Ghi_chu", GetType(String))

            Dim viTri As New Dictionary(Of Integer, Integer)
            For i As Integer = 0 To dtDM.Rows.Count - 1
                viTri(CInt(dtDM.Rows(i)(KhoaDM))) = i
            Next
            Dim dongNhom As New Dictionary(Of String, DataRow)
            Dim daDem As New HashSet(Of String)
            Dim ngay As String = Date.Now.ToString("dd/MM/yyyy")
            xName.Clear()
            For Each r As DataRow In dtSV.Rows
                Dim ten As String = TenNhom(r, Nhom)
                Dim dr As DataRow = Nothing
                If Not dongNhom.TryGetValue(ten, dr) Then
                    dr = kq.NewRow
                    dr("Ten_lop") = ten
                    dr("Tong_so_sv") = 0
                    For i As Integer = 1 To dtDM.Rows.Count
                        dr(TienToSo & i.ToString) = 0
                        dr(TienToPt & i.ToString) = 0.0
                    Next
                    dr("Ngay_tong_hop") = ngay
                    dr("Ghi_chu") = ""
                    kq.Rows.Add(dr)
                    dongNhom(ten) = dr
                    xName.Add(ten)
                End If
                ' Một sinh viên ở một nhóm chỉ được đếm một lần.
                If Not daDem.Add(ten & "|" & r("ID_sv").ToString) Then Continue For
                dr("Tong_so_sv") = CInt(dr("Tong_so_sv")) + 1
                Dim cacLoai As New HashSet(Of Integer)(LoaiCuaSV(r))
                For Each idLoai As Integer In cacLoai
                    Dim k As Integer
                    If viTri.TryGetValue(idLoai, k) Then
                        dr(TienToSo & (k + 1).ToString) = CInt(dr(TienToSo & (k + 1).ToString)) + 1
                    End If
                Next
            Next
            For Each dr As DataRow In kq.Rows
                Dim tong As Integer = CInt(dr("Tong_so_sv"))
                For i As Integer = 1 To dtDM.Rows.Count
                    If tong > 0 Then dr(TienToPt & i.ToString) = Math.Round(CInt(dr(TienToSo & i.ToString)) * 100.0 / tong, 2)
                Next
            Next
            kq.AcceptChanges()
            Return kq
        End Function

        ''' <summary>Điều kiện học kỳ / năm học trên bảng quyết định (bí danh Q); bỏ qua khi không chọn.</summary>
        Public Function DieuKienKy(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal args As List(Of Object)) As String
            Dim s As String = ""
            If Hoc_ky > 0 Then
                s &= " AND Q.Hoc_ky=@Hoc_ky"
                args.Add("@Hoc_ky") : args.Add(Hoc_ky)
            End If
            If (Nam_hoc & "").Trim <> "" Then
                s &= " AND Q.Nam_hoc=@Nam_hoc"
                args.Add("@Nam_hoc") : args.Add(Nam_hoc.Trim)
            End If
            Return s
        End Function

        ''' <summary>ID_sv → danh sách ID mục, từ bảng hai cột ID_sv, ID_loai.</summary>
        Public Function NhomTheoSV(ByVal dt As DataTable) As Dictionary(Of Integer, List(Of Integer))
            Dim d As New Dictionary(Of Integer, List(Of Integer))
            For Each r As DataRow In dt.Rows
                If IsDBNull(r("ID_loai")) Then Continue For
                Dim id As Integer = CInt(r("ID_sv"))
                If Not d.ContainsKey(id) Then d(id) = New List(Of Integer)
                d(id).Add(CInt(r("ID_loai")))
            Next
            Return d
        End Function
    End Module
End Namespace
