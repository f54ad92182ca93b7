Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Điểm danh chi tiết (svDiemDanhChiTiet) và tổng hợp của sinh viên.</summary>
    Public Class DiemDanhChiChiet_BLL
        Public Sub New()
        End Sub

        ''' <summary>Mỗi sinh viên đang học của các lớp: số tiết đi học, số tiết vắng, số buổi đi muộn trong khoảng ngày.</summary>
        Public Function Load_DiemDanh_TongHop_List(ByVal ID_lops As String, ByVal Tu_ngay As Date, ByVal Den_ngay As Date) As DataTable
            Dim sql As String = "SELECT V.ID_sv, V.Ma_sv, V.Ho_ten, V.Ho, V.Ten, V.Ngay_sinh, V.Gioi_tinh, V.ID_lop, V.Ten_lop, " & _
                "CAST(IFNULL(SUM(CASE WHEN DD.Di_hoc THEN DD.So_tiet ELSE 0 END), 0) AS SIGNED) AS So_tiet_di_hoc, " & _
                "CAST(IFNULL(SUM(CASE WHEN DD.Khong_ly_do OR DD.Co_ly_do THEN DD.So_tiet ELSE 0 END), 0) AS SIGNED) AS So_tiet_vang, " & _
                "CAST(IFNULL(SUM(CASE WHEN DD.Di_muon THEN 1 ELSE 0 END), 0) AS SIGNED) AS So_buoi_di_muon " & _
                "FROM v_svHoSoSinhVien V LEFT JOIN svDiemDanhChiTiet DD ON DD.ID_sv = V.ID_sv AND DD.Ngay_thang >= @Tu_ngay AND DD.Ngay_thang < @Den_ngay " & _
                "WHERE V.ID_lop IS NOT NULL AND V.Dang_hoc = 1"
            If If(ID_lops, "").Trim <> "" Then sql &= " AND V.ID_lop IN (" & ID_lops & ")"
            sql &= " GROUP BY V.ID_sv, V.Ma_sv, V.Ho_ten, V.Ho, V.Ten, V.Ngay_sinh, V.Gioi_tinh, V.ID_lop, V.Ten_lop ORDER BY V.Ten_lop, V.Ten, V.Ho"
            Return UDB.SelectTable(sql, "@Tu_ngay", Tu_ngay.Date, "@Den_ngay", NgaySau(Den_ngay))
        End Function

        ''' <summary>Các buổi điểm danh của một sinh viên trong khoảng ngày.</summary>
        Public Function Load_DiemDanh_ChiTiet_List(ByVal ID_sv As Integer, ByVal Tu_ngay As Date, ByVal Den_ngay As Date) As DataTable
            Return UDB.SelectTable("SELECT DD.ID_diem_danh, DD.ID_sv, V.Ma_sv, V.Ho_ten, V.Ngay_sinh, V.Ten_lop, DD.Ten_mon, DD.Ngay_thang, DD.Ten_ca, DD.So_tiet, " & _
                                   "DD.Di_hoc, DD.Khong_ly_do, DD.Co_ly_do, DD.Di_muon, DD.Ghi_chu " & _
                                   "FROM svDiemDanhChiTiet DD LEFT JOIN v_svHoSoSinhVien V ON V.ID_sv = DD.ID_sv " & _
                                   "WHERE DD.ID_sv = @ID_sv AND DD.Ngay_thang >= @Tu_ngay AND DD.Ngay_thang < @Den_ngay ORDER BY DD.Ngay_thang, DD.Ten_ca", _
                                   "@ID_sv", ID_sv, "@Tu_ngay", Tu_ngay.Date, "@Den_ngay", NgaySau(Den_ngay))
        End Function

        ' Hết ngày Den_ngay (ngày sau, trừ khi đã là ngày cuối cùng).
        Private Shared Function NgaySau(ByVal Den_ngay As Date) As Date
            If Den_ngay.Date >= Date.MaxValue.Date Then Return Date.MaxValue.Date
            Return Den_ngay.Date.AddDays(1)
        End Function
    End Class
End Namespace
