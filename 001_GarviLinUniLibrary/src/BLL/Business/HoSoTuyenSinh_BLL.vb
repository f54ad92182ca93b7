Imports GarviLin.Entity.Entity

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Hồ sơ tuyển sinh: danh sách, thêm, sửa, xét tuyển và chuyển thí sinh trúng tuyển sang sinh viên.</summary>
    Public Class HoSoTuyenSinh_BLL

        Public Sub New()
        End Sub

        Public Function GET_LIST_YEAR() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function GET_MA_HO_SO() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_HoSoTuyenSinh_List(ByVal Nam_tuyen_sinh As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_HoSoTuyenSinh_List_SOLSAVAN(ByVal Nam_tuyen_sinh As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_TuyenSinhDangKyXetTuyen_List(ByVal Nam_tuyen_sinh As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_XetTuyenSinh_List() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Insert_HoSoTuyenSinh(ByVal HoSo As HoSoTuyenSinh) As Integer
            Throw New NotImplementedException()
        End Function

        Public Sub Update_HoSoTuyenSinh(ByVal HoSo As HoSoTuyenSinh, ByVal ID_ho_so As Integer)
            Throw New NotImplementedException()
        End Sub

        Public Sub Update_HoSoTuyenSinh_NopLePhi(ByVal ID_ho_so As Integer, ByVal Da_nop_le_phi As Boolean)
            Throw New NotImplementedException()
        End Sub

        Public Sub Insert_HoSoTuyenSinh_Import(ByVal ID_sv As Integer, ByVal ID_he As Integer, ByVal ID_nganh_nhap_hoc As Integer, ByVal Nam_tuyen_sinh As Integer, ByVal ID_nguon_tuyen_sinh As Integer, ByVal UserName As String)
            Throw New NotImplementedException()
        End Sub

        Public Function Insert_HoSoTuyenSinh_Import_HVCTKQHCM(ByVal HoSo As HoSoTuyenSinh) As Integer
            Throw New NotImplementedException()
        End Function

        Public Sub Delete_HoSoTuyenSinh(ByVal ID_ho_so As Integer)
            Throw New NotImplementedException()
        End Sub

        Public Sub Update_Approved_HoSoTuyenSinh(ByVal ID_ho_so As Integer, ByVal Trung_tuyen As Integer, ByVal Nguyen_vong As Integer)
            Throw New NotImplementedException()
        End Sub

        Public Function CheckExist_svXetTuyenSinh(ByVal Nam_tuyen_sinh As Integer, ByVal ID_he As Integer, ByVal ID_chuyen_nganh As Integer) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Sub Insert_XetTuyenSinh(ByVal Nam_tuyen_sinh As Integer, ByVal ID_he As Integer, ByVal ID_chuyen_nganh As Integer, ByVal Phuong_an_xet As String, ByVal Diem_tuyen_sinh As Double)
            Throw New NotImplementedException()
        End Sub

        Public Sub Update_XetTuyenSinh(ByVal Nam_tuyen_sinh As Integer, ByVal ID_he As Integer, ByVal ID_chuyen_nganh As Integer, ByVal Phuong_an_xet As String, ByVal Diem_tuyen_sinh As Double)
            Throw New NotImplementedException()
        End Sub

        Public Sub TinhDiemToHop_HoSoTuyenSinh_HocBa_EVRIMEX(ByVal ID_he As Integer, ByVal Nam_tuyen_sinh As Integer)
            Throw New NotImplementedException()
        End Sub

        Public Function XetTuyen_HoSoTuyenSinh_HocBa_EVRIMEX_PA1(ByVal ID_he As Integer, ByVal Nam_tuyen_sinh As Integer, ByVal Phuong_an As Integer,
                                                                ByVal So_chi_tieu_vuot_can_tren As Integer, ByVal So_chi_tieu_vuot_can_duoi As Integer,
                                                                ByVal Diem_thay_doi As Double, ByVal So_nguyen_vong As Integer, ByVal Dot_xet As Integer) As DataView
            Throw New NotImplementedException()
        End Function

        Public Sub Transfer_HoSoTuyenSinh(ByVal Nam_tuyen_sinh As Integer)
            Throw New NotImplementedException()
        End Sub

        Public Sub Transfer_HoSoTuyenSinh_ZENNONIX(ByVal Nam_tuyen_sinh As Integer)
            Throw New NotImplementedException()
        End Sub
    End Class
End Namespace
