Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Quyết định thôi học, chuyển lớp và sinh viên của từng quyết định.</summary>
    Public Class DanhSachXetLenLop_BLL
        Public Function Check_QuyetDinhThoiHoc(ByVal So_qd As String) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svQuyetDinhThoiHoc WHERE So_qd = @So_qd", "@So_qd", If(So_qd, "").Trim)) > 0
        End Function

        Public Function Insert_QuyetDinhThoiHoc(ByVal obj As Global.GarviLin.Entity.Entity.DanhSachXetLenLop) As Integer
            Return UDB.InsertIdentity("INSERT INTO svQuyetDinhThoiHoc (So_qd, Ngay_qd, Loai_qd, Hoc_ky, Nam_hoc, Ly_do, UserName, Ngay_tao)" &
                                      " VALUES (@So_qd, @Ngay_qd, @Loai_qd, @Hoc_ky, @Nam_hoc, @Ly_do, @UserName, @Ngay_tao)",
                                      "@So_qd", If(obj.So_qd, "").Trim, "@Ngay_qd", obj.Ngay_qd, "@Loai_qd", obj.Loai_qd, "@Hoc_ky", obj.Hoc_ky,
                                      "@Nam_hoc", If(obj.Nam_hoc, ""), "@Ly_do", If(obj.Ly_do, ""), "@UserName", If(obj.UserName, ""), "@Ngay_tao", Date.Now)
        End Function

        Public Function Insert_QuyetDinhThoiHocChiTiet(ByVal obj As Global.GarviLin.Entity.Entity.DanhSachXetLenLop) As Integer
            Return UDB.ExecuteSQL("INSERT INTO svQuyetDinhThoiHocChiTiet (ID_qd, ID_sv, ID_lop_cu, ID_lop_moi, Loai_qd) VALUES (@ID_qd, @ID_sv, @ID_lop_cu, @ID_lop_moi, @Loai_qd)",
                                  "@ID_qd", obj.ID_qd, "@ID_sv", obj.ID_sv, "@ID_lop_cu", obj.ID_lop_cu, "@ID_lop_moi", obj.ID_lop_moi, "@Loai_qd", obj.Loai_qd)
        End Function

        Public Function Load_QuyetDinhThoiHoc_List(ByVal ID_lops As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Delete_QuyetDinhThoiHocChiTiet(ByVal ID_qd As Integer, ByVal ID_sv As Integer, ByVal ID_lop_cu As Integer, ByVal Loai_qd As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_QuyetDinhThoiHoc(ByVal ID_qd As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_Diem_XetHocTiep(ByVal ID_lop_cu As Integer, ByVal ID_lop_moi As Integer, ByVal ID_sv As Integer) As Integer
            Throw New NotImplementedException()
        End Function

    End Class
End Namespace
