' Handlers for the admission-review form: filtering candidate lists, approving or cancelling
' admission, and printing admission notices and envelope labels. The two review grids are filled
' by cmdSeach_Click and narrowed by txtTong_diem_TextChanged, which builds one RowFilter from the
' system, major and score boxes. cmdAdd_Click and cmdDel_Click walk the filtered views, send each
' ticked record to HoSoTuyenSinh_BLL and then call cmdSeach_Click to reload. The print tab has its
' own grid, loaded by year in cmbNam_tuyen_sinh1_SelectedIndexChanged. Option Strict Off lets
' combo SelectedValue objects be compared and joined as numbers and strings directly.
Option Strict Off
Imports GarviLin
Imports GarviLin.entity
Imports C1.Win.C1Report
Imports GarviLin.BLL
Partial Public Class frmTuyenSinhHoSoXetDuyet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Re-filters both review grids whenever the score text changes. The same conditions go to both
    ''' views: for system 3 and score 15.5, the left grid shows rows with id_he_nhap_hoc 3,
    ''' Tong_diem at least 15.5 and Trung_tuyen False. The right grid shows the same rows but with
    ''' Trung_tuyen True, or with Trung_tuyen_nv2 True when chkNV2 is ticked. Any exception, such as
    ''' a grid with no DataView yet, is swallowed.
    ''' </summary>
    Private Sub txtTong_diem_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTong_diem.TextChanged
        Try
            Dim dvThisinh As DataView = grdDanhSachThiSinh.DataSource
            Dim dvTrungtuyen As DataView = grdDanhSachTrungTuyen.DataSource
            Dim sFilter As String = "1=1"
            ' A SelectedValue of 0 or less adds no system condition, so every system is listed.
            If Me.cmbID_he.SelectedValue > 0 Then
                sFilter += "AND id_he_nhap_hoc =" & Me.cmbID_he.SelectedValue
            End If
            ' No minimum score is applied for empty or non-numeric text. CDbl reads the decimal
            ' comma as the saved cut-off does; Str writes the point the filter reads.
            If IsNumeric(Me.txtTong_diem.Text) AndAlso CDbl(Me.txtTong_diem.Text) > 0 Then
                sFilter += "AND Tong_diem >=" & Str(CDbl(Me.txtTong_diem.Text))
            End If
            ' Read before CurrentCell is cleared, because clearing it can move the focus away from
            ' the box.
            Dim bDang_go As Boolean = txtTong_diem.Focused
            ' Both grids drop their current cell before their rows are hidden or shown by the new
            ' filter.
            Me.grdDanhSachThiSinh.CurrentCell = Nothing
            Me.grdDanhSachTrungTuyen.CurrentCell = Nothing
            ' In second-choice mode the major is matched against the second-choice major column.
            ' The left grid still filters on Trung_tuyen False in this mode.
            If chkNV2.Checked Then
                If Me.cmbID_chuyen_nganh.SelectedValue > 0 Then
                    sFilter += " AND Id_nganh_nhap_hoc2 =" & Me.cmbID_chuyen_nganh.SelectedValue
                End If
                dvTrungtuyen.RowFilter = sFilter & " AND Trung_tuyen_nv2 = " & True.ToString
            Else
                If Me.cmbID_chuyen_nganh.SelectedValue > 0 Then
                    sFilter += "AND Id_nganh_nhap_hoc =" & Me.cmbID_chuyen_nganh.SelectedValue
                End If
                dvTrungtuyen.RowFilter = sFilter & " AND Trung_tuyen = " & True.ToString
            End If
            ' True.ToString and False.ToString give "True" and "False", which RowFilter reads as
            ' boolean literals.
            dvThisinh.RowFilter = sFilter & " AND  Trung_tuyen = " & False.ToString
            Me.grdDanhSachThiSinh.DataSource = dvThisinh
            ' The count shown is the number of rows that pass the filter, not the table size.
            Me.lblSo_ho_so.Text = dvThisinh.Count.ToString

            Me.grdDanhSachTrungTuyen.DataSource = dvTrungtuyen
            Me.lblSo_ho_so_trung_tuyen.Text = dvTrungtuyen.Count.ToString
            ' Mono's grids take the focus when their current row moves: the score box gets it back.
            If bDang_go Then txtTong_diem.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reloads mdtXetTuyenSinh from the business layer. No year is passed, so the same list comes
    ''' back whatever year is chosen.
    ''' </summary>
    Private Sub cmbNam_tuyen_sinh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNam_tuyen_sinh.SelectedIndexChanged
        Try

            Dim obj As New BLL.Business.HoSoTuyenSinh_BLL
            Me.mdtXetTuyenSinh = obj.Load_XetTuyenSinh_List

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Sets column 0 of every row in the approved grid to the state of the select-all box.
    ''' </summary>
    Private Sub optCheckAll_TrungTuyen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCheckAll_TrungTuyen.CheckedChanged

        Try
            If optCheckAll_TrungTuyen.Checked = True Then
                For i As Integer = 0 To grdDanhSachTrungTuyen.Rows.Count - 1
                    grdDanhSachTrungTuyen.Item(0, i).Value = True
                Next
            Else
                For i As Integer = 0 To grdDanhSachTrungTuyen.Rows.Count - 1
                    grdDanhSachTrungTuyen.Item(0, i).Value = False
                Next
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the print grid with the chosen year's records, then runs Fillter_Data_print to apply
    ''' the print tab's filters. It does nothing until is_loaded is set. An empty year text clears
    ''' the print selection instead.
    ''' </summary>
    Private Sub cmbNam_tuyen_sinh1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNam_tuyen_sinh1.SelectedIndexChanged
        Try
            ' Late-bound through Option Strict Off. The focus is read before reloading, so it can
            ' be given back afterwards.
            Dim focused As Boolean = sender.Focused
            If is_loaded Then
                If cmbNam_tuyen_sinh1.Text <> "" Then
                    Clear_selected_print()
                    Clear_selected_print()
                    Dim obj As New BLL.Business.HoSoTuyenSinh_BLL
                    FormatDataView(Me.grdViewGiayBaoNhaohoc)
                    Me.grdViewGiayBaoNhaohoc.DataSource = obj.Load_HoSoTuyenSinh_List(Me.cmbNam_tuyen_sinh1.SelectedValue).DefaultView
                    Fillter_Data_print(Nothing, Nothing)
                Else
                    Me.Clear_selected_print()
                    Me.Clear_selected_print()
                End If
            End If
            If focused Then sender.Focus()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub optCheckAll_GoiNhapHoc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCheckAll_GoiNhapHoc.CheckedChanged
        Try
            ' Ends the grid's pending cell edit first, or Mono's grid would write its old value back over the row.
            grdViewGiayBaoNhaohoc.EndEdit()
            If optCheckAll_GoiNhapHoc.Checked = True Then
                For i As Integer = 0 To grdViewGiayBaoNhaohoc.Rows.Count - 1
                    grdViewGiayBaoNhaohoc.Item(0, i).Value = True
                Next
            Else
                For i As Integer = 0 To grdViewGiayBaoNhaohoc.Rows.Count - 1
                    grdViewGiayBaoNhaohoc.Item(0, i).Value = False
                Next

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Calls set_printer each time the user switches tabs.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        set_printer()
    End Sub

    Private Sub grdDanhSachThiSinh_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDanhSachThiSinh.CellContentClick

    End Sub

    Private Sub grdDanhSachThiSinh_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDanhSachThiSinh.CellValueChanged

    End Sub
    ''' <summary>
    ''' Reloads both review grids for the year in cmbNam_tuyen_sinh. The load is called once for
    ''' each grid so each has its own view. Fillter_Data then applies the current filters.
    ''' cmdAdd_Click, cmdDel_Click and cmdView_Click all call this to refresh after saving. It does
    ''' nothing until is_loaded is set.
    ''' </summary>
    Private Sub cmdSeach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSeach.Click
        Try
            If is_loaded Then
                If cmbNam_tuyen_sinh.Text <> "" Then

                    Dim obj As New BLL.Business.HoSoTuyenSinh_BLL
                    FormatDataView(Me.grdDanhSachThiSinh)
                    Me.grdDanhSachThiSinh.DataSource = obj.Load_HoSoTuyenSinh_List(Me.cmbNam_tuyen_sinh.SelectedValue).DefaultView
                    FormatDataView(Me.grdDanhSachTrungTuyen)
                    Me.grdDanhSachTrungTuyen.DataSource = obj.Load_HoSoTuyenSinh_List(Me.cmbNam_tuyen_sinh.SelectedValue).DefaultView
                    Fillter_Data(sender, e)
                Else
                    Me.Clear_selected_item()
                    Me.Clear_selected_item()
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Approves admission for every ticked row in the left grid, then saves the cut-off for the
    ''' chosen year, system and major. A checked row counts only if the current filter shows it:
    ''' ticked rows that are filtered out are not approved.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            ' A ticked box is still in the grid's editor when a toolbar button is clicked.
            grdDanhSachThiSinh.EndEdit()
            If cmbNam_tuyen_sinh.SelectedIndex < 0 Then Thongbao("Bạn phải chọn năm tuyển sinh!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter) : Exit Sub
            If Me.cmbID_he.SelectedIndex < 0 Then Thongbao("Bạn phải chọn hệ!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter) : Exit Sub
            ' The major and score checks are skipped only for two particular gDon_vi_su_dung
            ' values. For those, the score may be empty or non-numeric.
            If gDon_vi_su_dung <> "MELVOZA" And gDon_vi_su_dung <> "IXVIZO" Then
                If Me.cmbID_chuyen_nganh.SelectedIndex < 0 Then Thongbao("Bạn phải chọn chuyên ngành!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter) : Exit Sub
                If Me.txtTong_diem.Text.Trim() = "" Then Thongbao("Bạn phải nhập điểm xét tuyển!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter) : Exit Sub
                If Me.txtTong_diem.Text.Trim() <> "" AndAlso IsNumeric(Me.txtTong_diem.Text.Trim()) = False Then Thongbao("Bạn phải nhập điểm xét tuyển phải là số!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter) : Exit Sub
            End If
            Dim obj As New BLL.Business.HoSoTuyenSinh_BLL
            Dim so_hs_trung_tuyen As Integer = 0
            Dim dvThisinh As DataView = grdDanhSachThiSinh.DataSource
            Dim sCau_hoi As String = " Bạn có muốn PHÊ DUYỆT TRÚNG TUYỂN NGUYỆN VỌNG 1 các hồ sơ đã chọn không?"
            Dim iNguyen_vong As Integer = 1
            If chkNV2.Checked = True Then
                sCau_hoi = " Bạn có muốn PHÊ DUYỆT TRÚNG TUYỂN NGUYỆN VỌNG 2 các hồ sơ đã chọn không?"
                iNguyen_vong = 2
            End If
            If Thongbao(sCau_hoi, MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                For i As Integer = 0 To dvThisinh.Count - 1
                    ' Rows are read from the DataView, not the grid. A Chon value that cannot be
                    ' converted raises an exception, which ends the loop. Rows already approved
                    ' stay approved.
                    If CBool(dvThisinh.Item(i)("Chon")) = True Then
                        ' Status 1 marks the record as admitted. iNguyen_vong is 1 or 2, depending
                        ' on chkNV2.
                        obj.Update_Approved_HoSoTuyenSinh(CInt(dvThisinh.Item(i)("ID_ho_so")), 1, iNguyen_vong)
                        so_hs_trung_tuyen += 1
                    End If
                Next
            End If
            ' The score falls back to 0 when the box is empty or non-numeric. This can happen only
            ' through the skipped-validation path.
            Dim diem_tuyen_sinh As Double = 0
            Dim bllHoSo As New BLL.Business.HoSoTuyenSinh_BLL
            If Me.txtTong_diem.Text.Trim() <> "" AndAlso IsNumeric(Me.txtTong_diem.Text.Trim()) = True Then
                diem_tuyen_sinh = CDbl(Me.txtTong_diem.Text.Trim())
            End If
            ' The cut-off is updated if a row exists for year, system and major, and inserted if
            ' not. This runs even when the user answers No. With no major selected, SelectedValue
            ' is Nothing and CInt(Nothing) gives 0, so the row is keyed on major 0.
            If bllHoSo.CheckExist_svXetTuyenSinh(CInt(Me.cmbNam_tuyen_sinh.SelectedValue), CInt(Me.cmbID_he.SelectedValue), CInt(Me.cmbID_chuyen_nganh.SelectedValue)) = True Then
                bllHoSo.Update_XetTuyenSinh(CInt(Me.cmbNam_tuyen_sinh.SelectedValue), CInt(Me.cmbID_he.SelectedValue), CInt(Me.cmbID_chuyen_nganh.SelectedValue), Me.cmbPhuong_an_xet.Text.Trim(), diem_tuyen_sinh)
            Else
                bllHoSo.Insert_XetTuyenSinh(CInt(Me.cmbNam_tuyen_sinh.SelectedValue), CInt(Me.cmbID_he.SelectedValue), CInt(Me.cmbID_chuyen_nganh.SelectedValue), Me.cmbPhuong_an_xet.Text.Trim(), diem_tuyen_sinh)
            End If

            If so_hs_trung_tuyen > 0 Then
                ThongBao("Đã phê duyệt thành công " & so_hs_trung_tuyen.ToString & " hồ sơ!", MsgBoxStyle.Information, "Thao tác thành công", ContentAlignment.MiddleCenter)
            Else
                ThongBao("Bạn phải chọn hồ sơ để phê duyệt!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            cmdSeach_Click(Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the edit form for the current row of the left grid. The view's RowFilter is first set
    ''' to that record's ID, so item 0 is that record. That filter stays on the list until
    ''' cmdSeach_Click reloads it after the dialog closes.
    ''' </summary>
    Private Sub cmdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If Not Me.grdDanhSachThiSinh.CurrentRow Is Nothing Then
                Dim idx As Integer = Me.grdDanhSachThiSinh.CurrentRow.Index
                Dim dv As DataView = Me.grdDanhSachThiSinh.DataSource
                dv.RowFilter = "ID_ho_so =" & dv.Item(idx)("ID_ho_so")
                frmTuyenSinhHoSoAdd.ID_ho_so = dv.Item(0)("ID_ho_so")
                frmTuyenSinhHoSoAdd.Ho_so = dv
                frmTuyenSinhHoSoAdd.is_edit = True

                Using frm As New frmTuyenSinhHoSoAdd
                    frm.ShowDialog()
                End Using
                cmdSeach_Click(Nothing, Nothing)
            Else
                ThongBao("Chưa có hồ sơ nào được chọn!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Cancels admission for each ticked row that the right grid's filter shows. Status 0 and the
    ''' choice number 1 or 2 go to the same update call that cmdAdd_Click uses. Unlike approval,
    ''' this step saves no cut-off.
    ''' </summary>
    Private Sub cmdDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDel.Click
        Try
            ' A ticked box is still in the grid's editor when a toolbar button is clicked.
            grdDanhSachTrungTuyen.EndEdit()

            Dim obj As New BLL.Business.HoSoTuyenSinh_BLL
            Dim so_hs_trung_tuyen As Integer = 0
            Dim dvThisinh As DataView = grdDanhSachTrungTuyen.DataSource
            Dim sCau_hoi As String = "Bạn có muốn HUỶ TRÚNG TUYỂN NGUYỆN VỌNG 1 các hồ sơ đã chọn không?"
            Dim iNguyen_vong As Integer = 1
            If chkNV2.Checked = True Then
                sCau_hoi = " Bạn có muốn HỦY TRÚNG TUYỂN NGUYỆN VỌNG 2 các hồ sơ đã chọn không?"
                iNguyen_vong = 2
            End If

            If Thongbao(sCau_hoi, MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                For i As Integer = 0 To dvThisinh.Count - 1
                    If CBool(dvThisinh.Item(i)("Chon")) = True Then
                        obj.Update_Approved_HoSoTuyenSinh(CInt(dvThisinh.Item(i)("ID_ho_so")), 0, iNguyen_vong)
                        so_hs_trung_tuyen += 1
                    End If
                Next
            End If

            If so_hs_trung_tuyen > 0 Then
                ThongBao("Đã hủy trúng tuyến thành công " & so_hs_trung_tuyen.ToString & " hồ sơ!", MsgBoxStyle.Information, "Thao tác thành công", ContentAlignment.MiddleCenter)
            Else
                ThongBao("Bạn phải chọn hồ sơ để hủy!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            cmdSeach_Click(Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' Moves all admitted records for the chosen year into enrolment after a critical-style
    ''' confirmation. The year combo's Text is passed, not its SelectedValue. An empty year sends
    ''' the user back to the combo on the review tab.
    ''' </summary>
    Private Sub cmdChuyenDuLieuTrungTuyen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChuyenDuLieuTrungTuyen.Click

        Try
            Dim obj As New BLL.Business.HoSoTuyenSinh_BLL
            If Thongbao("Chắc chắn bạn muốn chuyển toàn bộ hồ sơ trúng tuyến sang nhập học không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                If cmbNam_tuyen_sinh.Text <> "" Then
                    obj.Transfer_HoSoTuyenSinh(cmbNam_tuyen_sinh.Text)
                    Thongbao("Đã chuyển dữ liệu thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn phải chọn năm học ở tab Xét duyệt hố sơ để chuyển dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    cmbNam_tuyen_sinh.Focus()
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdViewXetTuyen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewXetTuyen.Click
        Try
            Dim frm As New frmThongTinXetTuyen
            frm.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Prints one admission notice for each ticked row in the print grid. Every record gets its own
    ''' one-row table and its own report call, so a preview opens per student unless chkInTructiep
    ''' asks for direct printing. All missing fields are reported together, one per line, and
    ''' nothing prints until they are all filled.
    ''' </summary>
    Private Sub cmdInGiayBao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInGiayBao.Click
        Try
            Dim validate_message As String = ""

            Me.Cursor = Cursors.WaitCursor
            If txtKhoa_hoc.Text = "" Then
                validate_message += "Bạn cần nhập khóa học!" & vbNewLine
            End If

            If txtDia_diem.Text = "" Then
                validate_message += "Bạn cần nhập địa điểm!" & vbNewLine
            End If

            If txtThoi_gian.Text = "" Then
                validate_message += "Bạn cần nhập thời gian!" & vbNewLine
            End If

            If Not dtmNgay_nhap.Checked Then
                validate_message += "Bạn cần chọn ngày nhập!" & vbNewLine
            End If

            If validate_message = "" Then
                ' Val gives 0 for a non-numeric year. For a year Y, the title ends in "Y-Y+1",
                ' such as "2020-2021".
                Dim namtuyensinh = Val(Me.cmbNam_tuyen_sinh1.Text) + 1
                Dim sTieuDe As String = "GIẤY BÁO NHẬP HỌC NĂM HỌC " & Me.cmbNam_tuyen_sinh1.Text & "-" & namtuyensinh.ToString()
                Dim sTieuDe1 As String = ""
                Dim sTieuDe2 As String = ""
                Dim dtTemp As DataTable
                Dim frmReportView As New frmReportView
                Dim sReportFile As String = "GiayBaoNhapHoc"
                Dim dv As DataView = Me.grdViewGiayBaoNhaohoc.DataSource
                Dim dv1 = dv
                ' The four print-only columns are added to the grid's own table if missing. They
                ' stay there, empty, for later calls.
                If Not dv.Table.Columns.Contains("Khoa_hoc") Then
                    dv.Table.Columns.Add("Khoa_hoc")
                End If
                If Not dv.Table.Columns.Contains("Dia_diem") Then
                    dv.Table.Columns.Add("Dia_diem")
                End If
                If Not dv.Table.Columns.Contains("Thoi_gian") Then
                    dv.Table.Columns.Add("Thoi_gian")
                End If
                If Not dv.Table.Columns.Contains("Ngay_nhap") Then
                    dv.Table.Columns.Add("Ngay_nhap")
                End If
                Dim Khoa_Gioi_Thieu As Integer
                For i As Integer = 0 To dv1.Count - 1
                    If CBool(dv1.Item(i)("Chon")) Then
                        dtTemp = New DataTable
                        ' Clone copies the columns, including the four just added, but no rows. So
                        ' the row at index 0 is always the current student.
                        dtTemp = dv.Table.Clone
                        Dim k As DataRow = dtTemp.NewRow()
                        k.ItemArray = dv.Item(i).Row.ItemArray
                        k("Khoa_hoc") = Me.txtKhoa_hoc.Text
                        k("Dia_diem") = Me.txtDia_diem.Text
                        k("Thoi_gian") = Me.txtThoi_gian.Text
                        ' Keeps only the date part, in the current culture's short date format.
                        k("Ngay_nhap") = Me.dtmNgay_nhap.Value.ToShortDateString
                        dtTemp.Rows.Add(k)
                        ' The fee list for the sub-report is picked by the student's admitted
                        ' major, system and school-year string. CInt fails on a non-numeric year,
                        ' and the catch then shows the error and stops the loop.
                        Khoa_Gioi_Thieu = CInt(dtTemp.Rows(0)("ID_Nganh_Trung_Tuyen"))
                        Dim Id_He_Nhap_Hoc As Integer = CInt(dtTemp.Rows(0)("id_he_nhap_hoc"))
                        Dim bllBienLai As New BLL.Business.BienLaiThu_BLL
                        Dim dt As DataTable = bllBienLai.Load_DanhsachKhoanThuNhapHoc_Tuyensinh(Id_He_Nhap_Hoc, Khoa_Gioi_Thieu, (CInt(Me.cmbNam_tuyen_sinh1.Text).ToString + "-" + (CInt(Me.cmbNam_tuyen_sinh1.Text) + 1).ToString).ToString())
                        frmReportView.ShowDialog(sReportFile, dtTemp, "GiayBaoNhapHocSub", dt, "SubReport1", sTieuDe, sTieuDe1, sTieuDe2, "", chkInTructiep.Checked)
                    End If
                Next
            Else
                Me.Cursor = Cursors.Default
                ThongBao(validate_message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try


    End Sub
    ''' <summary>
    ''' Prints envelope labels for every row the print grid's view currently shows, ticked or not.
    ''' It returns before touching the cursor when the view is empty.
    ''' </summary>
    Private Sub cmdInPhongBiThu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInPhongBiThu.Click
        Try
            Dim dv As DataView = New DataView
            dv = CType(Me.grdViewGiayBaoNhaohoc.DataSource, DataView)
            If dv.Count = 0 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            Dim sTieuDe As String = "DANH SÁCH TEM PHONG BÌ THƯ"
            Dim sTieuDe1 As String = ""
            Dim sTieuDe2 As String = ""
            Dim frmReportView As New frmReportView
            Dim sReportFile As String = "DanhSachTemPhongBiThu"
            frmReportView.ShowDialog(sReportFile, dv, sTieuDe, sTieuDe1, sTieuDe2, "", False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
