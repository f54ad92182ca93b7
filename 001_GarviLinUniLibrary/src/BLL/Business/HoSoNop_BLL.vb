Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Giấy tờ sinh viên nộp/trả (svHoSoNop).</summary>
    Public Class HoSoNop_BLL
        Private mdsID As String = ""

        Public Sub New()
        End Sub

        ''' <summary>dsID: danh sách lớp (đoạn SQL của người gọi) hoặc ID_sv, tùy màn hình.</summary>
        Public Sub New(ByVal dsID As String)
            mdsID = If(dsID, "")
        End Sub

        Public Function CheckExist_svHoSoNop(ByVal ID_sv As Integer, ByVal ID_giay_to As Integer) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svHoSoNop WHERE ID_sv = @ID_sv AND ID_giay_to = @ID_giay_to",
                                          "@ID_sv", ID_sv, "@ID_giay_to", ID_giay_to)) > 0
        End Function

        Public Function Insert_HoSoNop(ByVal obj As Global.GarviLin.Entity.Entity.HoSoNop) As Integer
            Return UDB.ExecuteSQL("INSERT INTO svHoSoNop (ID_sv, ID_giay_to, Ngay_nop, Ghi_chu_nop) VALUES (@ID_sv, @ID_giay_to, @Ngay_nop, @Ghi_chu_nop)",
                                  "@ID_sv", obj.ID_sv, "@ID_giay_to", obj.ID_giay_to, "@Ngay_nop", Date.Now, "@Ghi_chu_nop", obj.Ghi_chu_nop)
        End Function

        Public Function Update_HoSoNop(ByVal obj As Global.GarviLin.Entity.Entity.HoSoNop) As Integer
            Return UDB.ExecuteSQL("UPDATE svHoSoNop SET Ghi_chu_nop = @Ghi_chu_nop WHERE ID_sv = @ID_sv AND ID_giay_to = @ID_giay_to",
                                  "@Ghi_chu_nop", obj.Ghi_chu_nop, "@ID_sv", obj.ID_sv, "@ID_giay_to", obj.ID_giay_to)
        End Function

        Public Function Update_HoSoTraGiayTo(ByVal obj As Global.GarviLin.Entity.Entity.HoSoNop) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_HoSoNop(ByVal ID_sv As Integer, Optional ByVal ID_giay_to As Integer = 0) As Integer
            ' ID_giay_to 0: mọi giấy tờ của sinh viên.
            Return UDB.ExecuteSQL("DELETE FROM svHoSoNop WHERE ID_sv = @ID_sv AND (@ID_giay_to = 0 OR ID_giay_to = @ID_giay_to)",
                                  "@ID_sv", ID_sv, "@ID_giay_to", ID_giay_to)
        End Function

        Public Function Load_HoSoNop(ByVal ID_sv As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_HoSoNop_SinhVien_List(ByVal ID_sv As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_DSSV_HoSoNop(ByVal dtSV As DataTable) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Load_DSSV_HoSoThieu(ByVal dtSV As DataTable, ByVal dtLoaiGiayTo As DataTable) As DataTable
            Throw New NotImplementedException()
        End Function

    End Class
End Namespace
