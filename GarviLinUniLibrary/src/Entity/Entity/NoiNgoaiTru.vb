Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Nơi ở nội trú / ngoại trú của sinh viên.</summary>
    Public Class NoiNgoaiTru
        Public Property ID_sv As Integer
        Public Property Ma_sv As String
        Public Property Ho_ten As String
        Public Property Ngay_sinh As Date
        Public Property Tu_ngay As Date
        ''' <summary>
        ''' Den_ngay is a String while Tu_ngay is a Date, so the end can be blank or any text and
        ''' must be parsed before it is compared with Tu_ngay.
        ''' </summary>
        Public Property Den_ngay As String
        Public Property Ten_chu_ho As String
        Public Property Dia_chi As String
        Public Property Dien_thoai As String
        Public Property ID_phuong As Integer
        Public Property Ten_phuong As String
        Public Property ID_nha_KTX As Integer
        ''' <summary>
        ''' ID_tang is a String here, though PhongKyTucXa holds its ID_tang as an Integer, so a
        ''' value moved between them needs converting.
        ''' </summary>
        Public Property ID_tang As String
        Public Property ID_phong_ktx As Integer
        Public Property So_phong_KTX As String
        Public Property Trang_thai As Integer
        Public Property Ghi_chu As String
    End Class
End Namespace
