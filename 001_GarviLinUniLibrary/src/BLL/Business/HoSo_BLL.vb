Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Hồ sơ sinh viên (svHoSoSinhVien).</summary>
    Public Class HoSo_BLL
        Public Function CheckExist_MaSinhVien(ByVal Ma_sv As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function GetID_SV(ByVal Ma_sv As String) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function GetID_SV(ByVal Ma_sv As String, ByRef Ho_ten As String, ByRef ID_lop As Integer, ByRef Ten_lop As String) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function GetID_lop(ByVal Ten_lop As String) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Insert_HoSo(ByVal obj As Global.GarviLin.Entity.Entity.HoSo) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_HoSo(ByVal obj As Global.GarviLin.Entity.Entity.HoSo, ByVal ID_sv As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_HoSo(ByVal ID_sv As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_HoSo_ImportDanhSach(ByVal obj As Global.GarviLin.Entity.Entity.HoSo, ByVal ID_sv As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_HoSo_QuanSu(ByVal obj As Global.GarviLin.Entity.Entity.HoSo, ByVal ID_sv As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_HoSo_LaiXe(ByVal obj As Global.GarviLin.Entity.Entity.HoSo, ByVal ID_sv As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_HoSo_TuyenSinhBoSung(ByVal obj As Global.GarviLin.Entity.Entity.HoSo, ByVal ID_sv As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Insert_HoSo_TuyenSinh(ByVal obj As Global.GarviLin.Entity.Entity.HoSo) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_HoSo_TuyenSinh(ByVal obj As Global.GarviLin.Entity.Entity.HoSo) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_HoSoDTTroCap(ByVal ID_dt_hb As Integer, ByVal ID_sv As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_HoSoDTChinhSanh(ByVal ID_dt As Integer, ByVal ID_sv As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_HoSoTemp(ByVal ID_sv As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Converting(ByVal dr As DataRow) As Global.GarviLin.Entity.Entity.HoSo
            Throw New NotImplementedException()
        End Function

        Public Function CapNhatThiSinhTrungTuyen(ByVal Ma_sv As String) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function CapNhatToThucHanh(ByVal ID_sv As Integer, ByVal Ten_to As String) As Integer
            Throw New NotImplementedException()
        End Function

        Public Sub LoadHocTap_RenLuyen(ByVal ID_sv As Integer, ByVal Ma_sv As String, ByVal dtSv As DataTable, ByVal ID_he As Integer, ByVal ID_dt As Integer, ByVal clsRL As Object, ByVal clsKT As Object, ByVal clsKL As Object, ByRef dtHoctap As DataTable, ByRef dtRenluyen As DataTable, ByRef dtKyluat As DataTable, ByVal dtDiem As DataTable, ByVal TBCHT4 As Double, ByVal TBCHT10 As Double, ByVal TBCHT4_tich_luy As Double, ByVal Xep_loai10 As String, ByVal Xep_loai4 As String, ByVal TBCHT_lam_tron As Object)
            Throw New NotImplementedException()
        End Sub

    End Class
End Namespace
