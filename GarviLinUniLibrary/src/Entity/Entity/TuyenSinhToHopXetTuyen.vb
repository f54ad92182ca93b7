Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Tổ hợp xét tuyển của một ngành tuyển sinh.</summary>
    Public Class TuyenSinhToHopXetTuyen
        Public Property ID_to_hop_xet_tuyen As Integer
        Public Property ID_nganh_tuyen_sinh As Integer
        Public Property Nam_tuyen_sinh As Integer
        Public Property Ma_to_hop As String = ""
        Public Property Ten_to_hop_xet_tuyen As String = ""
        ''' <summary>
        ''' M1 to M3 start as empty strings and HS1 to HS3 at 0. The class holds no rule linking
        ''' them, so any use of them together is up to the caller.
        ''' </summary>
        Public Property M1 As String = ""
        Public Property M2 As String = ""
        Public Property M3 As String = ""
        Public Property HS1 As Double
        Public Property HS2 As Double
        Public Property HS3 As Double
        ''' <summary>
        ''' Both Diem_xet_tuyen values are Doubles starting at 0, so an unset one cannot be told
        ''' apart from a real 0.
        ''' </summary>
        Public Property Diem_xet_tuyen_THPT As Double
        Public Property Diem_xet_tuyen_HB As Double
    End Class
End Namespace
