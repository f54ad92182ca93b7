Namespace Global.GarviLin.BLL.Business
    ''' <summary>Điểm thưởng rèn luyện.</summary>
    Public Class DiemThuongRenLuyen_BLL
        Private mID_lops As String
        Private mHoc_ky As Integer
        Private mNam_hoc As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_lops As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String)
            mID_lops = ID_lops
            mHoc_ky = Hoc_ky
            mNam_hoc = Nam_hoc
        End Sub

        Public Function Load_DiemThuongRenLuyen() As DataTable
            ' Sinh viên đang học của các lớp, kèm điểm thưởng học kỳ mHoc_ky năm học mNam_hoc (trống khi chưa có). Diem là chữ,
            ' như người dùng gõ (dấu thập phân của máy): màn hình tự kiểm tra điểm gõ vào có phải là số không.
            Dim dt As DataTable = GarviLin.Machine.UDB.SelectTable("SELECT V.ID_sv, V.Ma_sv, V.Ho_ten, V.Ngay_sinh, V.Ten_lop," &
                " CONCAT(IFNULL(V.Ten, ''), ' ', IFNULL(V.Ho, '')) AS Hoten_order, @Hoc_ky AS Hoc_ky, @Nam_hoc AS Nam_hoc," &
                " REPLACE(CAST(T.Diem AS CHAR), '.', @Dau) AS Diem, T.Ly_do, T.Locked + 0 AS Locked" &
                " FROM v_svHoSoSinhVien V LEFT JOIN svDiemThuongRenLuyen T ON T.ID_sv = V.ID_sv AND T.Hoc_ky = @Hoc_ky AND T.Nam_hoc = @Nam_hoc" &
                " WHERE V.Dang_hoc = 1 AND V.ID_lop IN (" & If(If(mID_lops, "").Trim = "", "0", mID_lops) & ")" &
                " ORDER BY V.Ten_lop, V.Ten, V.Ho, V.Ngay_sinh",
                "@Hoc_ky", mHoc_ky, "@Nam_hoc", If(mNam_hoc, "").Trim, "@Dau", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
            ' Các dòng như đã đọc (Unchanged): màn hình chỉ lưu các dòng người dùng sửa.
            dt.AcceptChanges()
            Return dt
        End Function

        Public Function Load_DiemThuongRenLuyen(ByVal dv As DataView, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataView
            ' Giữ các dòng của học kỳ, năm học đã chọn.
            dv.RowFilter = "Hoc_ky = " & Hoc_ky.ToString & " AND Nam_hoc = '" & If(Nam_hoc, "").Trim.Replace("'", "''") & "'"
            Return dv
        End Function

        Public Function CheckExist_svDiemThuongRenLuyen(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Boolean
            Return CInt(GarviLin.Machine.UDB.ExecuteScalar("SELECT COUNT(*) FROM svDiemThuongRenLuyen WHERE ID_sv = @ID_sv AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc",
                "@ID_sv", ID_sv, "@Hoc_ky", Hoc_ky, "@Nam_hoc", If(Nam_hoc, "").Trim)) > 0
        End Function

        Public Function Insert_DiemThuongRenLuyen(ByVal obj As GarviLin.Entity.Entity.DiemThuongRenLuyen) As Integer
            Return GarviLin.Machine.UDB.InsertIdentity("INSERT INTO svDiemThuongRenLuyen (ID_sv, Hoc_ky, Nam_hoc, Diem, Ly_do) VALUES (@ID_sv, @Hoc_ky, @Nam_hoc, @Diem, @Ly_do)",
                "@ID_sv", obj.ID_sv, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", If(obj.Nam_hoc, "").Trim, "@Diem", obj.Diem, "@Ly_do", If(obj.Ly_do, ""))
        End Function

        Public Function Update_DiemThuongRenLuyen(ByVal obj As GarviLin.Entity.Entity.DiemThuongRenLuyen) As Integer
            Return GarviLin.Machine.UDB.ExecuteSQL("UPDATE svDiemThuongRenLuyen SET Diem = @Diem, Ly_do = @Ly_do WHERE ID_sv = @ID_sv AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc",
                "@Diem", obj.Diem, "@Ly_do", If(obj.Ly_do, ""), "@ID_sv", obj.ID_sv, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", If(obj.Nam_hoc, "").Trim)
        End Function

        Public Function Delete_DiemThuongRenLuyen(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Integer
            Return GarviLin.Machine.UDB.ExecuteSQL("DELETE FROM svDiemThuongRenLuyen WHERE ID_sv = @ID_sv AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc",
                "@ID_sv", ID_sv, "@Hoc_ky", Hoc_ky, "@Nam_hoc", If(Nam_hoc, "").Trim)
        End Function
    End Class
End Namespace
