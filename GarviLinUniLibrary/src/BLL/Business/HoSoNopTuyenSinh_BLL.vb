Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Giấy tờ thí sinh đã nộp theo hồ sơ tuyển sinh.</summary>
    Public Class HoSoNopTuyenSinh_BLL

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The ID_ho_so test sits in the join, not in WHERE, so unsubmitted document types still
        ''' appear with Da_nop 0. ID_ho_so 0 matches no submission, so every row is unsubmitted.
        ''' </summary>
        Public Function DanhSach_HoSoNop(ByVal ID_he As Integer, ByVal ID_ho_so As Integer) As DataTable
            ' Mọi loại giấy tờ của hệ, Chon đánh dấu giấy tờ hồ sơ đã nộp (hồ sơ mới: ID_ho_so = 0, chưa nộp gì).
            Dim dt As DataTable = UDB.SelectTable("SELECT G.ID_giay_to, G.Ten_giay_to, N.Ghi_chu_nop, CASE WHEN N.ID_giay_to IS NULL THEN 0 ELSE 1 END AS Da_nop" &
                                                  " FROM svLoaiGiayTo G LEFT JOIN svHoSoNopTuyenSinh N ON N.ID_giay_to = G.ID_giay_to AND N.ID_ho_so = @ID_ho_so" &
                                                  " WHERE G.ID_he = @ID_he ORDER BY G.STT, G.Ten_giay_to", "@ID_ho_so", ID_ho_so, "@ID_he", ID_he)
            ' Chon is a Boolean copy of Da_nop (1 becomes True) for check-box grids.
            dt.Columns.Add("Chon", GetType(Boolean))
            For Each r As DataRow In dt.Rows
                r("Chon") = CInt(r("Da_nop")) = 1
            Next
            ' AcceptChanges keeps the filled Chon values from counting as user edits.
            dt.AcceptChanges()
            Return dt
        End Function

        ''' <summary>
        ''' This returns True when at least one row has this record and document pair.
        ''' </summary>
        Public Function CheckExist_svHoSoNopTuyenSinh(ByVal ID_ho_so As Integer, ByVal ID_giay_to As Integer) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svHoSoNopTuyenSinh WHERE ID_ho_so = @ID_ho_so AND ID_giay_to = @ID_giay_to",
                                           "@ID_ho_so", ID_ho_so, "@ID_giay_to", ID_giay_to)) > 0
        End Function

        Public Function Insert_HoSoNopTuyenSinh(ByVal HoSoNop As HoSoNopTuyenSinh) As Integer
            ' Unlike HoSoNop_BLL.Insert_HoSoNop, this has no duplicate-key clause;
            ' CheckExist_svHoSoNopTuyenSinh reports whether the pair exists.
            Return UDB.ExecuteSQL("INSERT INTO svHoSoNopTuyenSinh (ID_ho_so, ID_giay_to, Ghi_chu_nop) VALUES (@ID_ho_so, @ID_giay_to, @Ghi_chu_nop)",
                                  "@ID_ho_so", HoSoNop.ID_ho_so, "@ID_giay_to", HoSoNop.ID_giay_to, "@Ghi_chu_nop", HoSoNop.Ghi_chu_nop)
        End Function

        Public Sub Delete_HoSoNopTuyenSinh(ByVal ID_ho_so As Integer, ByVal ID_giay_to As Integer)
            ' Only the single record and document pair is deleted.
            UDB.ExecuteSQL("DELETE FROM svHoSoNopTuyenSinh WHERE ID_ho_so = @ID_ho_so AND ID_giay_to = @ID_giay_to", "@ID_ho_so", ID_ho_so, "@ID_giay_to", ID_giay_to)
        End Sub
    End Class
End Namespace
