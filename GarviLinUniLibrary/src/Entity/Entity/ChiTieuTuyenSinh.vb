Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Chỉ tiêu tuyển sinh của một ngành trong một năm.</summary>
    Public Class ChiTieuTuyenSinh
        Public Property ID_chi_tieu_tuyen_sinh As Integer
        Public Property ID_he As Integer
        Public Property ID_nganh As Integer
        Public Property Nam_tuyen_sinh As Integer
        Public Property Chi_tieu_tuyen_sinh As Integer
        Public Property Chi_tieu_tuyen_sinh1 As Integer
        Public Property Diem_san_xet_tuyen As Double
    End Class
End Namespace
