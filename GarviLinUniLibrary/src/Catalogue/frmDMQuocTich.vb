Namespace Global.GarviLin.Catalogue
    ''' <summary>Danh mục quốc tịch (svQuocTich), function 275 of frmMain.Show_form.</summary>
    Public Class frmDMQuocTich
        Inherits frmDMBase

        Public Sub New()
            MyBase.New()
            Khai_bao()
        End Sub

        ''' <summary>
        ''' Both constructors call the base constructor first and only then Khai_bao, so the
        ''' settings below are applied after base setup.
        ''' </summary>
        Public Sub New(ByVal FunctionID As Integer, ByVal objUser As GarviLin.Entity.Entity.Users)
            MyBase.New(FunctionID, objUser)
            Khai_bao()
        End Sub

        Private Sub Khai_bao()
            Me.Text = "Danh mục quốc tịch"
            Ten_danh_muc = "danh mục quốc tịch"
            Ten_bang = "svQuocTich"
            Truong_khoa = "ID_quoc_tich"
            Truong_ma = "Ma_quoc_tich"
            Truong_ten = "Quoc_tich"
            ' Unlike the code-sorted catalogues, this one sorts by the Quoc_tich name field.
            Sap_xep = "Quoc_tich"
            Them_cot("Ma_quoc_tich", "Mã quốc tịch", KieuCot.Chuoi, True, 100)
            Them_cot("Quoc_tich", "Quốc tịch", KieuCot.Chuoi, True, 300)
            ' Registers svHoSoSinhVien with its ID_quoc_tich column as a table holding this
            ' catalogue's key.
            Them_tham_chieu("svHoSoSinhVien", "ID_quoc_tich")
        End Sub
    End Class
End Namespace
