Namespace Global.GarviLin.BLL.Business
    ''' <summary>Hỗ trợ học phí: đăng ký, duyệt, chỉ tiêu theo tỉnh.</summary>
    Public Class DanhSachHoTroHocPhi_BLL
        Public Sub New()
        End Sub

        Public Function Load_DanhMucLoaiChiTieu_List() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_DanhMucLoaiChiTieuTinh_List(ByVal ID_loai_chi_tieu As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Insert_svLoaiChiTieuTinh(ByVal ID_loai_chi_tieu As Integer, ByVal ID_tinh As String) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_svLoaiChiTieuTinh(ByVal ID_loai_chi_tieu As Integer, ByVal ID_tinh As String) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Load_danh_muc_tinh() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_DanhSachHoTroHocPhi_List(ByVal ID_lops As String, ByVal Thu_tu_uu_tien As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_DanhSachHoTroHocPhi_List_All(ByVal ID_lops As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_DanhSachHoTroHocPhi_ChuaDangKy_List(ByVal ID_lops As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function CheckExist_svDanhSachHoTroHocPhi(ByVal ID_sv As Integer, ByVal Thu_tu_uu_tien As Integer) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_DanhSachHoTroHocPhi(ByVal obj As GarviLin.Entity.Entity.DanhSachHoTroHocPhi) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_DanhSachHoTroHocPhi(ByVal ID_sv As Integer, ByVal Thu_tu_uu_tien As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_DanhSachHoTroHocPhi_Duyet(ByVal obj As GarviLin.Entity.Entity.DanhSachHoTroHocPhi, ByVal ID_sv As Integer, ByVal Thu_tu_uu_tien As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_DanhSachHoTroHocPhi_HuyDuyet(ByVal ID_sv As Integer, ByVal Thu_tu_uu_tien As Integer) As Integer
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
