Namespace Global.GarviLin.Catalogue
    ''' <summary>Danh mục phòng ký túc xá (svPhongKyTucXa), function 27994 of frmMain.Show_form.</summary>
    Public Class frmDMPhongKTX
        Inherits frmDMBase

        ''' <summary>
        ''' The parameterless constructor runs the base constructor and then Khai_bao, so these
        ''' table settings are written after the base has finished its own setup.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Khai_bao()
        End Sub

        ''' <summary>
        ''' Passes the function ID and user on to frmDMBase, then applies the same settings as the
        ''' parameterless constructor.
        ''' </summary>
        Public Sub New(ByVal FunctionID As Integer, ByVal objUser As GarviLin.Entity.Entity.Users)
            MyBase.New(FunctionID, objUser)
            Khai_bao()
        End Sub

        Private Sub Khai_bao()
            Me.Text = "Danh mục phòng ký túc xá"
            Ten_danh_muc = "danh mục phòng ký túc xá"
            Ten_bang = "svPhongKyTucXa"
            Truong_khoa = "ID_phong_ktx"
            ' Truong_ma and Truong_ten both name So_phong_ktx, so the room number serves as both
            ' code and name.
            Truong_ma = "So_phong_ktx"
            Truong_ten = "So_phong_ktx"
            Truong_pham_vi = "ID_nha_ktx,ID_tang"
            Truong_loc = "ID_nha_ktx"
            ' Rooms sort by building, then floor, then room number.
            Sap_xep = "ID_nha_ktx, ID_tang, So_phong_ktx"
            Them_cot("So_phong_ktx", "Số phòng", KieuCot.Chuoi, True, 100)
            ' The building column's query returns ID_nha_ktx with Ten_nha, ordered by name.
            Them_cot("ID_nha_ktx", "Tòa nhà", KieuCot.Danh_muc, True, 250, "SELECT ID_nha_ktx, Ten_nha FROM svToaNhaKyTucXa ORDER BY Ten_nha")
            Them_cot("ID_tang", "Tầng", KieuCot.So_nguyen, True, 80)
            Them_cot("Suc_chua", "Sức chứa", KieuCot.So_nguyen, False, 80)
            Them_cot("Thiet_bi", "Thiết bị", KieuCot.Chuoi, False, 250)
            Them_tham_chieu("svNoiNgoaiTru", "ID_phong_ktx")
        End Sub
    End Class
End Namespace
