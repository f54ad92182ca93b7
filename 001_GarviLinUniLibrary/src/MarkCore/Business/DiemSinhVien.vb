Imports GarviLin.MarkCore.Entity

Namespace Global.GarviLin.MarkCore.Business
    ''' <summary>Bảng điểm của một sinh viên (học kỳ, năm học, toàn khóa) và điểm tổng kết.</summary>
    Public Class DiemSinhVien
        Private mID_he As Integer
        Private mID_sv As Integer
        Private mID_dt As Integer

        Public Property QuyChe As GarviLin.BLL.Business.QuyCheDaoTao
        Public Property DiemTongKet As New DiemTongKet

        Public Sub New()
            QuyChe = New GarviLin.BLL.Business.QuyCheDaoTao()
        End Sub

        Public Sub New(ByVal ID_he As Integer, ByVal ID_sv As Integer, ByVal ID_dt As Integer)
            mID_he = ID_he
            mID_sv = ID_sv
            mID_dt = ID_dt
            QuyChe = New GarviLin.BLL.Business.QuyCheDaoTao(ID_he)
        End Sub

        Public Function Load_BangDiemHocKy(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataView
            Throw New NotImplementedException()
        End Function

        Public Function Load_BangDiemNamHoc(ByVal Nam_hoc As String) As DataView
            Throw New NotImplementedException()
        End Function

        Public Function Load_BangDiemToanKhoa() As DataView
            Throw New NotImplementedException()
        End Function

        Public Function Load_BangDiemRenLuyenToanKhoaTungNam(ByVal ID_sv As Integer) As DataView
            ' Kết quả rèn luyện từng năm học của sinh viên ID_sv: một dòng mỗi năm (Nam_thu, Nam_hoc, Tong_diem_ky1..3,
            ' Tong_diem_rl là trung bình các kỳ, Xep_loai), kèm thông tin sinh viên và Tong_diem_toan_khoa, Xep_loai_toan_khoa.
            Dim dtSV As DataTable = GarviLin.Machine.UDB.SelectTable("SELECT V.ID_sv, V.Ma_sv, V.Ho_ten, V.Ngay_sinh, V.Ten_lop, V.Ten_khoa, V.Ten_nganh, V.Nien_khoa" &
                " FROM v_svHoSoSinhVien V WHERE V.ID_sv = @ID_sv ORDER BY V.Dang_hoc DESC LIMIT 1", "@ID_sv", ID_sv)
            Dim dt As DataTable = dtSV.Clone()
            dt.Columns.Add("Nam_thu", GetType(Integer))
            dt.Columns.Add("Nam_hoc", GetType(String))
            For Hoc_ky As Integer = 1 To 3
                dt.Columns.Add("Tong_diem_ky" & Hoc_ky, GetType(Double))
            Next
            dt.Columns.Add("Tong_diem_rl", GetType(Double))
            dt.Columns.Add("Xep_loai", GetType(String))
            dt.Columns.Add("Tong_diem_toan_khoa", GetType(Double))
            dt.Columns.Add("Xep_loai_toan_khoa", GetType(String))
            If dtSV.Rows.Count = 0 Then Return dt.DefaultView
            Dim dtTong As DataTable = DiemRenLuyenTongHop.TongDiemHocKy("SELECT L.ID_lop FROM svDanhSach L WHERE L.ID_sv = " & ID_sv.ToString, 0, "")
            Dim dtXepLoai As DataTable = DiemRenLuyenTongHop.Load_XepLoai()
            Dim So_chu_so As Integer = If(QuyChe IsNot Nothing AndAlso QuyChe.TBCRL_lam_tron > 0, QuyChe.TBCRL_lam_tron, 0)
            Dim dr As DataRow = Nothing
            Dim Tong_ky As Double = 0, So_ky As Integer = 0, Tong_nam As Double = 0
            For Each t As DataRow In dtTong.Select("ID_sv = " & ID_sv, "Nam_hoc, Hoc_ky")
                If dr Is Nothing OrElse dr("Nam_hoc").ToString <> t("Nam_hoc").ToString Then
                    If dr IsNot Nothing Then dr("Tong_diem_rl") = Math.Round(Tong_ky / So_ky, So_chu_so, MidpointRounding.AwayFromZero) : Tong_nam += CDbl(dr("Tong_diem_rl"))
                    dr = dt.Rows.Add(dtSV.Rows(0).ItemArray)
                    dr("Nam_thu") = dt.Rows.Count
                    dr("Nam_hoc") = t("Nam_hoc").ToString
                    Tong_ky = 0 : So_ky = 0
                End If
                Dim Diem As Double = Math.Round(CDbl(t("Tong")), So_chu_so, MidpointRounding.AwayFromZero)
                If CInt(t("Hoc_ky")) >= 1 And CInt(t("Hoc_ky")) <= 3 Then dr("Tong_diem_ky" & t("Hoc_ky").ToString) = Diem
                Tong_ky += Diem
                So_ky += 1
            Next
            If dr IsNot Nothing Then dr("Tong_diem_rl") = Math.Round(Tong_ky / So_ky, So_chu_so, MidpointRounding.AwayFromZero) : Tong_nam += CDbl(dr("Tong_diem_rl"))
            For Each r As DataRow In dt.Rows
                r("Xep_loai") = DiemRenLuyenTongHop.XepLoai(dtXepLoai, CDbl(r("Tong_diem_rl")))
                r("Tong_diem_toan_khoa") = Math.Round(Tong_nam / dt.Rows.Count, So_chu_so, MidpointRounding.AwayFromZero)
                r("Xep_loai_toan_khoa") = DiemRenLuyenTongHop.XepLoai(dtXepLoai, CDbl(r("Tong_diem_toan_khoa")))
            Next
            Return dt.DefaultView
        End Function

        ''' <summary>Chuyển điểm của sinh viên học tiếp từ năm học cũ sang năm học mới; trả về số bản ghi đã chuyển.</summary>
        Public Function Transfer_From_NamHocCu_To_NamHocMoi_SinhVienHocTiep(ByVal ID_sv As Integer, ByVal UserName As String) As Integer
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
