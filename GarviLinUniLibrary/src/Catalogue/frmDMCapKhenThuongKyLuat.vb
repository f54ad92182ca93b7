Namespace Global.GarviLin.Catalogue
    ''' <summary>Danh mục cấp khen thưởng, kỷ luật (svCapKhenThuongKyLuat), function 2793 of frmMain.Show_form.</summary>
    Public Class frmDMCapKhenThuongKyLuat
        Inherits frmDMBase

        ''' <summary>
        ''' Both constructors end by calling Khai_bao, so the form gets the same
        ''' svCapKhenThuongKyLuat settings whichever one is used.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Khai_bao()
        End Sub

        Public Sub New(ByVal FunctionID As Integer, ByVal objUser As GarviLin.Entity.Entity.Users)
            MyBase.New(FunctionID, objUser)
            Khai_bao()
        End Sub

        ''' <summary>
        ''' Points the inherited settings at svCapKhenThuongKyLuat. ID_cap is the key, Ma_cap is the
        ''' code and also the sort order, and Ten_cap is the name.
        ''' </summary>
        Private Sub Khai_bao()
            Me.Text = "Danh mục cấp khen thưởng, kỷ luật"
            Ten_danh_muc = "danh mục cấp khen thưởng, kỷ luật"
            Ten_bang = "svCapKhenThuongKyLuat"
            Truong_khoa = "ID_cap"
            Truong_ma = "Ma_cap"
            Truong_ten = "Ten_cap"
            Sap_xep = "Ma_cap"
            Them_cot("Ma_cap", "Mã cấp", KieuCot.Chuoi, True, 100)
            Them_cot("Ten_cap", "Tên cấp", KieuCot.Chuoi, True, 300)
            ' Each call pairs another table with the column in it that holds this key; all three
            ' tables here use the column name ID_cap.
            Them_tham_chieu("svKhenThuong", "ID_cap")
            Them_tham_chieu("svKyLuat", "ID_cap")
            Them_tham_chieu("svDanhHieuThiDuaTapThe", "ID_cap")
        End Sub
    End Class
End Namespace
