Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Danh sách sinh viên hưởng học bổng, trợ cấp theo học kỳ (svDanhSachTroCap).</summary>
    Public Class DanhSachTroCap_BLL
        Public Sub New()
        End Sub

        ''' <summary>Sinh viên của các lớp có trong danh sách trợ cấp của học kỳ, năm học.</summary>
        Public Function DanhSach_TroCap(ByVal Hoc_ky As String, ByVal Nam_hoc As String, ByVal ID_lops As String) As DataTable
            ' The INNER JOIN to v_svHoSoSinhVien drops allowance rows whose ID_sv has no profile
            ' in the view, while the LEFT JOIN keeps rows whose ID_dt_hb has no scholarship group,
            ' leaving Ma_dt_hb and Ten_dt_hb null.
            Dim sql As String = "SELECT TC.ID_sv, TC.Hoc_ky, TC.Nam_hoc, TC.ID_dt_hb, TC.Sotien_trocap, TC.Phantram_trocap, TC.Ghi_chu, " & _
                "HB.Ma_dt_hb, HB.Ten_dt_hb, V.Ma_sv, V.Ho_ten, V.Ho, V.Ten, V.Ngay_sinh, V.Gioi_tinh, V.ID_lop, V.Ten_lop, V.Chuyen_nganh, V.Ten_khoa, V.Ten_he, V.Khoa_hoc " & _
                "FROM svDanhSachTroCap TC INNER JOIN v_svHoSoSinhVien V ON V.ID_sv = TC.ID_sv " & _
                "LEFT JOIN svDoiTuongHocBong HB ON HB.ID_dt_hb = TC.ID_dt_hb " & _
                "WHERE TC.Hoc_ky = @Hoc_ky AND TC.Nam_hoc = @Nam_hoc AND V.ID_lop IS NOT NULL"
            ' ID_lops is spliced as text into IN (...), so it must already be a comma-separated
            ' list of class IDs such as 12,15; Nothing or blank means every class.
            If If(ID_lops, "").Trim <> "" Then sql &= " AND V.ID_lop IN (" & ID_lops & ")"
            ' Hoc_ky arrives as a string and Val turns it into a number, so "2" gives 2 and text
            ' with no leading digits gives 0, which matches no stored term; the result then passes
            ' through DoiTuongChinhSach_BLL.ThemCotChon.
            Return DoiTuongChinhSach_BLL.ThemCotChon(UDB.SelectTable(sql & " ORDER BY V.Ten_lop, V.Ten, V.Ho", "@Hoc_ky", Val(Hoc_ky), "@Nam_hoc", Nam_hoc))
        End Function

        ''' <summary>
        ''' True when a row with the same four key fields ID_sv, Hoc_ky, Nam_hoc and ID_dt_hb
        ''' exists, which lets a caller choose between Insert_DanhSachTroCap and
        ''' Update_DanhSachTroCap.
        ''' </summary>
        Public Function Check_DanhSachTroCap(ByVal obj As GarviLin.Entity.Entity.DanhSachTroCap) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhSachTroCap WHERE ID_sv = @ID_sv AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc AND ID_dt_hb = @ID_dt_hb", _
                                          "@ID_sv", obj.ID_sv, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", obj.Nam_hoc, "@ID_dt_hb", obj.ID_dt_hb)) > 0
        End Function

        Public Function Insert_DanhSachTroCap(ByVal obj As GarviLin.Entity.Entity.DanhSachTroCap) As Integer
            Return UDB.ExecuteSQL("INSERT INTO svDanhSachTroCap (ID_sv, Hoc_ky, Nam_hoc, ID_dt_hb, Sotien_trocap, Phantram_trocap, Ghi_chu) " & _
                                  "VALUES (@ID_sv, @Hoc_ky, @Nam_hoc, @ID_dt_hb, @Sotien_trocap, @Phantram_trocap, @Ghi_chu)", _
                                  "@ID_sv", obj.ID_sv, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", obj.Nam_hoc, "@ID_dt_hb", obj.ID_dt_hb, _
                                  "@Sotien_trocap", obj.Sotien_trocap, "@Phantram_trocap", obj.Phantram_trocap, "@Ghi_chu", obj.Ghi_chu)
        End Function

        ''' <summary>
        ''' Only amount, percentage and note change; the four key fields pick the row and cannot be
        ''' edited here, so moving a student to another group takes a delete and an insert.
        ''' </summary>
        Public Function Update_DanhSachTroCap(ByVal obj As GarviLin.Entity.Entity.DanhSachTroCap) As Integer
            Return UDB.ExecuteSQL("UPDATE svDanhSachTroCap SET Sotien_trocap = @Sotien_trocap, Phantram_trocap = @Phantram_trocap, Ghi_chu = @Ghi_chu " & _
                                  "WHERE ID_sv = @ID_sv AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc AND ID_dt_hb = @ID_dt_hb", _
                                  "@Sotien_trocap", obj.Sotien_trocap, "@Phantram_trocap", obj.Phantram_trocap, "@Ghi_chu", obj.Ghi_chu, _
                                  "@ID_sv", obj.ID_sv, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", obj.Nam_hoc, "@ID_dt_hb", obj.ID_dt_hb)
        End Function

        ''' <summary>
        ''' Removes the rows matching all four key fields; the same student's rows in other groups
        ''' or other terms stay.
        ''' </summary>
        Public Function Delete_DanhSachTroCap(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_dt_hb As Integer) As Integer
            Return UDB.ExecuteSQL("DELETE FROM svDanhSachTroCap WHERE ID_sv = @ID_sv AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc AND ID_dt_hb = @ID_dt_hb", _
                                  "@ID_sv", ID_sv, "@Hoc_ky", Hoc_ky, "@Nam_hoc", Nam_hoc, "@ID_dt_hb", ID_dt_hb)
        End Function

        ''' <summary>Chép danh sách trợ cấp của một học kỳ sang học kỳ khác; dòng đã có ở học kỳ mới được giữ.</summary>
        Public Function Coppy_DanhSachDoiTuongTroCap(ByVal Hoc_ky_cu As Integer, ByVal Nam_hoc_cu As String, ByVal Hoc_ky_moi As Integer, ByVal Nam_hoc_moi As String) As Integer
            ' Old-term rows are copied with only Hoc_ky and Nam_hoc replaced; INSERT IGNORE makes
            ' MySQL skip rows that would collide with a unique key instead of failing. Example:
            ' copying term 1 to term 2 when a student already has group 3 in term 2 leaves that
            ' term-2 row and its amount untouched.
            Return UDB.ExecuteSQL("INSERT IGNORE INTO svDanhSachTroCap (ID_sv, Hoc_ky, Nam_hoc, ID_dt_hb, Sotien_trocap, Phantram_trocap, Ghi_chu) " & _
                                  "SELECT ID_sv, @Hoc_ky_moi, @Nam_hoc_moi, ID_dt_hb, Sotien_trocap, Phantram_trocap, Ghi_chu FROM svDanhSachTroCap " & _
                                  "WHERE Hoc_ky = @Hoc_ky_cu AND Nam_hoc = @Nam_hoc_cu", _
                                  "@Hoc_ky_moi", Hoc_ky_moi, "@Nam_hoc_moi", Nam_hoc_moi, "@Hoc_ky_cu", Hoc_ky_cu, "@Nam_hoc_cu", Nam_hoc_cu)
        End Function
    End Class
End Namespace
