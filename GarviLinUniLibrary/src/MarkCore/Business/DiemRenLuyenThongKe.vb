Namespace Global.GarviLin.MarkCore.Business
    ''' <summary>Thống kê xếp loại rèn luyện theo lớp (bảng, biểu đồ, báo cáo).</summary>
    Public Class DiemRenLuyenThongKe
        Private mID_he As Integer
        Private mXepLoaiRenLuyen As New XepLoaiRenLuyenDanhSach
        Private mxNameChart As New List(Of String)
        Private mdtXepLoaiRenLuyen As New DataTable

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_he As Integer)
            mID_he = ID_he
        End Sub

        ''' <summary>Các mức xếp loại rèn luyện dùng trong thống kê.</summary>
        Public ReadOnly Property XepLoaiRenLuyen() As XepLoaiRenLuyenDanhSach
            Get
                Return mXepLoaiRenLuyen
            End Get
        End Property

        ''' <summary>Tên các lớp (trục X của biểu đồ).</summary>
        Public ReadOnly Property xNameChart() As List(Of String)
            Get
                Return mxNameChart
            End Get
        End Property

        Public ReadOnly Property dtXepLoaiRenLuyen() As DataTable
            Get
                Return mdtXepLoaiRenLuyen
            End Get
        End Property

        Public Property TotalSeconds As Double
        Public Property TotalSeconds_Database As Double
        Public Property TotalSeconds_Process As Double

        ''' <summary>
        ''' Xếp loại rèn luyện của sinh viên đang học theo nhóm. Loai_thong_ke: 0 học kỳ (Hoc_ky, Nam_hoc), 1 năm học
        ''' (trung bình các học kỳ của Nam_hoc), 2 toàn khóa (trung bình mọi học kỳ). Điểm một học kỳ là tổng điểm các
        ''' tiêu chí (tiêu chí trừ điểm lưu số âm) cộng điểm thưởng, trong khoảng 0 đến 100; mức xếp loại là mức có Tu_diem
        ''' lớn nhất không vượt quá điểm (svXepLoaiRenLuyen).
        ''' </summary>
        Public Function ThongKeXepLoaiRenLuyen(ByVal Loai_thong_ke As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Object, ByVal Nhom_theo As Integer) As DataView
            Dim t0 As Date = Date.Now
            mdtXepLoaiRenLuyen = Global.GarviLin.Machine.UDB.SelectTable("SELECT ID_xep_loai, Ma_xep_loai, Xep_loai, Tu_diem, Den_diem FROM svXepLoaiRenLuyen ORDER BY Tu_diem DESC")
            mXepLoaiRenLuyen.Clear()
            For Each r As DataRow In mdtXepLoaiRenLuyen.Rows
                mXepLoaiRenLuyen.Add(New XepLoaiRenLuyenMuc With {.ID_xep_loai = CInt(r("ID_xep_loai")), .Xep_loai = r("Xep_loai").ToString,
                                     .Tu_diem = If(IsDBNull(r("Tu_diem")), 0, CDbl(r("Tu_diem"))), .Den_diem = If(IsDBNull(r("Den_diem")), 0, CDbl(r("Den_diem")))})
            Next
            Dim dtSV As DataTable = ThongKeNhom.SinhVienCuaLop(CStr(objLop.dsID_lop), True)
            Dim args As New List(Of Object)
            Dim sql As String = "SELECT R.ID_sv, R.Hoc_ky, R.Nam_hoc, SUM(R.Diem) AS Diem FROM (" &
                "SELECT ID_sv, Hoc_ky, Nam_hoc, Diem FROM svDiemRenLuyen WHERE Diem IS NOT NULL" &
                " UNION ALL SELECT ID_sv, Hoc_ky, Nam_hoc, Diem FROM svDiemThuongRenLuyen WHERE Diem IS NOT NULL) R WHERE 1=1"
            If Loai_thong_ke = 0 Then
                sql &= " AND R.Hoc_ky=@Hoc_ky AND R.Nam_hoc=@Nam_hoc"
                args.AddRange(New Object() {"@Hoc_ky", Hoc_ky, "@Nam_hoc", (Nam_hoc & "").Trim})
            ElseIf Loai_thong_ke = 1 Then
                sql &= " AND R.Nam_hoc=@Nam_hoc"
                args.AddRange(New Object() {"@Nam_hoc", (Nam_hoc & "").Trim})
            End If
            sql &= " GROUP BY R.ID_sv, R.Hoc_ky, R.Nam_hoc"
            Dim dtDiem As DataTable = Global.GarviLin.Machine.UDB.SelectTable(sql, args.ToArray)
            Dim t1 As Date = Date.Now
            ' Điểm của sinh viên: trung bình điểm các học kỳ đã lấy (một học kỳ: chính điểm đó).
            Dim tong As New Dictionary(Of Integer, Double), so As New Dictionary(Of Integer, Integer)
            For Each r As DataRow In dtDiem.Rows
                If IsDBNull(r("Diem")) Then Continue For
                Dim id As Integer = CInt(r("ID_sv"))
                If Not tong.ContainsKey(id) Then tong(id) = 0 : so(id) = 0
                tong(id) += Math.Max(0, Math.Min(100, CDbl(r("Diem"))))
                so(id) += 1
            Next
            Dim dtDM As New DataTable
            dtDM.Columns.Add("ID_loai", GetType(Integer))
            For i As Integer = 0 To mXepLoaiRenLuyen.Count - 1
                dtDM.Rows.Add(i)
            Next
            Dim kq As DataTable = ThongKeNhom.DungBang(dtSV, Nhom_theo, dtDM, "ID_loai",
                Function(r As DataRow)
                    Dim lst As New List(Of Integer)
                    Dim id As Integer = CInt(r("ID_sv"))
                    If tong.ContainsKey(id) Then
                        Dim d As Double = tong(id) / so(id)
                        For i As Integer = 0 To mXepLoaiRenLuyen.Count - 1
                            If d >= mXepLoaiRenLuyen.XepLoaiRenLuyenChiTiet(i).Tu_diem Then
                                lst.Add(i)
                                Exit For
                            End If
                        Next
                    End If
                    Return lst
                End Function, "Tong_so_sv_XL", "Tong_pt_sv_XL", mxNameChart)
            TotalSeconds_Database = (t1 - t0).TotalSeconds
            TotalSeconds_Process = (Date.Now - t1).TotalSeconds
            TotalSeconds = (Date.Now - t0).TotalSeconds
            Return kq.DefaultView
        End Function

        ''' <summary>Danh sách các mức xếp loại rèn luyện.</summary>
        Public Class XepLoaiRenLuyenDanhSach
            Private mList As New List(Of XepLoaiRenLuyenMuc)

            Public ReadOnly Property Count() As Integer
                Get
                    Return mList.Count
                End Get
            End Property

            Public ReadOnly Property XepLoaiRenLuyenChiTiet(ByVal index As Integer) As XepLoaiRenLuyenMuc
                Get
                    Return mList(index)
                End Get
            End Property

            Public Sub Add(ByVal item As XepLoaiRenLuyenMuc)
                mList.Add(item)
            End Sub

            Public Sub Clear()
                mList.Clear()
            End Sub
        End Class

        ''' <summary>Một mức xếp loại rèn luyện (Xuất sắc, Tốt, ...).</summary>
        Public Class XepLoaiRenLuyenMuc
            Public Property ID_xep_loai As Integer
            Public Property Xep_loai As String
            Public Property Tu_diem As Double
            Public Property Den_diem As Double
        End Class
    End Class
End Namespace
