Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Danh sách sinh viên của các lớp (svDanhSach).</summary>
    Public Class DanhSach_BLL
        Private mID_lop As String = ""

        Public Sub New()
        End Sub

        ''' <summary>ID_lop: lớp (hoặc danh sách lớp) để lập mã sinh viên mới.</summary>
        Public Sub New(ByVal ID_lop As String)
            mID_lop = If(ID_lop, "")
        End Sub

        Public Function Check_DanhSach(ByVal ID_sv As Integer) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_DanhSach(ByVal obj As Global.GarviLin.Entity.Entity.DanhSach) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_DanhSach(ByVal ID_sv As Integer, ByVal ID_lop As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function GetMa_sv() As String
            Throw New NotImplementedException()
        End Function

    End Class
End Namespace
