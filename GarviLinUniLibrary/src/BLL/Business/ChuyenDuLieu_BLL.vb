Imports System.Globalization
Imports System.Reflection
Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Chuyển hồ sơ sinh viên từ tệp ngoài vào bảng tạm svHoSoSinhVienTemp.</summary>
    Public Class ChuyenDuLieu_BLL
        ' Người chuyển (ChuyenSrcToDes nhận), ghi vào các dòng tạm Insert_HoSoTemp thêm sau đó.
        Private mUserID As Integer = 0

        ' Các cột của bảng tạm mà HoSo mang (ngoài ID_sv, UserID).
        Private Shared ReadOnly COT_TAM() As String = {"Ma_sv", "Ma_ho_so", "SBD", "Ho_ten", "Ngay_sinh", "ID_gioi_tinh", "ID_dan_toc", "ID_tinh_ns", "Noi_sinh", "CMND",
            "Dia_chi_tt", "Dienthoai_canhan", "Email", "Co_quan_cong_tac", "Ho_ten_cha", "Ho_ten_me", "Ten_truong_THPT", "Nam_tot_nghiep", "Xep_loai_tot_nghiep",
            "Khoi_thi", "Tong_diem", "He_nhap_hoc", "ID_he_nhap_hoc", "Khoa_nhap_hoc", "ID_khoa_nhap_hoc", "Khoa_hoc_nhap_hoc", "Nganh_tuyen_sinh", "Nganh_nhap_hoc",
            "ID_nganh_nhap_hoc", "Chuyen_nganh_nhap_hoc", "ID_chuyen_nganh_nhap_hoc", "Chuyen_nganh_dang_ky", "Tu_van_tuyen_sinh", "Ngay_nhap_ngu", "Ngay_xuat_ngu",
            "Quan_ham", "Hang_GPLX", "So_GPLX", "Lop", "Ghi_chu"}

        ''' <summary>Các trường đích của một bảng: NameVietNam (chú thích cột), COLUMN_NAME, DATA_TYPE, DATA_LENGTH; bỏ khóa và người dùng.</summary>
        Public Function getDataSource(ByVal TableName As String) As DataTable
            Return UDB.SelectTable("SELECT IF(COLUMN_COMMENT = '', COLUMN_NAME, COLUMN_COMMENT) AS NameVietNam, COLUMN_NAME, DATA_TYPE," &
                                   " CAST(IFNULL(CHARACTER_MAXIMUM_LENGTH, IFNULL(NUMERIC_PRECISION, 0)) AS CHAR) AS DATA_LENGTH" &
                                   " FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE() AND LOWER(TABLE_NAME) = LOWER(@TableName)" &
                                   " AND COLUMN_NAME NOT IN ('ID_sv', 'UserID') ORDER BY ORDINAL_POSITION", "@TableName", TableName)
        End Function

        ''' <summary>
        ''' Đổi các dòng của tệp nguồn sang các trường đích: trường i lấy các cột nguồn ArrSource(i, 0..numColumn) ghép bằng dấu cách,
        ''' kiểm tra theo kiểu/cỡ ArrGoalType(i)/ArrGoalSize(i). Trả về các dòng hợp lệ (mọi cột của bảng tạm, dạng chuỗi, ngày dd/MM/yyyy);
        ''' dtErr nhận các lỗi (Row, Field, DTable, Error, Value). Dòng trống bị bỏ qua.
        ''' </summary>
        Public Function ChuyenSrcToDes(ByVal dtSrc As DataTable, ByVal strFields As String, ByVal ArrGoal() As String, ByVal ArrSource(,) As String, ByVal ArrGoalType() As String, ByVal ArrGoalSize() As String, ByVal numColumn As Integer, ByVal UserID As Integer, ByRef dtErr As DataTable) As DataTable
            mUserID = UserID
            dtErr = New DataTable
            For Each c As String In {"Row", "Field", "DTable", "Error", "Value"}
                dtErr.Columns.Add(c, GetType(String))
            Next
            Dim dtDes As New DataTable("svHoSoSinhVienTemp")
            For Each dr As DataRow In getDataSource("svHoSoSinhVienTemp").Rows
                dtDes.Columns.Add(dr("COLUMN_NAME").ToString, GetType(String))
            Next
            For Each f As String In ArrGoal
                If f IsNot Nothing AndAlso Not dtDes.Columns.Contains(f) Then dtDes.Columns.Add(f, GetType(String))
            Next

            For r As Integer = 0 To dtSrc.Rows.Count - 1
                Dim drSrc As DataRow = dtSrc.Rows(r)
                Dim drDes As DataRow = dtDes.NewRow
                Dim Co_du_lieu As Boolean = False
                Dim Loi As Boolean = False
                For i As Integer = 0 To ArrGoal.Length - 1
                    If ArrGoal(i) Is Nothing Then Continue For
                    Dim parts As New List(Of String)
                    For j As Integer = 0 To Math.Min(numColumn, ArrSource.GetUpperBound(1))
                        Dim src As String = ArrSource(i, j)
                        If src IsNot Nothing AndAlso dtSrc.Columns.Contains(src) Then
                            Dim v As String = drSrc(src).ToString.Trim
                            If v <> "" Then parts.Add(v)
                        End If
                    Next
                    Dim Gia_tri As String = String.Join(" ", parts)
                    If Gia_tri = "" Then Continue For
                    Co_du_lieu = True
                    Dim Kieu As String = If(ArrGoalType IsNot Nothing AndAlso i < ArrGoalType.Length, If(ArrGoalType(i), ""), "").ToLower
                    Dim Co As Integer = 0
                    If ArrGoalSize IsNot Nothing AndAlso i < ArrGoalSize.Length Then Integer.TryParse(If(ArrGoalSize(i), ""), Co)
                    Dim Loi_truong As String = ""
                    Select Case Kieu
                        Case "int", "integer", "tinyint", "smallint", "bigint", "bit", "boolean"
                            Dim d As Double
                            If Double.TryParse(Gia_tri.Replace(",", "."), NumberStyles.Float, CultureInfo.InvariantCulture, d) AndAlso d = Math.Floor(d) Then
                                Gia_tri = CLng(d).ToString
                            Else
                                Loi_truong = "Giá trị phải là số nguyên"
                            End If
                        Case "double", "float", "decimal", "real", "numeric"
                            Dim d As Double
                            If Double.TryParse(Gia_tri.Replace(",", "."), NumberStyles.Float, CultureInfo.InvariantCulture, d) Then
                                Gia_tri = d.ToString(CultureInfo.InvariantCulture)
                            Else
                                Loi_truong = "Giá trị phải là số"
                            End If
                        Case "datetime", "date", "smalldatetime", "timestamp"
                            Dim Ngay As Date = Doc_ngay(Gia_tri)
                            If Ngay = Date.MinValue Then
                                Loi_truong = "Ngày không đúng dạng ngày/tháng/năm"
                            Else
                                Gia_tri = Ngay.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
                            End If
                        Case Else
                            If Co > 0 AndAlso Gia_tri.Length > Co Then Loi_truong = "Dữ liệu dài quá " & Co & " ký tự"
                    End Select
                    If Loi_truong <> "" Then
                        dtErr.Rows.Add((r + 2).ToString, ArrGoal(i), "svHoSoSinhVien", Loi_truong, Gia_tri)
                        Loi = True
                    Else
                        drDes(ArrGoal(i)) = Gia_tri
                    End If
                Next
                If Co_du_lieu AndAlso Not Loi Then dtDes.Rows.Add(drDes)
            Next
            dtDes.AcceptChanges()
            Return dtDes
        End Function

        ''' <summary>Chạy một câu cập nhật hồ sơ (màn hình ghép sẵn).</summary>
        Public Function Update_HoSo(ByVal sql As String) As Integer
            Return UDB.ExecuteSQL(sql)
        End Function

        Public Function Converting(ByVal dr As DataRow) As Global.GarviLin.Entity.Entity.HoSo
            Return Doc_ho_so(dr)
        End Function

        ''' <summary>Ghi một hồ sơ vào bảng tạm của người đang chuyển; trả về ID_sv tạm.</summary>
        Public Function Insert_HoSoTemp(ByVal obj As Global.GarviLin.Entity.Entity.HoSo) As Integer
            Dim args As New List(Of Object) From {"@UserID", mUserID}
            For Each c As String In COT_TAM
                Dim v As Object = GetType(Global.GarviLin.Entity.Entity.HoSo).GetProperty(c).GetValue(obj, Nothing)
                If TypeOf v Is Date AndAlso CDate(v) = Date.MinValue Then v = DBNull.Value
                If v Is Nothing Then v = ""
                args.Add("@" & c) : args.Add(v)
            Next
            Return UDB.InsertIdentity("INSERT INTO svHoSoSinhVienTemp (UserID, " & String.Join(", ", COT_TAM) & ") VALUES (@UserID, @" & String.Join(", @", COT_TAM) & ")", args.ToArray)
        End Function

        ''' <summary>Các hồ sơ tạm của một người dùng, kèm Gioi_tinh, cột Chon và Hoten_Order (tên rồi họ đệm).</summary>
        Public Function LoadHoSoTemp(ByVal UserID As Integer) As DataTable
            Dim dt As DataTable = UDB.SelectTable("SELECT T.*, G.Gioi_tinh FROM svHoSoSinhVienTemp T LEFT JOIN svGioiTinh G ON G.ID_gioi_tinh = T.ID_gioi_tinh" &
                                                  " WHERE T.UserID = @UserID ORDER BY T.ID_sv", "@UserID", UserID)
            Dim c As DataColumn = dt.Columns.Add("Chon", GetType(Boolean))
            c.SetOrdinal(0)
            dt.Columns.Add("Hoten_Order", GetType(String))
            For Each dr As DataRow In dt.Rows
                dr("Chon") = False
                Dim Ho_ten As String = dr("Ho_ten").ToString.Trim
                Dim k As Integer = Ho_ten.LastIndexOf(" "c)
                dr("Hoten_Order") = If(k < 0, Ho_ten, Ho_ten.Substring(k + 1) & " " & Ho_ten.Substring(0, k))
            Next
            dt.AcceptChanges()
            Return dt
        End Function

        ''' <summary>
        ''' Một dòng (của tệp đã chuyển hoặc của bảng tạm) thành HoSo: mỗi thuộc tính lấy cột cùng tên nếu có và không trống,
        ''' đổi sang kiểu của thuộc tính (ngày dạng dd/MM/yyyy, số nguyên, số thực, có/không).
        ''' </summary>
        Friend Shared Function Doc_ho_so(ByVal dr As DataRow) As Global.GarviLin.Entity.Entity.HoSo
            Dim obj As New Global.GarviLin.Entity.Entity.HoSo
            For Each p As PropertyInfo In GetType(Global.GarviLin.Entity.Entity.HoSo).GetProperties()
                If Not p.CanWrite OrElse Not dr.Table.Columns.Contains(p.Name) OrElse IsDBNull(dr(p.Name)) Then Continue For
                Dim v As Object = dr(p.Name)
                Dim s As String = v.ToString.Trim
                If p.PropertyType Is GetType(String) Then
                    p.SetValue(obj, s, Nothing)
                ElseIf s = "" Then
                    Continue For
                ElseIf p.PropertyType Is GetType(Integer) Then
                    Dim d As Double
                    If Double.TryParse(s.Replace(",", "."), NumberStyles.Float, CultureInfo.InvariantCulture, d) Then p.SetValue(obj, CInt(d), Nothing)
                ElseIf p.PropertyType Is GetType(Double) Then
                    Dim d As Double
                    If Double.TryParse(s.Replace(",", "."), NumberStyles.Float, CultureInfo.InvariantCulture, d) Then p.SetValue(obj, d, Nothing)
                ElseIf p.PropertyType Is GetType(Date) Then
                    p.SetValue(obj, If(TypeOf v Is Date, CDate(v), Doc_ngay(s)), Nothing)
                ElseIf p.PropertyType Is GetType(Boolean) Then
                    p.SetValue(obj, Array.IndexOf({"1", "true", "x", "có", "co", "-1"}, s.ToLower) >= 0, Nothing)
                End If
            Next
            Return obj
        End Function

        ''' <summary>Ngày viết theo kiểu Việt Nam (ngày/tháng/năm), năm-tháng-ngày, hoặc số ngày của Excel; Date.MinValue khi không đọc được.</summary>
        Friend Shared Function Doc_ngay(ByVal s As String) As Date
            s = If(s, "").Trim
            If s = "" Then Return Date.MinValue
            Dim d As Date
            Dim Dang() As String = {"d/M/yyyy", "d/M/yy", "d-M-yyyy", "d.M.yyyy", "yyyy-M-d", "yyyy/M/d", "d/M/yyyy H:mm:ss", "d/M/yyyy H:mm", "yyyy-M-d H:mm:ss", "M/yyyy", "yyyy"}
            If Date.TryParseExact(s, Dang, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d) Then Return d
            Dim n As Double
            If Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, n) AndAlso n > 1 AndAlso n < 2958466 Then Return Date.FromOADate(n).Date
            Return Date.MinValue
        End Function
    End Class
End Namespace
