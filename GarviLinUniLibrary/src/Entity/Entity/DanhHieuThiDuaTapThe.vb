Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Danh hiệu thi đua tập thể (lớp).</summary>
    Public Class DanhHieuThiDuaTapThe
        ''' <summary>
        ''' Keyed by ID_lop rather than ID_sv, unlike the individual award class, but with the same
        ''' Hoc_ky, Nam_hoc and ID_danh_hieu fields.
        ''' </summary>
        Public Property ID_lop As Integer
        Public Property Hoc_ky As Integer
        Public Property Nam_hoc As String
        Public Property ID_danh_hieu As Integer
        Public Property ID_cap As Integer
        Public Property Ly_do As String
    End Class
End Namespace
