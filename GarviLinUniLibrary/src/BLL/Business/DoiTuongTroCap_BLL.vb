Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Sinh viên theo đối tượng trợ cấp (svHoSoSinhVien.ID_doi_tuong_TC, danh mục svDoiTuongHocBong).</summary>
    Public Class DoiTuongTroCap_BLL
        Private mID_lops As String

        Public Sub New(ByVal ID_lops As String)
            mID_lops = ID_lops
        End Sub

        ' Sinh viên của bảng dtSinhVien kèm đối tượng trợ cấp trong hồ sơ; chưa có đối tượng thì Ma_dt_hb rỗng.
        Private Function DanhSach(ByVal dtSinhVien As DataTable) As DataTable
            Dim sql As String = "SELECT V.ID_sv, V.Ma_sv, V.Ho_ten, V.Ho, V.Ten, V.Ngay_sinh, V.Gioi_tinh, V.ID_lop, V.Ten_lop, V.Ten_khoa, V.Ten_he, V.Khoa_hoc, " & _
                "HB.ID_dt_hb, HB.Ma_dt_hb, HB.Ten_dt_hb, HB.So_tien " & _
                "FROM v_svHoSoSinhVien V LEFT JOIN svDoiTuongHocBong HB ON HB.ID_dt_hb = V.ID_doi_tuong_TC " & _
                "WHERE V.ID_sv IN (" & DoiTuongChinhSach_BLL.DanhSachID(dtSinhVien) & ")"
            If If(mID_lops, "").Trim <> "" Then sql &= " AND V.ID_lop IN (" & mID_lops & ")"
            Return DoiTuongChinhSach_BLL.ThemCotChon(UDB.SelectTable(sql & " ORDER BY V.Ten_lop, V.Ten, V.Ho"))
        End Function

        Public Function DanhSachChuaCoDT(ByVal dtSinhVien As DataTable) As DataTable
            Return DanhSach(dtSinhVien)
        End Function

        Public Function DanhSachSVDT(ByVal dtSinhVien As DataTable) As DataTable
            Return DanhSach(dtSinhVien)
        End Function
    End Class
End Namespace
