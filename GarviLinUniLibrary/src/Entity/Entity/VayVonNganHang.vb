Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Sinh viên vay vốn ngân hàng.</summary>
    Public Class VayVonNganHang
        Public Property ID_sv As Integer
        Public Property Hoc_ky As Integer
        Public Property Nam_hoc As String
        Public Property Ngay_vay As Date
        Public Property ID_Ngan_hang As Integer
        ''' <summary>
        ''' So_tien is an Integer, so it holds only whole amounts no larger than Integer.MaxValue,
        ''' 2,147,483,647.
        ''' </summary>
        Public Property So_tien As Integer
    End Class
End Namespace
