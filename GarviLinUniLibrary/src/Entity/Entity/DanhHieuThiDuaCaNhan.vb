Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Danh hiệu thi đua cá nhân.</summary>
    Public Class DanhHieuThiDuaCaNhan
        Public Property ID_sv As Integer
        Public Property Hoc_ky As Integer
        Public Property Nam_hoc As String
        Public Property ID_danh_hieu As Integer
        Public Property TBCHT10 As Double
        Public Property TBCHT4 As Double
        Public Property TBCMR As Double
        Public Property DRL As Double
        ''' <summary>
        ''' DiemRenLuyenQuyDoi takes a total of this name. With its default Diem_toi_da of 100, 85
        ''' becomes 8.5 on the 10 scale and 3.4 on the 4 scale.
        ''' </summary>
        Public Property Tong_diem_rl As Double
    End Class
End Namespace
