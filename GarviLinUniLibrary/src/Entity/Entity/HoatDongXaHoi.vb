Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Hoạt động đoàn thể xã hội của sinh viên.</summary>
    Public Class HoatDongXaHoi
        Public Property ID_hd_xh As Integer
        Public Property ID_sv As Integer
        Public Property Ma_sv As String
        Public Property Ho_ten As String
        Public Property Ten_lop As String
        Public Property Hoc_ky As Integer
        Public Property Nam_hoc As String
        ''' <summary>
        ''' Ngay_thang reads as Date.MinValue until it is set. The strings Ma_sv, Ho_ten, Ten_lop,
        ''' Nam_hoc, Noi_dung and Ket_qua start as Nothing, not as empty strings.
        ''' </summary>
        Public Property Ngay_thang As Date
        Public Property Noi_dung As String
        Public Property Ket_qua As String
        ''' <summary>
        ''' Diem_thuong is an Integer, so it holds whole points only.
        ''' </summary>
        Public Property Diem_thuong As Integer
    End Class
End Namespace
