Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Danh mục trường THPT.</summary>
    Public Class TruongTHPT_BLL

        Public Sub New()
        End Sub

        Public Function Load_TruongTHPT_List() As DataTable
            ' The LEFT JOIN keeps schools whose region ID matches no svKhuVuc row, with Khu_vuc
            ' null. Rows are sorted by province, district, then school code.
            Return UDB.SelectTable("SELECT T.*, KV.Ten_kv AS Khu_vuc FROM svTruongTHPT T LEFT JOIN svKhuVuc KV ON KV.ID_kv = T.ID_kv_THPT" &
                                   " ORDER BY T.Ma_tinh_THPT, T.Ma_huyen_THPT, T.Ma_truong_THPT")
        End Function

        ''' <summary>
        ''' A school counts as existing only when all three codes match. The same school code in
        ''' another province or district is not a match.
        ''' </summary>
        Public Function CheckExist_svTruongTHPT(ByVal Ma_truong_THPT As String, ByVal Ma_tinh_THPT As String, ByVal Ma_huyen_THPT As String) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svTruongTHPT WHERE Ma_truong_THPT = @Ma AND Ma_tinh_THPT = @Tinh AND Ma_huyen_THPT = @Huyen",
                                           "@Ma", Ma_truong_THPT, "@Tinh", Ma_tinh_THPT, "@Huyen", Ma_huyen_THPT)) > 0
        End Function

        ''' <summary>
        ''' The link to applications goes through Ma_truong_THPT, not the ID. Any application with
        ''' that code counts, including one meant for another school row with the same code.
        ''' </summary>
        Public Function CheckExist_TruongTHPT_TuyenSinh(ByVal ID_truong_THPT As String) As Boolean
            ' Trường đã có thí sinh (hồ sơ tuyển sinh ghi mã trường) thì không xóa được.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svHoSoTuyenSinh H INNER JOIN svTruongTHPT T ON T.Ma_truong_THPT = H.Ma_truong_THPT" &
                                           " WHERE T.ID_truong_THPT = @ID", "@ID", ID_truong_THPT)) > 0
        End Function

        Public Function Insert_TruongTHPT(ByVal Truong As TruongTHPT) As Integer
            ' All nine columns come from the entity. The Integer returned is whatever
            ' UDB.InsertIdentity gives back.
            Return UDB.InsertIdentity("INSERT INTO svTruongTHPT (Ma_truong_THPT, Ten_truong_THPT, Dia_chi_truong_THPT, Ma_tinh_THPT, Ten_tinh_THPT, Ma_huyen_THPT," &
                                       " Ten_huyen_THPT, ID_kv_THPT, Truong_DTNT) VALUES (@Ma, @Ten, @Dia_chi, @Ma_tinh, @Ten_tinh, @Ma_huyen, @Ten_huyen, @ID_kv, @DTNT)",
                                       "@Ma", Truong.Ma_truong_THPT, "@Ten", Truong.Ten_truong_THPT, "@Dia_chi", Truong.Dia_chi_truong_THPT, "@Ma_tinh", Truong.Ma_tinh_THPT,
                                       "@Ten_tinh", Truong.Ten_tinh_THPT, "@Ma_huyen", Truong.Ma_huyen_THPT, "@Ten_huyen", Truong.Ten_huyen_THPT, "@ID_kv", Truong.ID_kv_THPT,
                                       "@DTNT", Truong.Truong_DTNT)
        End Function

        ''' <summary>
        ''' The row is found by the separate ID_truong_THPT argument, not by anything in Truong. All
        ''' nine columns are overwritten.
        ''' </summary>
        Public Sub Update_TruongTHPT(ByVal Truong As TruongTHPT, ByVal ID_truong_THPT As Integer)
            UDB.ExecuteSQL("UPDATE svTruongTHPT SET Ma_truong_THPT = @Ma, Ten_truong_THPT = @Ten, Dia_chi_truong_THPT = @Dia_chi, Ma_tinh_THPT = @Ma_tinh," &
                           " Ten_tinh_THPT = @Ten_tinh, Ma_huyen_THPT = @Ma_huyen, Ten_huyen_THPT = @Ten_huyen, ID_kv_THPT = @ID_kv, Truong_DTNT = @DTNT WHERE ID_truong_THPT = @ID",
                           "@Ma", Truong.Ma_truong_THPT, "@Ten", Truong.Ten_truong_THPT, "@Dia_chi", Truong.Dia_chi_truong_THPT, "@Ma_tinh", Truong.Ma_tinh_THPT,
                           "@Ten_tinh", Truong.Ten_tinh_THPT, "@Ma_huyen", Truong.Ma_huyen_THPT, "@Ten_huyen", Truong.Ten_huyen_THPT, "@ID_kv", Truong.ID_kv_THPT,
                           "@DTNT", Truong.Truong_DTNT, "@ID", ID_truong_THPT)
        End Sub

        ''' <summary>
        ''' Deletes with no usage check of its own; CheckExist_TruongTHPT_TuyenSinh is not consulted
        ''' here.
        ''' </summary>
        Public Sub Delete_TruongTHPT(ByVal ID_truong_THPT As Integer)
            UDB.ExecuteSQL("DELETE FROM svTruongTHPT WHERE ID_truong_THPT = @ID", "@ID", ID_truong_THPT)
        End Sub
    End Class
End Namespace
