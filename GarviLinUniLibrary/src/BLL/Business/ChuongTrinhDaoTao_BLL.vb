Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Chương trình đào tạo: các học phần của các chương trình.</summary>
    Public Class ChuongTrinhDaoTao_BLL

        Public Sub New()
        End Sub

        ''' <summary>Các học phần (ID_mon, Ten_mon) của các chương trình dsID_dt, lọc theo bộ môn nếu ID_bm khác 0.</summary>
        Public Function Load_MonHocTrongCTDT(ByVal dsID_dt As String, ByVal ID_bm As Integer, ByVal Loai As Integer) As DataTable
            ' Loai khác 0: chỉ các học phần loại ấy (1 bắt buộc, 2 tự chọn).
            Dim sql As String = "SELECT DISTINCT M.ID_mon, M.Ten_mon, M.Ky_hieu, M.So_hoc_trinh FROM mkChuongTrinhDaoTaoChiTiet CT " & _
                "INNER JOIN mkMonHoc M ON M.ID_mon = CT.ID_mon WHERE (@ID_bm = 0 OR CT.ID_bm = @ID_bm) AND (@Loai = 0 OR CT.Loai = @Loai)"
            If If(dsID_dt, "").Trim <> "" Then sql &= " AND CT.ID_dt IN (" & dsID_dt & ")" Else sql &= " AND 1 = 0"
            Return UDB.SelectTable(sql & " ORDER BY M.Ten_mon", "@ID_bm", ID_bm, "@Loai", Loai)
        End Function
    End Class
End Namespace
