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
            ' Sinh viên các lớp (mỗi điểm đã nhập trong học kỳ một dòng; sinh viên chưa có điểm một dòng, ID_diem_rl = 0).
            Dim sql As String = "SELECT V.ID_sv, V.Ma_sv, V.Ho_ten, V.Ngay_sinh, V.Ten_lop, V.ID_lop," &
                " CONCAT(IFNULL(V.Ten, ''), ' ', IFNULL(V.Ho, '')) AS Hoten_order," &
                " CAST(IFNULL(R.ID_diem_rl, 0) AS SIGNED) AS ID_diem_rl, CAST(IFNULL(R.ID_loai_rl, 0) AS SIGNED) AS ID_loai_rl," &
                " @Hoc_ky AS Hoc_ky, @Nam_hoc AS Nam_hoc, R.Diem, IFNULL(R.Ghi_chu, '') AS Ghi_chu, CAST(IFNULL(R.Locked, 0) AS SIGNED) AS Locked" &
                " FROM v_svHoSoSinhVien V LEFT JOIN svDiemRenLuyen R ON R.ID_sv = V.ID_sv AND R.Hoc_ky = @Hoc_ky AND R.Nam_hoc = @Nam_hoc" &
                " WHERE V.ID_lop IN (" & If(If(mID_lops, "").Trim = "", "0", mID_lops) & ")"
            If Not mTong_hop Then sql &= " AND V.Dang_hoc = 1"
            sql &= " ORDER BY V.Ten_lop, V.Ten, V.Ho, V.Ngay_sinh"
            Dim dt As DataTable = GarviLin.Machine.UDB.SelectTable(sql, "@Hoc_ky", mHoc_ky, "@Nam_hoc", If(mNam_hoc, "").Trim)
            ' Các dòng như đã đọc (Unchanged): màn hình chỉ ghi tên các dòng người dùng sửa.
            dt.AcceptChanges()
            Return dt
        End Function

        Public Function Load_DiemRenLuyen(ByVal dv As DataView, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_loai_rl As Integer, ByVal ID_cap_rl As Integer) As DataView
            ' Một dòng cho mỗi sinh viên của dv: điểm tiêu chí ID_loai_rl của học kỳ nếu đã nhập, nếu chưa thì ID_diem_rl = 0 và
            ' Diem trống. ID_cap_rl (cấp đánh giá) không phân biệt điểm đã lưu: mỗi tiêu chí một điểm.
            Dim dt As DataTable = dv.Table.Clone()
            Dim daCo As New Dictionary(Of Integer, DataRow)
            For Each drv As DataRowView In dv
                Dim r As DataRow = drv.Row
                Dim ID_sv As Integer = CInt(r("ID_sv"))
                Dim dung As Boolean = CInt(r("ID_loai_rl")) = ID_loai_rl AndAlso CInt(r("ID_diem_rl")) <> 0 AndAlso
                    r("Hoc_ky").ToString = Hoc_ky.ToString AndAlso r("Nam_hoc").ToString.Trim = If(Nam_hoc, "").Trim
                If daCo.ContainsKey(ID_sv) Then
                    If dung Then daCo(ID_sv).ItemArray = r.ItemArray
                    Continue For
                End If
                Dim n As DataRow = dt.Rows.Add(r.ItemArray)
                If Not dung Then
                    n("ID_diem_rl") = 0
                    n("ID_loai_rl") = ID_loai_rl
                    n("Diem") = DBNull.Value
                    n("Ghi_chu") = ""
                    n("Locked") = 0
                End If
                daCo(ID_sv) = n
            Next
            dt.AcceptChanges()
            Return dt.DefaultView
        End Function

        Public Function Load_DiemLoaiRenLuyen(ByVal ID_loai_rl As Integer) As Integer
            Dim v As Object = GarviLin.Machine.UDB.ExecuteScalar("SELECT Diem_toi_da FROM svLoaiRenLuyen WHERE ID_loai_rl = @ID_loai_rl", "@ID_loai_rl", ID_loai_rl)
            If v Is Nothing OrElse IsDBNull(v) Then Return 0
            Return CInt(v)
        End Function

        Public Function CheckExist_svDiemRenLuyen(ByVal obj As GarviLin.Entity.Entity.DiemRenLuyen) As Boolean
            If obj.ID_diem_rl > 0 Then
                Return CInt(GarviLin.Machine.UDB.ExecuteScalar("SELECT COUNT(*) FROM svDiemRenLuyen WHERE ID_diem_rl = @ID_diem_rl", "@ID_diem_rl", obj.ID_diem_rl)) > 0
            End If
            Return CheckExist_DiemRenLuyenExcel(obj)
        End Function

        Public Function Insert_DiemRenLuyen(ByVal obj As GarviLin.Entity.Entity.DiemRenLuyen) As Integer
            Return GarviLin.Machine.UDB.InsertIdentity("INSERT INTO svDiemRenLuyen (ID_sv, Hoc_ky, Nam_hoc, ID_loai_rl, Diem, Ghi_chu, Locked)" &
                " VALUES (@ID_sv, @Hoc_ky, @Nam_hoc, @ID_loai_rl, @Diem, @Ghi_chu, 0)",
                "@ID_sv", obj.ID_sv, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", If(obj.Nam_hoc, "").Trim, "@ID_loai_rl", obj.ID_loai_rl,
                "@Diem", obj.Diem, "@Ghi_chu", If(obj.Ghi_chu, ""))
        End Function

        Public Function Update_DiemRenLuyen(ByVal obj As GarviLin.Entity.Entity.DiemRenLuyen) As Integer
            If obj.ID_diem_rl > 0 Then
                Return GarviLin.Machine.UDB.ExecuteSQL("UPDATE svDiemRenLuyen SET Diem = @Diem, Ghi_chu = @Ghi_chu WHERE ID_diem_rl = @ID_diem_rl",
                    "@Diem", obj.Diem, "@Ghi_chu", If(obj.Ghi_chu, ""), "@ID_diem_rl", obj.ID_diem_rl)
            End If
            Return Update_DiemRenLuyenExcel(obj)
        End Function

        Public Function Delete_DiemRenLuyen(ByVal ID_diem_rl As Integer) As Integer
            Return GarviLin.Machine.UDB.ExecuteSQL("DELETE FROM svDiemRenLuyen WHERE ID_diem_rl = @ID_diem_rl", "@ID_diem_rl", ID_diem_rl)
        End Function

        Public Function Update_DiemLock(ByVal ID_diem_rl As Integer, ByVal Lock As Integer) As Integer
            Return GarviLin.Machine.UDB.ExecuteSQL("UPDATE svDiemRenLuyen SET Locked = @Locked WHERE ID_diem_rl = @ID_diem_rl", "@Locked", Lock, "@ID_diem_rl", ID_diem_rl)
        End Function

        Public Function CheckExist_DiemRenLuyenExcel(ByVal obj As GarviLin.Entity.Entity.DiemRenLuyen) As Boolean
            ' Điểm của sinh viên theo tiêu chí trong học kỳ đã có chưa.
            Return CInt(GarviLin.Machine.UDB.ExecuteScalar("SELECT COUNT(*) FROM svDiemRenLuyen" & " WHERE ID_sv = @ID_sv AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc AND ID_loai_rl = @ID_loai_rl",
                "@ID_sv", obj.ID_sv, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", If(obj.Nam_hoc, "").Trim, "@ID_loai_rl", obj.ID_loai_rl)) > 0
        End Function

        Public Function Update_DiemRenLuyenExcel(ByVal obj As GarviLin.Entity.Entity.DiemRenLuyen) As Integer
            ' Điểm đã khoá không đổi.
            Return GarviLin.Machine.UDB.ExecuteSQL("UPDATE svDiemRenLuyen SET Diem = @Diem, Ghi_chu = @Ghi_chu" & " WHERE ID_sv = @ID_sv AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc AND ID_loai_rl = @ID_loai_rl" & " AND Locked = 0",
                "@Diem", obj.Diem, "@Ghi_chu", If(obj.Ghi_chu, ""), "@ID_sv", obj.ID_sv, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", If(obj.Nam_hoc, "").Trim, "@ID_loai_rl", obj.ID_loai_rl)
        End Function

        Public Function Update_DiemRenLuyenExcel_Diem(ByVal obj As GarviLin.Entity.Entity.DiemRenLuyen) As Integer
            Return GarviLin.Machine.UDB.ExecuteSQL("UPDATE svDiemRenLuyen SET Diem = @Diem" & " WHERE ID_sv = @ID_sv AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc AND ID_loai_rl = @ID_loai_rl" & " AND Locked = 0",
                "@Diem", obj.Diem, "@ID_sv", obj.ID_sv, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", If(obj.Nam_hoc, "").Trim, "@ID_loai_rl", obj.ID_loai_rl)
        End Function

        Public Function Update_DiemRenLuyenExcel_GhiChu(ByVal obj As GarviLin.Entity.Entity.DiemRenLuyen) As Integer
            Return GarviLin.Machine.UDB.ExecuteSQL("UPDATE svDiemRenLuyen SET Ghi_chu = @Ghi_chu" & " WHERE ID_sv = @ID_sv AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc AND ID_loai_rl = @ID_loai_rl" & " AND Locked = 0",
                "@Ghi_chu", If(obj.Ghi_chu, ""), "@ID_sv", obj.ID_sv, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", If(obj.Nam_hoc, "").Trim, "@ID_loai_rl", obj.ID_loai_rl)
        End Function

        Public Function TongHop_DiemRenLuyenKy(ByVal dtSinhVien As DataTable, ByVal Muc_xu_ly_ky_luat As Double, ByVal Hoc_ky As Integer, ByVal TBCRL_lam_tron As Integer, ByVal dtKyLuat As DataTable, ByVal Xep_loai As Integer) As DataTable
            ' Tổng điểm, xếp loại và kỷ luật học kỳ mHoc_ky năm học mNam_hoc của các sinh viên dtSinhVien (các lớp mID_lops);
            ' sinh viên chưa có điểm có Tong_diem_rl = 0.
            Dim cls As New GarviLin.MarkCore.Business.DiemRenLuyenTongHop()
            cls.QuyChe.TBCRL_lam_tron = TBCRL_lam_tron
            cls.TongHopDiemRenLuyenHocKy(dtSinhVien, LopCuaDanhSach(), mHoc_ky, mNam_hoc)
            Return DienDiemTrong(dtSinhVien)
        End Function

        Public Function TongHop_DiemRenLuyenNam(ByVal dtSinhVien As DataTable) As DataTable
            ' Điểm năm học mNam_hoc (trung bình các học kỳ) của các sinh viên dtSinhVien; chưa có điểm thì 0.
            Dim cls As New GarviLin.MarkCore.Business.DiemRenLuyenTongHop()
            cls.TongHopDiemRenLuyenNam(dtSinhVien, LopCuaDanhSach(), mNam_hoc)
            Return DienDiemTrong(dtSinhVien)
        End Function

        Public Function TongHop_DiemRenLuyenKhoa(ByVal dtSinhVien As DataTable, ByVal ID_he As Integer, ByVal dtXepLoai As DataTable, ByVal Ky As Boolean) As DataTable
            ' Điểm toàn khóa (trung bình các năm, hoặc các kỳ khi Ky) của các sinh viên dtSinhVien; chưa có điểm thì 0.
            Dim cls As New GarviLin.MarkCore.Business.DiemRenLuyenTongHop(ID_he, "")
            Dim dtNam As DataTable = Nothing
            cls.TongHopDiemRenLuyenToanKhoa(dtSinhVien, LopCuaDanhSach(), Ky, dtNam)
            ' Một bảng riêng: người gọi lọc bảng này theo từng sinh viên mà danh sách của mình vẫn đủ.
            Return DienDiemTrong(dtSinhVien).Copy
        End Function

        Public Function get_TongHopPhanLoaiKetQuaDiem(ByVal dv As DataView) As String
            ' "Tổng số: n. Xuất sắc: a (x%); Tốt: b (y%); ..." theo các mức của svXepLoaiRenLuyen, từ cột Xep_loai của dv.
            Dim dtPhanLoai As DataTable = PhanLoaiRenLuyen_TongHop(dv.ToTable())
            Dim s As String = "Tổng số: " & dv.Count.ToString & ". "
            Dim ds As New List(Of String)
            For Each r As DataRow In dtPhanLoai.Rows
                ds.Add(r("Xep_loai").ToString & ": " & r("So_luong").ToString & " (" & r("Ty_le").ToString & "%)")
            Next
            Return s & String.Join("; ", ds)
        End Function

        Public Function PhanLoaiRenLuyen_TongHop(ByVal dt As DataTable) As DataTable
            ' Số sinh viên và tỷ lệ (%) mỗi mức xếp loại rèn luyện (cột Xep_loai của dt): STT, ID_xep_loai, Xep_loai, So_luong, Ty_le.
            Dim kq As New DataTable
            kq.Columns.Add("STT", GetType(Integer))
            kq.Columns.Add("ID_xep_loai", GetType(Integer))
            kq.Columns.Add("Xep_loai", GetType(String))
            kq.Columns.Add("So_luong", GetType(Integer))
            kq.Columns.Add("Ty_le", GetType(Double))
            Dim Tong As Integer = dt.Rows.Count
            Dim stt As Integer = 0
            For Each x As DataRow In Xep_loai().Rows
                Dim n As Integer = 0
                If dt.Columns.Contains("Xep_loai") Then
                    For Each r As DataRow In dt.Rows
                        If r.RowState <> DataRowState.Deleted AndAlso r("Xep_loai").ToString.Trim.ToUpper = x("Xep_loai").ToString.Trim.ToUpper Then n += 1
                    Next
                End If
                stt += 1
                kq.Rows.Add(stt, CInt(x("ID_xep_loai")), x("Xep_loai").ToString, n, If(Tong = 0, 0, Math.Round(n * 100.0 / Tong, 2)))
            Next
            Return kq
        End Function

        Public Function Xep_loai() As DataTable
            Return GarviLin.MarkCore.Business.DiemRenLuyenTongHop.Load_XepLoai()
        End Function

        ' Các lớp của lần tổng hợp (mID_lops) cho bộ tổng hợp điểm rèn luyện.
        Private Function LopCuaDanhSach() As GarviLin.MarkCore.Entity.Lop
            Dim objLop As New GarviLin.MarkCore.Entity.Lop
            objLop.dsID_lop = If(mID_lops, "")
            Return objLop
        End Function

        ' Tong_diem_rl trống (chưa có điểm) thành 0, để các phép quy đổi của người gọi dùng được.
        Private Shared Function DienDiemTrong(ByVal dt As DataTable) As DataTable
            For Each r As DataRow In dt.Rows
                If IsDBNull(r("Tong_diem_rl")) Then r("Tong_diem_rl") = 0
            Next
            Return dt
        End Function
    End Class
End Namespace
