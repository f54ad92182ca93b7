Namespace Global.GarviLin.Catalogue
    ''' <summary>Danh mục loại giấy tờ (svLoaiGiayTo), function 27991 of frmMain.Show_form.</summary>
    Public Class frmDMLoaiGiayTo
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
            Me.Text = "Danh mục loại giấy tờ"
            Ten_danh_muc = "danh mục loại giấy tờ"
            Ten_bang = "svLoaiGiayTo"
            Truong_khoa = "ID_giay_to"
            Truong_ma = "Ma_giay_to"
            Truong_ten = "Ten_giay_to"
            ' Both Truong_pham_vi and Truong_loc point at ID_he, the lookup column into svHe added
            ' below.
            Truong_pham_vi = "ID_he"
            Truong_loc = "ID_he"
            ' Rows are sorted by STT, not by code, so they follow the integer typed into STT. A
            ' row with STT 1 comes before one with STT 2, whatever their Ma_giay_to.
            Sap_xep = "STT"
            Them_cot("Ma_giay_to", "Mã giấy tờ", KieuCot.Chuoi, True, 100)
            Them_cot("Ten_giay_to", "Tên giấy tờ", KieuCot.Chuoi, True, 300)
            ' The lookup lists ID_he with Ten_he from svHe, the table frmDMHeDaoTao edits, ordered
            ' by name.
            Them_cot("ID_he", "Hệ đào tạo", KieuCot.Danh_muc, True, 200, "SELECT ID_he, Ten_he FROM svHe ORDER BY Ten_he")
            ' STT, Bat_buoc and Nhom are passed False as the fourth argument, unlike code, name
            ' and ID_he. Bat_buoc is a Logic column; STT and Nhom are integers.
            Them_cot("STT", "Số thứ tự", KieuCot.So_nguyen, False, 80)
            Them_cot("Bat_buoc", "Bắt buộc", KieuCot.Logic, False, 80)
            Them_cot("Nhom", "Nhóm", KieuCot.So_nguyen, False, 80)
            Them_tham_chieu("svHoSoNop", "ID_giay_to")
            ' svLoaiGiayToKhoaHoc is the table frmDMLoaiGiayToKhoaHoc edits, and its ID_giay_to
            ' lookup reads back from svLoaiGiayTo.
            Them_tham_chieu("svLoaiGiayToKhoaHoc", "ID_giay_to")
            Them_tham_chieu("svHoSoNopTuyenSinh", "ID_giay_to")
        End Sub
    End Class
End Namespace
