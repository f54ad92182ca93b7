Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Sinh viên hưởng trợ cấp nội trú.</summary>
    Public Class DanhSachHuongTroCapNoiTru
        Inherits DanhSachSinhVien
        ''' <summary>
        ''' ID_sv comes from the base DanhSachSinhVien, so each row still identifies one student
        ''' while adding the term and allowance fields.
        ''' </summary>
        Public Property Hoc_ky As Integer
        Public Property Nam_hoc As String
        Public Property ID_doi_tuong_tro_cap As Integer
        Public Property Muc_huong_tro_cap_thang As Integer
        Public Property Tong_so_thang_huong As Integer
        ''' <summary>
        ''' The two credit counts are Doubles, while every other numeric field in this class is an
        ''' Integer and carries no fractional part.
        ''' </summary>
        Public Property So_tin_chi_huong_trong_ky As Double
        Public Property So_tin_chi_khoa_hoc As Double
        Public Property Ho_tro_do_dung_ca_nhan As Integer
        Public Property Ho_tro_tien_di_lai As Integer
        Public Property Tong_muc_huong_theo_khoa_hoc As Integer
        Public Property So_tien_huong_theo_ky As Integer
        Public Property Tong_tien_huong_trong_ky As Integer
    End Class
End Namespace
