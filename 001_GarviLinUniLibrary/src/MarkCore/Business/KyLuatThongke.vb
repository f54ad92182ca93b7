Imports GarviLin.MarkCore.Entity

Namespace Global.GarviLin.MarkCore.Business
    ''' <summary>Thống kê kỷ luật sinh viên theo hành vi, hình thức xử lý hoặc cấp kỷ luật, theo nhóm lớp.</summary>
    Public Class KyLuatThongke
        Inherits ThongKeBase

        Public Enum LoaiThongke
            TheoHanhVi = 0
            TheoXuLy = 1
            TheoCapDo = 2
        End Enum

        Public Enum NhomThongke
            Lop = 0
            KhoaHoc = 1
            Khoa = 2
            Nganh = 3
            ChuyenNganh = 4
            He = 5
        End Enum

        Private mID_he As Integer

        Public Property DMHanhVi As DataTable
        Public Property DMXuLy As DataTable
        Public Property DMCapKyLuat As DataTable

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_he As Integer)
            mID_he = ID_he
        End Sub

        Public Function ThongKeXepLoaiHocTap(ByVal Loai As LoaiThongke, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Nhom As NhomThongke) As DataView
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
