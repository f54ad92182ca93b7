Namespace Global.GarviLin.BLL.Business
    ''' <summary>Điểm rèn luyện: nhập, khoá, tổng hợp và phân loại.</summary>
    Public Class DiemRenLuyen_BLL
        Private mID_lops As String
        Private mHoc_ky As Integer
        Private mNam_hoc As String
        Private mTong_hop As Boolean

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_lops As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Tong_hop As Boolean)
            mID_lops = ID_lops
            mHoc_ky = Hoc_ky
            mNam_hoc = Nam_hoc
            mTong_hop = Tong_hop
        End Sub

        Public Function Load_DiemRenLuyen() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_DiemRenLuyen(ByVal dv As DataView, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_loai_rl As Integer, ByVal ID_cap_rl As Integer) As DataView
            Throw New NotImplementedException()
        End Function

        Public Function Load_DiemLoaiRenLuyen(ByVal ID_loai_rl As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function CheckExist_svDiemRenLuyen(ByVal obj As GarviLin.Entity.Entity.DiemRenLuyen) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_DiemRenLuyen(ByVal obj As GarviLin.Entity.Entity.DiemRenLuyen) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_DiemRenLuyen(ByVal obj As GarviLin.Entity.Entity.DiemRenLuyen) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_DiemRenLuyen(ByVal ID_diem_rl As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_DiemLock(ByVal ID_diem_rl As Integer, ByVal Lock As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function CheckExist_DiemRenLuyenExcel(ByVal obj As GarviLin.Entity.Entity.DiemRenLuyen) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Update_DiemRenLuyenExcel(ByVal obj As GarviLin.Entity.Entity.DiemRenLuyen) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_DiemRenLuyenExcel_Diem(ByVal obj As GarviLin.Entity.Entity.DiemRenLuyen) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_DiemRenLuyenExcel_GhiChu(ByVal obj As GarviLin.Entity.Entity.DiemRenLuyen) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function TongHop_DiemRenLuyenKy(ByVal dtSinhVien As DataTable, ByVal Muc_xu_ly_ky_luat As Double, ByVal Hoc_ky As Integer, ByVal TBCRL_lam_tron As Integer, ByVal dtKyLuat As DataTable, ByVal Xep_loai As Integer) As DataTable
            Return TongHop_DiemRenLuyen(dtSinhVien, mHoc_ky, mNam_hoc, TBCRL_lam_tron)
        End Function

        Public Function TongHop_DiemRenLuyenNam(ByVal dtSinhVien As DataTable) As DataTable
            Return TongHop_DiemRenLuyen(dtSinhVien, 0, mNam_hoc, 2)
        End Function

        Public Function TongHop_DiemRenLuyenKhoa(ByVal dtSinhVien As DataTable, ByVal ID_he As Integer, ByVal dtXepLoai As DataTable, ByVal Ky As Boolean) As DataTable
            Return TongHop_DiemRenLuyen(dtSinhVien, 0, "", 2)
        End Function

        Public Function get_TongHopPhanLoaiKetQuaDiem(ByVal dv As DataView) As String
            Throw New NotImplementedException()
        End Function

        Public Function PhanLoaiRenLuyen_TongHop(ByVal dt As DataTable) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Xep_loai() As DataTable
            Throw New NotImplementedException()
        End Function

        ''' <summary>
        ''' Bảng sinh viên dtSinhVien thêm Tong_diem_rl (tổng điểm rèn luyện học kỳ; năm học hoặc toàn khóa khi Hoc_ky = 0:
        ''' trung bình các học kỳ có điểm), Xep_loai_rl và ID_xep_loai_rl. Điểm các mục Diem_tru được trừ; tổng trong [0, 100].
        ''' </summary>
        Private Function TongHop_DiemRenLuyen(ByVal dtSinhVien As DataTable, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Lam_tron As Integer) As DataTable
            Dim kq As DataTable = dtSinhVien.Copy()
            If Not kq.Columns.Contains("Tong_diem_rl") Then kq.Columns.Add("Tong_diem_rl", GetType(Double))
            If Not kq.Columns.Contains("Xep_loai_rl") Then kq.Columns.Add("Xep_loai_rl", GetType(String))
            If Not kq.Columns.Contains("ID_xep_loai_rl") Then kq.Columns.Add("ID_xep_loai_rl", GetType(Integer))
            Dim sql As String = "SELECT d.ID_sv, d.Hoc_ky, d.Nam_hoc, SUM(CASE WHEN IFNULL(l.Diem_tru, 0) = 1 THEN -d.Diem ELSE d.Diem END) AS Tong " &
                "FROM svDiemRenLuyen d LEFT JOIN svLoaiRenLuyen l ON l.ID_loai_rl = d.ID_loai_rl WHERE 1 = 1"
            If Nam_hoc IsNot Nothing AndAlso Nam_hoc <> "" Then sql &= " AND d.Nam_hoc = @Nam_hoc"
            If Hoc_ky > 0 Then sql &= " AND d.Hoc_ky = @Hoc_ky"
            sql &= " GROUP BY d.ID_sv, d.Hoc_ky, d.Nam_hoc"
            Dim dtDiem As DataTable = GarviLin.Machine.UDB.SelectTable(sql, "@Nam_hoc", If(Nam_hoc, ""), "@Hoc_ky", Hoc_ky)
            Dim tong As New Dictionary(Of Integer, Double)
            Dim soKy As New Dictionary(Of Integer, Integer)
            For Each r As DataRow In dtDiem.Rows
                Dim id As Integer = CInt(r("ID_sv"))
                Dim d As Double = Math.Max(0, Math.Min(100, CDbl(r("Tong"))))
                If Not tong.ContainsKey(id) Then
                    tong(id) = 0
                    soKy(id) = 0
                End If
                tong(id) += d
                soKy(id) += 1
            Next
            Dim dtXepLoai As DataTable = GarviLin.Machine.UDB.SelectTable("SELECT ID_xep_loai, Xep_loai, Tu_diem FROM svXepLoaiRenLuyen ORDER BY Tu_diem DESC")
            If dtXepLoai.Rows.Count = 0 Then
                dtXepLoai.Rows.Add(1, "Xuất sắc", 90) : dtXepLoai.Rows.Add(2, "Tốt", 80) : dtXepLoai.Rows.Add(3, "Khá", 65)
                dtXepLoai.Rows.Add(4, "Trung bình", 50) : dtXepLoai.Rows.Add(5, "Yếu", 35) : dtXepLoai.Rows.Add(6, "Kém", 0)
            End If
            For Each r As DataRow In kq.Rows
                If r.RowState = DataRowState.Deleted Then Continue For
                Dim id As Integer = CInt(r("ID_sv"))
                Dim diem As Double = 0
                If tong.ContainsKey(id) Then diem = Math.Round(tong(id) / soKy(id), Math.Max(0, Lam_tron))
                r("Tong_diem_rl") = diem
                r("Xep_loai_rl") = DBNull.Value
                r("ID_xep_loai_rl") = DBNull.Value
                Dim muc As Double = Double.MinValue
                For Each x As DataRow In dtXepLoai.Rows
                    If Not IsDBNull(x("Tu_diem")) AndAlso diem >= CDbl(x("Tu_diem")) AndAlso CDbl(x("Tu_diem")) > muc Then
                        muc = CDbl(x("Tu_diem"))
                        r("Xep_loai_rl") = x("Xep_loai")
                        r("ID_xep_loai_rl") = x("ID_xep_loai")
                    End If
                Next
            Next
            kq.AcceptChanges()
            Return kq
        End Function
    End Class
End Namespace
