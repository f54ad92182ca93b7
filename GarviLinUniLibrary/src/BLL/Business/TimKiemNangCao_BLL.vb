Imports GarviLin.Machine
Imports System.Text.RegularExpressions

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Tìm kiếm sinh viên theo các trường do người dùng chọn.</summary>
    Public Class TimKiemNangCao_BLL
        ''' <summary>
        ''' This same list object is returned by FieldShow and reused on every AddFieldShow call,
        ''' which clears and refills it. KetQuaTimKiem reads it when Ban_ghi_co_du_lieu is set.
        ''' </summary>
        Private mFieldShow As New TimKiemNangCaoTruongHienThiList

        ''' <summary>Hiển thị tên trường bằng tiếng Anh.</summary>
        Public Property gLang_tran As Boolean = False

        ''' <summary>Các trường hiển thị của lần AddFieldShow gần nhất.</summary>
        Public ReadOnly Property FieldShow() As TimKiemNangCaoTruongHienThiList
            Get
                Return mFieldShow
            End Get
        End Property

        Public Function getFieldGroup(ByVal FieldGroup_List As String) As DataTable
            ' The group list passes through DanhSachSo, so only whole numbers reach the IN clause.
            ' For example, "3, x ,5" becomes "IN (3,5)".
            Return UDB.SelectTable("SELECT FieldGroup, GroupName, GroupNameEn FROM svTimKiemNhomTruong WHERE FieldGroup IN (" & DanhSachSo(FieldGroup_List) & ") ORDER BY STT, FieldGroup")
        End Function

        Public Function getFieldSeach(ByVal FieldGroup_List As String) As DataTable
            Return UDB.SelectTable(SELECT_TRUONG & " WHERE FieldGroup IN (" & DanhSachSo(FieldGroup_List) & ") ORDER BY FieldGroup, STT, ID")
        End Function

        Public Function getFieldSeach_Group(ByVal FieldGroup As Integer) As DataTable
            ' Tên trường là cột thứ hai: ô chọn trường hiển thị cột này (FillCombo).
            Return UDB.SelectTable("SELECT ID, FieldName, FieldNameEn, FieldID, FieldType, FieldGroup, TableName, DTable, DFieldID, DFieldName, STT FROM svTimKiemTruong" &
                                   " WHERE FieldGroup = @FieldGroup ORDER BY STT, ID", "@FieldGroup", FieldGroup)
        End Function

        Public Function getFieldSearchID(ByVal FieldID As String, ByVal TableName As String, ByVal FieldGroup As Integer) As Integer
            ' The same FieldID and TableName can occur in several groups. The boolean FieldGroup =
            ' @FieldGroup sorts 1 before 0 under DESC, so a row in the requested group wins, then
            ' the lowest ID. The method returns 0 when nothing matches.
            Dim v As Object = UDB.ExecuteScalar("SELECT ID FROM svTimKiemTruong WHERE FieldID = @FieldID AND TableName = @TableName ORDER BY FieldGroup = @FieldGroup DESC, ID LIMIT 1",
                                                "@FieldID", FieldID, "@TableName", TableName, "@FieldGroup", FieldGroup)
            If v Is Nothing OrElse IsDBNull(v) Then Return 0
            Return CInt(v)
        End Function

        Public Function getOperator(ByVal Kieu_truong As Integer) As DataTable
            ' Các phép so sánh theo kiểu trường (1 chữ, 2 ngày, 3 số, 4 danh mục, 5 đúng/sai). Màn hình chọn sẵn phép
            ' thứ hai: "Có chứa" cho chữ, "Bằng" cho các kiểu khác.
            Dim dt As New DataTable
            dt.Columns.Add("Toan_tu", GetType(String))
            dt.Columns.Add("Ten_toan_tu", GetType(String))
            ' Rows are returned in the order added, so moving a row changes which operator the
            ' screen preselects. Case Else covers types 4 and 5 and any other value, offering only
            ' the two equality operators.
            Select Case Kieu_truong
                Case 1
                    dt.Rows.Add("=", "Bằng")
                    dt.Rows.Add("LIKE", "Có chứa")
                    dt.Rows.Add("NOT LIKE", "Không chứa")
                    dt.Rows.Add("<>", "Khác")
                Case 2, 3
                    dt.Rows.Add("<>", "Khác")
                    dt.Rows.Add("=", "Bằng")
                    dt.Rows.Add(">", "Lớn hơn")
                    dt.Rows.Add(">=", "Lớn hơn hoặc bằng")
                    dt.Rows.Add("<", "Nhỏ hơn")
                    dt.Rows.Add("<=", "Nhỏ hơn hoặc bằng")
                Case Else
                    dt.Rows.Add("<>", "Khác")
                    dt.Rows.Add("=", "Bằng")
            End Select
            Return dt
        End Function

        ''' <summary>
        ''' Each accepted call appends one condition to mDieuKien. KetQuaTimKiem applies all stored
        ''' conditions in the order they were added.
        ''' </summary>
        Public Sub AddFieldSearch(ByVal ID_field As Integer, ByVal Toan_tu As String, ByVal Ket_noi As String, ByVal Gia_tri As Object, ByVal Gia_tri_hien_thi As String)
            Dim dt As DataTable = UDB.SelectTable(SELECT_TRUONG & " WHERE ID = @ID", "@ID", ID_field)
            ' An unknown field ID is ignored without error.
            If dt.Rows.Count = 0 Then Exit Sub
            Dim Cot As String = dt.Rows(0)("FieldID").ToString
            ' A missing operator defaults to "=". Upper-casing lets "like" or "not like" match the
            ' TOAN_TU entries.
            Dim op As String = If(Toan_tu, "=").Trim.ToUpper
            ' The column name and operator are pasted into the SQL text rather than passed as
            ' parameters. Only a word-character column name and an operator listed in TOAN_TU are
            ' accepted; any other condition is silently dropped. Any Ket_noi other than OR becomes
            ' AND.
            If Not Regex.IsMatch(Cot, "^\w+$") OrElse Not TOAN_TU.Contains(op) Then Exit Sub
            mDieuKien.Add(New DieuKienTimKiem With {.Cot = Cot, .Kieu = CInt(dt.Rows(0)("FieldType")), .Toan_tu = op,
                                                    .Ket_noi = If(If(Ket_noi, "").Trim.ToUpper = "OR", "OR", "AND"), .Gia_tri = Gia_tri, .Gia_tri_hien_thi = Gia_tri_hien_thi})
        End Sub

        ''' <summary>
        ''' The user's own list is read for UserID_hien_thi, not for UserID.
        ''' </summary>
        Public Sub AddFieldShow(ByVal FieldGroup As Integer, ByVal UserID As Integer, ByVal ID_phan_he As Integer, ByVal Truong_he_thong As Boolean, ByVal UserID_hien_thi As Integer)
            ' Các trường hiển thị của nhóm: của người dùng (khi không dùng trường của hệ thống và người dùng đã chọn), không thì mặc định.
            mFieldShow.Clear()
            Dim dt As DataTable = Nothing
            If Not Truong_he_thong Then
                dt = UDB.SelectTable(SELECT_HIEN_THI & " FROM svTruongHienThiNguoiDung C INNER JOIN svTimKiemTruong T ON T.ID = C.FieldID" &
                                     " WHERE C.FieldGroup = @FieldGroup AND C.UserID = @UserID ORDER BY C.STT, T.ID", "@FieldGroup", FieldGroup, "@UserID", UserID_hien_thi)
            End If
            ' The default list is used when Truong_he_thong is True or when the user has no saved
            ' fields for this group.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                dt = UDB.SelectTable(SELECT_HIEN_THI & " FROM svTruongHienThiMacDinh C INNER JOIN svTimKiemTruong T ON T.ID = C.FieldID" &
                                     " WHERE C.FieldGroup = @FieldGroup ORDER BY C.STT, T.ID", "@FieldGroup", FieldGroup)
            End If
            For Each dr As DataRow In dt.Rows
                Dim obj As New Global.GarviLin.Entity.Entity.TimKiemNangCaoTruongHienThi
                obj.FieldID = dr("FieldID").ToString
                ' The English name is used only when gLang_tran is set and FieldNameEn is not
                ' empty; otherwise FieldName is used.
                obj.FieldName = If(gLang_tran AndAlso dr("FieldNameEn").ToString <> "", dr("FieldNameEn").ToString, dr("FieldName").ToString)
                obj.FieldType = CInt(dr("FieldType"))
                ' FieldSize may be stored with a fraction. Math.Round rounds halves to even, so
                ' 120.5 becomes 120 and 121.5 becomes 122.
                obj.FieldSize = CInt(Math.Round(CDbl(dr("FieldSize"))))
                obj.Align = CType(CInt(dr("Align")), DataGridViewContentAlignment)
                obj.STT = CInt(dr("STT"))
                mFieldShow.Add(obj)
            Next
        End Sub

        Public Function KetQuaTimKiem(ByVal Kieu As Integer, ByVal dsID_lop As String, ByVal Ban_ghi_co_du_lieu As Boolean) As DataView
            ' Kieu 0: sinh viên đang học (trừ khi có điều kiện trên Đang học); 1: đã thôi học; khác: tất cả. Ban_ghi_co_du_lieu: chỉ các sinh viên có dữ liệu
            ' ở ít nhất một trường hiển thị.
            Dim args As New List(Of Object)
            ' Rows of NGUON with no class (ID_lop null) are always excluded.
            Dim sql As String = "SELECT SV.* FROM " & NGUON & " WHERE SV.ID_lop IS NOT NULL" & DieuKienLop(dsID_lop)
            ' A user condition on Dang_hoc replaces the default Dang_hoc = 1 filter for Kieu 0.
            ' Kieu 1 still adds Dang_hoc = 0 regardless.
            If Kieu = 0 AndAlso Not mDieuKien.Exists(Function(x) x.Cot = "Dang_hoc") Then sql &= " AND SV.Dang_hoc = 1"
            If Kieu = 1 Then sql &= " AND SV.Dang_hoc = 0"
            Dim dk As String = ""
            ' Condition i is bound as parameter @p{i} (@p0, @p1, ...). Conditions are chained left
            ' to right using each condition's own Ket_noi, so the first condition's Ket_noi is
            ' never used. SQL precedence still applies: A AND B OR C runs as (A AND B) OR C.
            For i As Integer = 0 To mDieuKien.Count - 1
                Dim d As DieuKienTimKiem = mDieuKien(i)
                Dim p As String = "@p" & i.ToString
                Dim v As Object = d.Gia_tri
                ' LIKE becomes a substring match: "Nguyen" is sent as "%Nguyen%". A Nothing value
                ' becomes "%%", which matches every non-null value.
                If d.Toan_tu.Contains("LIKE") Then v = "%" & If(v, "").ToString & "%"
                ' A number typed with the regional decimal comma (21,5) goes to the database as the number.
                If d.Kieu = 3 AndAlso IsNumeric(v) Then v = CDbl(v)
                ' For date fields both sides are reduced to the date part, so the time of day is
                ' ignored. A value that is not a date takes the Else branch and is compared with
                ' the raw column.
                If d.Kieu = 2 AndAlso v IsNot Nothing AndAlso IsDate(v) Then
                    dk &= If(dk = "", "", " " & d.Ket_noi & " ") & "DATE(SV." & d.Cot & ") " & d.Toan_tu & " " & p
                    v = CDate(v).Date
                Else
                    dk &= If(dk = "", "", " " & d.Ket_noi & " ") & "SV." & d.Cot & " " & d.Toan_tu & " " & p
                End If
                ' A Nothing value is sent as DBNull. In SQL, comparing with NULL is never true, so
                ' that condition matches no rows.
                args.Add(p) : args.Add(If(v, DBNull.Value))
            Next
            ' The user conditions are wrapped in one pair of parentheses so that an OR among them
            ' cannot bypass the class and Dang_hoc filters.
            If dk <> "" Then sql &= " AND (" & dk & ")"
            ' Keeps a row if at least one display field is non-empty. Each column is cast to CHAR
            ' and NULL counts as ''. Fields whose ID is not a plain word are skipped, and if none
            ' remain no filter is added.
            If Ban_ghi_co_du_lieu AndAlso mFieldShow.Count > 0 Then
                Dim co As New List(Of String)
                For i As Integer = 0 To mFieldShow.Count - 1
                    If Regex.IsMatch(mFieldShow.FieldShow(i).FieldID, "^\w+$") Then co.Add("IFNULL(CAST(SV." & mFieldShow.FieldShow(i).FieldID & " AS CHAR), '') <> ''")
                Next
                If co.Count > 0 Then sql &= " AND (" & String.Join(" OR ", co) & ")"
            End If
            ' The sort order is appended after all filters. ThemCotChon then puts the Chon
            ' checkbox column first.
            Return ThemCotChon(UDB.SelectTable(sql & ORDER_SV, args.ToArray)).DefaultView
        End Function

        Public Function DanhSachSinhVienTimKiem(ByVal dsID_lop As String) As DataView
            ' Uses the same source, class filter and order as KetQuaTimKiem, but with no user
            ' conditions and no Dang_hoc filter.
            Return ThemCotChon(UDB.SelectTable("SELECT SV.* FROM " & NGUON & " WHERE SV.ID_lop IS NOT NULL" & DieuKienLop(dsID_lop) & ORDER_SV)).DefaultView
        End Function

        Public Function DanhSachSinhVienThoiHocTimKiem(ByVal dsID_lop As String) As DataView
            Return ThemCotChon(UDB.SelectTable("SELECT SV.* FROM " & NGUON & " WHERE SV.ID_lop IS NOT NULL AND SV.Dang_hoc = 0" & DieuKienLop(dsID_lop) & ORDER_SV)).DefaultView
        End Function

        ' Một điều kiện tìm kiếm (AddFieldSearch).
        Private Class DieuKienTimKiem
            Public Cot As String
            Public Kieu As Integer
            Public Toan_tu As String
            Public Ket_noi As String
            Public Gia_tri As Object
            Public Gia_tri_hien_thi As String
        End Class

        Private ReadOnly mDieuKien As New List(Of DieuKienTimKiem)

        ''' <summary>
        ''' The operators that AddFieldSearch accepts; these are pasted into the SQL as written.
        ''' </summary>
        Private Shared ReadOnly TOAN_TU() As String = {"=", "<>", ">", ">=", "<", "<=", "LIKE", "NOT LIKE"}

        Private Const SELECT_TRUONG As String = "SELECT ID, FieldID, FieldName, FieldNameEn, FieldType, FieldSize, Align, FieldGroup, TableName, DTable, DFieldID, DFieldName, STT FROM svTimKiemTruong"

        Private Const SELECT_HIEN_THI As String = "SELECT T.FieldID, T.FieldName, T.FieldNameEn, T.FieldType, T.FieldSize, T.Align, C.STT"

        ' Nguồn tìm kiếm: hồ sơ sinh viên kèm lớp (v_svHoSoSinhVien) và tên các danh mục; các trường
        ' (svTimKiemTruong.FieldID) là cột của nguồn này.
        Private Const NGUON As String = "(SELECT V.*, DT.Dan_toc, QT.Quoc_tich, TNS.Ten_tinh AS Tinh_ns, TTT.Ten_tinh AS Tinh_tt, HTT.Ten_huyen AS Huyen_tt," &
            " D.Ten_dt, KV.Ten_kv, CONCAT(IFNULL(V.Ten, ''), ' ', IFNULL(V.Ho, '')) AS Hoten_order" &
            " FROM v_svHoSoSinhVien V" &
            " LEFT JOIN svDanToc DT ON DT.ID_dan_toc = V.ID_dan_toc LEFT JOIN svQuocTich QT ON QT.ID_quoc_tich = V.ID_quoc_tich" &
            " LEFT JOIN svTinh TNS ON TNS.ID_tinh = V.ID_tinh_ns LEFT JOIN svTinh TTT ON TTT.ID_tinh = V.ID_tinh_tt" &
            " LEFT JOIN svHuyen HTT ON HTT.ID_huyen = V.ID_huyen_tt LEFT JOIN svDoiTuong D ON D.ID_dt = V.ID_dt" &
            " LEFT JOIN svKhuVuc KV ON KV.ID_kv = V.ID_kv) SV"

        ''' <summary>
        ''' Students are ordered by class, then given name (Ten), then family name (Ho), then birth
        ''' date.
        ''' </summary>
        Private Const ORDER_SV As String = " ORDER BY SV.Ten_lop, SV.Ten, SV.Ho, SV.Ngay_sinh"

        ' Các lớp (đoạn SQL của người gọi: danh sách ID hoặc câu SELECT ID_lop); rỗng là mọi lớp.
        Private Shared Function DieuKienLop(ByVal dsID_lop As String) As String
            If If(dsID_lop, "").Trim = "" Then Return ""
            Return " AND SV.ID_lop IN (" & dsID_lop & ")"
        End Function

        ''' <summary>Danh sách số "201,202" cho IN (...); chỉ giữ các số.</summary>
        Friend Shared Function DanhSachSo(ByVal ds As String) As String
            Dim kq As New List(Of String)
            For Each v As String In If(ds, "").Split(","c)
                Dim n As Long
                ' Long.TryParse keeps signed values and drops leading zeros, so "007" becomes "7"
                ' and "-5" stays "-5". Any non-numeric piece is dropped.
                If Long.TryParse(v.Trim, n) Then kq.Add(n.ToString)
            Next
            ' When the input is Nothing, empty or has no numbers, the method returns "0", so the
            ' IN clause stays valid SQL.
            If kq.Count = 0 Then kq.Add("0")
            Return String.Join(",", kq)
        End Function

        Private Shared Function ThemCotChon(ByVal dt As DataTable) As DataTable
            ' Adds the checkbox column to the loaded table. DefaultValue covers rows added later,
            ' and the loop sets the rows already loaded.
            Dim c As DataColumn = dt.Columns.Add("Chon", GetType(Boolean))
            c.DefaultValue = False
            For Each dr As DataRow In dt.Rows
                dr("Chon") = False
            Next
            c.SetOrdinal(0)
            ' All rows start Unchanged, so only rows where the user ticks Chon become Modified.
            dt.AcceptChanges()
            Return dt
        End Function

    End Class
End Namespace
