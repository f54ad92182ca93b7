Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Đợt đăng ký tuyển sinh.</summary>
    Public Class TuyenSinhDotDangky
        Public Property Nam_tuyen_sinh As Integer
        Public Property Dot_tuyen_sinh As Integer
        Public Property ID_phuong_thuc_xet_tuyen As Integer
        ''' <summary>
        ''' Tu_ngay and Den_ngay are Dates that start at Date.MinValue, and the class does not check
        ''' that Tu_ngay comes first.
        ''' </summary>
        Public Property Tu_ngay As Date
        Public Property Den_ngay As Date
    End Class
End Namespace
