Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Quy đổi tổng điểm rèn luyện (thang 100) sang thang điểm 10 và thang điểm 4.</summary>
    Public Class DiemRenLuyenQuyDoi
        Public Property Diem_toi_da As Double = 100

        Public Function QuyDoiDiemRenLuyenThang10(ByVal Tong_diem_rl As Double) As Double
            If Diem_toi_da <= 0 Then Return 0
            Return Tong_diem_rl * 10 / Diem_toi_da
        End Function

        Public Function QuyDoiDiemRenLuyenThang4(ByVal Tong_diem_rl As Double) As Double
            If Diem_toi_da <= 0 Then Return 0
            Return Tong_diem_rl * 4 / Diem_toi_da
        End Function
    End Class
End Namespace
