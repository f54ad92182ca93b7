Namespace Global.GarviLin.BLL.Business
    ''' <summary>Danh sách sinh viên của một lớp tín chỉ.</summary>
    Public Class DanhSachLopTinChi_BLL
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

        Public Function Danh_sach_sinh_vien() As DataTable
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
