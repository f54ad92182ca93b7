Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Hồ sơ sinh viên (svHoSoSinhVien).</summary>
    Public Class HoSo_BLL
        ' Các cột của svHoSoSinhVien mà HoSo mang.
        Private Shared ReadOnly COT_HO_SO() As String = {"Ma_sv", "Ma_ho_so", "SBD", "Ho_ten", "Ngay_sinh", "ID_gioi_tinh", "ID_dan_toc", "ID_tinh_ns", "CMND", "Ngay_cap_CMND", "Dia_chi_tt", "ID_tinh_tt", "ID_huyen_tt", "Xa_phuong_tt", "Dienthoai_canhan", "Email", "Ho_ten_cha", "Hoat_dong_XH_CT_cha", "Dien_thoai_bo", "Ho_ten_me", "Hoat_dong_XH_CT_me", "Dien_thoai_me", "Ma_truong_THPT", "Ten_truong_THPT", "Dia_chi_truong_THPT", "Hoc_van_hoa_THPT", "Trinh_do_van_hoa", "ID_nhom_doi_tuong", "ID_doi_tuong_TS", "ID_doi_tuong_TC", "ID_he_nhap_hoc", "He_nhap_hoc", "ID_khoa_nhap_hoc", "Khoa_hoc_nhap_hoc", "ID_nganh_nhap_hoc", "ID_chuyen_nganh_nhap_hoc", "Nganh_tuyen_sinh", "Nam_nhap_hoc", "Ngay_nhap_hoc", "Tong_diem", "Rut_ho_so", "Lop", "Ghi_chu", "Anh"}

        ' Cặp tham số (@cột, giá trị) của một hồ sơ.
        Private Shared Function ThamSo(ByVal obj As Global.GarviLin.Entity.Entity.HoSo) As List(Of Object)
            Return New List(Of Object) From {"@Ma_sv", obj.Ma_sv,
                                 "@Ma_ho_so", obj.Ma_ho_so,
                                 "@SBD", obj.SBD,
                                 "@Ho_ten", obj.Ho_ten,
                                 "@Ngay_sinh", Ngay(obj.Ngay_sinh),
                                 "@ID_gioi_tinh", obj.ID_gioi_tinh,
                                 "@ID_dan_toc", obj.ID_dan_toc,
                                 "@ID_tinh_ns", obj.ID_tinh_ns,
                                 "@CMND", obj.CMND,
                                 "@Ngay_cap_CMND", Ngay(obj.Ngay_cap_CMND),
                                 "@Dia_chi_tt", obj.Dia_chi_tt,
                                 "@ID_tinh_tt", obj.ID_tinh_tt,
                                 "@ID_huyen_tt", obj.ID_huyen_tt,
                                 "@Xa_phuong_tt", obj.Xa_phuong_tt,
                                 "@Dienthoai_canhan", obj.Dienthoai_canhan,
                                 "@Email", obj.Email,
                                 "@Ho_ten_cha", obj.Ho_ten_cha,
                                 "@Hoat_dong_XH_CT_cha", obj.Hoat_dong_XH_CT_cha,
                                 "@Dien_thoai_bo", obj.Dien_thoai_bo,
                                 "@Ho_ten_me", obj.Ho_ten_me,
                                 "@Hoat_dong_XH_CT_me", obj.Hoat_dong_XH_CT_me,
                                 "@Dien_thoai_me", obj.Dien_thoai_me,
                                 "@Ma_truong_THPT", obj.Ma_truong_THPT,
                                 "@Ten_truong_THPT", obj.Ten_truong_THPT,
                                 "@Dia_chi_truong_THPT", obj.Dia_chi_truong_THPT,
                                 "@Hoc_van_hoa_THPT", obj.Hoc_van_hoa_THPT,
                                 "@Trinh_do_van_hoa", obj.Trinh_do_van_hoa,
                                 "@ID_nhom_doi_tuong", obj.ID_nhom_doi_tuong,
                                 "@ID_doi_tuong_TS", obj.ID_doi_tuong_TS,
                                 "@ID_doi_tuong_TC", obj.ID_doi_tuong_TC,
                                 "@ID_he_nhap_hoc", obj.ID_he_nhap_hoc,
                                 "@He_nhap_hoc", obj.He_nhap_hoc,
                                 "@ID_khoa_nhap_hoc", obj.ID_khoa_nhap_hoc,
                                 "@Khoa_hoc_nhap_hoc", obj.Khoa_hoc_nhap_hoc,
                                 "@ID_nganh_nhap_hoc", obj.ID_nganh_nhap_hoc,
                                 "@ID_chuyen_nganh_nhap_hoc", obj.ID_chuyen_nganh_nhap_hoc,
                                 "@Nganh_tuyen_sinh", obj.Nganh_tuyen_sinh,
                                 "@Nam_nhap_hoc", obj.Nam_nhap_hoc,
                                 "@Ngay_nhap_hoc", Ngay(obj.Ngay_nhap_hoc),
                                 "@Tong_diem", obj.Tong_diem,
                                 "@Rut_ho_so", obj.Rut_ho_so,
                                 "@Lop", obj.Lop,
                                 "@Ghi_chu", obj.Ghi_chu,
                                 "@Anh", If(obj.Anh, CType(DBNull.Value, Object))}
        End Function

        ' Ngày chưa gán (Date.MinValue) ghi là NULL.
        Private Shared Function Ngay(ByVal d As Date) As Object
            If d = Date.MinValue Then Return DBNull.Value
            Return d
        End Function

        ''' <summary>Đã có sinh viên mang mã này chưa.</summary>
        Public Function CheckExist_MaSinhVien(ByVal Ma_sv As String) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svHoSoSinhVien WHERE Ma_sv = @Ma_sv", "@Ma_sv", If(Ma_sv, "").Trim)) > 0
        End Function

        Public Function GetID_SV(ByVal Ma_sv As String) As Integer
            Dim v As Object = UDB.ExecuteScalar("SELECT ID_sv FROM svHoSoSinhVien WHERE Ma_sv = @Ma_sv ORDER BY ID_sv DESC LIMIT 1", "@Ma_sv", If(Ma_sv, "").Trim)
            If v Is Nothing OrElse IsDBNull(v) Then Return 0
            Return CInt(v)
        End Function

        Public Function GetID_SV(ByVal Ma_sv As String, ByRef Ho_ten As String, ByRef ID_lop As Integer, ByRef Ten_lop As String) As Integer
            Ho_ten = "" : ID_lop = 0 : Ten_lop = ""
            Dim dt As DataTable = UDB.SelectTable("SELECT S.ID_sv, S.Ho_ten, D.ID_lop, L.Ten_lop FROM svHoSoSinhVien S" &
                                                  " LEFT JOIN svDanhSach D ON D.ID_sv = S.ID_sv LEFT JOIN svLop L ON L.ID_lop = D.ID_lop" &
                                                  " WHERE S.Ma_sv = @Ma_sv ORDER BY IFNULL(D.Active, 0) DESC, S.ID_sv DESC LIMIT 1", "@Ma_sv", If(Ma_sv, "").Trim)
            If dt.Rows.Count = 0 Then Return 0
            Dim dr As DataRow = dt.Rows(0)
            Ho_ten = dr("Ho_ten").ToString
            If Not IsDBNull(dr("ID_lop")) Then ID_lop = CInt(dr("ID_lop"))
            Ten_lop = dr("Ten_lop").ToString
            Return CInt(dr("ID_sv"))
        End Function

        Public Function GetID_lop(ByVal Ten_lop As String) As Integer
            Dim v As Object = UDB.ExecuteScalar("SELECT ID_lop FROM svLop WHERE Ten_lop = @Ten_lop ORDER BY Ra_truong, ID_lop DESC LIMIT 1", "@Ten_lop", If(Ten_lop, "").Trim)
            If v Is Nothing OrElse IsDBNull(v) Then Return 0
            Return CInt(v)
        End Function

        Public Function Insert_HoSo(ByVal obj As Global.GarviLin.Entity.Entity.HoSo) As Integer
            Dim sql As String = "INSERT INTO svHoSoSinhVien (" & String.Join(", ", COT_HO_SO) & ", CreateDate)" &
                                " VALUES (@" & String.Join(", @", COT_HO_SO) & ", @CreateDate)"
            Dim args As List(Of Object) = ThamSo(obj)
            args.Add("@CreateDate") : args.Add(Date.Now)
            Return UDB.InsertIdentity(sql, args.ToArray)
        End Function

        Public Function Update_HoSo(ByVal obj As Global.GarviLin.Entity.Entity.HoSo, ByVal ID_sv As Integer) As Integer
            Dim sets As New List(Of String)
            For Each c As String In COT_HO_SO
                If c = "Anh" AndAlso obj.Anh Is Nothing Then Continue For
                sets.Add(c & " = @" & c)
            Next
            Dim args As List(Of Object) = ThamSo(obj)
            args.Add("@ModifyDate") : args.Add(Date.Now)
            args.Add("@ID_sv") : args.Add(ID_sv)
            UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET " & String.Join(", ", sets) & ", ModifyDate = @ModifyDate WHERE ID_sv = @ID_sv", args.ToArray)
            Return ID_sv
        End Function

        Public Function Delete_HoSo(ByVal ID_sv As Integer) As Integer
            UDB.ExecuteSQL("DELETE FROM svDanhSach WHERE ID_sv = @ID_sv", "@ID_sv", ID_sv)
            Return UDB.ExecuteSQL("DELETE FROM svHoSoSinhVien WHERE ID_sv = @ID_sv", "@ID_sv", ID_sv)
        End Function

        Public Function Update_HoSo_ImportDanhSach(ByVal obj As Global.GarviLin.Entity.Entity.HoSo, ByVal ID_sv As Integer) As Integer
            Return UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Ma_sv = @Ma_sv, Ho_ten = @Ho_ten, Ngay_sinh = @Ngay_sinh, ID_gioi_tinh = @ID_gioi_tinh," &
                                  " ID_tinh_ns = @ID_tinh_ns, Dienthoai_canhan = @Dienthoai_canhan, Email = @Email, Ghi_chu = @Ghi_chu, ModifyDate = @ModifyDate WHERE ID_sv = @ID_sv",
                                  "@Ma_sv", obj.Ma_sv, "@Ho_ten", obj.Ho_ten, "@Ngay_sinh", Ngay(obj.Ngay_sinh), "@ID_gioi_tinh", obj.ID_gioi_tinh,
                                  "@ID_tinh_ns", obj.ID_tinh_ns, "@Dienthoai_canhan", obj.Dienthoai_canhan, "@Email", obj.Email, "@Ghi_chu", obj.Ghi_chu,
                                  "@ModifyDate", Date.Now, "@ID_sv", ID_sv)
        End Function

        Public Function Update_HoSo_QuanSu(ByVal obj As Global.GarviLin.Entity.Entity.HoSo, ByVal ID_sv As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_HoSo_LaiXe(ByVal obj As Global.GarviLin.Entity.Entity.HoSo, ByVal ID_sv As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_HoSo_TuyenSinhBoSung(ByVal obj As Global.GarviLin.Entity.Entity.HoSo, ByVal ID_sv As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Insert_HoSo_TuyenSinh(ByVal obj As Global.GarviLin.Entity.Entity.HoSo) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_HoSo_TuyenSinh(ByVal obj As Global.GarviLin.Entity.Entity.HoSo) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_HoSoDTTroCap(ByVal ID_dt_hb As Integer, ByVal ID_sv As Integer) As Integer
            Return UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET ID_doi_tuong_TC = @ID WHERE ID_sv = @ID_sv", "@ID", Math.Max(ID_dt_hb, 0), "@ID_sv", ID_sv)
        End Function

        Public Function Update_HoSoDTChinhSanh(ByVal ID_dt As Integer, ByVal ID_sv As Integer) As Integer
            Return UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET ID_dt = @ID WHERE ID_sv = @ID_sv", "@ID", Math.Max(ID_dt, 0), "@ID_sv", ID_sv)
        End Function

        Public Function Delete_HoSoTemp(ByVal ID_sv As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Converting(ByVal dr As DataRow) As Global.GarviLin.Entity.Entity.HoSo
            Throw New NotImplementedException()
        End Function

        Public Function CapNhatThiSinhTrungTuyen(ByVal Ma_sv As String) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function CapNhatToThucHanh(ByVal ID_sv As Integer, ByVal Ten_to As String) As Integer
            Return UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Ten_to = @Ten_to WHERE ID_sv = @ID_sv", "@Ten_to", If(Ten_to, ""), "@ID_sv", ID_sv)
        End Function

        Public Sub LoadHocTap_RenLuyen(ByVal ID_sv As Integer, ByVal Ma_sv As String, ByVal dtSv As DataTable, ByVal ID_he As Integer, ByVal ID_dt As Integer, ByVal clsRL As Object, ByVal clsKT As Object, ByVal clsKL As Object, ByRef dtHoctap As DataTable, ByRef dtRenluyen As DataTable, ByRef dtKyluat As DataTable, ByVal dtDiem As DataTable, ByVal TBCHT4 As Double, ByVal TBCHT10 As Double, ByVal TBCHT4_tich_luy As Double, ByVal Xep_loai10 As String, ByVal Xep_loai4 As String, ByVal TBCHT_lam_tron As Object)
            Throw New NotImplementedException()
        End Sub

    End Class
End Namespace
