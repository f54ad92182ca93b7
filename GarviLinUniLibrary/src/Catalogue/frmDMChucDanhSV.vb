Namespace Global.GarviLin.Catalogue
    ''' <summary>Danh mục chức danh sinh viên (svChucDanh), function 2797 of frmMain.Show_form.</summary>
    Public Class frmDMChucDanhSV
        Inherits frmDMBase

        Public Sub New()
            MyBase.New()
            Khai_bao()
        End Sub

        ''' <summary>
        ''' FunctionID and objUser go to the base constructor first, and the settings in Khai_bao
        ''' are assigned only after it returns.
        ''' </summary>
        Public Sub New(ByVal FunctionID As Integer, ByVal objUser As GarviLin.Entity.Entity.Users)
            MyBase.New(FunctionID, objUser)
            Khai_bao()
        End Sub

        ''' <summary>
        ''' Sets up svChucDanh with ID_chuc_danh as key, Ma_chuc_danh as code and sort order, and
        ''' Chuc_danh as the name field.
        ''' </summary>
        Private Sub Khai_bao()
            Me.Text = "Danh mục chức danh sinh viên"
            Ten_danh_muc = "danh mục chức danh"
            Ten_bang = "svChucDanh"
            Truong_khoa = "ID_chuc_danh"
            Truong_ma = "Ma_chuc_danh"
            Truong_ten = "Chuc_danh"
            Sap_xep = "Ma_chuc_danh"
            Them_cot("Ma_chuc_danh", "Mã chức danh", KieuCot.Chuoi, True, 100)
            Them_cot("Chuc_danh", "Chức danh", KieuCot.Chuoi, True, 300)
            ' Only one table, svCanBoLop, is registered against ID_chuc_danh.
            Them_tham_chieu("svCanBoLop", "ID_chuc_danh")
        End Sub
    End Class
End Namespace
