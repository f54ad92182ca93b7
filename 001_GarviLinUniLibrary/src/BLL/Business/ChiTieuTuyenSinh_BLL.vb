Imports GarviLin.Entity.Entity

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Chỉ tiêu tuyển sinh theo hệ, ngành và năm; điểm chênh của tổ hợp xét tuyển.</summary>
    Public Class ChiTieuTuyenSinh_BLL

        Public Sub New()
        End Sub

        Public Function Load_ChiTieuTuyenSinh_Load_List(ByVal Nam_tuyen_sinh As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_ChiTieuTuyenSinh_Load_List(ByVal ID_he As Integer, ByVal Nam_tuyen_sinh As Integer, ByVal Dot_xet As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function CheckExits_ChiTieuTuyenSinh(ByVal ID_he As Integer, ByVal ID_nganh As Integer, ByVal Nam_tuyen_sinh As Integer) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_ChiTieuTuyenSinh(ByVal ChiTieu As ChiTieuTuyenSinh) As Integer
            Throw New NotImplementedException()
        End Function

        Public Sub Update_ChiTieuTuyenSinh(ByVal ChiTieu As ChiTieuTuyenSinh)
            Throw New NotImplementedException()
        End Sub

        Public Sub Delete_ChiTieuTuyenSinh(ByVal ID_chi_tieu_tuyen_sinh As Integer)
            Throw New NotImplementedException()
        End Sub

        Public Function Load_TuyenSinhToHopXetTuyen_Load_List(ByVal ID_nganh As Integer, ByVal Nam_tuyen_sinh As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Sub Update_TuyenSinhToHopXetTuyen_DiemChenh(ByVal ID_to_hop_xet_tuyen As Integer, ByVal Diem_chenh_to_hop As Double)
            Throw New NotImplementedException()
        End Sub
    End Class
End Namespace
