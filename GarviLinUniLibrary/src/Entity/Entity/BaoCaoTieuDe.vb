Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Tiêu đề in trên báo cáo của một đơn vị: tên bộ, tên trường, chức danh và người ký, nơi ký (bảng BaoCaoTieuDe).</summary>
    Public Class BaoCaoTieuDe
        Public Property ID_bao_cao_tieu_de As Integer
        Public Property ID_dv As String = ""
        Public Property UserID As Integer
        Public Property Tieu_de_ten_bo As String = ""
        Public Property Tieu_de_Ten_truong As String = ""
        Public Property Tieu_de_chuc_danh1 As String = ""
        Public Property Tieu_de_chuc_danh2 As String = ""
        Public Property Tieu_de_chuc_danh3 As String = ""
        Public Property Tieu_de_chuc_danh4 As String = ""
        Public Property Tieu_de_nguoi_ky1 As String = ""
        Public Property Tieu_de_nguoi_ky2 As String = ""
        Public Property Tieu_de_nguoi_ky3 As String = ""
        Public Property Tieu_de_nguoi_ky4 As String = ""
        Public Property Tieu_de_noi_ky As String = ""
    End Class
End Namespace
