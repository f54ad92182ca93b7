Namespace Global.GarviLin.Catalogue
    ''' <summary>Danh mục dân tộc (svDanToc), function 279 of frmMain.Show_form.</summary>
    Public Class frmDMDanToc
        Inherits frmDMBase

        Public Sub New()
            MyBase.New()
            Khai_bao()
        End Sub

        ''' <summary>
        ''' Same order as the other catalogues: the base constructor runs, then Khai_bao.
        ''' </summary>
        Public Sub New(ByVal FunctionID As Integer, ByVal objUser As GarviLin.Entity.Entity.Users)
            MyBase.New(FunctionID, objUser)
            Khai_bao()
        End Sub

        ''' <summary>
        ''' svDanToc is a plain two-column catalogue: Ma_dan_toc is both the code field and the sort
        ''' key, and Dan_toc is the name.
        ''' </summary>
        Private Sub Khai_bao()
            Me.Text = "Danh mục dân tộc"
            Ten_danh_muc = "danh mục dân tộc"
            Ten_bang = "svDanToc"
            Truong_khoa = "ID_dan_toc"
            Truong_ma = "Ma_dan_toc"
            Truong_ten = "Dan_toc"
            Sap_xep = "Ma_dan_toc"
            Them_cot("Ma_dan_toc", "Mã dân tộc", KieuCot.Chuoi, True, 100)
            Them_cot("Dan_toc", "Dân tộc", KieuCot.Chuoi, True, 300)
            ' ID_dan_toc is registered for two tables, svHoSoSinhVien and svHoSoTuyenSinh, under
            ' the same column name.
            Them_tham_chieu("svHoSoSinhVien", "ID_dan_toc")
            Them_tham_chieu("svHoSoTuyenSinh", "ID_dan_toc")
        End Sub
    End Class
End Namespace
