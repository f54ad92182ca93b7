Namespace Global.GarviLin.Catalogue
    ''' <summary>Danh mục quy đổi điểm rèn luyện (svDiemRenLuyenQuyDoi), function 27996 of frmMain.Show_form.</summary>
    Public Class frmDMDiemRenLuyenQuyDoi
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
        ''' No Truong_ma is set, so this catalogue has a key (ID_quy_doi) and a name field
        ''' (Xep_loai) but no code field. No table is registered with Them_tham_chieu for it.
        ''' </summary>
        Private Sub Khai_bao()
            Me.Text = "Danh mục quy đổi điểm rèn luyện"
            Ten_danh_muc = "danh mục quy đổi điểm rèn luyện"
            Ten_bang = "svDiemRenLuyenQuyDoi"
            Truong_khoa = "ID_quy_doi"
            Truong_ten = "Xep_loai"
            ' Sorting by Tu_diem lists the bands by their lower bound, so a row starting at 50
            ' comes before one starting at 80.
            Sap_xep = "Tu_diem"
            Them_cot("Xep_loai", "Xếp loại", KieuCot.Chuoi, True, 150)
            ' Each row pairs a range Tu_diem to Den_diem with two converted values, one on a
            ' 10-point scale and one on a 4-point scale; all four are So_thuc columns.
            Them_cot("Tu_diem", "Từ điểm", KieuCot.So_thuc, True, 100)
            Them_cot("Den_diem", "Đến điểm", KieuCot.So_thuc, True, 100)
            Them_cot("Diem_quy_doi_10", "Điểm quy đổi thang 10", KieuCot.So_thuc, True, 150)
            Them_cot("Diem_quy_doi_4", "Điểm quy đổi thang 4", KieuCot.So_thuc, True, 150)
        End Sub
    End Class
End Namespace
