Namespace Global.GarviLin.BLL.Business
    ''' <summary>Điểm rèn luyện: nhập, khoá, tổng hợp và phân loại.</summary>
    Public Class DiemRenLuyen_BLL
        Private mID_lops As String
        Private mHoc_ky As Integer
        Private mNam_hoc As String
        Private mTong_hop As Boolean

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_lops As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Tong_hop As Boolean)
            mID_lops = ID_lops
            mHoc_ky = Hoc_ky
            mNam_hoc = Nam_hoc
            mTong_hop = Tong_hop
        End Sub

        Public Function Load_DiemRenLuyen() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_DiemRenLuyen(ByVal dv As DataView, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_loai_rl As Integer, ByVal ID_cap_rl As Integer) As DataView
            Throw New NotImplementedException()
        End Function

        Public Function Load_DiemLoaiRenLuyen(ByVal ID_loai_rl As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function CheckExist_svDiemRenLuyen(ByVal obj As GarviLin.Entity.Entity.DiemRenLuyen) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_DiemRenLuyen(ByVal obj As GarviLin.Entity.Entity.DiemRenLuyen) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_DiemRenLuyen(ByVal obj As GarviLin.Entity.Entity.DiemRenLuyen) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_DiemRenLuyen(ByVal ID_diem_rl As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_DiemLock(ByVal ID_diem_rl As Integer, ByVal Lock As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function CheckExist_DiemRenLuyenExcel(ByVal obj As GarviLin.Entity.Entity.DiemRenLuyen) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Update_DiemRenLuyenExcel(ByVal obj As GarviLin.Entity.Entity.DiemRenLuyen) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_DiemRenLuyenExcel_Diem(ByVal obj As GarviLin.Entity.Entity.DiemRenLuyen) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_DiemRenLuyenExcel_GhiChu(ByVal obj As GarviLin.Entity.Entity.DiemRenLuyen) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function TongHop_DiemRenLuyenKy(ByVal dtSinhVien As DataTable, ByVal Muc_xu_ly_ky_luat As Double, ByVal Hoc_ky As Integer, ByVal TBCRL_lam_tron As Integer, ByVal dtKyLuat As DataTable, ByVal Xep_loai As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function TongHop_DiemRenLuyenNam(ByVal dtSinhVien As DataTable) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function TongHop_DiemRenLuyenKhoa(ByVal dtSinhVien As DataTable, ByVal ID_he As Integer, ByVal dtXepLoai As DataTable, ByVal Ky As Boolean) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function get_TongHopPhanLoaiKetQuaDiem(ByVal dv As DataView) As String
            Throw New NotImplementedException()
        End Function

        Public Function PhanLoaiRenLuyen_TongHop(ByVal dt As DataTable) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Xep_loai() As DataTable
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
