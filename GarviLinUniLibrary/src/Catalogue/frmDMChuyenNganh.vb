Namespace Global.GarviLin.Catalogue
    ''' <summary>Danh mục chuyên ngành (svChuyenNganh), function 274 of frmMain.Show_form.</summary>
    Public Class frmDMChuyenNganh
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
        ''' Besides key, code and name, this catalogue also sets Truong_loc, to ID_nganh, which is
        ''' the third column added below.
        ''' </summary>
        Private Sub Khai_bao()
            Me.Text = "Danh mục chuyên ngành"
            Ten_danh_muc = "danh mục chuyên ngành"
            Ten_bang = "svChuyenNganh"
            Truong_khoa = "ID_chuyen_nganh"
            Truong_ma = "Ma_chuyen_nganh"
            Truong_ten = "Chuyen_nganh"
            Truong_loc = "ID_nganh"
            Sap_xep = "Ma_chuyen_nganh"
            Them_cot("Ma_chuyen_nganh", "Mã chuyên ngành", KieuCot.Chuoi, True, 120)
            Them_cot("Chuyen_nganh", "Tên chuyên ngành", KieuCot.Chuoi, True, 300)
            ' The lookup query returns the key first and the displayed text second. It reads
            ' ID_nganh and Ten_nganh from svNganh, the table frmDMNganhDaoTao edits, ordered by
            ' name rather than by code.
            Them_cot("ID_nganh", "Ngành", KieuCot.Danh_muc, True, 250, "SELECT ID_nganh, Ten_nganh FROM svNganh ORDER BY Ten_nganh")
            Them_tham_chieu("svLop", "ID_chuyen_nganh")
            Them_tham_chieu("svXetTuyenSinh", "ID_chuyen_nganh")
            ' The second argument is the column in the other table and need not match the key
            ' name: svHoSoSinhVien holds this key as ID_chuyen_nganh_nhap_hoc.
            Them_tham_chieu("svHoSoSinhVien", "ID_chuyen_nganh_nhap_hoc")
            Them_tham_chieu("htUsersAccessHe", "ID_chuyen_nganh")
        End Sub
    End Class
End Namespace
