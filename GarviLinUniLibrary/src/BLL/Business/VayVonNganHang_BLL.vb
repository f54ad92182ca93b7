Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Sinh viên vay vốn ngân hàng.</summary>
    Public Class VayVonNganHang_BLL
        ''' <summary>
        ''' Put into the SQL as the body of an IN list, so it holds class IDs separated by commas,
        ''' for example "3, 7". Nothing or a blank string means no class filter.
        ''' </summary>
        Private mID_lops As String
        Private mHoc_ky As Integer
        Private mNam_hoc As String

        ' Khoản vay với sinh viên (lớp đang học) và ngân hàng.
        Private Const SELECT_VAY_VON As String = "SELECT VV.ID_vay_von, VV.ID_sv, V.Ma_sv, V.Ho_ten, V.Ngay_sinh, V.Gioi_tinh, V.ID_lop, V.Ten_lop, " & _
            "VV.Hoc_ky, VV.Nam_hoc, VV.Ngay_vay, VV.So_tien, IFNULL(VV.ID_ngan_hang, 0) AS ID_ngan_hang, NH.Ten_ngan_hang " & _
            "FROM svVayVonNganHang VV INNER JOIN v_svHoSoSinhVien V ON V.ID_sv = VV.ID_sv AND V.Dang_hoc = 1 " & _
            "LEFT JOIN svNganHang NH ON NH.ID_ngan_hang = VV.ID_ngan_hang "

        ''' <summary>
        ''' With this constructor the filter fields keep their defaults. Load_DanhSachSinhVienVayVon
        ''' then asks for Hoc_ky 0 and Nam_hoc "".
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' These three values are read only by Load_DanhSachSinhVienVayVon. The other methods take
        ''' their keys as arguments.
        ''' </summary>
        Public Sub New(ByVal ID_lops As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String)
            mID_lops = ID_lops
            mHoc_ky = Hoc_ky
            mNam_hoc = Nam_hoc
        End Sub

        ''' <summary>
        ''' The LEFT JOIN keeps loans that have no bank, and IFNULL reports their ID_ngan_hang as 0.
        ''' The INNER JOIN with Dang_hoc = 1 leaves out loans of students who are no longer
        ''' studying.
        ''' </summary>
        Public Function Load_DanhSachSinhVienVayVon() As DataTable
            ' Sinh viên vay vốn của các lớp trong học kỳ, năm học; Chon để đánh dấu xoá.
            Dim sql As String = SELECT_VAY_VON & "WHERE VV.Hoc_ky = @Hoc_ky AND VV.Nam_hoc = @Nam_hoc"
            ' Example: "3, 7" appends " AND V.ID_lop IN (3, 7)". A blank or Nothing value appends
            ' nothing, so every class is listed.
            If If(mID_lops, "").Trim <> "" Then sql &= " AND V.ID_lop IN (" & mID_lops & ")"
            ' Rows are sorted by class name, then Ten, then Ho. Nothing for Nam_hoc is sent as "",
            ' the same way Insert and Update store it.
            Return DoiTuongChinhSach_BLL.ThemCotChon(UDB.SelectTable(sql & " ORDER BY V.Ten_lop, V.Ten, V.Ho", "@Hoc_ky", mHoc_ky, "@Nam_hoc", If(mNam_hoc, "")))
        End Function

        ''' <summary>
        ''' Uses the same SELECT as the list, so one loan comes back with the same columns. A loan
        ''' whose student no longer has Dang_hoc = 1 yields an empty table.
        ''' </summary>
        Public Function Load_SinhVienVayVon(ByVal ID_vay_von As Integer) As DataTable
            Return UDB.SelectTable(SELECT_VAY_VON & "WHERE VV.ID_vay_von = @ID_vay_von", "@ID_vay_von", ID_vay_von)
        End Function

        ''' <summary>
        ''' True when at least one loan row exists for the student in that term and year. Nothing
        ''' for Nam_hoc is compared as "", matching what Insert writes.
        ''' </summary>
        Public Function CheckExist_SinhVienVayVonNganHang(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svVayVonNganHang WHERE ID_sv = @ID_sv AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc", _
                                          "@ID_sv", ID_sv, "@Hoc_ky", Hoc_ky, "@Nam_hoc", If(Nam_hoc, ""))) > 0
        End Function

        ''' <summary>
        ''' Returns the identity value that InsertIdentity gives back for the new row.
        ''' </summary>
        Public Function Insert_SinhVienVayVonNganHang(ByVal obj As GarviLin.Entity.Entity.VayVonNganHang) As Integer
            Return UDB.InsertIdentity("INSERT INTO svVayVonNganHang (ID_sv, Hoc_ky, Nam_hoc, Ngay_vay, ID_ngan_hang, So_tien) " & _
                                      "VALUES (@ID_sv, @Hoc_ky, @Nam_hoc, @Ngay_vay, @ID_ngan_hang, @So_tien)", _
                                      "@ID_sv", obj.ID_sv, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", If(obj.Nam_hoc, ""), "@Ngay_vay", obj.Ngay_vay, _
                                      "@ID_ngan_hang", obj.ID_Ngan_hang, "@So_tien", obj.So_tien)
        End Function

        ''' <summary>
        ''' Every column is overwritten, the student included, so obj must carry the full record and
        ''' not only the changed fields.
        ''' </summary>
        Public Function Update_SinhVienVayVonNganHang(ByVal obj As GarviLin.Entity.Entity.VayVonNganHang, ByVal ID_vay_von As Integer) As Integer
            Return UDB.ExecuteSQL("UPDATE svVayVonNganHang SET ID_sv = @ID_sv, Hoc_ky = @Hoc_ky, Nam_hoc = @Nam_hoc, Ngay_vay = @Ngay_vay, " & _
                                  "ID_ngan_hang = @ID_ngan_hang, So_tien = @So_tien WHERE ID_vay_von = @ID_vay_von", _
                                  "@ID_sv", obj.ID_sv, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", If(obj.Nam_hoc, ""), "@Ngay_vay", obj.Ngay_vay, _
                                  "@ID_ngan_hang", obj.ID_Ngan_hang, "@So_tien", obj.So_tien, "@ID_vay_von", ID_vay_von)
        End Function

        ''' <summary>
        ''' Removes the single loan with this key.
        ''' </summary>
        Public Function Delete_SinhVienVayVonNganHang(ByVal ID_vay_von As Integer) As Integer
            Return UDB.ExecuteSQL("DELETE FROM svVayVonNganHang WHERE ID_vay_von = @ID_vay_von", "@ID_vay_von", ID_vay_von)
        End Function
    End Class
End Namespace
