Namespace Global.GarviLin.BLL.Business
    ''' <summary>Quy chế đào tạo của một hệ và các tham số quy chế (xét học bổng, làm tròn, quy đổi điểm rèn luyện...).</summary>
    Public Class QuyCheDaoTao
        Public Property ID_he As Integer
        Public Property Quy_che As Integer
        Public Property ThangDiem_XetHocBong As Integer
        Public Property Xet_theo_nam As Integer
        Public Property Thu_giay_to_nhap_hoc_theo_khoa As Integer
        Public Property Diem_hoc_phan_dat_xethocbong As Double
        Public Property Diem_thi_dat_xethocbong As Double
        Public Property Diem_kiem_tra_dat_xethocbong As Double
        Public Property Kiem_tra_diem_thi_duoi5 As Integer
        Public Property Uu_tien_diem_hoc_tap As Integer = 1
        Public Property DiemRenluyen_QuyDoi As Double
        Public Property TBCMR_XetHocBong As Integer
        Public Property TBCMH_Dat_XetHocBong As Double
        Public Property TBCHT_lam_tron As Integer
        Public Property Diem_RL_QD_LamTron As Integer
        Public Property Muc_xu_ly_ky_luat As Double
        Public Property TBCRL_lam_tron As Integer

        Public Sub New()
        End Sub

        ''' <summary>Quy chế của hệ ID_he và các tham số quy chế đang áp dụng của nó (bảng svThamSoQuyChe).</summary>
        Public Sub New(ByVal ID_he As Integer)
            Me.ID_he = ID_he
            Load_ThamSoQuyChe(ID_he)
        End Sub

        ''' <summary>Mã quy chế của hệ ID_he.</summary>
        Public Function Load_QuyChe(ByVal ID_he As Integer) As Integer
            Dim v As Object = GarviLin.Machine.UDB.ExecuteScalar("SELECT Quy_che FROM svHe WHERE ID_he = @ID_he", "@ID_he", ID_he)
            If v Is Nothing OrElse IsDBNull(v) Then Return 0
            Return CInt(v)
        End Function

        ''' <summary>Mã quy chế đang dùng ("25", "43"...).</summary>
        Public Function Check_QuyChe() As String
            Dim v As Object = GarviLin.Machine.UDB.ExecuteScalar("SELECT Quy_che FROM svHe WHERE Quy_che <> 0 ORDER BY ID_he LIMIT 1")
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Return v.ToString()
        End Function

        ''' <summary>Mọi tham số quy chế (của mọi quy chế), cho lưới tham số quy chế.</summary>
        Public Function Load_DanhSach_BangQC() As DataTable
            Dim dt As DataTable = GarviLin.Machine.UDB.SelectTable("SELECT ID_tham_so_qc, Quy_che, Ma_tham_so, Ten_tham_so, Gia_tri, Active, Nhom_quy_che, UserName, DateModify" &
                                                    " FROM svThamSoQuyChe ORDER BY Quy_che DESC, Nhom_quy_che, ID_tham_so_qc")
            ' Read rows are unchanged, so the screen saves only the rows the user edits (RowState Modified).
            dt.AcceptChanges()
            Return dt
        End Function

        ''' <summary>Ghi giá trị và trạng thái áp dụng của một tham số quy chế.</summary>
        Public Sub Update_ThamSoQuyChe(ByVal ID_tham_so_qc As Integer, ByVal Gia_tri As Double, ByVal Active As Boolean, ByVal UserName As String)
            GarviLin.Machine.UDB.ExecuteSQL("UPDATE svThamSoQuyChe SET Gia_tri = @Gia_tri, Active = @Active, UserName = @UserName, DateModify = @DateModify WHERE ID_tham_so_qc = @ID_tham_so_qc",
                                            "@Gia_tri", Gia_tri, "@Active", Active, "@UserName", UserName, "@DateModify", Date.Now, "@ID_tham_so_qc", ID_tham_so_qc)
        End Sub

        ''' <summary>Đọc mã quy chế của hệ và các tham số quy chế đang dùng (svThamSoQuyChe) vào các thuộc tính cùng tên.</summary>
        Public Sub Load_ThamSoQuyChe(ByVal ID_he As Integer)
            Quy_che = Load_QuyChe(ID_he)
            Dim dt As DataTable = GarviLin.Machine.UDB.SelectTable("SELECT Ma_tham_so, Gia_tri FROM svThamSoQuyChe WHERE Quy_che = @Quy_che AND Active = 1", "@Quy_che", Quy_che)
            For Each r As DataRow In dt.Rows
                Dim p As System.Reflection.PropertyInfo = Me.GetType().GetProperty(r("Ma_tham_so").ToString())
                If p Is Nothing OrElse Not p.CanWrite OrElse p.Name = "ID_he" OrElse p.Name = "Quy_che" OrElse IsDBNull(r("Gia_tri")) Then Continue For
                p.SetValue(Me, Convert.ChangeType(r("Gia_tri"), p.PropertyType), Nothing)
            Next
        End Sub
    End Class
End Namespace
