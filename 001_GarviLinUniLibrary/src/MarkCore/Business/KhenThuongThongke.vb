Imports GarviLin.MarkCore.Entity

Namespace Global.GarviLin.MarkCore.Business
    ''' <summary>Thống kê khen thưởng sinh viên theo loại hoặc cấp khen thưởng, theo nhóm lớp.</summary>
    Public Class KhenThuongThongke
        Inherits ThongKeBase

        Private mID_he As Integer

        Public Property DMLoaiKhenThuong As DataTable
        Public Property DMCapKhenThuong As DataTable

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_he As Integer)
            mID_he = ID_he
        End Sub

        ''' <summary>Loai: 0 theo loại khen thưởng, 1 theo cấp; Nhom: chỉ số của ô chọn nhóm.</summary>
        Public Function ThongKeXepLoaiHocTap(ByVal Loai As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Nhom As Integer) As DataView
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
