Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Danh sách sinh viên của các lớp.</summary>
    Public Class DanhSachSinhVien_BLL
        Private mdsID_lop As String = ""
        Private mRa_truong As Boolean = False

        Public Sub New()
        End Sub

        Public Sub New(ByVal dsID_lop As String)
            mdsID_lop = If(dsID_lop, "").Trim
        End Sub

        ''' <summary>dsID_lop: các lớp (đoạn SQL của người gọi, dùng trong IN (...)); Ra_truong: cả sinh viên đã ra trường/thôi học.</summary>
        Public Sub New(ByVal dsID_lop As String, ByVal Ra_truong As Boolean)
            mdsID_lop = If(dsID_lop, "").Trim
            mRa_truong = Ra_truong
        End Sub

        Public Function Danh_sach_sinh_vien() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Danh_sach_sinh_vien(ByVal arrID_sv As IEnumerable) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Danh_sach_sinh_vien_can_bo(ByVal arrID_sv As IEnumerable, ByVal dsID_lop As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Danh_sach_sinh_vien_Phan_lop() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Danh_sach_sinh_vien_bang_diem(ByVal dsID_lop As String, ByVal Hoc_ky As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Danh_sach_sinh_vien_ngung_thoi_hoc(ByVal dsID_lop As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_DanhSachSinhVien_List(ByVal dsID_lop As String, ByVal Ra_truong As Boolean) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function So_sv_nam(ByVal dv As DataView) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function So_sv_nu(ByVal dv As DataView) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function DanhSachSinhVien_LamThe(ByVal dsID_lop As String, ByVal objUser As Object) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function DanhSachSinhVien_DuyetTuyen(ByVal dsID_lop As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function CheckExits_NhanXetTotNghiep(ByVal ID_sv As Integer) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_NhanXetTotNghiep(ByVal ID_sv As Integer, ByVal Nhan_xet_tot_nghiep As String) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_NhanXetTotNghiep(ByVal ID_sv As Integer, ByVal Nhan_xet_tot_nghiep As String) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function ThongKeBienDongSV_SiSo_Lop_HienTai_Load_List(ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_nganh As Integer, ByVal ID_chuyen_nganh As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function ThongKeBienDongSV_QuyetDinh_ThoiHoc_Load_List(ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_nganh As Integer, ByVal ID_chuyen_nganh As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function UpdateImage(ByVal ID_sv As Integer, ByVal Anh As Byte()) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function UpdateNgoaiNganSachArr(ByVal ID_sv As Integer, ByVal Ngoai_ngan_sach As Integer) As Integer
            Throw New NotImplementedException()
        End Function

    End Class
End Namespace
