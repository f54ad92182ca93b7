' Builds the grid layout for the candidate list and filters the admission-letter view on the print
' tab. The Load handler styles both grids, fills the combo boxes and then sets is_loaded; until
' that flag is set, Fillter_Data_print ignores selection changes. Fillter_Data_print narrows the
' DataView already bound to grdViewGiayBaoNhaohoc by the two print-tab combos and keeps only
' admitted rows. FormatDataView rebuilds the columns of any grid passed to it, and the column set
' depends on gDon_vi_su_dung. set_printer chooses which print button to show for the selected tab.
Imports GarviLin
Imports GarviLin.Entities
Imports GarviLin.mdlMsg
Imports GarviLin.mdlRes
Imports GarviLin.UI
Imports System.Math
Imports System.Data
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Newtonsoft.Json
Imports C1.C1Excel
Imports C1.Win.C1BarCode
Imports System.Drawing
Imports GarviLin.mdlCommon
Partial Public Class frmTuyenSinhHoSoXetTuyenEVRIMEX
    Inherits System.Windows.Forms.Form
#Region " Prints "

    ''' <summary>
    ''' Runs when either print-tab combo changes selection. Each call builds a new RowFilter and
    ''' replaces the old one, so filters never pile up. The filter starts from "1=1" so that each
    ''' optional clause can begin with " AND ". For example, with cmbID_he1 at 3 and
    ''' cmbID_chuyen_nganh1 at 0, the result is "1=1 AND id_he_nhap_hoc =3 AND  (Trung_tuyen = True
    ''' OR Trung_tuyen_nv2 = True)".
    ''' </summary>
    Private Sub Fillter_Data_print(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_he1.SelectedIndexChanged, _
         cmbID_chuyen_nganh1.SelectedIndexChanged
        Try
            ' Selection changes fired while LoadCombos_print fills the combos arrive before
            ' is_loaded is True, so they are skipped. This keeps the method from filtering a grid
            ' that has not been bound yet.
            If is_loaded Then
                ' CType requires the grid to be bound directly to a DataView. Any other kind of
                ' source throws here, and the handler below turns that into a message instead of a
                ' filter.
                Dim dv As DataView = CType(grdViewGiayBaoNhaohoc.DataSource, DataView)

                ' When no view is bound yet, there is nothing to filter, so the work is handed to
                ' Clear_selected_print.
                If dv Is Nothing Then
                    Clear_selected_print()
                Else


                    Dim RowFilter As String = "1=1"
                    ' SelectedValue is compared with 0 through late binding. A value of 0 or less
                    ' adds no clause, so that combo then leaves the list unfiltered on its field.
                    If cmbID_he1.SelectedValue > 0 Then
                        RowFilter += " AND id_he_nhap_hoc =" & cmbID_he1.SelectedValue
                    End If

                    ' This uses the same rule as the previous check, but matches the selected
                    ' value against ID_Nganh_Trung_Tuyen instead.
                    If cmbID_chuyen_nganh1.SelectedValue > 0 Then
                        RowFilter += " AND ID_Nganh_Trung_Tuyen =" & cmbID_chuyen_nganh1.SelectedValue
                    End If
                    ' The admission clause is always appended, even when both combos add nothing.
                    ' True.ToString yields "True", which the DataView filter syntax reads as a
                    ' boolean literal. The list therefore shows only rows admitted under
                    ' Trung_tuyen or Trung_tuyen_nv2.
                    dv.RowFilter = RowFilter & " AND  (Trung_tuyen = " & True.ToString & " OR Trung_tuyen_nv2 = " & True.ToString & ")"
                    grdViewGiayBaoNhaohoc.DataSource = dv
                    ' The count is read after the filter is applied, so the label shows how many
                    ' admitted rows match the current selection, not the size of the whole table.
                    lblSo_ho_so_nhap_hoc.Text = dv.Count.ToString
                End If
            End If
        Catch ex As Exception
            ' Any failure is shown as an information message through Thongbao instead of being
            ' rethrown. If the filter assignment itself failed, the view keeps its previous
            ' filter.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' On tab index 1, only cmdInGiayBao is shown; on every other tab, only cmdPrint is shown.
    ''' cmdInPhongBiThu is hidden in both branches, so this method never makes it visible.
    ''' </summary>
    Private Sub set_printer()
        If TabControl1.SelectedIndex = 1 Then
            cmdInGiayBao.Visible = True
            cmdInPhongBiThu.Visible = False
            cmdPrint.Visible = False
        Else
            cmdInGiayBao.Visible = False
            cmdInPhongBiThu.Visible = False
            cmdPrint.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Applies one shared style to a grid. Because AutoGenerateColumns is turned off, binding data
    ''' adds no columns of its own, and a grid shows nothing until columns are added explicitly, for
    ''' example by FormatDataView. AutoResizeColumns here only affects columns that already exist
    ''' when this runs.
    ''' </summary>
    Public Sub SetUpDataGridView(ByVal myDataGridView As DataGridView)
        With myDataGridView
            .AutoGenerateColumns = False
            .AutoResizeColumns()
            .ColumnHeadersDefaultCellStyle.BackColor = Color.PowderBlue
            .RowHeadersDefaultCellStyle.BackColor = Color.PowderBlue
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.Brown
            .ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)
            ' EditOnEnter puts a cell into edit mode as soon as it is selected. Together with
            ' MultiSelect off, the user works on one row at a time, and the editable check box
            ' reacts without an extra click to start editing.
            .EditMode = DataGridViewEditMode.EditOnEnter
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .GridColor = Color.SandyBrown
            .SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            .MultiSelect = False
        End With
    End Sub

    ''' <summary>
    ''' Clears and rebuilds the columns of the grid it is given. Each column binds by
    ''' DataPropertyName, so the data source has to expose fields with exactly these names. Every
    ''' column except Chon is read-only, which makes the selection check box the only editable cell.
    ''' If a step throws, the grid keeps only the columns added before the failure, and the message
    ''' is shown below.
    ''' </summary>
    Private Sub FormatDataView(ByVal GridView As DataGridView)
        Try
            With GridView
                .AllowUserToOrderColumns = True
                ' Clearing first means calling the method again replaces the layout instead of
                ' adding a second copy of every column.
                .Columns.Clear()
            End With
            ' Chon is the first column and the only one with ReadOnly set to False. It binds to a
            ' "Chon" field, so ticking a box writes that value back into the bound row.
            Dim cot_chon As New DataGridViewCheckBoxColumn()
            With cot_chon
                .Name = "Chon"
                .DataPropertyName = "Chon"
                .HeaderText = "Chọn"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            GridView.Columns.Add(cot_chon)

            ' Ma_ho_so through Ten_nganh are the ten columns that every gDon_vi_su_dung value
            ' gets. What follows in the branch is appended after Ten_nganh.
            Dim Ma_ho_so As New DataGridViewTextBoxColumn()
            With Ma_ho_so
                .Name = "Ma_ho_so"
                .DataPropertyName = "Ma_ho_so"
                .HeaderText = "Mã hồ sơ"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            GridView.Columns.Add(Ma_ho_so)

            Dim Ho_ten As New DataGridViewTextBoxColumn()
            With Ho_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            GridView.Columns.Add(Ho_ten)

            Dim Ngay_sinh As New DataGridViewTextBoxColumn()
            With Ngay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            GridView.Columns.Add(Ngay_sinh)

            Dim Gioi_tinh As New DataGridViewTextBoxColumn()
            With Gioi_tinh
                .Name = "Gioi_tinh"
                .DataPropertyName = "Gioi_tinh"
                .HeaderText = "Giới tính"
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            GridView.Columns.Add(Gioi_tinh)

            Dim Noi_sinh As New DataGridViewTextBoxColumn()
            With Noi_sinh
                .Name = "Noi_sinh"
                .DataPropertyName = "Noi_sinh"
                .HeaderText = "Nơi sinh"
                .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            GridView.Columns.Add(Noi_sinh)

            Dim Dienthoai_canhan As New DataGridViewTextBoxColumn()
            With Dienthoai_canhan
                .Name = "Dienthoai_canhan"
                .DataPropertyName = "Dienthoai_canhan"
                .HeaderText = "Điện thoại"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            GridView.Columns.Add(Dienthoai_canhan)

            Dim Email As New DataGridViewTextBoxColumn()
            With Email
                .Name = "Email"
                .DataPropertyName = "Email"
                .HeaderText = "Email"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            GridView.Columns.Add(Email)

            Dim Ten_he As New DataGridViewTextBoxColumn()
            With Ten_he
                .Name = "Ten_he"
                .DataPropertyName = "Ten_he"
                .HeaderText = "Hệ tuyển sinh"
                .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            GridView.Columns.Add(Ten_he)

            Dim Ten_nganh As New DataGridViewTextBoxColumn()
            With Ten_nganh
                .Name = "Ten_nganh"
                .DataPropertyName = "Ten_nganh"
                .HeaderText = "Ngành NV1"
                .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            GridView.Columns.Add(Ten_nganh)

            ' For "SOLVEVIK", the two boolean columns below replace the whole block of
            ' second-choice, score, priority, counselling and note columns.
            If gDon_vi_su_dung = "SOLVEVIK" Then
                ' The two SOLVEVIK check-box columns map the boolean fields through TrueValue and
                ' FalseValue. They are read-only, so they only display the stored flags. With
                ' these two, a SOLVEVIK grid ends up with 12 columns in total: the 10 shared ones
                ' plus these 2.
                Dim Co_quan_cu_di_hoc As New DataGridViewCheckBoxColumn()
                With Co_quan_cu_di_hoc
                    .Name = "Co_quan_cu_di_hoc"
                    .DataPropertyName = "Co_quan_cu_di_hoc"
                    .HeaderText = "Cơ quan cử đi học"
                    .Width = 100
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .TrueValue = True
                    .FalseValue = False
                    .ReadOnly = True
                End With
                GridView.Columns.Add(Co_quan_cu_di_hoc)

                Dim Da_co_bang_so_cap As New DataGridViewCheckBoxColumn()
                With Da_co_bang_so_cap
                    .Name = "Da_co_bang_so_cap"
                    .DataPropertyName = "Da_co_bang_so_cap"
                    .HeaderText = "Đã có bằng sơ cấp"
                    .Width = 100
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .TrueValue = True
                    .FalseValue = False
                    .ReadOnly = True
                End With
                GridView.Columns.Add(Da_co_bang_so_cap)
            Else
                ' All other values of gDon_vi_su_dung take this branch, which adds 14 columns
                ' after Ten_nganh. That gives 24 columns in total, or 34 when the MELVOZA block
                ' below adds its 10.
                Dim Ten_nganh_NV2 As New DataGridViewTextBoxColumn()
                With Ten_nganh_NV2
                    .Name = "Ten_nganh_NV2"
                    .DataPropertyName = "Ten_nganh_NV2"
                    .HeaderText = "Ngành NV2"
                    .Width = 80
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                GridView.Columns.Add(Ten_nganh_NV2)

                ' Diem1 to Diem4, the two priority score columns and DiemTBHK all use the same
                ' narrow width of 50. They are read-only, so scores appear here but are not edited
                ' in this grid.
                Dim Diem1 As New DataGridViewTextBoxColumn()
                With Diem1
                    .Name = "Diem1"
                    .DataPropertyName = "Diem1"
                    .HeaderText = "Điểm 1"
                    .Width = 50
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                GridView.Columns.Add(Diem1)

                Dim Diem2 As New DataGridViewTextBoxColumn()
                With Diem2
                    .Name = "Diem2"
                    .DataPropertyName = "Diem2"
                    .HeaderText = "Điểm 2"
                    .Width = 50
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                GridView.Columns.Add(Diem2)

                Dim Diem3 As New DataGridViewTextBoxColumn()
                With Diem3
                    .Name = "Diem3"
                    .DataPropertyName = "Diem3"
                    .HeaderText = "Điểm 3"
                    .Width = 50
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                GridView.Columns.Add(Diem3)

                Dim Diem4 As New DataGridViewTextBoxColumn()
                With Diem4
                    .Name = "Diem4"
                    .DataPropertyName = "Diem4"
                    .HeaderText = "Điểm 4"
                    .Width = 50
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                GridView.Columns.Add(Diem4)

                Dim Diem_UT_KV As New DataGridViewTextBoxColumn()
                With Diem_UT_KV
                    .Name = "Diem_UT_KV"
                    .DataPropertyName = "Diem_UT_KV"
                    .HeaderText = "Điểm ƯT KV"
                    .Width = 50
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                GridView.Columns.Add(Diem_UT_KV)

                Dim Diem_UT_DT As New DataGridViewTextBoxColumn()
                With Diem_UT_DT
                    .Name = "Diem_UT_DT"
                    .DataPropertyName = "Diem_UT_DT"
                    .HeaderText = "Điểm ƯT ĐT"
                    .Width = 50
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                GridView.Columns.Add(Diem_UT_DT)

                Dim DiemTBHK As New DataGridViewTextBoxColumn()
                With DiemTBHK
                    .Name = "DiemTBHK"
                    .DataPropertyName = "DiemTBHK"
                    .HeaderText = "Điểm TBHK"
                    .Width = 50
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                GridView.Columns.Add(DiemTBHK)

                ' Nam_tot_nghiep, Ma_kv, Doi_tuong_uu_tien and Nguon_tuyen_sinh follow the score
                ' columns. They are read-only and centred, the same as the rest of the block.
                Dim Nam_tot_nghiep As New DataGridViewTextBoxColumn()
                With Nam_tot_nghiep
                    .Name = "Nam_tot_nghiep"
                    .DataPropertyName = "Nam_tot_nghiep"
                    .HeaderText = "Năm tốt nghiệp"
                    .Width = 80
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                GridView.Columns.Add(Nam_tot_nghiep)

                Dim Ma_kv As New DataGridViewTextBoxColumn()
                With Ma_kv
                    .Name = "Ma_kv"
                    .DataPropertyName = "Ma_kv"
                    .HeaderText = "Khu vực"
                    .Width = 100
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                GridView.Columns.Add(Ma_kv)

                Dim Doi_tuong_uu_tien As New DataGridViewTextBoxColumn()
                With Doi_tuong_uu_tien
                    .Name = "Doi_tuong_uu_tien"
                    .DataPropertyName = "Doi_tuong_uu_tien"
                    .HeaderText = "Đối tượng ƯT"
                    .Width = 100
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                GridView.Columns.Add(Doi_tuong_uu_tien)

                Dim Nguon_tuyen_sinh As New DataGridViewTextBoxColumn()
                With Nguon_tuyen_sinh
                    .Name = "Nguon_tuyen_sinh"
                    .DataPropertyName = "Nguon_tuyen_sinh"
                    .HeaderText = "Đối tượng TS"
                    .Width = 100
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                GridView.Columns.Add(Nguon_tuyen_sinh)

                ' Only "TORNEDOR" shows Giao_vien_tu_van in this slot. All other institutions show
                ' Tu_van_tuyen_sinh, so the data source must supply the matching field name.
                If gDon_vi_su_dung = "TORNEDOR" Then
                    ' The TORNEDOR column has the same width and position as its alternative
                    ' below, so the layout lines up either way. Only the bound field and the
                    ' header text differ.
                    Dim Giao_vien_tu_van As New DataGridViewTextBoxColumn()
                    With Giao_vien_tu_van
                        .Name = "Giao_vien_tu_van"
                        .DataPropertyName = "Giao_vien_tu_van"
                        .HeaderText = "Giáo viên tư vấn"
                        .Width = 150
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                    End With
                    GridView.Columns.Add(Giao_vien_tu_van)
                Else
                    Dim Tu_van_tuyen_sinh As New DataGridViewTextBoxColumn()
                    With Tu_van_tuyen_sinh
                        .Name = "Tu_van_tuyen_sinh"
                        .DataPropertyName = "Tu_van_tuyen_sinh"
                        .HeaderText = "Tư vấn tuyển sinh"
                        .Width = 150
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                    End With
                    GridView.Columns.Add(Tu_van_tuyen_sinh)
                End If

                ' Ghi_chu_tuyen_sinh is added whatever the counselling choice, so it is always the
                ' last column outside MELVOZA.
                Dim Ghi_chu_tuyen_sinh As New DataGridViewTextBoxColumn()
                With Ghi_chu_tuyen_sinh
                    .Name = "Ghi_chu_tuyen_sinh"
                    .DataPropertyName = "Ghi_chu_tuyen_sinh"
                    .HeaderText = "Ghi chú"
                    .Width = 100
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                GridView.Columns.Add(Ghi_chu_tuyen_sinh)
                ' The parent and permanent-address columns are added only for "MELVOZA". This
                ' check sits inside the non-"SOLVEVIK" branch, so these columns always come after
                ' the note column.
                If gDon_vi_su_dung = "MELVOZA" Then
                    ' For MELVOZA the parent details come first, as name, phone and occupation for
                    ' the father and then the mother. After them come the province, district and
                    ' commune names, and finally Dia_chi_bao_tin.
                    Dim Ho_ten_cha As New DataGridViewTextBoxColumn()
                    With Ho_ten_cha
                        .Name = "Ho_ten_cha"
                        .DataPropertyName = "Ho_ten_cha"
                        .HeaderText = "Họ tên bố"
                        .Width = 100
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                    End With
                    GridView.Columns.Add(Ho_ten_cha)

                    Dim So_dien_thoai_bo As New DataGridViewTextBoxColumn()
                    With So_dien_thoai_bo
                        .Name = "So_dien_thoai_bo"
                        .DataPropertyName = "So_dien_thoai_bo"
                        .HeaderText = "SĐT bố"
                        .Width = 100
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                    End With
                    GridView.Columns.Add(So_dien_thoai_bo)

                    Dim Nghe_nghiep_cha As New DataGridViewTextBoxColumn()
                    With Nghe_nghiep_cha
                        .Name = "Nghe_nghiep_cha"
                        .DataPropertyName = "Nghe_nghiep_cha"
                        .HeaderText = "Nghề nghiệp bố"
                        .Width = 100
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                    End With
                    GridView.Columns.Add(Nghe_nghiep_cha)

                    Dim Ho_ten_me As New DataGridViewTextBoxColumn()
                    With Ho_ten_me
                        .Name = "Ho_ten_me"
                        .DataPropertyName = "Ho_ten_me"
                        .HeaderText = "Họ tên mẹ"
                        .Width = 100
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                    End With
                    GridView.Columns.Add(Ho_ten_me)

                    Dim So_dien_thoai_me As New DataGridViewTextBoxColumn()
                    With So_dien_thoai_me
                        .Name = "So_dien_thoai_me"
                        .DataPropertyName = "So_dien_thoai_me"
                        .HeaderText = "SĐT mẹ"
                        .Width = 100
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                    End With
                    GridView.Columns.Add(So_dien_thoai_me)

                    Dim Nghe_nghiep_me As New DataGridViewTextBoxColumn()
                    With Nghe_nghiep_me
                        .Name = "Nghe_nghiep_me"
                        .DataPropertyName = "Nghe_nghiep_me"
                        .HeaderText = "Nghề nghiệp mẹ"
                        .Width = 100
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                    End With
                    GridView.Columns.Add(Nghe_nghiep_me)

                    Dim Ten_tinh_tt As New DataGridViewTextBoxColumn()
                    With Ten_tinh_tt
                        .Name = "Ten_tinh_tt"
                        .DataPropertyName = "Ten_tinh_tt"
                        .HeaderText = "Tỉnh thường trú"
                        .Width = 100
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                    End With
                    GridView.Columns.Add(Ten_tinh_tt)

                    Dim Ten_huyen_tt As New DataGridViewTextBoxColumn()
                    With Ten_huyen_tt
                        .Name = "Ten_huyen_tt"
                        .DataPropertyName = "Ten_huyen_tt"
                        .HeaderText = "Huyện thường trú"
                        .Width = 100
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                    End With
                    GridView.Columns.Add(Ten_huyen_tt)

                    Dim Ten_xa_tt As New DataGridViewTextBoxColumn()
                    With Ten_xa_tt
                        .Name = "Ten_xa_tt"
                        .DataPropertyName = "Ten_xa_tt"
                        .HeaderText = "Xã thường trú"
                        .Width = 100
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                    End With
                    GridView.Columns.Add(Ten_xa_tt)

                    Dim Dia_chi_bao_tin As New DataGridViewTextBoxColumn()
                    With Dia_chi_bao_tin
                        .Name = "Dia_chi_bao_tin"
                        .DataPropertyName = "Dia_chi_bao_tin"
                        .HeaderText = "Địa chỉ báo tin"
                        .Width = 100
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                    End With
                    GridView.Columns.Add(Dia_chi_bao_tin)

                End If

            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Only the Delete key is acted on here, and every other key passes through untouched. The
    ''' whole form is passed to HandleCombo_Delkey rather than the control that has focus.
    ''' </summary>
    Private Sub frmTuyenSinhHoSoXetDuyet_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
    ''' <summary>
    ''' The steps run in a fixed order. Both grids are styled, the combos are filled, and only then
    ''' is is_loaded set, so Fillter_Data_print stays inactive while the print combos are being
    ''' populated. The default selections at the end run after the flag is set.
    ''' </summary>
    Private Sub frmTuyenSinhHoSoList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The same style is applied to both the candidate grid and the admission-letter grid
            ' before any data is bound to them.
            SetUpDataGridView(grdDanhSachThiSinh)
            SetUpDataGridView(grdViewGiayBaoNhaohoc)
            LoadCombos()
            LoadCombos_print()
            ' From this line on, handlers that check is_loaded, such as Fillter_Data_print, react
            ' to changes in the print combos.
            is_loaded = True
            ' Unchecking the date picker starts the form with no entry date chosen.
            dtmNgay_nhap.Checked = False
            ' Both letter and envelope print buttons start hidden, and cmdPrint keeps its designer
            ' visibility. This matches what set_printer shows for any tab other than index 1.
            cmdInGiayBao.Visible = False
            cmdInPhongBiThu.Visible = False
            ' TuyBienTheoDonViSuDung runs after the combos are filled and before the default
            ' selections are applied.
            TuyBienTheoDonViSuDung()
            ' Setting SelectedIndex to 0 picks the first item of each combo. If a combo has no
            ' items, this throws; the rest of the load steps are then skipped and the error is
            ' shown below.
            cmbHienThi.SelectedIndex = 0
            cmbKet_qua_xet.SelectedIndex = 0
            cmbDot_xet.SelectedIndex = 0
        Catch ex As Exception
            ' A failure during load is only reported, so the form still opens. It does so with
            ' whatever setup steps finished before the exception.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region
End Class
