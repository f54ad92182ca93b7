' Builds and fills the admission-records screen. FormatDataView rebuilds a grid's columns from
' scratch, and the column set depends on the unit code in gDon_vi_su_dung. The Load handler runs
' its setup steps in a fixed order around the is_loaded flag. The Paint handler draws a vertical
' gradient background. Changing the admission-year combo re-runs the search. The check-all option
' writes True or False into column index 0 of grdDanhSachThiSinh. That index is the Chon column
' whenever FormatDataView built the grid, because Chon is added first.
Partial Public Class frmTuyenSinhHoSoXetDuyet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears GridView and adds a fixed list of columns, each bound by DataPropertyName to the data
    ''' field of the same name. The 10 common columns always come first. A unit code of "CTBP" then
    ''' adds 2 checkbox columns, for 12 in all. Any other code adds 14, for 24. "CDKTVDHT" adds 10
    ''' more after those, for 34. Because the grid is cleared first, calling this again on the same
    ''' grid rebuilds it rather than adding duplicate columns.
    ''' </summary>
    Private Sub FormatDataView(ByVal GridView As DataGridView)
        Try

            ' Thuoc tinh chung
            GridView.AllowUserToOrderColumns = True
            With GridView
                ' Xoa cac cot da tao truoc do
                ScrollToFirstColumn(GridView)
                ' Dropping the current cell before Columns.Clear ends any cell edit, so columns
                ' are not removed from under an active cell. If the edit cannot be committed, this
                ' line throws and the Catch below reports it.
                .CurrentCell = Nothing
                ' Every column added below lands after this point, so the first Add gets Index 0,
                ' the next Index 1, and so on, in the order the Add calls run.
                .Columns.Clear()

                ' Cot chon
                Dim col1 As New DataGridViewCheckBoxColumn
                ' Chon is the only column added with ReadOnly False. It is the selection tick box
                ' the user sets row by row, and optCheckAll sets it for all rows at once.
                With col1
                    .Name = "Chon"
                    .DataPropertyName = "Chon"
                    .HeaderText = "Chọn"
                    .Width = 80
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = False
                End With
                .Columns.Add(col1)
                Dim col2 As New DataGridViewTextBoxColumn
                With col2
                    .Name = "Ma_ho_so"
                    ' Name is the key for finding the column in code (Columns("Ma_ho_so")).
                    ' DataPropertyName is the field read from the bound source. They are set to
                    ' the same text in every column here.
                    .DataPropertyName = "Ma_ho_so"
                    .HeaderText = "Mã hồ sơ"
                    .Width = 80
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                .Columns.Add(col2)
                Dim col21 As New DataGridViewTextBoxColumn
                With col21
                    .Name = "Ho_ten"
                    .DataPropertyName = "Ho_ten"
                    .HeaderText = "Họ và tên"
                    ' Widths are fixed pixel values, not fill weights. The 10 common columns take
                    ' 80+80+150+80+40+150+80+80+150+150 = 1040 pixels before any unit-specific
                    ' column is added.
                    .Width = 150
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                .Columns.Add(col21)
                Dim col22 As New DataGridViewTextBoxColumn
                With col22
                    .Name = "Ngay_sinh"
                    .DataPropertyName = "Ngay_sinh"
                    .HeaderText = "Ngày sinh"
                    .Width = 80
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                .Columns.Add(col22)
                Dim col23 As New DataGridViewTextBoxColumn
                With col23
                    .Name = "Gioi_tinh"
                    .DataPropertyName = "Gioi_tinh"
                    .HeaderText = "Giới tính"
                    .Width = 40
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                .Columns.Add(col23)
                Dim col24 As New DataGridViewTextBoxColumn
                With col24
                    .Name = "Noi_sinh"
                    .DataPropertyName = "Noi_sinh"
                    .HeaderText = "Nơi sinh"
                    .Width = 150
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                .Columns.Add(col24)
                Dim col25 As New DataGridViewTextBoxColumn
                With col25
                    .Name = "Dienthoai_canhan"
                    .DataPropertyName = "Dienthoai_canhan"
                    .HeaderText = "Điện thoại"
                    .Width = 80
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                .Columns.Add(col25)
                Dim col26 As New DataGridViewTextBoxColumn
                With col26
                    .Name = "Email"
                    .DataPropertyName = "Email"
                    .HeaderText = "Email"
                    .Width = 80
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                .Columns.Add(col26)
                Dim col29 As New DataGridViewTextBoxColumn
                With col29
                    .Name = "Ten_he"
                    .DataPropertyName = "Ten_he"
                    .HeaderText = "Hệ tuyển sinh"
                    .Width = 150
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                .Columns.Add(col29)
                Dim col27 As New DataGridViewTextBoxColumn
                With col27
                    .Name = "Ten_nganh"
                    .DataPropertyName = "Ten_nganh"
                    .HeaderText = "Ngành NV1"
                    .Width = 150
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                .Columns.Add(col27)
                ' The unit code is compared as a whole string. Only an exact "CTBP" takes this
                ' branch, and any other value, including an empty one, falls to the Else branch
                ' with the score columns.
                If gDon_vi_su_dung = "CTBP" Then
                    Dim col37 As New DataGridViewCheckBoxColumn
                    With col37
                        .Name = "Co_quan_cu_di_hoc"
                        .DataPropertyName = "Co_quan_cu_di_hoc"
                        .HeaderText = "Cơ quan cử đi học"
                        .Width = 100
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        ' TrueValue and FalseValue tell the cell which source values count as
                        ' ticked and unticked. A field holding True shows a tick, and False shows
                        ' an empty box.
                        .TrueValue = True
                        .FalseValue = False
                        ' Unlike Chon, these checkboxes are ReadOnly. They only display the stored
                        ' flags, and clicks do not change them.
                        .ReadOnly = True
                    End With
                    .Columns.Add(col37)
                    Dim col38 As New DataGridViewCheckBoxColumn
                    With col38
                        .Name = "Da_co_bang_so_cap"
                        .DataPropertyName = "Da_co_bang_so_cap"
                        .HeaderText = "Đã có bằng sơ cấp"
                        .Width = 100
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .TrueValue = True
                        .FalseValue = False
                        .ReadOnly = True
                    End With
                    .Columns.Add(col38)
                Else
                    ' Columns in this branch are added only for units other than "CTBP". They take
                    ' indices 10 to 23, so a CTBP grid ends at index 11 with none of these fields.
                    Dim col28 As New DataGridViewTextBoxColumn
                    With col28
                        .Name = "Ten_nganh_NV2"
                        .DataPropertyName = "Ten_nganh_NV2"
                        .HeaderText = "Ngành NV2"
                        .Width = 80
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                    End With
                    .Columns.Add(col28)
                    Dim col3 As New DataGridViewTextBoxColumn
                    With col3
                        ' The four score columns and the two priority-score columns (Diem_UT_KV,
                        ' Diem_UT_DT) are each 50 pixels wide. They take indices 11 to 16, after
                        ' Ten_nganh_NV2 at index 10.
                        .Name = "Diem1"
                        .DataPropertyName = "Diem1"
                        .HeaderText = "Điểm 1"
                        .Width = 50
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                    End With
                    .Columns.Add(col3)
                    Dim col4 As New DataGridViewTextBoxColumn
                    With col4
                        .Name = "Diem2"
                        .DataPropertyName = "Diem2"
                        .HeaderText = "Điểm 2"
                        .Width = 50
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                    End With
                    .Columns.Add(col4)
                    Dim col5 As New DataGridViewTextBoxColumn
                    With col5
                        .Name = "Diem3"
                        .DataPropertyName = "Diem3"
                        .HeaderText = "Điểm 3"
                        .Width = 50
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                    End With
                    .Columns.Add(col5)
                    Dim col6 As New DataGridViewTextBoxColumn
                    With col6
                        .Name = "Diem4"
                        .DataPropertyName = "Diem4"
                        .HeaderText = "Điểm 4"
                        .Width = 50
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                    End With
                    .Columns.Add(col6)
                    Dim col7 As New DataGridViewTextBoxColumn
                    With col7
                        .Name = "Diem_UT_KV"
                        .DataPropertyName = "Diem_UT_KV"
                        .HeaderText = "Điểm ƯT KV"
                        .Width = 50
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                    End With
                    .Columns.Add(col7)
                    Dim col8 As New DataGridViewTextBoxColumn
                    With col8
                        .Name = "Diem_UT_DT"
                        .DataPropertyName = "Diem_UT_DT"
                        .HeaderText = "Điểm ƯT ĐT"
                        .Width = 50
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                    End With
                    .Columns.Add(col8)
                    Dim col9 As New DataGridViewTextBoxColumn
                    With col9
                        .Name = "DiemTBHK"
                        .DataPropertyName = "DiemTBHK"
                        .HeaderText = "Điểm TBHK"
                        .Width = 50
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                    End With
                    .Columns.Add(col9)
                    Dim col304 As New DataGridViewTextBoxColumn
                    With col304
                        .Name = "Nam_tot_nghiep"
                        .DataPropertyName = "Nam_tot_nghiep"
                        .HeaderText = "Năm tốt nghiệp"
                        .Width = 80
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                    End With
                    .Columns.Add(col304)
                    Dim col305 As New DataGridViewTextBoxColumn
                    With col305
                        .Name = "Ma_kv"
                        .DataPropertyName = "Ma_kv"
                        .HeaderText = "Khu vực"
                        .Width = 100
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                    End With
                    .Columns.Add(col305)
                    Dim col306 As New DataGridViewTextBoxColumn
                    With col306
                        .Name = "Doi_tuong_uu_tien"
                        .DataPropertyName = "Doi_tuong_uu_tien"
                        .HeaderText = "Đối tượng ƯT"
                        .Width = 100
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                    End With
                    .Columns.Add(col306)
                    Dim col307 As New DataGridViewTextBoxColumn
                    With col307
                        .Name = "Nguon_tuyen_sinh"
                        .DataPropertyName = "Nguon_tuyen_sinh"
                        .HeaderText = "Đối tượng TS"
                        .Width = 100
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                    End With
                    .Columns.Add(col307)
                    ' Exactly one advisor column is added at index 22, whichever way this test
                    ' goes. Its Name and field differ: Giao_vien_tu_van for "CDCNXDQN", and
                    ' Tu_van_tuyen_sinh for every other non-CTBP unit.
                    If gDon_vi_su_dung = "CDCNXDQN" Then
                        Dim col300 As New DataGridViewTextBoxColumn
                        With col300
                            .Name = "Giao_vien_tu_van"
                            .DataPropertyName = "Giao_vien_tu_van"
                            .HeaderText = "Giáo viên tư vấn"
                            .Width = 150
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .DefaultCellStyle.NullValue = ""
                            .ReadOnly = True
                        End With
                        .Columns.Add(col300)
                    Else
                        Dim col301 As New DataGridViewTextBoxColumn
                        With col301
                            .Name = "Tu_van_tuyen_sinh"
                            .DataPropertyName = "Tu_van_tuyen_sinh"
                            .HeaderText = "Tư vấn tuyển sinh"
                            .Width = 150
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .DefaultCellStyle.NullValue = ""
                            .ReadOnly = True
                        End With
                        .Columns.Add(col301)
                    End If
                    ' Because exactly one advisor column comes before it, Ghi_chu_tuyen_sinh
                    ' always sits at index 23 in every non-CTBP layout.
                    Dim col302 As New DataGridViewTextBoxColumn
                    With col302
                        .Name = "Ghi_chu_tuyen_sinh"
                        .DataPropertyName = "Ghi_chu_tuyen_sinh"
                        .HeaderText = "Ghi chú"
                        .Width = 100
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                    End With
                    .Columns.Add(col302)
                    ' This test is nested inside the non-CTBP branch, so the parent and address
                    ' columns can appear only together with the score columns. They take indices
                    ' 24 to 33.
                    If gDon_vi_su_dung = "CDKTVDHT" Then
                        Dim col310 As New DataGridViewTextBoxColumn
                        With col310
                            .Name = "Ho_ten_cha"
                            .DataPropertyName = "Ho_ten_cha"
                            .HeaderText = "Họ tên bố"
                            .Width = 100
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .DefaultCellStyle.NullValue = ""
                            .ReadOnly = True
                        End With
                        .Columns.Add(col310)
                        Dim col312 As New DataGridViewTextBoxColumn
                        With col312
                            .Name = "So_dien_thoai_bo"
                            .DataPropertyName = "So_dien_thoai_bo"
                            .HeaderText = "SĐT bố"
                            .Width = 100
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .DefaultCellStyle.NullValue = ""
                            .ReadOnly = True
                        End With
                        .Columns.Add(col312)
                        ' The variable numbers do not set the order. Columns appear in Add order,
                        ' so the father's columns read name, phone, then occupation, even though
                        ' col311 is declared after col312.
                        Dim col311 As New DataGridViewTextBoxColumn
                        With col311
                            .Name = "Nghe_nghiep_cha"
                            .DataPropertyName = "Nghe_nghiep_cha"
                            .HeaderText = "Nghề nghiệp bố"
                            .Width = 100
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .DefaultCellStyle.NullValue = ""
                            .ReadOnly = True
                        End With
                        .Columns.Add(col311)

                        Dim col313 As New DataGridViewTextBoxColumn
                        With col313
                            .Name = "Ho_ten_me"
                            .DataPropertyName = "Ho_ten_me"
                            .HeaderText = "Họ tên mẹ"
                            .Width = 100
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .DefaultCellStyle.NullValue = ""
                            .ReadOnly = True
                        End With
                        .Columns.Add(col313)
                        Dim col315 As New DataGridViewTextBoxColumn
                        With col315
                            .Name = "So_dien_thoai_me"
                            .DataPropertyName = "So_dien_thoai_me"
                            .HeaderText = "SĐT mẹ"
                            .Width = 100
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .DefaultCellStyle.NullValue = ""
                            .ReadOnly = True
                        End With
                        .Columns.Add(col315)
                        Dim col314 As New DataGridViewTextBoxColumn
                        With col314
                            .Name = "Nghe_nghiep_me"
                            .DataPropertyName = "Nghe_nghiep_me"
                            .HeaderText = "Nghề nghiệp mẹ"
                            .Width = 100
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .DefaultCellStyle.NullValue = ""
                            .ReadOnly = True
                        End With
                        .Columns.Add(col314)
                        Dim col314t As New DataGridViewTextBoxColumn
                        With col314t
                            ' The three residence columns go from province to district to commune,
                            ' followed by the notification address. They are the last four
                            ' columns, at indices 30 to 33.
                            .Name = "Ten_tinh_tt"
                            .DataPropertyName = "Ten_tinh_tt"
                            .HeaderText = "Tỉnh thường trú"
                            .Width = 100
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .DefaultCellStyle.NullValue = ""
                            .ReadOnly = True
                        End With
                        .Columns.Add(col314t)
                        Dim col314h As New DataGridViewTextBoxColumn
                        With col314h
                            .Name = "Ten_huyen_tt"
                            .DataPropertyName = "Ten_huyen_tt"
                            .HeaderText = "Huyện thường trú"
                            .Width = 100
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .DefaultCellStyle.NullValue = ""
                            .ReadOnly = True
                        End With
                        .Columns.Add(col314h)
                        Dim col314x As New DataGridViewTextBoxColumn
                        With col314x
                            .Name = "Ten_xa_tt"
                            .DataPropertyName = "Ten_xa_tt"
                            .HeaderText = "Xã thường trú"
                            .Width = 100
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .DefaultCellStyle.NullValue = ""
                            .ReadOnly = True
                        End With
                        .Columns.Add(col314x)
                        Dim col314d As New DataGridViewTextBoxColumn
                        With col314d
                            .Name = "Dia_chi_bao_tin"
                            .DataPropertyName = "Dia_chi_bao_tin"
                            .HeaderText = "Địa chỉ báo tin"
                            .Width = 100
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .DefaultCellStyle.NullValue = ""
                            .ReadOnly = True
                        End With
                        .Columns.Add(col314d)
                    End If
                End If
            End With
        Catch ex As Exception
            ' A failure on any Add stops the method there and shows the message. The grid keeps
            ' only the columns added so far: an exception on the fifth Add leaves 4 columns.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Only the Delete key is acted on, and the whole form is passed to HandleCombo_Delkey.
    ''' e.Handled is not set, so the key still goes on to normal processing. The form's KeyDown
    ''' fires for keys typed into child controls only when KeyPreview is True.
    ''' </summary>
    Private Sub frmTuyenSinhHoSoXetDuyet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub

    ''' <summary>
    ''' The grids are set up and the combo lists filled before is_loaded is set. Anything that
    ''' checks the flag during LoadCombos or LoadCombos_print therefore still sees False, also when an
    ''' earlier instance set it. An exception in any step skips every step after it,
    ''' including setting the flag and hiding the print items. TuyBienTheoDonViSuDung runs last, so
    ''' whatever it sets overrides the defaults just above it.
    ''' </summary>
    Private Sub frmTuyenSinhHoSoList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The flag is shared: an earlier instance left it set, and the filters ran on grids not yet bound.
            is_loaded = False

            ' Ðinh dang luoi
            Me.SetUpDataGridView(grdDanhSachThiSinh)
            ' The three grids get the same SetUpDataGridView call, one after another. If it throws
            ' for one grid, the grids after it and every later step are skipped.
            Me.SetUpDataGridView(grdDanhSachTrungTuyen)
            Me.SetUpDataGridView(grdViewGiayBaoNhaohoc)

            ' Thiet lap thuoc tinh mac dinh cho cac combo
            Me.LoadCombos()
            ' LoadCombos runs before LoadCombos_print, so anything the print combos depend on from
            ' the first call is already in place.
            Me.LoadCombos_print()

            ' Ðai dang set
            is_loaded = True

            ' These defaults are set after is_loaded becomes True. Any change handler that checks
            ' the flag sees the form as loaded when the date picker is unchecked here.
            dtmNgay_nhap.Checked = False
            ' Both print buttons start hidden on every load. Only TuyBienTheoDonViSuDung or later
            ' code can show them again.
            cmdInGiayBao.Visible = False
            cmdInPhongBiThu.Visible = False
            TuyBienTheoDonViSuDung()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub


    ''' <summary>
    ''' Repaints the whole form with a gradient on every Paint event. The child controls draw over
    ''' it.
    ''' </summary>
    Private Sub frmTuyenSinhHoSoList_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            ' The rectangle uses Width and Height, the outer size of the form including its
            ' border, not ClientSize. The gradient is therefore spread over slightly more than the
            ' visible client area.
            Dim Rect As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
            ' At 90 degrees the gradient runs downward, from gBgColor1 at the top edge to
            ' gBgColor2 at the bottom. A zero width or height makes the LinearGradientBrush
            ' constructor throw, and the Catch shows that as a message. Using disposes the brush
            ' after each paint.
            Using brush As System.Drawing.Brush = New System.Drawing.Drawing2D.LinearGradientBrush(Rect, gBgColor1, gBgColor2, 90.0F)
                e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
            End Using
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub


    ''' <summary>
    ''' Any change of selected value re-runs the search, including changes made by code or by data
    ''' binding while the combos are being filled.
    ''' </summary>
    Private Sub cmbNam_tuyen_sinh_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNam_tuyen_sinh.SelectedValueChanged
        ' sender is typed Object, so Focused is resolved late-bound at run time. The focus state
        ' is read before the search, because the search may move focus elsewhere.
        Dim focused As Boolean = sender.Focused
        ' Both arguments are Nothing, so cmdSeach_Click must not rely on sender or e. No Try
        ' surrounds this call, so an exception goes back to whoever raised the event.
        cmdSeach_Click(Nothing, Nothing)
        ' Focus is given back only if the combo had it before. A change made while the user is
        ' working in another control does not pull focus to the combo.
        If focused Then sender.Focus()
    End Sub

    ''' <summary>
    ''' Setting optCheckAll writes the same value into every row's column 0, overwriting any ticks
    ''' the user set one by one.
    ''' </summary>
    Private Sub optCheckAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCheckAll.CheckedChanged
        Try
            Dim i As Integer
            If optCheckAll.Checked Then
                ' An empty grid gives 0 - 1 = -1 as the upper bound, so the loop body does not run
                ' and nothing changes.
                For i = 0 To grdDanhSachThiSinh.Rows.Count - 1
                    ' Item takes the column index first and the row index second. Index 0 is the
                    ' first column added, not the first one shown after the user reorders columns.
                    ' For a bound row the value is written to that column's field.
                    grdDanhSachThiSinh.Item(0, i).Value = True
                Next i
            Else
                For i = 0 To grdDanhSachThiSinh.Rows.Count - 1
                    grdDanhSachThiSinh.Item(0, i).Value = False
                Next i
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

End Class
