Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Sinh viên hưởng trợ cấp.</summary>
    Public Class DanhSachTroCap
        Public Property ID_sv As Integer
        Public Property Hoc_ky As Integer
        Public Property Nam_hoc As String
        Public Property ID_dt_hb As Integer
        ''' <summary>
        ''' Sotien_trocap and Phantram_trocap are stored side by side as Doubles; the class derives
        ''' neither from the other.
        ''' </summary>
        Public Property Sotien_trocap As Double
        Public Property Phantram_trocap As Double
        Public Property Ghi_chu As String
    End Class
End Namespace
