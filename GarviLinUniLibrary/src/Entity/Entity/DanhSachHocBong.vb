Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Một sinh viên trong danh sách học bổng.</summary>
    Public Class DanhSachHocBong
        Public Property ID_sv As Integer
        Public Property ID_phan_bo As Integer
        ''' <summary>
        ''' ID_xep_loai_hb is the column frmDMXepLoaiHocBong registers for svDanhSachHocBong.
        ''' </summary>
        Public Property ID_xep_loai_hb As Integer
        ''' <summary>
        ''' HB_HT and HB_CS are separate Double amounts; nothing here adds them together.
        ''' </summary>
        Public Property HB_HT As Double
        Public Property HB_CS As Double
        Public Property Hoc_ky As Integer
        Public Property Nam_hoc As String
        Public Property Phuong_an_xet As String
        Public Property Ghi_chu As String
    End Class
End Namespace
