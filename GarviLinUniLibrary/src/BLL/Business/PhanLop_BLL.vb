Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Phân lớp thí sinh trúng tuyển.</summary>
    Public Class PhanLop_BLL
        Private mField As String = ""
        Private mToan_tu As String = ""
        Private mGia_tri As Object = ""
        Private mUserID As Integer = 0
        Private mDang_ky_hoc As Boolean = False

        Public Sub New()
        End Sub

        ''' <summary>Điều kiện lọc thí sinh: trường, toán tử, giá trị; người dùng; lọc theo đăng ký học.</summary>
        Public Sub New(ByVal Field As String, ByVal Toan_tu As String, ByVal Gia_tri As Object, ByVal UserID As Integer, ByVal Dang_ky_hoc As Boolean)
            mField = If(Field, "")
            mToan_tu = If(Toan_tu, "")
            mGia_tri = Gia_tri
            mUserID = UserID
            mDang_ky_hoc = Dang_ky_hoc
        End Sub

        ' Các trường được tìm (FieldID, FieldName) và được sắp xếp; chỉ các tên này vào câu SQL.
        Private Shared ReadOnly TRUONG_TIM() As String = {"Ho_ten", "SBD", "ID_gioi_tinh", "Ngay_sinh", "He_nhap_hoc", "Nganh_tuyen_sinh", "Chuyen_nganh_dang_ky",
                                                          "Nganh_nhap_hoc", "Chuyen_nganh_nhap_hoc", "Lop", "Tong_diem", "Nam_nhap_hoc", "Khoa_hoc_nhap_hoc", "Dang_ky_hoc"}
        Private Shared ReadOnly TEN_TRUONG_TIM() As String = {"Họ và tên", "Số báo danh", "Giới tính", "Ngày sinh", "Hệ nhập học", "Ngành tuyển sinh", "Chuyên ngành đăng ký",
                                                              "Ngành nhập học", "Chuyên ngành nhập học", "Lớp (hồ sơ)", "Tổng điểm", "Năm nhập học", "Khóa học nhập học", "Đăng ký học"}
        Private Shared ReadOnly TEN_TRUONG_TIM_EN() As String = {"Full name", "Candidate number", "Gender", "Date of birth", "Training level", "Admission major", "Registered specialization",
                                                                 "Enrolment major", "Enrolment specialization", "Class (record)", "Total score", "Enrolment year", "Enrolment course", "Registered to study"}
        Private Shared ReadOnly TRUONG_SAP_XEP() As String = {"Ten", "Ho", "Ho_ten", "Ngay_sinh", "ID_gioi_tinh", "SBD", "Tong_diem", "Nganh_tuyen_sinh", "Chuyen_nganh_dang_ky"}
        Private Shared ReadOnly TEN_TRUONG_SAP_XEP() As String = {"Tên", "Họ đệm", "Họ và tên", "Ngày sinh", "Giới tính", "Số báo danh", "Tổng điểm", "Ngành tuyển sinh", "Chuyên ngành đăng ký"}
        Private Shared ReadOnly TEN_TRUONG_SAP_XEP_EN() As String = {"Given name", "Family name", "Full name", "Date of birth", "Gender", "Candidate number", "Total score", "Admission major", "Registered specialization"}
        Private Shared ReadOnly TOAN_TU() As String = {"=", "<>", ">", ">=", "<", "<=", "like"}

        ' Thí sinh trúng tuyển chưa vào lớp nào, với tên ngành/chuyên ngành nhập học để lọc.
        Private Const SELECT_CHUA_PHAN_LOP As String = "SELECT * FROM (SELECT V.*, N.Ten_nganh AS Nganh_nhap_hoc, CN.Chuyen_nganh AS Chuyen_nganh_nhap_hoc" &
            " FROM v_svHoSoSinhVien V LEFT JOIN svNganh N ON N.ID_nganh = V.ID_nganh_nhap_hoc" &
            " LEFT JOIN svChuyenNganh CN ON CN.ID_chuyen_nganh = V.ID_chuyen_nganh_nhap_hoc" &
            " WHERE V.ID_lop IS NULL AND IFNULL(V.Rut_ho_so, 0) = 0) T WHERE 1 = 1"

        ''' <summary>Thí sinh chưa phân lớp theo điều kiện (trường, toán tử, giá trị), kèm cột Chon.</summary>
        Public Function DanhSachSinhVienLoc() As DataView
            Dim sql As String = SELECT_CHUA_PHAN_LOP
            Dim args As New List(Of Object)
            If mField <> "" AndAlso Array.IndexOf(TRUONG_TIM, mField) >= 0 AndAlso Array.IndexOf(TOAN_TU, mToan_tu.ToLower) >= 0 Then
                If mToan_tu.ToLower = "like" Then
                    sql &= " AND T." & mField & " LIKE @Gia_tri"
                    args.Add("@Gia_tri") : args.Add("%" & If(mGia_tri, "").ToString & "%")
                Else
                    ' A typed date or score is read as the user types it (dd/MM/yyyy, decimal comma): MariaDB reads such text as no date, and "20,5" as 20.
                    If mField = "Ngay_sinh" AndAlso IsDate(mGia_tri) Then mGia_tri = CDate(mGia_tri)
                    If mField = "Tong_diem" AndAlso IsNumeric(mGia_tri) Then mGia_tri = CDbl(mGia_tri)
                    sql &= " AND T." & mField & " " & mToan_tu & " @Gia_tri"
                    args.Add("@Gia_tri") : args.Add(If(mGia_tri Is Nothing, DBNull.Value, mGia_tri))
                End If
            End If
            sql &= " ORDER BY T.Ten, T.Ho, T.Ngay_sinh"
            Return ThemCotChon(UDB.SelectTable(sql, args.ToArray)).DefaultView
        End Function

        ''' <summary>Danh sách xếp theo các trường đã chọn (FieldID cách nhau bởi dấu phẩy); trường không có thì bỏ qua.</summary>
        Public Function DanhSachSV_SapXep(ByVal dv As DataView, ByVal Chon As String) As DataView
            Dim cot As New List(Of String)
            For Each f As String In If(Chon, "").Split(","c)
                If f.Trim <> "" AndAlso dv.Table.Columns.Contains(f.Trim) Then cot.Add(f.Trim)
            Next
            dv.Sort = String.Join(", ", cot)
            Return dv
        End Function

        Public Function TableOperator() As DataView
            Dim dt As New DataTable
            dt.Columns.Add("ID", GetType(Integer))
            dt.Columns.Add("Toan_tu", GetType(String))
            For i As Integer = 0 To TOAN_TU.Length - 1
                dt.Rows.Add(i + 1, TOAN_TU(i))
            Next
            Return dt.DefaultView
        End Function

        ' These two lists give their ids as text: the screen's search compares the picked value with "".
        Public Function TableNhapHoc() As DataTable
            Dim dt As New DataTable
            dt.Columns.Add("ID", GetType(String))
            dt.Columns.Add("Dang_ky_hoc", GetType(String))
            dt.Rows.Add(1, "Đã đăng ký học")
            dt.Rows.Add(0, "Chưa đăng ký học")
            Return dt
        End Function

        Public Function TableGioiTinh() As DataTable
            Return UDB.SelectTable("SELECT CAST(ID_gioi_tinh AS CHAR) AS ID_gioi_tinh, Gioi_tinh FROM svGioiTinh ORDER BY svGioiTinh.ID_gioi_tinh")
        End Function

        Public Function TableHoSoTimKiem() As DataTable
            Return BangTruong(TRUONG_TIM, TEN_TRUONG_TIM, False)
        End Function

        Public Function TableHoSoTimKiemEn() As DataTable
            Return BangTruong(TRUONG_TIM, TEN_TRUONG_TIM_EN, False)
        End Function

        Public Function TableHoSoSapXep() As DataTable
            Return BangTruong(TRUONG_SAP_XEP, TEN_TRUONG_SAP_XEP, True)
        End Function

        Public Function TableHoSoSapXepEn() As DataTable
            Return BangTruong(TRUONG_SAP_XEP, TEN_TRUONG_SAP_XEP_EN, True)
        End Function

        ' Bảng (FieldID, FieldName) cho combo tìm kiếm, thêm cột Chon cho lưới chọn trường sắp xếp.
        Private Shared Function BangTruong(ByVal ID() As String, ByVal Ten() As String, ByVal Chon As Boolean) As DataTable
            Dim dt As New DataTable
            dt.Columns.Add("FieldID", GetType(String))
            dt.Columns.Add("FieldName", GetType(String))
            For i As Integer = 0 To ID.Length - 1
                dt.Rows.Add(ID(i), Ten(i))
            Next
            If Chon Then ThemCotChon(dt)
            Return dt
        End Function

        ' Cột Chon kiểu số (0/1): màn hình phân lớp so sánh Chon = 1.
        Friend Shared Function ThemCotChon(ByVal dt As DataTable) As DataTable
            If Not dt.Columns.Contains("Chon") Then
                Dim c As DataColumn = dt.Columns.Add("Chon", GetType(Integer))
                c.DefaultValue = 0
                For Each dr As DataRow In dt.Rows
                    dr("Chon") = 0
                Next
                c.SetOrdinal(0)
            End If
            Return dt
        End Function

    End Class
End Namespace
