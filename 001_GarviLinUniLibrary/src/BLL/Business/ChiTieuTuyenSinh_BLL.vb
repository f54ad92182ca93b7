Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Chỉ tiêu tuyển sinh theo hệ, ngành và năm; điểm chênh của tổ hợp xét tuyển.</summary>
    Public Class ChiTieuTuyenSinh_BLL

        Public Sub New()
        End Sub

        Public Function Load_ChiTieuTuyenSinh_Load_List(ByVal Nam_tuyen_sinh As Integer) As DataTable
            Return UDB.SelectTable("SELECT C.*, H.Ten_he, N.Ten_nganh FROM svChiTieuTuyenSinh C LEFT JOIN svHe H ON H.ID_he = C.ID_he" &
                                   " LEFT JOIN svNganh N ON N.ID_nganh = C.ID_nganh WHERE C.Nam_tuyen_sinh = @Nam ORDER BY H.Ten_he, N.Ten_nganh", "@Nam", Nam_tuyen_sinh)
        End Function

        Public Function Load_ChiTieuTuyenSinh_Load_List(ByVal ID_he As Integer, ByVal Nam_tuyen_sinh As Integer, ByVal Dot_xet As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function CheckExits_ChiTieuTuyenSinh(ByVal ID_he As Integer, ByVal ID_nganh As Integer, ByVal Nam_tuyen_sinh As Integer) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svChiTieuTuyenSinh WHERE ID_he = @ID_he AND ID_nganh = @ID_nganh AND Nam_tuyen_sinh = @Nam",
                                           "@ID_he", ID_he, "@ID_nganh", ID_nganh, "@Nam", Nam_tuyen_sinh)) > 0
        End Function

        Public Function Insert_ChiTieuTuyenSinh(ByVal ChiTieu As ChiTieuTuyenSinh) As Integer
            Return UDB.InsertIdentity("INSERT INTO svChiTieuTuyenSinh (ID_he, ID_nganh, Nam_tuyen_sinh, Chi_tieu_tuyen_sinh, Chi_tieu_tuyen_sinh1, Diem_san_xet_tuyen)" &
                                       " VALUES (@ID_he, @ID_nganh, @Nam, @Chi_tieu, @Chi_tieu1, @Diem_san)", "@ID_he", ChiTieu.ID_he, "@ID_nganh", ChiTieu.ID_nganh,
                                       "@Nam", ChiTieu.Nam_tuyen_sinh, "@Chi_tieu", ChiTieu.Chi_tieu_tuyen_sinh, "@Chi_tieu1", ChiTieu.Chi_tieu_tuyen_sinh1, "@Diem_san", ChiTieu.Diem_san_xet_tuyen)
        End Function

        Public Sub Update_ChiTieuTuyenSinh(ByVal ChiTieu As ChiTieuTuyenSinh)
            UDB.ExecuteSQL("UPDATE svChiTieuTuyenSinh SET ID_he = @ID_he, ID_nganh = @ID_nganh, Nam_tuyen_sinh = @Nam, Chi_tieu_tuyen_sinh = @Chi_tieu," &
                           " Chi_tieu_tuyen_sinh1 = @Chi_tieu1, Diem_san_xet_tuyen = @Diem_san WHERE ID_chi_tieu_tuyen_sinh = @ID", "@ID_he", ChiTieu.ID_he, "@ID_nganh", ChiTieu.ID_nganh,
                           "@Nam", ChiTieu.Nam_tuyen_sinh, "@Chi_tieu", ChiTieu.Chi_tieu_tuyen_sinh, "@Chi_tieu1", ChiTieu.Chi_tieu_tuyen_sinh1, "@Diem_san", ChiTieu.Diem_san_xet_tuyen,
                           "@ID", ChiTieu.ID_chi_tieu_tuyen_sinh)
        End Sub

        Public Sub Delete_ChiTieuTuyenSinh(ByVal ID_chi_tieu_tuyen_sinh As Integer)
            UDB.ExecuteSQL("DELETE FROM svChiTieuTuyenSinh WHERE ID_chi_tieu_tuyen_sinh = @ID", "@ID", ID_chi_tieu_tuyen_sinh)
        End Sub

        Public Function Load_TuyenSinhToHopXetTuyen_Load_List(ByVal ID_nganh As Integer, ByVal Nam_tuyen_sinh As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Sub Update_TuyenSinhToHopXetTuyen_DiemChenh(ByVal ID_to_hop_xet_tuyen As Integer, ByVal Diem_chenh_to_hop As Double)
            Throw New NotImplementedException()
        End Sub
    End Class
End Namespace
