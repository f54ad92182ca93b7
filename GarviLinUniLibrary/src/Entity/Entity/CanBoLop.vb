Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Một cán bộ lớp (svCanBoLop).</summary>
    Public Class CanBoLop
        Public Property ID_sv As Integer
        Public Property ID_chuc_danh As Integer
        ''' <summary>
        ''' Nam_bat_dau and Nam_ket_thuc are plain Integers with no initializer, so an unset year
        ''' reads 0.
        ''' </summary>
        Public Property Nam_bat_dau As Integer
        Public Property Nam_ket_thuc As Integer
        ''' <summary>
        ''' These two strings start as "" rather than Nothing.
        ''' </summary>
        Public Property Chuc_danh_kiem As String = ""
        Public Property Ghi_chu_can_bo_lop As String = ""
    End Class
End Namespace
