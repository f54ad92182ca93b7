Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Thông tin đầy đủ một sinh viên: hồ sơ, lớp đang học và tên các danh mục.</summary>
    Public Class ThongTinSinhVien_BLL
        Public Function Load_ThongTinSinhVien(ByVal ID_sv As Integer) As DataTable
            Return UDB.SelectTable("SELECT V.* FROM v_svHoSoSinhVien V WHERE V.ID_sv = @ID_sv ORDER BY V.Dang_hoc DESC LIMIT 1", "@ID_sv", ID_sv)
        End Function
    End Class
End Namespace
