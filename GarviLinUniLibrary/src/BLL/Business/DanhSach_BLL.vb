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

        ''' <summary>Sinh viên đã có trong danh sách một lớp chưa.</summary>
        Public Function Check_DanhSach(ByVal ID_sv As Integer) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhSach WHERE ID_sv = @ID_sv", "@ID_sv", ID_sv)) > 0
        End Function

        Public Function Insert_DanhSach(ByVal obj As Global.GarviLin.Entity.Entity.DanhSach) As Integer
            Return UDB.ExecuteSQL("INSERT INTO svDanhSach (ID_sv, ID_lop, Mat_khau, Active, Ngay_vao_lop) VALUES (@ID_sv, @ID_lop, @Mat_khau, @Active, @Ngay)" &
                                  " ON DUPLICATE KEY UPDATE Active = @Active",
                                  "@ID_sv", obj.ID_sv, "@ID_lop", obj.ID_lop, "@Mat_khau", obj.Mat_khau, "@Active", obj.Active, "@Ngay", Date.Now)
        End Function

        Public Function Delete_DanhSach(ByVal ID_sv As Integer, ByVal ID_lop As Integer) As Integer
            Return UDB.ExecuteSQL("DELETE FROM svDanhSach WHERE ID_sv = @ID_sv AND ID_lop = @ID_lop", "@ID_sv", ID_sv, "@ID_lop", ID_lop)
        End Function

        Public Function GetMa_sv() As String
            ' Mã lớn nhất của sinh viên trong lớp, tăng phần số cuối, giữ độ dài; rỗng khi lớp chưa có mã.
            If mID_lop.Trim = "" Then Return ""
            Dim dt As DataTable = UDB.SelectTable("SELECT S.Ma_sv FROM svHoSoSinhVien S INNER JOIN svDanhSach D ON D.ID_sv = S.ID_sv" &
                                                  " WHERE D.ID_lop IN (" & mID_lop & ") AND S.Ma_sv <> ''")
            Dim Ma_lon_nhat As String = ""
            Dim So_lon_nhat As Long = -1
            For Each dr As DataRow In dt.Rows
                Dim m As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(dr("Ma_sv").ToString.Trim, "\d+$")
                If m.Success AndAlso m.Value.Length <= 18 AndAlso CLng(m.Value) > So_lon_nhat Then
                    So_lon_nhat = CLng(m.Value)
                    Ma_lon_nhat = dr("Ma_sv").ToString.Trim
                End If
            Next
            If So_lon_nhat < 0 Then Return ""
            Dim Do_dai As Integer = System.Text.RegularExpressions.Regex.Match(Ma_lon_nhat, "\d+$").Length
            Return Ma_lon_nhat.Substring(0, Ma_lon_nhat.Length - Do_dai) & (So_lon_nhat + 1).ToString.PadLeft(Do_dai, "0"c)
        End Function

    End Class
End Namespace
