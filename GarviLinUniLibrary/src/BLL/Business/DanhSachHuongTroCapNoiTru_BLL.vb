Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Danh sách sinh viên hưởng trợ cấp nội trú theo học kỳ (svDanhSachHuongTroCapNoiTru).</summary>
    Public Class DanhSachHuongTroCapNoiTru_BLL
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Shared column list for the select, insert, update and copy statements. Parameter names
        ''' are these names with "@", so GiaTri must supply a value for each one.
        ''' </summary>
        Private Const COT As String = "ID_doi_tuong_tro_cap, Muc_huong_tro_cap_thang, Tong_so_thang_huong, So_tin_chi_huong_trong_ky, So_tin_chi_khoa_hoc, " & _
            "Ho_tro_do_dung_ca_nhan, Ho_tro_tien_di_lai, Tong_muc_huong_theo_khoa_hoc, So_tien_huong_theo_ky, Tong_tien_huong_trong_ky"

        Public Function Load_DanhSachHuongTroCapNoiTru_List(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_lops As String) As DataTable
            ' The inner join with the student view drops records without a profile or class. The
            ' LEFT JOIN keeps records whose allowance type is missing.
            Dim sql As String = "SELECT NT.ID_sv, NT.Hoc_ky, NT.Nam_hoc, " & COT & ", HB.Ma_dt_hb, HB.Ten_dt_hb, " & _
                "V.Ma_sv, V.Ho_ten, V.Ho, V.Ten, V.Ngay_sinh, V.Gioi_tinh, V.ID_lop, V.Ten_lop, V.Chuyen_nganh, V.Ten_khoa, V.Ten_he, V.Khoa_hoc " & _
                "FROM svDanhSachHuongTroCapNoiTru NT INNER JOIN v_svHoSoSinhVien V ON V.ID_sv = NT.ID_sv " & _
                "LEFT JOIN svDoiTuongHocBong HB ON HB.ID_dt_hb = NT.ID_doi_tuong_tro_cap " & _
                "WHERE NT.Hoc_ky = @Hoc_ky AND NT.Nam_hoc = @Nam_hoc AND V.ID_lop IS NOT NULL"
            ' The class list is appended as given, and only when non-blank. Otherwise all classes
            ' are returned.
            If If(ID_lops, "").Trim <> "" Then sql &= " AND V.ID_lop IN (" & ID_lops & ")"
            Return DoiTuongChinhSach_BLL.ThemCotChon(UDB.SelectTable(sql & " ORDER BY V.Ten_lop, V.Ten, V.Ho", "@Hoc_ky", Hoc_ky, "@Nam_hoc", Nam_hoc))
        End Function

        ''' <summary>
        ''' True when the student already has a record for this semester and year, which is the key
        ''' that Update and Delete use.
        ''' </summary>
        Public Function Check_DanhSachHuongTroCapNoiTru(ByVal obj As GarviLin.Entity.Entity.DanhSachHuongTroCapNoiTru) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhSachHuongTroCapNoiTru WHERE ID_sv = @ID_sv AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc", _
                                          "@ID_sv", obj.ID_sv, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", obj.Nam_hoc)) > 0
        End Function

        ' Các giá trị của dòng, theo tên tham số.
        Private Shared Function GiaTri(ByVal obj As GarviLin.Entity.Entity.DanhSachHuongTroCapNoiTru) As Object()
            ' Alternating names and values in one array, shared by Insert and Update. In Update
            ' the key parameters appear only in the WHERE clause.
            Return New Object() {"@ID_sv", obj.ID_sv, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", obj.Nam_hoc, _
                "@ID_doi_tuong_tro_cap", obj.ID_doi_tuong_tro_cap, "@Muc_huong_tro_cap_thang", obj.Muc_huong_tro_cap_thang, _
                "@Tong_so_thang_huong", obj.Tong_so_thang_huong, "@So_tin_chi_huong_trong_ky", obj.So_tin_chi_huong_trong_ky, _
                "@So_tin_chi_khoa_hoc", obj.So_tin_chi_khoa_hoc, "@Ho_tro_do_dung_ca_nhan", obj.Ho_tro_do_dung_ca_nhan, _
                "@Ho_tro_tien_di_lai", obj.Ho_tro_tien_di_lai, "@Tong_muc_huong_theo_khoa_hoc", obj.Tong_muc_huong_theo_khoa_hoc, _
                "@So_tien_huong_theo_ky", obj.So_tien_huong_theo_ky, "@Tong_tien_huong_trong_ky", obj.Tong_tien_huong_trong_ky}
        End Function

        Public Function Insert_DanhSachHuongTroCapNoiTru(ByVal obj As GarviLin.Entity.Entity.DanhSachHuongTroCapNoiTru) As Integer
            ' Replace turns "A, B" into "A, @B", and the leading "@" covers the first name, giving
            ' the parameters in column order.
            Return UDB.ExecuteSQL("INSERT INTO svDanhSachHuongTroCapNoiTru (ID_sv, Hoc_ky, Nam_hoc, " & COT & ") VALUES (@ID_sv, @Hoc_ky, @Nam_hoc, " & _
                                  "@" & COT.Replace(", ", ", @") & ")", GiaTri(obj))
        End Function

        Public Function Update_DanhSachHuongTroCapNoiTru(ByVal obj As GarviLin.Entity.Entity.DanhSachHuongTroCapNoiTru) As Integer
            Dim sets As New List(Of String)
            ' Split leaves leading spaces, hence Trim. For example, " Tong_so_thang_huong" gives
            ' "Tong_so_thang_huong = @Tong_so_thang_huong".
            For Each c As String In COT.Split(","c)
                sets.Add(c.Trim & " = @" & c.Trim)
            Next
            Return UDB.ExecuteSQL("UPDATE svDanhSachHuongTroCapNoiTru SET " & String.Join(", ", sets) & _
                                  " WHERE ID_sv = @ID_sv AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc", GiaTri(obj))
        End Function

        Public Function Delete_DanhSachHuongTroCapNoiTru(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Integer
            Return UDB.ExecuteSQL("DELETE FROM svDanhSachHuongTroCapNoiTru WHERE ID_sv = @ID_sv AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc", _
                                  "@ID_sv", ID_sv, "@Hoc_ky", Hoc_ky, "@Nam_hoc", Nam_hoc)
        End Function

        ''' <summary>Chép danh sách của một học kỳ sang học kỳ khác; sinh viên đã có ở học kỳ mới được giữ.</summary>
        Public Function Coppy_DanhSachHuongTroCapNoiTru(ByVal Hoc_ky_cu As Integer, ByVal Nam_hoc_cu As String, ByVal Hoc_ky_moi As Integer, ByVal Nam_hoc_moi As String) As Integer
            ' INSERT IGNORE is MySQL syntax that skips rows conflicting with a unique key instead
            ' of failing the whole copy. The new semester and year replace the old ones on each
            ' copied row.
            Return UDB.ExecuteSQL("INSERT IGNORE INTO svDanhSachHuongTroCapNoiTru (ID_sv, Hoc_ky, Nam_hoc, " & COT & ") " & _
                                  "SELECT ID_sv, @Hoc_ky_moi, @Nam_hoc_moi, " & COT & " FROM svDanhSachHuongTroCapNoiTru WHERE Hoc_ky = @Hoc_ky_cu AND Nam_hoc = @Nam_hoc_cu", _
                                  "@Hoc_ky_moi", Hoc_ky_moi, "@Nam_hoc_moi", Nam_hoc_moi, "@Hoc_ky_cu", Hoc_ky_cu, "@Nam_hoc_cu", Nam_hoc_cu)
        End Function
    End Class
End Namespace
