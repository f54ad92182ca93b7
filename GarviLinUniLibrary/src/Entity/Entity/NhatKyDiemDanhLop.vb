Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Nhật ký điểm danh lớp.</summary>
    Public Class NhatKyDiemDanhLop
        ''' <summary>
        ''' This class only holds data: Integers start at 0, Booleans at False, Strings at Nothing
        ''' and Dates at Date.MinValue until a caller sets them.
        ''' </summary>
        Public Property ID_nhat_ky_diem_danh As Integer
        Public Property ID_lop As Integer
        Public Property ID_lop_tc As Integer
        Public Property ID_mon As Integer
        Public Property ID_cb As Integer
        Public Property Hoc_ky As Integer
        Public Property Nam_hoc As String
        Public Property Ngay_diem_danh As Date
        Public Property Thu_diem_danh As Integer
        Public Property Ca_hoc As String
        Public Property Nhom_thu As Integer
        Public Property Phong_hoc As String
        Public Property So_tiet_day As Integer
        Public Property Tong_so_tiet As Integer
        Public Property Si_so_lop As Integer
        Public Property Si_so_di_hoc As Integer
        ''' <summary>
        ''' The _dd counts are fields of their own beside Si_so_lop and Si_so_di_hoc, and the class
        ''' keeps no rule tying the two pairs together.
        ''' </summary>
        Public Property Si_so_lop_dd As Integer
        Public Property Si_so_di_hoc_dd As Integer
        Public Property So_phut_that_thoat As Integer
        ''' <summary>
        ''' These flags are independent: the class does not stop, say, both Hoc_bu and Nghi_hoc from
        ''' being True at once.
        ''' </summary>
        Public Property Hoc_bu As Boolean
        Public Property Nghi_hoc As Boolean
        Public Property Lop_ghep As Boolean
        ''' <summary>
        ''' Ten_lop_ghep is not cleared when Lop_ghep is False.
        ''' </summary>
        Public Property Ten_lop_ghep As String
        Public Property Khong_bat_cam As Boolean
        Public Property Khong_ghi_hinh As Boolean
        Public Property Khong_thoat_lop As Boolean
        Public Property Ghi_chu As String
        Public Property CreateDate As Date
        Public Property CreateUserName As String
        Public Property ModifyDate As Date
        Public Property ModifyUserName As String
    End Class
End Namespace
