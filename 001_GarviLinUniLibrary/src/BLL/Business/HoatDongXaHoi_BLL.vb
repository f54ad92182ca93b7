Namespace Global.GarviLin.BLL.Business
    ''' <summary>Hoạt động đoàn thể xã hội của sinh viên.</summary>
    Public Class HoatDongXaHoi_BLL
        Private mHoc_ky As Integer
        Private mNam_hoc As String
        Private mID_he As Integer
        Private mID_khoa As Integer
        Private mKhoa_hoc As Integer
        Private mID_chuyen_nganh As Integer

        Public Sub New()
        End Sub

        Public Sub New(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_chuyen_nganh As Integer)
            mHoc_ky = Hoc_ky
            mNam_hoc = Nam_hoc
            mID_he = ID_he
            mID_khoa = ID_khoa
            mKhoa_hoc = Khoa_hoc
            mID_chuyen_nganh = ID_chuyen_nganh
        End Sub

        Public Function Load_HoatDongXaHoi() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function CheckExist_svHoatDongXaHoi(ByVal obj As GarviLin.Entity.Entity.HoatDongXaHoi) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_HoatDongXaHoi(ByVal obj As GarviLin.Entity.Entity.HoatDongXaHoi) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_HoatDongXaHoi(ByVal obj As GarviLin.Entity.Entity.HoatDongXaHoi) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_HoatDongXaHoi(ByVal ID_hd_xh As Integer) As Integer
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
