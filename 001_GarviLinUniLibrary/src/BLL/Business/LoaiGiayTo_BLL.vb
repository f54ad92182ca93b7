Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Các loại giấy tờ sinh viên phải nộp (svLoaiGiayTo).</summary>
    Public Class LoaiGiayTo_BLL
        Private mID_he As Integer = 0
        Private mKhoa_hoc As Integer = 0

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_he As Integer)
            mID_he = ID_he
        End Sub

        Public Sub New(ByVal ID_he As Integer, ByVal Khoa_hoc As Integer)
            mID_he = ID_he
            mKhoa_hoc = Khoa_hoc
        End Sub

        Public Function Loai_GiayTo(Optional ByVal ID_he As Integer = -1, Optional ByVal Khoa_hoc As Integer = -1) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function DanhSach_GiayTo() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function LoadGiayTo(ByVal ID_sv As Integer, ByVal ID_gioi_tinh As Object, ByVal ID_he As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_LoaiGiayTo_ConThieu(ByVal ID_sv As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

    End Class
End Namespace
