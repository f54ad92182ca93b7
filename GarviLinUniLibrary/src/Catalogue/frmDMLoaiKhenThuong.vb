Namespace Global.GarviLin.Catalogue
    ''' <summary>Danh mục loại khen thưởng (svLoaiKhenThuong), function 2794 of frmMain.Show_form.</summary>
    Public Class frmDMLoaiKhenThuong
        Inherits frmDMBase

        Public Sub New()
            MyBase.New()
            Khai_bao()
        End Sub

        Public Sub New(ByVal FunctionID As Integer, ByVal objUser As GarviLin.Entity.Entity.Users)
            MyBase.New(FunctionID, objUser)
            Khai_bao()
        End Sub

        ''' <summary>
        ''' svLoaiKhenThuong uses key ID_loai_kt, code and sort field Ma_loai_kt, and name
        ''' Loai_khen_thuong.
        ''' </summary>
        Private Sub Khai_bao()
            Me.Text = "Danh mục loại khen thưởng"
            Ten_danh_muc = "danh mục loại khen thưởng"
            Ten_bang = "svLoaiKhenThuong"
            Truong_khoa = "ID_loai_kt"
            Truong_ma = "Ma_loai_kt"
            Truong_ten = "Loai_khen_thuong"
            Sap_xep = "Ma_loai_kt"
            Them_cot("Ma_loai_kt", "Mã loại", KieuCot.Chuoi, True, 100)
            Them_cot("Loai_khen_thuong", "Loại khen thưởng", KieuCot.Chuoi, True, 300)
            ' svKhenThuong is also registered by frmDMCapKhenThuongKyLuat under ID_cap, so two
            ' catalogues list this table through two different columns.
            Them_tham_chieu("svKhenThuong", "ID_loai_kt")
        End Sub
    End Class
End Namespace
