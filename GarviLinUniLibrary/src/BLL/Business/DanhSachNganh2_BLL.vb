Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Quy định thời gian đăng ký học ngành 2 (hỗ trợ học phí) theo học kỳ, năm học và khoảng khóa học.</summary>
    Public Class DanhSachNganh2_BLL

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Rows come newest first, by Nam_hoc descending and then Hoc_ky descending, so within one
        ''' school year term 2 is listed above term 1; Nam_hoc is compared as text.
        ''' </summary>
        Public Function Load_DanhSachNganh2QuyDinhDangKy_List() As DataTable
            Return UDB.SelectTable("SELECT Hoc_ky, Nam_hoc, Tu_ngay, Den_ngay, Tu_khoa_hoc, Den_khoa_hoc, Cho_dang_ky " &
                                   "FROM svNganh2QuyDinhDangKy ORDER BY Nam_hoc DESC, Hoc_ky DESC")
        End Function

        ''' <summary>
        ''' Adds one rule row as given; nothing here looks for an existing row with the same Hoc_ky
        ''' and Nam_hoc, so a caller that wants one rule per term has to check first.
        ''' </summary>
        Public Sub Insert_DanhSachNganh2QuyDinhDangKy(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Tu_ngay As Date, ByVal Den_ngay As Date,
                                                     ByVal Tu_khoa_hoc As Integer, ByVal Den_khoa_hoc As Integer, ByVal Cho_dang_ky As Boolean)
            UDB.ExecuteSQL("INSERT INTO svNganh2QuyDinhDangKy (Hoc_ky, Nam_hoc, Tu_ngay, Den_ngay, Tu_khoa_hoc, Den_khoa_hoc, Cho_dang_ky) " &
                           "VALUES (@Hoc_ky, @Nam_hoc, @Tu_ngay, @Den_ngay, @Tu_khoa_hoc, @Den_khoa_hoc, @Cho_dang_ky)",
                           "@Hoc_ky", Hoc_ky, "@Nam_hoc", Nam_hoc, "@Tu_ngay", Tu_ngay, "@Den_ngay", Den_ngay,
                           "@Tu_khoa_hoc", Tu_khoa_hoc, "@Den_khoa_hoc", Den_khoa_hoc, "@Cho_dang_ky", Cho_dang_ky)
        End Sub

        ''' <summary>
        ''' Matches on Hoc_ky and Nam_hoc only, so every rule row of that term and year is removed,
        ''' whatever its dates or course range.
        ''' </summary>
        Public Sub Delete_DanhSachNganh2QuyDinhDangKy(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String)
            UDB.ExecuteSQL("DELETE FROM svNganh2QuyDinhDangKy WHERE Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc", "@Hoc_ky", Hoc_ky, "@Nam_hoc", Nam_hoc)
        End Sub
    End Class
End Namespace
