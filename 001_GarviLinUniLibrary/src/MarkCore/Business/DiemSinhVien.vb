Imports GarviLin.MarkCore.Entity

Namespace Global.GarviLin.MarkCore.Business
    ''' <summary>Bảng điểm của một sinh viên (học kỳ, năm học, toàn khóa) và điểm tổng kết.</summary>
    Public Class DiemSinhVien
        Private mID_he As Integer
        Private mID_sv As Integer
        Private mID_dt As Integer

        Public Property QuyChe As GarviLin.BLL.Business.QuyCheDaoTao
        Public Property DiemTongKet As New DiemTongKet

        Public Sub New()
            QuyChe = New GarviLin.BLL.Business.QuyCheDaoTao()
        End Sub

        Public Sub New(ByVal ID_he As Integer, ByVal ID_sv As Integer, ByVal ID_dt As Integer)
            mID_he = ID_he
            mID_sv = ID_sv
            mID_dt = ID_dt
            QuyChe = New GarviLin.BLL.Business.QuyCheDaoTao(ID_he)
        End Sub

        Public Function Load_BangDiemHocKy(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataView
            Throw New NotImplementedException()
        End Function

        Public Function Load_BangDiemNamHoc(ByVal Nam_hoc As String) As DataView
            Throw New NotImplementedException()
        End Function

        Public Function Load_BangDiemToanKhoa() As DataView
            Throw New NotImplementedException()
        End Function

        Public Function Load_BangDiemRenLuyenToanKhoaTungNam(ByVal ID_sv As Integer) As DataView
            Throw New NotImplementedException()
        End Function

        ''' <summary>Chuyển điểm của sinh viên học tiếp từ năm học cũ sang năm học mới; trả về số bản ghi đã chuyển.</summary>
        Public Function Transfer_From_NamHocCu_To_NamHocMoi_SinhVienHocTiep(ByVal ID_sv As Integer, ByVal UserName As String) As Integer
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
