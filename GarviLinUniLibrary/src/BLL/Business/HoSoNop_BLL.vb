Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Giấy tờ sinh viên nộp/trả (svHoSoNop).</summary>
    Public Class HoSoNop_BLL
        ''' <summary>
        ''' This holds the constructor's dsID. It becomes "" when Nothing or no argument is given.
        ''' </summary>
        Private mdsID As String = ""

        Public Sub New()
        End Sub

        ''' <summary>dsID: danh sách lớp (đoạn SQL của người gọi) hoặc ID_sv, tùy màn hình.</summary>
        Public Sub New(ByVal dsID As String)
            mdsID = If(dsID, "")
        End Sub

        Public Function CheckExist_svHoSoNop(ByVal ID_sv As Integer, ByVal ID_giay_to As Integer) As Boolean
            ' This returns True when the student already has a row for the document.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svHoSoNop WHERE ID_sv = @ID_sv AND ID_giay_to = @ID_giay_to", "@ID_sv", ID_sv, "@ID_giay_to", ID_giay_to)) > 0
        End Function

        Public Function Insert_HoSoNop(ByVal obj As Global.GarviLin.Entity.Entity.HoSoNop) As Integer
            ' A new row starts unreturned, with Ngay_nop set to now. On a duplicate key, only the
            ' note changes, so the original submit date and return state stay. A Nothing note is
            ' stored as "".
            Return UDB.ExecuteSQL("INSERT INTO svHoSoNop (ID_sv, ID_giay_to, Ghi_chu_nop, Ngay_nop, Da_tra) VALUES (@ID_sv, @ID_giay_to, @Ghi_chu_nop, @Ngay_nop, 0)" &
                                  " ON DUPLICATE KEY UPDATE Ghi_chu_nop = @Ghi_chu_nop",
                                  "@ID_sv", obj.ID_sv, "@ID_giay_to", obj.ID_giay_to, "@Ghi_chu_nop", If(obj.Ghi_chu_nop, ""), "@Ngay_nop", Date.Now)
        End Function

        ''' <summary>
        ''' A Nothing Ghi_chu_nop becomes NULL, and IFNULL then keeps the stored note. A Nothing
        ''' Ghi_chu_tra leaves the return columns out of the SQL entirely. Ngay_tra is NULL unless
        ''' Da_tra is set and a date is given; for example, Da_tra True with Date.MinValue stores
        ''' NULL.
        ''' </summary>
        Public Function Update_HoSoNop(ByVal obj As Global.GarviLin.Entity.Entity.HoSoNop) As Integer
            ' Người gọi không mang ghi chú nộp (màn hình trả giấy tờ) giữ ghi chú đã có; không mang ghi chú trả (gọi nhập học,
            ' hồ sơ tuyển sinh) giữ việc trả đã lưu.
            Return UDB.ExecuteSQL("UPDATE svHoSoNop SET Ghi_chu_nop = IFNULL(@Ghi_chu_nop, Ghi_chu_nop)" & If(obj.Ghi_chu_tra Is Nothing, "", ", Da_tra = @Da_tra," &
                                  " Ngay_tra = @Ngay_tra, Nguoi_tra = @Nguoi_tra, Ghi_chu_tra = @Ghi_chu_tra") & " WHERE ID_sv = @ID_sv AND ID_giay_to = @ID_giay_to",
                                  "@Ghi_chu_nop", If(obj.Ghi_chu_nop, CObj(DBNull.Value)), "@Da_tra", obj.Da_tra,
                                  "@Ngay_tra", If(obj.Da_tra AndAlso obj.Ngay_tra <> Date.MinValue, CType(obj.Ngay_tra, Object), DBNull.Value),
                                  "@Nguoi_tra", If(obj.Nguoi_tra, ""), "@Ghi_chu_tra", If(obj.Ghi_chu_tra, ""), "@ID_sv", obj.ID_sv, "@ID_giay_to", obj.ID_giay_to)
        End Function

        ''' <summary>
        ''' When Da_tra is False, Ngay_tra is cleared to NULL. When Da_tra is True with
        ''' Date.MinValue, it becomes the current time. Nothing for Nguoi_tra or Ghi_chu_tra is
        ''' stored as "".
        ''' </summary>
        Public Function Update_HoSoTraGiayTo(ByVal obj As Global.GarviLin.Entity.Entity.HoSoNop) As Integer
            ' Trả lại giấy tờ khi thí sinh rút hồ sơ: ngày trả là hôm nay (Ngay_tra chưa gán).
            Return UDB.ExecuteSQL("UPDATE svHoSoNop SET Da_tra = @Da_tra, Ngay_tra = @Ngay_tra, Nguoi_tra = @Nguoi_tra, Ghi_chu_tra = @Ghi_chu_tra WHERE ID_sv = @ID_sv AND ID_giay_to = @ID_giay_to",
                                  "@Da_tra", obj.Da_tra, "@Ngay_tra", If(Not obj.Da_tra, CType(DBNull.Value, Object), If(obj.Ngay_tra = Date.MinValue, Date.Now, obj.Ngay_tra)),
                                  "@Nguoi_tra", If(obj.Nguoi_tra, ""), "@Ghi_chu_tra", If(obj.Ghi_chu_tra, ""), "@ID_sv", obj.ID_sv, "@ID_giay_to", obj.ID_giay_to)
        End Function

        Public Function Delete_HoSoNop(ByVal ID_sv As Integer, Optional ByVal ID_giay_to As Integer = 0) As Integer
            ' ID_giay_to 0, the default, deletes every document of the student.
            If ID_giay_to = 0 Then Return UDB.ExecuteSQL("DELETE FROM svHoSoNop WHERE ID_sv = @ID_sv", "@ID_sv", ID_sv)
            Return UDB.ExecuteSQL("DELETE FROM svHoSoNop WHERE ID_sv = @ID_sv AND ID_giay_to = @ID_giay_to", "@ID_sv", ID_sv, "@ID_giay_to", ID_giay_to)
        End Function

        Public Function Load_HoSoNop(ByVal ID_sv As Integer) As DataTable
            ' The inner join drops submissions whose document type has no svLoaiGiayTo row.
            Dim dt As DataTable = UDB.SelectTable("SELECT N.ID_sv, N.ID_giay_to, G.Ma_giay_to, G.Ten_giay_to, N.Ghi_chu_nop, N.Ngay_nop, N.Da_tra, N.Ngay_tra, N.Nguoi_tra, N.Ghi_chu_tra" &
                                                  " FROM svHoSoNop N INNER JOIN svLoaiGiayTo G ON G.ID_giay_to = N.ID_giay_to WHERE N.ID_sv = @ID_sv ORDER BY G.STT, N.ID_giay_to", "@ID_sv", ID_sv)
            Return dt
        End Function

        ''' <summary>
        ''' NULL return fields come back as "", so an empty Nguoi_tra marks a document not yet
        ''' returned.
        ''' </summary>
        Public Function Load_HoSoNop_SinhVien_List(ByVal ID_sv As Integer) As DataTable
            ' Giấy tờ sinh viên đã nộp, để trả lại: Nguoi_tra rỗng là chưa trả.
            Return UDB.SelectTable("SELECT N.ID_sv, N.ID_giay_to, G.Ten_giay_to, N.Ghi_chu_nop, N.Ngay_nop, N.Da_tra, N.Ngay_tra, IFNULL(N.Nguoi_tra, '') AS Nguoi_tra," &
                                   " IFNULL(N.Ghi_chu_tra, '') AS Ghi_chu_tra FROM svHoSoNop N INNER JOIN svLoaiGiayTo G ON G.ID_giay_to = N.ID_giay_to" &
                                   " WHERE N.ID_sv = @ID_sv ORDER BY G.STT, N.ID_giay_to", "@ID_sv", ID_sv)
        End Function

        Public Function Load_DSSV_HoSoNop(ByVal dtSV As DataTable) As DataTable
            ' Only students with Dang_hoc = 1 in the view are listed. An empty or Nothing dtSV
            ' gives IN (0).
            Return UDB.SelectTable("SELECT V.ID_sv, V.Ma_sv, V.Ho_ten, V.Ngay_sinh, V.Gioi_tinh, V.Ten_lop, N.ID_giay_to, G.Ten_giay_to, N.Ghi_chu_nop, N.Ngay_nop, N.Da_tra, N.Ngay_tra" &
                                   " FROM svHoSoNop N INNER JOIN svLoaiGiayTo G ON G.ID_giay_to = N.ID_giay_to" &
                                   " INNER JOIN v_svHoSoSinhVien V ON V.ID_sv = N.ID_sv AND V.Dang_hoc = 1" &
                                   " WHERE N.ID_sv IN (" & DanhSachID_sv(dtSV) & ") ORDER BY V.Ten_lop, V.Ten, V.Ho, V.Ma_sv, G.STT")
        End Function

        Public Function Load_DSSV_HoSoThieu(ByVal dtSV As DataTable, ByVal dtLoaiGiayTo As DataTable) As DataTable
            ' Mỗi sinh viên của dtSV với từng loại giấy tờ của dtLoaiGiayTo mà sinh viên chưa nộp.
            Dim dtNop As DataTable = UDB.SelectTable("SELECT ID_sv, ID_giay_to FROM svHoSoNop WHERE ID_sv IN (" & DanhSachID_sv(dtSV) & ")")
            ' The key joins both IDs with "_" so pairs stay distinct. For example, student 1 with
            ' document 23 gives "1_23", while student 12 with document 3 gives "12_3".
            Dim Da_nop As New HashSet(Of String)
            For Each dr As DataRow In dtNop.Rows
                Da_nop.Add(dr("ID_sv").ToString & "_" & dr("ID_giay_to").ToString)
            Next
            Dim dt As New DataTable
            ' The result columns are built here instead of taken from dtSV, so the shape is the
            ' same whatever dtSV holds.
            For Each c As String In New String() {"Ma_sv", "Ho_ten", "Gioi_tinh", "Ten_lop", "Ten_giay_to"}
                dt.Columns.Add(c, GetType(String))
            Next
            dt.Columns.Add("ID_sv", GetType(Integer))
            dt.Columns.Add("Ngay_sinh", GetType(Date))
            dt.Columns.Add("ID_giay_to", GetType(Integer))
            If dtSV Is Nothing OrElse dtLoaiGiayTo Is Nothing Then Return dt
            For Each sv As DataRow In dtSV.Rows
                For Each gt As DataRow In dtLoaiGiayTo.Rows
                    ' Each student and document pair not found in Da_nop becomes one row. For
                    ' example, 2 students and 3 types with one submission give 5 rows.
                    If Da_nop.Contains(sv("ID_sv").ToString & "_" & gt("ID_giay_to").ToString) Then Continue For
                    Dim r As DataRow = dt.NewRow
                    r("ID_sv") = sv("ID_sv")
                    r("Ma_sv") = sv("Ma_sv").ToString
                    r("Ho_ten") = sv("Ho_ten").ToString
                    ' Optional source columns are copied only when present; otherwise the cell
                    ' stays DBNull.
                    If dtSV.Columns.Contains("Ngay_sinh") Then r("Ngay_sinh") = sv("Ngay_sinh")
                    If dtSV.Columns.Contains("Gioi_tinh") Then r("Gioi_tinh") = sv("Gioi_tinh").ToString
                    If dtSV.Columns.Contains("Ten_lop") Then r("Ten_lop") = sv("Ten_lop").ToString
                    r("ID_giay_to") = gt("ID_giay_to")
                    r("Ten_giay_to") = gt("Ten_giay_to").ToString
                    dt.Rows.Add(r)
                Next
            Next
            Return dt
        End Function

        ' Các ID_sv của bảng sinh viên thành danh sách số cho IN (...).
        Private Shared Function DanhSachID_sv(ByVal dtSV As DataTable) As String
            Dim ds As New List(Of String)
            If dtSV IsNot Nothing AndAlso dtSV.Columns.Contains("ID_sv") Then
                For Each dr As DataRow In dtSV.Rows
                    ' Deleted rows are skipped because their current values cannot be read, and
                    ' values that are not numeric are skipped. For example, IDs 5, "x" and 7 give
                    ' "5,7".
                    If dr.RowState <> DataRowState.Deleted AndAlso IsNumeric(dr("ID_sv").ToString) Then ds.Add(CLng(dr("ID_sv")).ToString)
                Next
            End If
            ' With no usable IDs, "0" keeps the IN (...) list from being empty.
            If ds.Count = 0 Then ds.Add("0")
            Return String.Join(",", ds)
        End Function

    End Class
End Namespace
