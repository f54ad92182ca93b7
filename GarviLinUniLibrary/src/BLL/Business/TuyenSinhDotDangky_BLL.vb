Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Đợt đăng ký tuyển sinh theo năm, đợt và phương thức xét tuyển.</summary>
    Public Class TuyenSinhDotDangky_BLL

        Public Sub New()
        End Sub

        Public Function Load_TuyenSinhDotDangky_List() As DataTable
            ' The LEFT JOIN keeps rounds whose method has no svTuyenSinhPhuongThucXetTuyen row.
            ' The newest admission year comes first.
            Return UDB.SelectTable("SELECT D.*, P.Ten_phuong_thuc_xet_tuyen FROM svTuyenSinhDotDangKy D" &
                                   " LEFT JOIN svTuyenSinhPhuongThucXetTuyen P ON P.ID_phuong_thuc_xet_tuyen = D.ID_phuong_thuc_xet_tuyen" &
                                   " ORDER BY D.Nam_tuyen_sinh DESC, D.Dot_tuyen_sinh, P.Ten_phuong_thuc_xet_tuyen")
        End Function

        ''' <summary>
        ''' A round has no separate ID in this class. Year, round number and admission method
        ''' together identify it in every query here.
        ''' </summary>
        Public Function CheckExist_TuyenSinhDotDangky(ByVal Nam_tuyen_sinh As Integer, ByVal Dot_tuyen_sinh As Integer, ByVal ID_phuong_thuc_xet_tuyen As Integer) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svTuyenSinhDotDangKy WHERE Nam_tuyen_sinh = @Nam AND Dot_tuyen_sinh = @Dot AND ID_phuong_thuc_xet_tuyen = @PT",
                                           "@Nam", Nam_tuyen_sinh, "@Dot", Dot_tuyen_sinh, "@PT", ID_phuong_thuc_xet_tuyen)) > 0
        End Function

        Public Sub Insert_TuyenSinhDotDangky(ByVal DotDangKy As TuyenSinhDotDangky)
            ' Inserts with no duplicate check; CheckExist_TuyenSinhDotDangky is separate.
            UDB.ExecuteSQL("INSERT INTO svTuyenSinhDotDangKy (Nam_tuyen_sinh, Dot_tuyen_sinh, ID_phuong_thuc_xet_tuyen, Tu_ngay, Den_ngay) VALUES (@Nam, @Dot, @PT, @Tu, @Den)",
                           "@Nam", DotDangKy.Nam_tuyen_sinh, "@Dot", DotDangKy.Dot_tuyen_sinh, "@PT", DotDangKy.ID_phuong_thuc_xet_tuyen, "@Tu", DotDangKy.Tu_ngay, "@Den", DotDangKy.Den_ngay)
        End Sub

        ''' <summary>
        ''' Every row matching the old triple is rewritten. If none matches, nothing changes and
        ''' this code raises no error.
        ''' </summary>
        Public Sub Update_TuyenSinhDotDangky(ByVal DotDangKy As TuyenSinhDotDangky, ByVal Nam_tuyen_sinh As Integer, ByVal Dot_tuyen_sinh As Integer, ByVal ID_phuong_thuc_xet_tuyen As Integer)
            ' Đợt được tìm theo năm, đợt, phương thức cũ và ghi các giá trị mới của DotDangKy.
            UDB.ExecuteSQL("UPDATE svTuyenSinhDotDangKy SET Nam_tuyen_sinh = @Nam_moi, Dot_tuyen_sinh = @Dot_moi, ID_phuong_thuc_xet_tuyen = @PT_moi, Tu_ngay = @Tu, Den_ngay = @Den" &
                           " WHERE Nam_tuyen_sinh = @Nam AND Dot_tuyen_sinh = @Dot AND ID_phuong_thuc_xet_tuyen = @PT",
                           "@Nam_moi", DotDangKy.Nam_tuyen_sinh, "@Dot_moi", DotDangKy.Dot_tuyen_sinh, "@PT_moi", DotDangKy.ID_phuong_thuc_xet_tuyen, "@Tu", DotDangKy.Tu_ngay,
                           "@Den", DotDangKy.Den_ngay, "@Nam", Nam_tuyen_sinh, "@Dot", Dot_tuyen_sinh, "@PT", ID_phuong_thuc_xet_tuyen)
        End Sub

        Public Sub Delete_TuyenSinhDotDangky(ByVal Nam_tuyen_sinh As Integer, ByVal Dot_tuyen_sinh As Integer, ByVal ID_phuong_thuc_xet_tuyen As Integer)
            ' Removes the round by the same three-part key used in the check and the update.
            UDB.ExecuteSQL("DELETE FROM svTuyenSinhDotDangKy WHERE Nam_tuyen_sinh = @Nam AND Dot_tuyen_sinh = @Dot AND ID_phuong_thuc_xet_tuyen = @PT",
                           "@Nam", Nam_tuyen_sinh, "@Dot", Dot_tuyen_sinh, "@PT", ID_phuong_thuc_xet_tuyen)
        End Sub
    End Class
End Namespace
