Namespace Global.GarviLin.MarkCore.Entity
    ''' <summary>Điểm tổng kết của một sinh viên trong bảng điểm đang xem.</summary>
    Public Class DiemTongKet
        Public Property TBCHT4 As Double
        Public Property TBCHT10 As Double
        Public Property TBCHT4_tich_luy As Double
        Public Property Xep_loai10 As String = ""
        Public Property Xep_loai4 As String = ""
        Public Property Tong_so_mon_hoc_lai As Integer
        Public Property Tong_so_mon_thi_lai As Integer
        Public Property Tong_so_hoc_trinh_tich_luy As Double
    End Class
End Namespace
