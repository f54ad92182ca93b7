Namespace Global.GarviLin.Catalogue
    ''' <summary>Danh mục hành vi vi phạm (svHanhVi), function 2795 of frmMain.Show_form.</summary>
    Public Class frmDMHanhVi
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
        ''' svHanhVi uses key ID_hanh_vi, code and sort field Ma_hanh_vi, and name Hanh_vi.
        ''' Hanh_vi's last argument is 400, where most name columns in these catalogues pass 300.
        ''' </summary>
        Private Sub Khai_bao()
            Me.Text = "Danh mục hành vi vi phạm"
            Ten_danh_muc = "danh mục hành vi"
            Ten_bang = "svHanhVi"
            Truong_khoa = "ID_hanh_vi"
            Truong_ma = "Ma_hanh_vi"
            Truong_ten = "Hanh_vi"
            Sap_xep = "Ma_hanh_vi"
            Them_cot("Ma_hanh_vi", "Mã hành vi", KieuCot.Chuoi, True, 100)
            Them_cot("Hanh_vi", "Hành vi vi phạm", KieuCot.Chuoi, True, 400)
            ' svKyLuat is also registered by frmDMCapKhenThuongKyLuat, there under ID_cap instead
            ' of ID_hanh_vi.
            Them_tham_chieu("svKyLuat", "ID_hanh_vi")
        End Sub
    End Class
End Namespace
