Namespace Global.GarviLin.Catalogue
    ''' <summary>Danh mục loại rèn luyện (svLoaiRenLuyen), function 2798 of frmMain.Show_form.</summary>
    Public Class frmDMLoaiRenLuyen
        Inherits frmDMBase

        Public Sub New()
            MyBase.New()
            Khai_bao()
        End Sub

        Public Sub New(ByVal FunctionID As Integer, ByVal objUser As GarviLin.Entity.Entity.Users)
            MyBase.New(FunctionID, objUser)
            Khai_bao()
        End Sub

        Private Sub Khai_bao()
            Me.Text = "Danh mục loại rèn luyện"
            Ten_danh_muc = "danh mục loại rèn luyện"
            Ten_bang = "svLoaiRenLuyen"
            Truong_khoa = "ID_loai_rl"
            ' Here the code field and the sort order are Ky_hieu rather than a Ma_ column.
            Truong_ma = "Ky_hieu"
            Truong_ten = "Ten_loai"
            Sap_xep = "Ky_hieu"
            Them_cot("Ky_hieu", "Ký hiệu", KieuCot.Chuoi, True, 80)
            Them_cot("Ten_loai", "Tên loại rèn luyện", KieuCot.Chuoi, True, 300)
            ' Besides code and name, four more columns are passed False: Diem_toi_da
            ' (real-valued), the Logic flags Diem_tru and Hoc_tap, and the integer Do_rong.
            Them_cot("Diem_toi_da", "Điểm tối đa", KieuCot.So_thuc, False, 100)
            Them_cot("Diem_tru", "Điểm trừ", KieuCot.Logic, False, 80)
            Them_cot("Hoc_tap", "Học tập", KieuCot.Logic, False, 80)
            Them_cot("Do_rong", "Độ rộng cột báo cáo", KieuCot.So_nguyen, False, 130)
            ' Only svDiemRenLuyen is registered, by ID_loai_rl.
            Them_tham_chieu("svDiemRenLuyen", "ID_loai_rl")
        End Sub
    End Class
End Namespace
