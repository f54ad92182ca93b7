Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>
    ''' Tham số hệ thống (bảng htThamSoHeThong): mỗi tham số có mã ID_tham_so, tên, giá trị, nhóm,
    ''' theo phân hệ (ID_phan_he; UniStudent là 2).
    ''' </summary>
    Public Class ThamSoHeThong_BLL

        ''' <summary>Các tham số của một phân hệ, cho lưới tham số và cho Doc_tham_so(dv, ...).</summary>
        Public Function Load_ThamSoHeThong(ByVal ID_phan_he As Integer) As DataTable
            Dim dt As DataTable = UDB.SelectTable("SELECT ID_tham_so, Ten_tham_so, Gia_tri, Ghi_chu, Nhom_tham_so, Active, UserName, DateModify, ID_phan_he" &
                                   " FROM htThamSoHeThong WHERE ID_phan_he = @ID_phan_he ORDER BY Nhom_tham_so, ID_tham_so",
                                   "@ID_phan_he", ID_phan_he)
            ' Read rows are unchanged, so the screen saves only the rows the user edits (RowState Modified).
            dt.AcceptChanges()
            Return dt
        End Function

        ''' <summary>Các nhóm tham số của một phân hệ (giá trị và tên đều là tên nhóm).</summary>
        Public Function Load_NhomThamSoHeThong(ByVal ID_phan_he As Integer) As DataTable
            Return UDB.SelectTable("SELECT DISTINCT Nhom_tham_so, Nhom_tham_so AS Ten_nhom_tham_so FROM htThamSoHeThong" &
                                   " WHERE ID_phan_he = @ID_phan_he AND IFNULL(Nhom_tham_so, '') <> '' ORDER BY Nhom_tham_so",
                                   "@ID_phan_he", ID_phan_he)
        End Function

        Public Function Update_ThamSoHeThong(ByVal ID_tham_so As String, ByVal Gia_tri As String, ByVal UserName As String) As Integer
            Return UDB.ExecuteSQL("UPDATE htThamSoHeThong SET Gia_tri = @Gia_tri, UserName = @UserName, DateModify = @DateModify WHERE ID_tham_so = @ID_tham_so",
                                  "@Gia_tri", Gia_tri, "@UserName", UserName, "@DateModify", Date.Now, "@ID_tham_so", ID_tham_so)
        End Function

        ''' <summary>Giá trị một tham số (chuỗi rỗng khi không có).</summary>
        Public Function Doc_tham_so(ByVal ID_tham_so As String) As String
            Dim v As Object = UDB.ExecuteScalar("SELECT Gia_tri FROM htThamSoHeThong WHERE ID_tham_so = @ID_tham_so", "@ID_tham_so", ID_tham_so)
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Return v.ToString
        End Function

        ''' <summary>Giá trị một tham số trong bảng tham số đã đọc (chuỗi rỗng khi không có).</summary>
        Public Function Doc_tham_so(ByVal dvThamSo As DataView, ByVal ID_tham_so As String) As String
            If dvThamSo Is Nothing Then Return ""
            For Each drv As DataRowView In dvThamSo
                If String.Equals(drv("ID_tham_so").ToString, ID_tham_so, StringComparison.OrdinalIgnoreCase) Then
                    Return drv("Gia_tri").ToString
                End If
            Next
            Return ""
        End Function
    End Class
End Namespace
