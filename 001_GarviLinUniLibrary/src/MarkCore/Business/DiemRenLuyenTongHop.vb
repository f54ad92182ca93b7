Imports GarviLin.MarkCore.Entity

Namespace Global.GarviLin.MarkCore.Business
    ''' <summary>Tổng hợp điểm rèn luyện theo học kỳ, năm học và toàn khóa.</summary>
    Public Class DiemRenLuyenTongHop
        Private mID_he As Integer
        Private mUserName As String = ""

        Public Property QuyChe As GarviLin.BLL.Business.QuyCheDaoTao
        ''' <summary>Các loại (tiêu chí) rèn luyện có trong lần tổng hợp gần nhất.</summary>
        Public Property dtLoaiRenLuyen As DataTable

        Public Sub New()
            QuyChe = New GarviLin.BLL.Business.QuyCheDaoTao()
        End Sub

        Public Sub New(ByVal ID_he As Integer, ByVal UserName As String)
            mID_he = ID_he
            mUserName = UserName
            QuyChe = New GarviLin.BLL.Business.QuyCheDaoTao(ID_he)
        End Sub

        Public Function TongHopDiemRenLuyenHocKy(ByVal dtDanhSach As DataTable, ByVal objLop As Lop, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function TongHopDiemRenLuyenNam(ByVal dtDanhSach As DataTable, ByVal objLop As Lop, ByVal Nam_hoc As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function TongHopDiemRenLuyenToanKhoa(ByVal dtDanhSach As DataTable, ByVal objLop As Lop, ByVal Ky As Boolean, ByVal dtNam As DataTable) As DataTable
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
