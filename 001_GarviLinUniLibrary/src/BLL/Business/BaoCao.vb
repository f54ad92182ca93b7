Namespace Global.GarviLin.BLL.Business
    ''' <summary>
    ''' Dựng một báo cáo dạng bảng trên c1r (C1.C1Report.C1Report): phần đầu (tên bộ, tên trường,
    ''' các dòng tiêu đề), tiêu đề cột theo BaoCaoChiTiet và BaoCaoGroup, dòng chi tiết, phần cuối
    ''' (nơi ký, chức danh, người ký). Kích thước tính bằng twip, độ rộng cột bằng cm.
    ''' </summary>
    Public Class BaoCao
        Public Const gDonvi_do As Double = 567

        Public Property c1r As Object
        Public Property HeaderHeight As Double
        Public Property PageHeaderHeight As Double
        Public Property PageHeaderHeight1 As Double
        Public Property DetailHeight As Double
        Public Property PageFooterHeight As Double
        Public Property FooterHeight As Double
        ''' <summary>Giá trị của C1.C1Report.OrientationEnum.</summary>
        Public Property Orientation As Integer
        Public Property PaperSize As System.Drawing.Printing.PaperKind = System.Drawing.Printing.PaperKind.A4

        Public Property Tieu_de1 As String = ""
        Public Property Tieu_de2 As String = ""
        Public Property Tieu_de3 As String = ""
        Public Property Tieu_de4 As String = ""
        Public Property Tieu_de_ten_bo As String = ""
        Public Property Tieu_de_ten_truong As String = ""
        Public Property Tieu_de_chuc_danh1 As String = ""
        Public Property Tieu_de_chuc_danh2 As String = ""
        Public Property Tieu_de_chuc_danh3 As String = ""
        Public Property Tieu_de_chuc_danh4 As String = ""
        Public Property Tieu_de_nguoi_ky1 As String = ""
        Public Property Tieu_de_nguoi_ky2 As String = ""
        Public Property Tieu_de_nguoi_ky3 As String = ""
        Public Property Tieu_de_nguoi_ky4 As String = ""
        Public Property Tieu_de_noi_ky As String = ""

        ''' <summary>Các cột của bảng, theo thứ tự từ trái sang phải.</summary>
        Public ReadOnly Property BaoCaoChiTiet As New BaoCaoChiTietTruongCollection
        ''' <summary>Các ô tiêu đề nhóm phủ trên nhiều cột (vị trí FieldLeft).</summary>
        Public ReadOnly Property BaoCaoGroup As New BaoCaoChiTietTruongCollection

        Public Sub TaoBaoCao_ThongKe_NopGiayTo()
            Throw New NotImplementedException()
        End Sub

        Public Sub TaoBaoCao_DiemRenLuyenKy(ByVal So_lieu_thong_ke_ten As String, ByVal So_lieu_thong_ke_SL As String, ByVal So_lieu_thong_ke_PT As String)
            Throw New NotImplementedException()
        End Sub

        Public Sub TaoBaoCao_DiemRenLuyenKy_new(ByVal Ten_XS As String, ByVal SL_XS As String, ByVal PT_XS As String,
                                               ByVal Ten_Tot As String, ByVal SL_Tot As String, ByVal PT_Tot As String,
                                               ByVal Ten_Kha As String, ByVal SL_Kha As String, ByVal PT_Kha As String,
                                               ByVal Ten_TBK As String, ByVal SL_TBK As String, ByVal PT_TBK As String,
                                               ByVal Ten_TB As String, ByVal SL_TB As String, ByVal PT_TB As String,
                                               ByVal Ten_Yeu As String, ByVal SL_Yeu As String, ByVal PT_Yeu As String,
                                               ByVal Ten_Kem As String, ByVal SL_Kem As String, ByVal PT_Kem As String)
            Throw New NotImplementedException()
        End Sub
    End Class
End Namespace
