Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Lập mã sinh viên (svHoSoSinhVien.Ma_sv).</summary>
    Public Class LapMa_BLL
        ' Người gọi nhân đôi dấu nháy như khi ghép câu SQL; giá trị đi qua tham số nên trả lại dạng gốc.
        Private Shared Function Ma_goc(ByVal Ma_sv As String) As String
            Return If(Ma_sv, "").Replace("''", "'").Trim
        End Function

        ''' <summary>Đã có sinh viên mang mã này chưa.</summary>
        Public Function Check_Ma_sv(ByVal Ma_sv As String) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svHoSoSinhVien WHERE Ma_sv = @Ma_sv AND Ma_sv <> ''", "@Ma_sv", Ma_goc(Ma_sv))) > 0
        End Function

        ''' <summary>Gán mã cho một sinh viên (chuỗi rỗng để xóa mã).</summary>
        Public Function UpdateMa_sv(ByVal ID_sv As Integer, ByVal Ma_sv As String) As Integer
            Return UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Ma_sv = @Ma_sv WHERE ID_sv = @ID_sv", "@Ma_sv", Ma_goc(Ma_sv), "@ID_sv", ID_sv)
        End Function
    End Class
End Namespace
