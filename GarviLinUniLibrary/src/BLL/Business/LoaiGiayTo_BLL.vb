Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Các loại giấy tờ sinh viên phải nộp (svLoaiGiayTo).</summary>
    Public Class LoaiGiayTo_BLL
        Private mID_he As Integer = 0
        Private mKhoa_hoc As Integer = 0

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_he As Integer)
            mID_he = ID_he
        End Sub

        Public Sub New(ByVal ID_he As Integer, ByVal Khoa_hoc As Integer)
            mID_he = ID_he
            mKhoa_hoc = Khoa_hoc
        End Sub

        Public Function Loai_GiayTo(Optional ByVal ID_he As Integer = -1, Optional ByVal Khoa_hoc As Integer = -1) As DataTable
            ' -1: lấy hệ/khóa học của đối tượng. Khóa học > 0: giấy tờ quy định cho khóa học đó (svLoaiGiayToKhoaHoc);
            ' hệ 0: mọi loại giấy tờ.
            If ID_he = -1 Then ID_he = mID_he
            If Khoa_hoc = -1 Then Khoa_hoc = mKhoa_hoc
            Return ThemCotChon(UDB.SelectTable(SELECT_GIAY_TO & DieuKien(ID_he, Khoa_hoc) & " ORDER BY G.STT, G.ID_giay_to",
                                               "@ID_he", ID_he, "@Khoa_hoc", Khoa_hoc))
        End Function

        Public Function DanhSach_GiayTo() As DataTable
            Return ThemCotChon(UDB.SelectTable(SELECT_GIAY_TO & " WHERE 1 = 1 ORDER BY G.STT, G.ID_giay_to"))
        End Function

        Public Function LoadGiayTo(ByVal ID_sv As Integer, ByVal ID_gioi_tinh As Object, ByVal ID_he As Integer) As DataTable
            ' Giấy tờ của hệ (và của khóa học khi lớp được tạo với khóa học, theo svLoaiGiayToKhoaHoc), với Chon (đã nộp),
            ' Ghi_chu_nop, Bat_buoc "Y"/"" của sinh viên ID_sv. Nhóm 0 là giấy tờ chỉ nam sinh phải nộp: nữ sinh không phải nộp.
            Dim He As Integer = If(ID_he > 0, ID_he, mID_he)
            Dim Nu As Boolean = ID_gioi_tinh IsNot Nothing AndAlso Not IsDBNull(ID_gioi_tinh) AndAlso IsNumeric(ID_gioi_tinh) AndAlso CInt(ID_gioi_tinh) = 1
            Dim dt As DataTable = UDB.SelectTable("SELECT G.ID_giay_to, G.Ma_giay_to, G.Ten_giay_to, IFNULL(G.STT, 0) AS STT, IFNULL(G.Nhom, 0) AS Nhom," &
                                                  " IF(G.Bat_buoc AND NOT (@Nu = 1 AND IFNULL(G.Nhom, 0) = 0), 'Y', '') AS Bat_buoc," &
                                                  " IFNULL(N.Ghi_chu_nop, '') AS Ghi_chu_nop, N.ID_sv AS ID_sv_nop" &
                                                  " FROM svLoaiGiayTo G LEFT JOIN svHoSoNop N ON N.ID_giay_to = G.ID_giay_to AND N.ID_sv = @ID_sv" &
                                                  " WHERE G.ID_he = @ID_he AND (@Khoa_hoc = 0 OR G.ID_giay_to IN (SELECT K.ID_giay_to FROM svLoaiGiayToKhoaHoc K WHERE K.Khoa_hoc = @Khoa_hoc))" &
                                                  " ORDER BY G.STT, G.ID_giay_to",
                                                  "@ID_sv", ID_sv, "@ID_he", He, "@Khoa_hoc", mKhoa_hoc, "@Nu", If(Nu, 1, 0))
            Dim c As DataColumn = dt.Columns.Add("Chon", GetType(Boolean))
            c.SetOrdinal(0)
            dt.Columns.Add("Da_nop", GetType(Boolean))
            For Each dr As DataRow In dt.Rows
                dr("Chon") = Not IsDBNull(dr("ID_sv_nop"))
                dr("Da_nop") = dr("Chon")
            Next
            dt.AcceptChanges()
            Return dt
        End Function

        Public Function Load_LoaiGiayTo_ConThieu(ByVal ID_sv As Integer) As DataTable
            Return ThemCotChon(UDB.SelectTable(SELECT_GIAY_TO & DieuKien(mID_he, mKhoa_hoc) &
                                               " AND NOT EXISTS (SELECT 1 FROM svHoSoNop N WHERE N.ID_sv = @ID_sv AND N.ID_giay_to = G.ID_giay_to) ORDER BY G.STT, G.ID_giay_to",
                                               "@ID_he", mID_he, "@Khoa_hoc", mKhoa_hoc, "@ID_sv", ID_sv))
        End Function

        Private Const SELECT_GIAY_TO As String = "SELECT G.ID_giay_to, G.Ma_giay_to, G.Ten_giay_to, G.ID_he, IFNULL(G.STT, 0) AS STT, G.Bat_buoc, IFNULL(G.Nhom, 0) AS Nhom FROM svLoaiGiayTo G"

        ' Điều kiện hệ (@ID_he, 0 là mọi hệ) và khóa học (@Khoa_hoc > 0: giấy tờ quy định cho khóa học).
        Private Shared Function DieuKien(ByVal ID_he As Integer, ByVal Khoa_hoc As Integer) As String
            Dim s As String = " WHERE (@ID_he <= 0 OR G.ID_he = @ID_he OR G.ID_he IS NULL OR G.ID_he = 0)"
            If Khoa_hoc > 0 Then s &= " AND G.ID_giay_to IN (SELECT K.ID_giay_to FROM svLoaiGiayToKhoaHoc K WHERE K.Khoa_hoc = @Khoa_hoc)"
            Return s
        End Function

        ' Cột Chon (đánh dấu trên lưới), mặc định False.
        Private Shared Function ThemCotChon(ByVal dt As DataTable) As DataTable
            Dim c As DataColumn = dt.Columns.Add("Chon", GetType(Boolean))
            c.DefaultValue = False
            For Each dr As DataRow In dt.Rows
                dr("Chon") = False
            Next
            c.SetOrdinal(0)
            dt.AcceptChanges()
            Return dt
        End Function

    End Class
End Namespace
