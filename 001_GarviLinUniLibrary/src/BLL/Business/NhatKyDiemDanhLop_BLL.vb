Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Nhật ký điểm danh lớp.</summary>
    Public Class NhatKyDiemDanhLop_BLL
        Public Sub New()
        End Sub

        Public Function NhatKyDiemDanhLop_Load(ByVal ID_lops As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function ChuongTrinhDaoTaoChiTietTheoLop_Load_List(ByVal ID_lop As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function TongHop_DiemDanhCongGiangVien_Load_List(ByVal Tu_ngay As Date, ByVal Den_ngay As Date, ByVal Ca_hoc As Integer, ByVal ID_lops As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function CheckExist_svNhatKyDiemDanhLop(ByVal obj As GarviLin.Entity.Entity.NhatKyDiemDanhLop) As Boolean
            ' One entry per class, day, period and subject.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svNhatKyDiemDanhLop WHERE ID_lop = @ID_lop AND Ngay_diem_danh = @Ngay AND IFNULL(Ca_hoc, '') = @Ca_hoc" &
                                          " AND ID_mon = @ID_mon AND ID_nhat_ky_diem_danh <> @ID",
                                          "@ID_lop", obj.ID_lop, "@Ngay", obj.Ngay_diem_danh.Date, "@Ca_hoc", If(obj.Ca_hoc, ""), "@ID_mon", obj.ID_mon, "@ID", obj.ID_nhat_ky_diem_danh)) > 0
        End Function

        Public Function Insert_NhatKyDiemDanhLop(ByVal obj As GarviLin.Entity.Entity.NhatKyDiemDanhLop) As Integer
            Return UDB.InsertIdentity("INSERT INTO svNhatKyDiemDanhLop (ID_lop, ID_lop_tc, ID_mon, ID_cb, Hoc_ky, Nam_hoc, Ngay_diem_danh, Thu_diem_danh, Ca_hoc, Nhom_thu," &
                                      " Phong_hoc, So_tiet_day, Tong_so_tiet, Si_so_lop, Si_so_di_hoc, Si_so_lop_dd, Si_so_di_hoc_dd, So_phut_that_thoat, Hoc_bu, Nghi_hoc," &
                                      " Lop_ghep, Ten_lop_ghep, Khong_bat_cam, Khong_ghi_hinh, Khong_thoat_lop, Ghi_chu, CreateDate, CreateUserName)" &
                                      " VALUES (@ID_lop, @ID_lop_tc, @ID_mon, @ID_cb, @Hoc_ky, @Nam_hoc, @Ngay, @Thu, @Ca_hoc, @Nhom_thu, @Phong_hoc, @So_tiet_day, @Tong_so_tiet," &
                                      " @Si_so_lop, @Si_so_di_hoc, @Si_so_lop_dd, @Si_so_di_hoc_dd, @So_phut, @Hoc_bu, @Nghi_hoc, @Lop_ghep, @Ten_lop_ghep, @Khong_bat_cam," &
                                      " @Khong_ghi_hinh, @Khong_thoat_lop, @Ghi_chu, @CreateDate, @CreateUserName)",
                                      "@ID_lop", obj.ID_lop, "@ID_lop_tc", obj.ID_lop_tc, "@ID_mon", obj.ID_mon, "@ID_cb", obj.ID_cb, "@Hoc_ky", obj.Hoc_ky, "@Nam_hoc", If(obj.Nam_hoc, ""),
                                      "@Ngay", obj.Ngay_diem_danh.Date, "@Thu", obj.Thu_diem_danh, "@Ca_hoc", If(obj.Ca_hoc, ""), "@Nhom_thu", obj.Nhom_thu, "@Phong_hoc", If(obj.Phong_hoc, ""),
                                      "@So_tiet_day", obj.So_tiet_day, "@Tong_so_tiet", obj.Tong_so_tiet, "@Si_so_lop", obj.Si_so_lop, "@Si_so_di_hoc", obj.Si_so_di_hoc,
                                      "@Si_so_lop_dd", obj.Si_so_lop_dd, "@Si_so_di_hoc_dd", obj.Si_so_di_hoc_dd, "@So_phut", obj.So_phut_that_thoat, "@Hoc_bu", obj.Hoc_bu,
                                      "@Nghi_hoc", obj.Nghi_hoc, "@Lop_ghep", obj.Lop_ghep, "@Ten_lop_ghep", If(obj.Ten_lop_ghep, ""), "@Khong_bat_cam", obj.Khong_bat_cam,
                                      "@Khong_ghi_hinh", obj.Khong_ghi_hinh, "@Khong_thoat_lop", obj.Khong_thoat_lop, "@Ghi_chu", If(obj.Ghi_chu, ""),
                                      "@CreateDate", If(obj.CreateDate = Date.MinValue, Date.Now, obj.CreateDate), "@CreateUserName", If(obj.CreateUserName, ""))
        End Function

        Public Function Update_NhatKyDiemDanhLop(ByVal obj As GarviLin.Entity.Entity.NhatKyDiemDanhLop, ByVal ID_nhat_ky_diem_danh As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_NhatKyDiemDanhLop(ByVal ID_nhat_ky_diem_danh As Integer) As Integer
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
