Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Biên lai thu tiền của sinh viên.</summary>
    Public Class BienLaiThu_BLL
        Public Function ConvertToNumber(ByVal strUnicode As String, ByVal So_phieu As String) As String
            Throw New NotImplementedException()
        End Function

        Public Function DanhSachBL_CacKhoanThu(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Loai As Integer, ByVal dsID_sv As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_DanhsachKhoanThuNhapHoc_Tuyensinh(ByVal ID_he As Integer, ByVal ID_nganh As Integer, ByVal Nam_hoc As String) As DataTable
            ' Các khoản thu nhập học của hệ và ngành trúng tuyển trong năm học ("2026-2027"), in trên giấy báo.
            Return UDB.SelectTable("SELECT STT, Ten_khoan_thu, So_tien FROM svKhoanThuNhapHoc WHERE ID_he = @ID_he AND ID_nganh = @ID_nganh AND Nam_hoc = @Nam_hoc" &
                                   " ORDER BY STT, ID_khoan_thu", "@ID_he", ID_he, "@ID_nganh", ID_nganh, "@Nam_hoc", Nam_hoc)
        End Function

        Public Function getID_sv(ByVal Ma_sv As String) As Integer
            ' ID_sv của sinh viên có mã Ma_sv; 0 khi không có.
            Dim v As Object = GarviLin.Machine.UDB.ExecuteScalar("SELECT ID_sv FROM svHoSoSinhVien WHERE Ma_sv = @Ma_sv", "@Ma_sv", If(Ma_sv, "").Trim)
            If v Is Nothing OrElse IsDBNull(v) Then Return 0
            Return CInt(v)
        End Function

        Public Function TongHop_No_HocPhi_KinhPhiDT_ToanKhoa(ByVal ID_lops As String, ByVal Hoc_ky As Integer, ByVal Loai As Integer, ByVal Tu_ngay As Date, ByVal Den_ngay As Date) As DataTable
            Throw New NotImplementedException()
        End Function

    End Class
End Namespace
