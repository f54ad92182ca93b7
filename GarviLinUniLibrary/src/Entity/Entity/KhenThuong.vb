Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Quyết định khen thưởng (svKhenThuong).</summary>
    Public Class KhenThuong
        Public Property ID_khen_thuong As Integer
        ''' <summary>
        ''' So_QD is text, not a number. Like Nam_hoc and Hinh_thuc, it starts as Nothing, while the
        ''' Integer IDs start at 0.
        ''' </summary>
        Public Property So_QD As String
        Public Property Ngay_QD As Date
        Public Property Hoc_ky As Integer
        Public Property Nam_hoc As String
        Public Property ID_loai_kt As Integer
        Public Property ID_cap As Integer
        Public Property Hinh_thuc As String
    End Class
End Namespace
