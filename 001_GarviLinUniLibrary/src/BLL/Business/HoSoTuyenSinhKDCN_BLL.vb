Imports GarviLin.Entity.Entity

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Hồ sơ tuyển sinh nhập từ tệp (bản KDCN) và địa điểm nhập học.</summary>
    Public Class HoSoTuyenSinhKDCN_BLL

        Public Sub New()
        End Sub

        Public Function GET_MA_HO_SO() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Get_SoHoSo(ByVal Nam_tuyen_sinh As String, ByVal Dau_ma As String, ByVal Ma_dot As String) As String
            Throw New NotImplementedException()
        End Function

        Public Function Load_HoSoTuyenSinh_KDCN_CMND_Exits(ByVal CMND As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_HoSoTuyenSinh_KDCN(ByVal HoSo As HoSoTuyenSinhKDCN) As Integer
            Throw New NotImplementedException()
        End Function

        Public Sub Update_HoSoTuyenSinh_NhapHoc(ByVal HoSo As HoSoTuyenSinhKDCN)
            Throw New NotImplementedException()
        End Sub

        Public Sub Transfer_HoSoTuyenSinh_KDCN_SoHS(ByVal Nam_tuyen_sinh As Integer, ByVal So_ho_so As String)
            Throw New NotImplementedException()
        End Sub

        Public Function Load_DiaDiemNhapHoc_KDCN_List() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Insert_DiaDiemNhapHoc_KDCN(ByVal Dia_diem_nhap_hoc As String, ByVal Dia_chi_nhap_hoc As String, ByVal Thoi_gian_nhap_hoc As String) As Integer
            Throw New NotImplementedException()
        End Function

        Public Sub Update_DiaDiemNhapHoc_KDCN(ByVal ID_dia_diem_nhap_hoc As Integer, ByVal Dia_diem_nhap_hoc As String, ByVal Dia_chi_nhap_hoc As String, ByVal Thoi_gian_nhap_hoc As String)
            Throw New NotImplementedException()
        End Sub
    End Class
End Namespace
