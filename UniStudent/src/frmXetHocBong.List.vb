' Builds the scholarship-review grid and fills it with student lists for the selected semester,
' year and plan. FormatDataViewThangDiem4 replaces the grid columns with a fixed set bound by
' DataPropertyName, so it has to run before a table with matching field names is bound.
' LoadDS_SinhVien reads the filter controls and combines the shared dtXetHocBong table, the
' already-reviewed list and a conduct-score aggregate. It returns either the not-yet-reviewed list
' or the aggregated table, depending on optChua_xet. The option and plan handlers call it only
' when the Loader flag is set, then bind the result to grdView. CheckInputData marks every invalid
' filter input and moves focus to the first one.
Partial Public Class frmXetHocBong
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

#End Region
#Region " Khai báo các biến"

#End Region

#Region "Thiết lập lưới"
    Private Sub FormatDataViewThangDiem4()
        Try
            ScrollToFirstColumn(grdView)
            ' Under Mono a current cell left in edit (EditOnEnter) makes clearing a bound grid's columns fail.
            grdView.CurrentCell = Nothing
            ' Clearing removes every existing column, so the Add calls below set the complete
            ' column order; fields in the bound table without a matching DataPropertyName are not
            ' shown.
            grdView.Columns.Clear()
            ' The selection column is editable, and TrueValue/FalseValue store the checked state
            ' as Boolean True/False in the bound "Chon" field.
            Dim cotChon As New DataGridViewCheckBoxColumn
            With cotChon
                .Name = "Chon"
                .DataPropertyName = "Chon"
                .HeaderText = "Chọn"
                .Width = 60
                ' Frozen columns must stay to the left of all unfrozen ones, so Chon, Ma_sv,
                ' Ho_ten and Ngay_sinh are added first and stay in view while scrolling right.
                .Frozen = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .TrueValue = True
                .FalseValue = False
            End With
            grdView.Columns.Add(cotChon)
            '''cọt mã sv
            Dim colMa_sv As New DataGridViewTextBoxColumn
            With colMa_sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 90
                .Frozen = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(colMa_sv)
            ''cột Họ tên
            Dim colHo_ten As New DataGridViewTextBoxColumn
            With colHo_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 180
                .Frozen = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(colHo_ten)
            ''cột ngày sinh
            Dim colNgay_sinh As New DataGridViewTextBoxColumn
            With colNgay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 120
                ' The date format applies only when the bound value is a date; a string value is
                ' shown as it is.
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .Frozen = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False

            End With
            grdView.Columns.Add(colNgay_sinh)
            ''cột Tên lớp hiện tại của sinh viên
            Dim colTen_lop As New DataGridViewTextBoxColumn
            With colTen_lop
                .Name = "Ten_lop"
                .DataPropertyName = "Ten_lop"
                .HeaderText = "Tên lớp"
                .Width = 70
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
            End With
            grdView.Columns.Add(colTen_lop)
            ''cột điểm trung bình chung
            Dim colTBCHT4 As New DataGridViewTextBoxColumn
            With colTBCHT4
                .Name = "TBCHT4"
                .DataPropertyName = "TBCHT4"
                .HeaderText = "TBCHT"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(colTBCHT4)
            '''cột điểm TBCHT quy 10
            Dim colTBCHT10 As New DataGridViewTextBoxColumn
            With colTBCHT10
                .Name = "TBCHT10"
                .DataPropertyName = "TBCHT10"
                .HeaderText = "TBCHT10"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(colTBCHT10)
            ''cột Tổng số tín chỉ
            Dim colTong_so_hoc_trinh As New DataGridViewTextBoxColumn
            With colTong_so_hoc_trinh
                .Name = "Tong_so_hoc_trinh"
                .DataPropertyName = "Tong_so_hoc_trinh"
                .HeaderText = "Tổng số tín chỉ"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(colTong_so_hoc_trinh)
            ''cột xếp loại TBCTH
            Dim colXep_loai4 As New DataGridViewTextBoxColumn
            With colXep_loai4
                .Name = "Xep_loai4"
                .DataPropertyName = "Xep_loai4"
                .HeaderText = "Xếp loại HT"
                .Width = 120
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(colXep_loai4)
            ''cột Tổng điểm rèn luyện
            Dim colTong_diem_rl As New DataGridViewTextBoxColumn
            With colTong_diem_rl
                .Name = "Tong_diem_rl"
                .DataPropertyName = "Tong_diem_rl"
                .HeaderText = "Tổng điểm RL"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(colTong_diem_rl)
            '''Cột điểm rèn luyện quy đổi
            Dim colDiem_RL_QD As New DataGridViewTextBoxColumn
            With colDiem_RL_QD
                .Name = "Diem_RL_QD"
                ' The column Name "Diem_RL_QD" differs from its data field "Diem_RL_QD4". Code
                ' that looks the column up by name must use "Diem_RL_QD", and the value comes from
                ' the Thang4 conversion stored by LoadDS_SinhVien.
                .DataPropertyName = "Diem_RL_QD4"
                .HeaderText = "Điểm RLQĐ"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(colDiem_RL_QD)
            Dim colTBCMR As New DataGridViewTextBoxColumn
            With colTBCMR
                .Name = "TBCMR"
                ' As with the previous column, the name "TBCMR" is bound to the field "TBCMR4",
                ' which LoadDS_SinhVien fills only for rows with a non-empty TBCHT4.
                .DataPropertyName = "TBCMR4"
                .HeaderText = "Điểm TBCMR"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(colTBCMR)
            ''''Cột xếp loại rèn luyện
            Dim colXep_loai_rl As New DataGridViewTextBoxColumn
            With colXep_loai_rl
                .Name = "Xep_loai_rl"
                .DataPropertyName = "Xep_loai_rl"
                .HeaderText = "Xếp loại RL"
                .Width = 120
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(colXep_loai_rl)
            ''cột xếp loại học bổng
            Dim colXep_loai_HB As New DataGridViewTextBoxColumn
            With colXep_loai_HB
                .Name = "Xep_loai_HB"
                .DataPropertyName = "Xep_loai_HB"
                .HeaderText = "Xếp loại HB"
                .Width = 120
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(colXep_loai_HB)
            ''cột số tiền
            Dim colHB_HT As New DataGridViewTextBoxColumn
            With colHB_HT
                .Name = "HB_HT"
                .DataPropertyName = "HB_HT"
                .HeaderText = "Số tiền"
                .Width = 170
                ' "###,###" groups thousands with the current culture's separator and applies only
                ' to numeric values. A value of 0 shows as an empty cell because every digit
                ' position is optional.
                .DefaultCellStyle.Format = "###,###"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(colHB_HT)
            ''''Cột Mức kỷ luật
            Dim colXu_ly_ky_luat As New DataGridViewTextBoxColumn
            With colXu_ly_ky_luat
                .Name = "Xu_ly_ky_luat"
                .DataPropertyName = "Xu_ly_ky_luat"
                .HeaderText = "Kỷ luật"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(colXu_ly_ky_luat)
            ''''Cột số môn đạt VS dưới Điểm tổng Kiểm tra
            If Diem_kiem_tra_dat_xethocbong > 0 Then
                Dim colTong_so_mon_khong_dat_kiem_tra As New DataGridViewTextBoxColumn
                With colTong_so_mon_khong_dat_kiem_tra
                    .Name = "Tong_so_mon_khong_dat_kiem_tra"
                    .DataPropertyName = "Tong_so_mon_khong_dat_kiem_tra"
                    .HeaderText = "Tổng số môn có bài kiểm tra < " & Diem_kiem_tra_dat_xethocbong.ToString
                    .Width = 170
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                grdView.Columns.Add(colTong_so_mon_khong_dat_kiem_tra)
            End If

            ''''Cột Tổng số môn điểm thi dưới điểm 
            If Diem_thi_dat_xethocbong > 0 Then
                Dim colTong_so_mon_khong_dat_thi As New DataGridViewTextBoxColumn
                With colTong_so_mon_khong_dat_thi
                    .Name = "Tong_so_mon_khong_dat_thi"
                    .DataPropertyName = "Tong_so_mon_khong_dat_thi"
                    .HeaderText = "Tổng số môn điểm thi < " & Diem_thi_dat_xethocbong.ToString
                    .Width = 170
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                grdView.Columns.Add(colTong_so_mon_khong_dat_thi)
            End If

            ''''Cột Tổng số môn có điểm TBHP dưới mức xét học bổng
            Dim colTong_so_mon_khong_dat_tbchp As New DataGridViewTextBoxColumn
            With colTong_so_mon_khong_dat_tbchp
                .Name = "Tong_so_mon_khong_dat_tbchp"
                .DataPropertyName = "Tong_so_mon_khong_dat_tbchp"
                .HeaderText = "Số môn có điểm TBHP < " & Diem_hoc_phan_dat_xethocbong.ToString
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(colTong_so_mon_khong_dat_tbchp)
        Catch ex As Exception
            ' An exception partway through leaves the grid with only the columns added so far.
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "Các hàm thủ tục lấy dữ liệu"

    ''' <summary>
    ''' Fills the semester and year combos, whose Text, SelectedValue and SelectedIndex are read by
    ''' LoadDS_SinhVien, so they must be filled before any load runs.
    ''' </summary>
    Private Sub Fill_Combo()
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
    End Sub
   
    ''' <summary>
    ''' Returns Nothing when dtXetHocBong has not been set, or after showing the message for any
    ''' exception. Otherwise it returns the not-yet-reviewed list when optChua_xet is checked, and
    ''' the conduct-aggregated reviewed table when it is not.
    ''' </summary>
    Private Function LoadDS_SinhVien() As System.Data.DataTable
        Try
            If dtXetHocBong Is Nothing Then Return Nothing
            Dim phuongan As Integer = 0
            If cmbPhuongan.Text <> "" Then
                phuongan = cmbPhuongan.Text
            End If
            Dim Diem_hoc_bong As Double = 0
            ' A new business object is created on every call and replaces the clsXetHocBong field;
            ' the conversion loop below uses this instance's dsDiemRenLuyenQuyDoi.
            clsXetHocBong = New GarviLin.BLL.Business.DanhSachHocBong_BLL(dsID_lop, HeKhoaKhoaLop1.ID_he)
            ' DataTable.Copy gives the not-reviewed filter its own table, so rows it removes or
            ' changes do not affect dtXetHocBong.
            Dim dtTemp As DataTable = dtXetHocBong.Copy
            ''----------load danh sách sinh viên đã xét----
            Dim dtDaXet As System.Data.DataTable
            ' The plan is passed as SelectedIndex + 1, so the first combo item is plan 1 whatever
            ' its text; semester and year are passed as combo text.
            dtDaXet = clsXetHocBong.Load_DanhSachSV_DaXet_HocBong(cmbHoc_ky.Text, cmbNam_hoc.Text, cmbPhuongan.SelectedIndex + 1, HeKhoaKhoaLop1.objLop1)
            Dim Thang_diem As Integer = 1
            ''''-----------Tổng hợp điểm  rèn luyện--------
            Dim clsRL As New GarviLin.BLL.Business.DiemRenLuyen_BLL(dsID_lop, cmbHoc_ky.SelectedValue, cmbNam_hoc.Text, True)
            Dim dtTongHop_RL As System.Data.DataTable = clsRL.TongHop_DiemRenLuyenKy(dtDaXet, Muc_xu_ly_ky_luat, Thang_diem, TBCRL_lam_tron, Nothing, 0)
            ' The four derived columns are added as String when the aggregate lacks them, so the
            ' rounded results are stored as text; any sort or comparison on these fields is
            ' therefore textual.
            If Not dtTongHop_RL.Columns.Contains("Diem_RL_QD10") Then dtTongHop_RL.Columns.Add("Diem_RL_QD10", GetType(System.String))
            If Not dtTongHop_RL.Columns.Contains("Diem_RL_QD4") Then dtTongHop_RL.Columns.Add("Diem_RL_QD4", GetType(System.String))
            If Not dtTongHop_RL.Columns.Contains("TBCMR10") Then dtTongHop_RL.Columns.Add("TBCMR10", GetType(System.String))
            If Not dtTongHop_RL.Columns.Contains("TBCMR4") Then dtTongHop_RL.Columns.Add("TBCMR4", GetType(System.String))
            For i As Integer = 0 To dtTongHop_RL.Rows.Count - 1
                ' Each conversion is rounded to Diem_RL_QD_LamTron digits with Math.Round's
                ' default round-half-to-even; with 2 digits, 0.4567 gives 0.46 and 0.125 gives
                ' 0.12.
                dtTongHop_RL.Rows(i).Item("Diem_RL_QD10") = Math.Round(clsXetHocBong.dsDiemRenLuyenQuyDoi.QuyDoiDiemRenLuyenThang10(dtTongHop_RL.Rows(i).Item("Tong_diem_rl")), Diem_RL_QD_LamTron)
                dtTongHop_RL.Rows(i).Item("Diem_RL_QD4") = Math.Round(clsXetHocBong.dsDiemRenLuyenQuyDoi.QuyDoiDiemRenLuyenThang4(dtTongHop_RL.Rows(i).Item("Tong_diem_rl")), Diem_RL_QD_LamTron)
                ' TBCMR10 = Round(Round(TBCHT10, n) + Diem_RL_QD10, n), with the stored text of
                ' Diem_RL_QD10 converted back to a number for the addition. With n = 2, TBCHT10
                ' 7.456 and Diem_RL_QD10 0.5, the result is 7.46 + 0.5 = 7.96. An empty TBCHT10
                ' leaves TBCMR10 unset.
                If dtTongHop_RL.Rows(i).Item("TBCHT10").ToString <> "" Then dtTongHop_RL.Rows(i).Item("TBCMR10") = Math.Round(Math.Round(CDbl(dtTongHop_RL.Rows(i).Item("TBCHT10").ToString), TBCHT_lam_tron) + dtTongHop_RL.Rows(i).Item("Diem_RL_QD10"), TBCHT_lam_tron)
                If dtTongHop_RL.Rows(i).Item("TBCHT4").ToString <> "" Then dtTongHop_RL.Rows(i).Item("TBCMR4") = Math.Round(Math.Round(CDbl(dtTongHop_RL.Rows(i).Item("TBCHT4").ToString), TBCHT_lam_tron) + dtTongHop_RL.Rows(i).Item("Diem_RL_QD4"), TBCHT_lam_tron)
            Next
            ' The aggregate above is built on both paths, but on this path the returned table
            ' comes from DanhSachSV_Chua_XetHocBong. Only this path updates the student count
            ' label and clears the note box.
            If optChua_xet.Checked Then
                Dim dtCopy As System.Data.DataTable
                Dim dtTroCap As New System.Data.DataTable
                ' The support list is loaded only for this unit setting; for any other unit, an
                ' empty DataTable with no columns is passed on.
                If gDon_vi_su_dung = "DHNORMELIN" Then
                    Dim clsTroCap As New GarviLin.BLL.Business.DanhSachTroCap_BLL
                    ' Here the semester is passed as SelectedIndex + 1, not as the combo text or
                    ' value.
                    dtTroCap = clsTroCap.DanhSach_TroCap(cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, HeKhoaKhoaLop1.ID_lop_list)
                End If
                ''--------------hển thị toàn bộ danh sách đã xét hoặc chưa xét--------
                dtCopy = clsXetHocBong.DanhSachSV_Chua_XetHocBong(dtTemp, dtDaXet, dtTroCap, Uu_tien_diem_hoc_tap, ThangDiem_XetHocBong)
                lblTong_sv.Text = dtCopy.Rows.Count
                txtGhi_chu.Text = ""
                Return dtCopy
            End If
            Return dtTongHop_RL
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Checks every input instead of stopping at the first failure, so each bad control gets an
    ''' error icon. controlCheck keeps the first failing control in check order, which receives
    ''' focus before False is returned.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim controlCheck As Control = Nothing
        If Not Me.ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()
        ' A scholarship count cannot be combined with a percentage or an amount, but a percentage
        ' and an amount may both be filled. For example, "10" with "5%" fails here, while "5%"
        ' with "1000000" only goes through the numeric checks. All three empty is accepted.
        If txtSo_xuat_hb.Text <> "" And (txtPhan_tram_sv.Text <> "" Or txtSo_tien.Text <> "") Then
            SetErrPro(txtSo_xuat_hb, ErrorProvider1, "Bạn hãy nhập số suất học bổng, hoặc % số sinh viên được học bổng, hoặc Số tiền xét học bổng, hoặc để trống cả 3 điều kiện này", ErrorIconAlignment.MiddleLeft)
            If controlCheck Is Nothing Then controlCheck = Me.txtSo_xuat_hb
        Else

            If txtSo_xuat_hb.Text <> "" Or txtPhan_tram_sv.Text <> "" Or txtSo_tien.Text <> "" Then
                If txtSo_xuat_hb.Text <> "" Then
                    If Not IsNumeric(txtSo_xuat_hb.Text) Then
                        SetErrPro(txtSo_xuat_hb, ErrorProvider1, "Bạn hãy nhập số suất học bổng là kiểu số nguyên", ErrorIconAlignment.MiddleLeft)
                        If controlCheck Is Nothing Then controlCheck = Me.txtSo_xuat_hb
                    End If
                End If
                If txtPhan_tram_sv.Text <> "" Then
                    If Not IsNumeric(txtPhan_tram_sv.Text) Then
                        SetErrPro(txtPhan_tram_sv, ErrorProvider1, "Bạn hãy nhập phần trăm sinh viên được học bổng dạng số", ErrorIconAlignment.MiddleLeft)
                        If controlCheck Is Nothing Then controlCheck = Me.txtPhan_tram_sv
                    End If
                End If
                If txtSo_tien.Text <> "" Then
                    If Not IsNumeric(txtSo_tien.Text) Then
                        SetErrPro(txtSo_tien, ErrorProvider1, "Bạn hãy nhập số tiền dạng số", ErrorIconAlignment.MiddleLeft)
                        If controlCheck Is Nothing Then controlCheck = Me.txtSo_tien
                    End If
                End If

            End If
        End If

        ' These checks run whatever the quota fields held, so missing filters are marked together
        ' with any quota errors.
        If cmbHoc_ky.Text = "" Then
            SetErrPro(Me.cmbHoc_ky, ErrorProvider1, "Bạn hãy chọn học kỳ !", ErrorIconAlignment.MiddleLeft)
            If controlCheck Is Nothing Then controlCheck = Me.cmbHoc_ky
        End If
        If cmbNam_hoc.Text = "" Then
            SetErrPro(Me.cmbNam_hoc, ErrorProvider1, "Bạn hãy chọn năm học !", ErrorIconAlignment.MiddleLeft)
            If controlCheck Is Nothing Then controlCheck = Me.cmbNam_hoc
        End If
        ' An ID or course value of 0 or below is treated as nothing selected in the HeKhoaKhoaLop1
        ' control.
        If HeKhoaKhoaLop1.ID_he <= 0 Then
            SetErrPro(Me.HeKhoaKhoaLop1.cmbID_he, ErrorProvider1, "Bạn hãy chọn hệ đào tạo !", ErrorIconAlignment.MiddleLeft)
            If controlCheck Is Nothing Then controlCheck = Me.HeKhoaKhoaLop1.cmbID_he
        End If
        If HeKhoaKhoaLop1.ID_khoa <= 0 Then
            SetErrPro(Me.HeKhoaKhoaLop1.cmbID_khoa, ErrorProvider1, "Bạn hãy chọn khoa !", ErrorIconAlignment.MiddleLeft)
            If controlCheck Is Nothing Then controlCheck = Me.HeKhoaKhoaLop1.cmbID_khoa
        End If
        If HeKhoaKhoaLop1.Khoa_hoc <= 0 Then
            SetErrPro(Me.HeKhoaKhoaLop1.cmbKhoa_hoc, ErrorProvider1, "Bạn hãy chọn khóa học !", ErrorIconAlignment.MiddleLeft)
            If controlCheck Is Nothing Then controlCheck = Me.HeKhoaKhoaLop1.cmbKhoa_hoc
        End If
        If cmbPhuongan.Text = "" Then
            SetErrPro(Me.cmbPhuongan, ErrorProvider1, "Bạn phải chọn phương án xét !", ErrorIconAlignment.MiddleLeft)
            If controlCheck Is Nothing Then controlCheck = Me.cmbPhuongan
            ' This Focus is followed by controlCheck.Focus below, which moves focus to the first
            ' failing control in check order.
            cmbPhuongan.Focus()
        End If

        ' A single beep and message cover all marked controls.
        If Not controlCheck Is Nothing Then
            Beep()
            ThongBao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            controlCheck.Focus()
            Return False
        End If
        Return True
    End Function

   
#End Region

#Region "Các hàm sự kiện"
  
    ''' <summary>
    ''' CheckedChanged fires when the option is set and when it is cleared, so only the checked case
    ''' reloads. The list is bound unsorted, in its DefaultView order.
    ''' </summary>
    Private Sub optChua_xet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optChua_xet.CheckedChanged
        Try
            If Not Loader Then Exit Sub
            If Not Me.optChua_xet.Checked Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            Dim dtTemp As DataTable = LoadDS_SinhVien()
            ' The cursor is restored before the Nothing check, so an empty or failed load does not
            ' leave it on the wait cursor.
            Me.Cursor = Cursors.Default
            If dtTemp Is Nothing Then Exit Sub
            Me.grdView.DataSource = dtTemp.DefaultView
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Handles both the reviewed option and the plan combo, with no Checked test, so it also runs
    ''' when optDa_xet is cleared; LoadDS_SinhVien decides which list to build from optChua_xet.
    ''' </summary>
    Private Sub optDa_xet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDa_xet.CheckedChanged, cmbPhuongan.SelectedIndexChanged
        Try
            ' The focus state is read from the late-bound sender before the load, because binding
            ' can move focus to the grid.
            Dim focused As Boolean = sender.Focused
            If Not Loader Then Exit Sub
            Dim Dtcopy As DataTable = LoadDS_SinhVien()
            If Dtcopy Is Nothing Then Exit Sub
            Dim vi As DataView = Dtcopy.DefaultView
            ' The bound table must contain Xep_loai_HB_order and the chosen average column;
            ' otherwise setting Sort raises an exception, which the Catch reports. A scale setting
            ' of 0 ranks by TBCHT10, and any other value ranks by TBCHT4, with ties broken by
            ' Tong_diem_rl.
            If ThangDiem_XetHocBong = 0 Then
                vi.Sort = "Xep_loai_HB_order DESC,TBCHT10 DESC,Tong_diem_rl DESC"
            Else
                vi.Sort = "Xep_loai_HB_order DESC,TBCHT4 DESC,Tong_diem_rl DESC"
            End If

            Me.grdView.DataSource = vi
            ' Mono's grid takes the focus when it is filtered: the combo picked from gets it back.
            If focused Then sender.Focus()
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Keeps chkHon and chkKem from being checked together, though both may be unchecked. The
    ''' handler also runs for chkTinh_diem_hoc_lai but tests only chkHon. Clearing chkKem raises its
    ''' own handler, which does nothing for an unchecked box, so the two handlers do not call each
    ''' other in a loop.
    ''' </summary>
    Private Sub chkHon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHon.CheckedChanged, chkTinh_diem_hoc_lai.CheckedChanged
        If chkHon.Checked Then
            chkKem.Checked = False
        End If
    End Sub
    Private Sub chkKem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKem.CheckedChanged
        ' The reverse of chkHon's rule: checking chkKem clears chkHon, whose handler then finds
        ' chkHon unchecked and changes nothing.
        If chkKem.Checked Then
            chkHon.Checked = False
        End If
    End Sub
#End Region
End Class
