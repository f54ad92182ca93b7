Imports GarviLin.MarkCore.Entity

Namespace Global.GarviLin.MarkCore.Business
    ''' <summary>Thống kê hồ sơ sinh viên theo loại (giới tính, dân tộc, đối tượng...) và theo nhóm lớp.</summary>
    Public Class HoSoSinhVienThongke
        Inherits ThongKeBase

        ''' <summary>Loại thống kê, theo thứ tự các mục của ô chọn loại thống kê.</summary>
        Public Enum LoaiThongke
            GioiTinh = 0
            DanToc = 1
            TonGiao = 2
            KhuVuc = 3
            DoiTuongTuyenSinh = 4
            TinhThanh = 5
            DonVi = 6
            DoiTuong = 7
            QuocTich = 8
            TrangThai = 9
        End Enum

        ''' <summary>Nhóm theo, theo thứ tự các mục của ô chọn nhóm.</summary>
        Public Enum NhomThongke
            Lop = 0
            KhoaHoc = 1
            Khoa = 2
            Nganh = 3
            ChuyenNganh = 4
            He = 5
            KhoaHocNganh = 6
            KhoaHocKhoa = 7
            KhoaHocChuyenNganh = 8
            ToanTruong = 9
        End Enum

        Private mID_he As Integer
        Private mLoaiThongke As LoaiThongke

        ''' <summary>Danh mục các giá trị của loại đang thống kê (cột Ten_loai).</summary>
        Public Property DMLoaiThongKe As DataTable

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_he As Integer, ByVal Loai As LoaiThongke)
            mID_he = ID_he
            mLoaiThongke = Loai
        End Sub

        Public Function ThongKeHoSoSinhVien(ByVal Loai As LoaiThongke, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Nhom As NhomThongke) As DataView
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
