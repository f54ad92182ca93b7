Namespace Global.GarviLin.Catalogue
    ''' <summary>Danh mục loại giấy tờ theo khóa học (svLoaiGiayToKhoaHoc), function 104018 of frmMain.Show_form.</summary>
    Public Class frmDMLoaiGiayToKhoaHoc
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
            Me.Text = "Danh mục loại giấy tờ theo khóa học"
            Ten_danh_muc = "danh mục loại giấy tờ của khóa học"
            Ten_bang = "svLoaiGiayToKhoaHoc"
            Truong_khoa = "ID_giay_to_khoa_hoc"
            ' Truong_ten is set to ID_giay_to, the lookup column, and no Truong_ma is set.
            ' Truong_pham_vi is the integer column Khoa_hoc.
            Truong_ten = "ID_giay_to"
            Truong_pham_vi = "Khoa_hoc"
            ' This is a two-key sort. Rows of Khoa_hoc 15 come before those of 14, and within one
            ' Khoa_hoc they follow ID_giay_to in ascending order.
            Sap_xep = "Khoa_hoc DESC, ID_giay_to"
            Them_cot("Khoa_hoc", "Khóa học", KieuCot.So_nguyen, True, 100)
            ' The LEFT JOIN keeps document types whose ID_he has no svHe row. COALESCE turns the
            ' missing Ten_he into an empty string, so a type named X shows as "X - ". Within each
            ' Ten_he, rows follow STT, the same field frmDMLoaiGiayTo sorts by.
            Them_cot("ID_giay_to", "Loại giấy tờ", KieuCot.Danh_muc, True, 400, "SELECT a.ID_giay_to, CONCAT(a.Ten_giay_to, ' - ', COALESCE(b.Ten_he, '')) FROM svLoaiGiayTo a LEFT JOIN svHe b ON a.ID_he = b.ID_he ORDER BY b.Ten_he, a.STT")
        End Sub
    End Class
End Namespace
