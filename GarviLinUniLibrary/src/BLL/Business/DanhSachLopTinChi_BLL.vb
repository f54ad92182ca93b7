Namespace Global.GarviLin.BLL.Business
    ''' <summary>Danh sách sinh viên của một lớp tín chỉ.</summary>
    Public Class DanhSachLopTinChi_BLL
        ''' <summary>
        ''' Set once by the constructor. Danh_sach_sinh_vien reads mID_mon_tc, mID_lop_tc and
        ''' mHoc_lai.
        ''' </summary>
        Private mID_mon_tc As Integer
        Private mID_lop_tc As Integer
        Private mHoc_lai As Boolean
        Private mHoc_ky As Integer
        Private mID_mon As Integer
        Private mNam_hoc As String = ""
        Private mMa_dv As String = ""

        Public Sub New(ByVal ID_mon_tc As Integer, ByVal ID_lop_tc As Integer, ByVal Hoc_lai As Boolean, ByVal Hoc_ky As Integer, ByVal ID_mon As Integer, ByVal Nam_hoc As String, ByVal Ma_dv As String)
            mID_mon_tc = ID_mon_tc
            mID_lop_tc = ID_lop_tc
            mHoc_lai = Hoc_lai
            mHoc_ky = Hoc_ky
            mID_mon = ID_mon
            mNam_hoc = Nam_hoc
            mMa_dv = Ma_dv
        End Sub

        ''' <summary>
        ''' Only students whose profile has Dang_hoc = 1 are listed, because that condition sits in
        ''' the inner join.
        ''' </summary>
        Public Function Danh_sach_sinh_vien() As DataTable
            ' Sinh viên của lớp tín chỉ (ID_lop_tc > 0) hoặc của mọi lớp của môn tín chỉ; Hoc_lai chỉ lấy sinh viên học lại.
            Dim sql As String = "SELECT D.ID_sv, V.Ma_sv, V.Ho_ten, V.Ngay_sinh, V.Ten_lop, V.Ten_khoa, V.Noi_sinh, L.ID_lop_tc, L.Ten_lop_tc, D.Hoc_lai" &
                                " FROM plDanhSachLopTinChi D INNER JOIN plLopTinChi L ON L.ID_lop_tc = D.ID_lop_tc" &
                                " INNER JOIN v_svHoSoSinhVien V ON V.ID_sv = D.ID_sv AND V.Dang_hoc = 1 WHERE L.ID_mon_tc = @ID_mon_tc"
            ' A class ID of 0 or less lists all classes of the subject. @ID_lop_tc is passed
            ' either way.
            If mID_lop_tc > 0 Then sql &= " AND D.ID_lop_tc = @ID_lop_tc"
            If mHoc_lai Then sql &= " AND D.Hoc_lai = 1"
            ' Ordered by class, then given name, family name and birth date.
            sql &= " ORDER BY L.Ten_lop_tc, V.Ten, V.Ho, V.Ngay_sinh"
            Return GarviLin.Machine.UDB.SelectTable(sql, "@ID_mon_tc", mID_mon_tc, "@ID_lop_tc", mID_lop_tc)
        End Function
    End Class
End Namespace
