Imports GarviLin.MarkCore.Entity
Imports GarviLin.Machine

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
            Dim t0 As Date = Date.Now
            mLoaiThongke = Loai
            ' Danh mục của loại thống kê (ID_loai, Ten_loai) và cột của hồ sơ sinh viên chứa mục.
            Dim CotSV As String
            Select Case Loai
                Case LoaiThongke.DanToc
                    DMLoaiThongKe = UDB.SelectTable("SELECT ID_dan_toc AS ID_loai, Dan_toc AS Ten_loai FROM svDanToc ORDER BY ID_dan_toc") : CotSV = "ID_dan_toc"
                Case LoaiThongke.TonGiao
                    DMLoaiThongKe = UDB.SelectTable("SELECT ID_ton_giao AS ID_loai, Ton_giao AS Ten_loai FROM svTonGiao ORDER BY ID_ton_giao") : CotSV = "ID_ton_giao"
                Case LoaiThongke.KhuVuc
                    DMLoaiThongKe = UDB.SelectTable("SELECT ID_kv AS ID_loai, Ten_kv AS Ten_loai FROM svKhuVuc ORDER BY ID_kv") : CotSV = "ID_kv"
                Case LoaiThongke.DoiTuongTuyenSinh
                    DMLoaiThongKe = UDB.SelectTable("SELECT ID_nhom_doi_tuong AS ID_loai, Ten_nhom AS Ten_loai FROM svNhomDoiTuong ORDER BY ID_nhom_doi_tuong") : CotSV = "ID_nhom_doi_tuong"
                Case LoaiThongke.TinhThanh
                    DMLoaiThongKe = UDB.SelectTable("SELECT ID_tinh AS ID_loai, Ten_tinh AS Ten_loai FROM svTinh ORDER BY Ten_tinh") : CotSV = "ID_tinh_tt"
                Case LoaiThongke.DonVi
                    DMLoaiThongKe = UDB.SelectTable("SELECT ID_dt_hb AS ID_loai, Ten_dt_hb AS Ten_loai FROM svDoiTuongHocBong ORDER BY ID_dt_hb") : CotSV = "ID_doi_tuong_TC"
                Case LoaiThongke.DoiTuong
                    DMLoaiThongKe = UDB.SelectTable("SELECT ID_dt AS ID_loai, Ten_dt AS Ten_loai FROM svDoiTuong ORDER BY ID_dt") : CotSV = "ID_dt"
                Case LoaiThongke.QuocTich
                    DMLoaiThongKe = UDB.SelectTable("SELECT ID_quoc_tich AS ID_loai, Quoc_tich AS Ten_loai FROM svQuocTich ORDER BY ID_quoc_tich") : CotSV = "ID_quoc_tich"
                Case LoaiThongke.TrangThai
                    DMLoaiThongKe = New DataTable
                    DMLoaiThongKe.Columns.Add("ID_loai", GetType(Integer))
                    DMLoaiThongKe.Columns.Add("Ten_loai", GetType(String))
                    DMLoaiThongKe.Rows.Add(1, "Đang học")
                    DMLoaiThongKe.Rows.Add(0, "Đã thôi học")
                    CotSV = "Dang_hoc"
                Case Else
                    DMLoaiThongKe = UDB.SelectTable("SELECT ID_gioi_tinh AS ID_loai, Gioi_tinh AS Ten_loai FROM svGioiTinh ORDER BY ID_gioi_tinh") : CotSV = "ID_gioi_tinh"
            End Select
            ' Thống kê trạng thái tính cả sinh viên đã thôi học; các loại khác chỉ sinh viên đang học.
            Dim dtSV As DataTable = ThongKeNhom.SinhVienCuaLop(objLop.dsID_lop, Loai <> LoaiThongke.TrangThai)
            Dim t1 As Date = Date.Now
            Dim kq As DataTable = ThongKeNhom.DungBang(dtSV, CInt(Nhom), DMLoaiThongKe, "ID_loai",
                Function(r As DataRow) If(IsDBNull(r(CotSV)), New Integer() {}, New Integer() {If(TypeOf r(CotSV) Is Boolean, If(CBool(r(CotSV)), 1, 0), CInt(r(CotSV)))}), "Tong_so_sv", "Tong_pt_sv", xNameChart)
            TotalSeconds_Database = (t1 - t0).TotalSeconds
            TotalSeconds_Process = (Date.Now - t1).TotalSeconds
            TotalSeconds = (Date.Now - t0).TotalSeconds
            Return kq.DefaultView
        End Function
    End Class
End Namespace
