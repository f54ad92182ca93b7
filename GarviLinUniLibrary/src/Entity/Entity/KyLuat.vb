Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Quyết định kỷ luật (svKyLuat).</summary>
    Public Class KyLuat
        Public Property ID_ky_luat As Integer
        Public Property So_qd As String
        ''' <summary>
        ''' Ngay_qd reads as Date.MinValue and the strings as Nothing until they are set. Each ID_
        ''' property is a plain Integer that starts at 0, and no link to another row is checked
        ''' here.
        ''' </summary>
        Public Property Ngay_qd As Date
        Public Property Hoc_ky As Integer
        Public Property Nam_hoc As String
        Public Property ID_hanh_vi As Integer
        Public Property ID_xu_ly As Integer
        Public Property ID_cap As Integer
        Public Property ID_cap_ky_luat As Integer
        Public Property Noi_dung As String
    End Class
End Namespace
