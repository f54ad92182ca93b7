Imports GarviLin.MarkCore.Entity

Namespace Global.GarviLin.MarkCore.Business
    ''' <summary>
    ''' Tổng hợp điểm học tập của các lớp theo học kỳ, năm học hoặc toàn khóa, từ các bảng điểm do
    ''' chương trình quản lý điểm ghi.
    ''' </summary>
    Public Class DiemTongHop
        Private mID_he As Integer
        Private mUserName As String = ""

        ''' <summary>Đơn vị sử dụng (mã trường) của bản cài đặt.</summary>
        Public Property Don_vi_su_dung As String = ""
        ''' <summary>Quy chế đào tạo của hệ.</summary>
        Public Property QuyChe As GarviLin.BLL.Business.QuyCheDaoTao
        ''' <summary>Các học phần có trong lần tổng hợp gần nhất.</summary>
        Public Property MonHoc As New ChuongTrinhDaoTaoCollection
        ''' <summary>Các thành phần điểm có trong lần tổng hợp gần nhất.</summary>
        Public Property ThanhPhanDiem As New ThanhPhanDiemCollection
        ''' <summary>Danh sách học phần (ID_mon, Ky_hieu, Ten_mon, So_hoc_trinh) của lần tổng hợp gần nhất.</summary>
        Public Property DanhSachMonHoc As DataTable

        Public Sub New()
            QuyChe = New GarviLin.BLL.Business.QuyCheDaoTao()
        End Sub

        Public Sub New(ByVal ID_he As Integer, ByVal UserName As String)
            mID_he = ID_he
            mUserName = UserName
            QuyChe = New GarviLin.BLL.Business.QuyCheDaoTao(ID_he)
        End Sub

        Public Sub TongHopDiemHocKy_XetHocBong(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop)
            Throw New NotImplementedException()
        End Sub

        Public Sub TongHopDiemNamHoc_XetHocBong(ByVal Nam_hoc As String, ByVal objLop As Lop)
            Throw New NotImplementedException()
        End Sub

        Public Function Load_DiemTongHopHocKy(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Loai_diem As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_DiemTongHopHocKy_XetHocBong(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Loai_diem As Integer,
                                                         Optional ByVal Hien_thi_ghi_chu As Boolean = False, Optional ByVal Hien_thi_hp_khong_tinh_TBC As Boolean = False,
                                                         Optional ByVal Hien_thi_diem_thanh_phan As Boolean = False, Optional ByVal Xet_hoc_bong As Boolean = False) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_DiemTongHopNamHoc(ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Loai_diem As Integer,
                                               ByVal Hien_thi_ghi_chu As Boolean, ByVal Hien_thi_hp_khong_tinh_TBC As Boolean,
                                               ByVal Hien_thi_diem_thanh_phan As Boolean, ByVal Hien_thi_hoc_ky As Boolean, ByVal Xet_hoc_bong As Boolean) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_DiemTongHopNamHoc_XetHocBong(ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Loai_diem As Integer,
                                                          ByVal Hien_thi_ghi_chu As Boolean, ByVal Hien_thi_hp_khong_tinh_TBC As Boolean,
                                                          ByVal Hien_thi_diem_thanh_phan As Boolean, ByVal Xet_hoc_bong As Boolean) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_DiemTongHopToanKhoa(ByVal objLop As Lop, ByVal Loai_diem As Integer,
                                                 ByVal Hien_thi_ghi_chu As Boolean, ByVal Hien_thi_hp_khong_tinh_TBC As Boolean,
                                                 ByVal Hien_thi_diem_thanh_phan As Boolean, Optional ByVal Xet_hoc_bong As Boolean = False) As DataTable
            Throw New NotImplementedException()
        End Function

        ''' <summary>Dòng tóm tắt số lượng, tỷ lệ sinh viên theo xếp loại thang điểm 10 của bảng tổng hợp Dv.</summary>
        Public Function get_TongHopPhanLoaiKetQuaKiem_Thang10(ByVal Dv As DataView) As String
            Throw New NotImplementedException()
        End Function

        ''' <summary>Dòng tóm tắt số lượng, tỷ lệ sinh viên theo xếp loại thang điểm 4 của bảng tổng hợp Dv.</summary>
        Public Function get_TongHopPhanLoaiKetQuaKiem_Thang4(ByVal Dv As DataView) As String
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
