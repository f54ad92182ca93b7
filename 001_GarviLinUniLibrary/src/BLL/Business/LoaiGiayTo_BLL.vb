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
            ' Các giấy tờ phải nộp (theo hệ/khóa học của đối tượng), đánh dấu những giấy tờ sinh viên đã nộp.
            Dim dt As DataTable = UDB.SelectTable("SELECT G.ID_giay_to, G.Ma_giay_to, G.Ten_giay_to, IFNULL(G.STT, 0) AS STT, IFNULL(G.Nhom, 0) AS Nhom," &
                                                  " IF(G.Bat_buoc, 'Y', 'N') AS Bat_buoc, N.ID_sv IS NOT NULL AS Da_nop_so, IFNULL(N.Ghi_chu_nop, '') AS Ghi_chu_nop" &
                                                  " FROM svLoaiGiayTo G LEFT JOIN svHoSoNop N ON N.ID_giay_to = G.ID_giay_to AND N.ID_sv = @ID_sv" &
                                                  DieuKien(mID_he, mKhoa_hoc) & " ORDER BY G.STT, G.ID_giay_to",
                                                  "@ID_sv", ID_sv, "@ID_he", mID_he, "@Khoa_hoc", mKhoa_hoc)
            dt.Columns.Add("Chon", GetType(Boolean))
            dt.Columns.Add("Da_nop", GetType(Boolean))
            For Each dr As DataRow In dt.Rows
                dr("Da_nop") = CInt(dr("Da_nop_so")) = 1
                dr("Chon") = dr("Da_nop")
            Next
            dt.Columns.Remove("Da_nop_so")
            dt.Columns("Chon").SetOrdinal(0)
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
