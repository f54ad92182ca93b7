' Drives an admissions form with two grids. The first grid lists records loaded for a year and
' narrowed by a DataView row filter; from it the user runs business-layer recompute, selection and
' transfer calls, and writes a 1 or 0 approval value for checked rows. The second grid lists
' records for printing per-record notices and an envelope-label report. Every reload and every
' change to a filter control ends in cmbKet_qua_xet_SelectedIndexChanged, which rebuilds the whole
' RowFilter from all filter controls at once. Most handlers catch exceptions and show the message
' through Thongbao.
Imports GarviLin.BLL.Business
Partial Public Class frmTuyenSinhHoSoXetTuyenEVRIMEX
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by every instance of the form; the year, search, recompute and selection handlers
    ''' only act after it has been set to True.
    ''' </summary>
    Public Shared is_loaded As Boolean

    ''' <summary>
    ''' Its Checked state is the required-date check in cmdInGiayBao_Click, and its Value supplies
    ''' the printed date.
    ''' </summary>
    Public WithEvents dtmNgay_nhap As System.Windows.Forms.DateTimePicker

    ''' <summary>
    ''' Fills the form's area with a gradient from gBgColor1 to gBgColor2; the 90 degree angle runs
    ''' it from top to bottom. The brush is disposed right after use because GDI+ brushes hold
    ''' unmanaged handles. A zero width or height makes the brush constructor throw, which the Catch
    ''' reports.
    ''' </summary>
    Private Sub frmTuyenSinhHoSoList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            Dim gradientBrush As New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), _
                    gBgColor1, _
                    gBgColor2, 90.0F)

            e.Graphics.FillRectangle(gradientBrush, 0, 0, Me.Width, Me.Height)
            gradientBrush.Dispose()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the grid's RowFilter from every filter control each time any one of them changes,
    ''' so no clause survives from an earlier call. Other handlers call it with Nothing arguments
    ''' after rebinding the grid. It does nothing until the grid has a DataSource, and it treats
    ''' that source as a DataView.
    ''' </summary>
    Private Sub cmbKet_qua_xet_SelectedIndexChanged(ByVal sender As System.Object, _
                                                    ByVal e As System.EventArgs) _
            Handles cmbKet_qua_xet.SelectedIndexChanged, cmbID_nganh.SelectedIndexChanged, txtMa_ho_so.TextChanged

        If grdDanhSachThiSinh.DataSource IsNot Nothing Then

            Dim view As DataView = grdDanhSachThiSinh.DataSource
            ' The always-true start lets each following clause begin with AND; with no other
            ' clause every row passes.
            Dim filter As String = "1=1"
            ' Index 0 keeps rows with Trung_tuyen=1 whose two combination IDs match, index 1 keeps
            ' Trung_tuyen=0, and index 2 keeps Trung_tuyen=1 with differing IDs; any other index,
            ' including -1, adds nothing.
            If cmbKet_qua_xet.SelectedIndex = 0 Then
                filter = filter + " AND Trung_tuyen=1 " _
                          + " AND ID_to_hop_xet_tuyen1=ID_to_hop_xet_tuyen"
            ElseIf cmbKet_qua_xet.SelectedIndex = 1 Then
                filter = filter + " AND Trung_tuyen=0"
            ElseIf cmbKet_qua_xet.SelectedIndex = 2 Then
                filter = filter + " AND Trung_tuyen=1 " _
                            + " AND ID_to_hop_xet_tuyen1<>ID_to_hop_xet_tuyen"

            End If
            If txtMa_ho_so.Text.Trim <> "" Then
                ' Single quotes are doubled for the filter syntax, so the input O'Ha becomes
                ' 'O''Ha'. The text matches either a whole Ma_ho_so or any part of Ho_ten.
                filter += " AND (Ma_ho_so='" + txtMa_ho_so.Text.Trim.Replace("'", "''") + "' OR Ho_ten LIKE '%" + txtMa_ho_so.Text.Trim.Replace("'", "''") + "%')"
            End If
            ' SelectedValue is compared late-bound; an empty selection or a value of 0 or less
            ' adds no clause.
            If cmbID_nganh.SelectedValue > 0 Then
                filter += " AND ID_nganh_nhap_hoc=" + cmbID_nganh.SelectedValue.ToString
            End If
            ' The round clause applies only when cmbHienThi is on index 0, the list loaded by
            ' Load_HoSoTuyenSinh_List in cmdSeach_Click; choosing the second round item gives
            ' Dot_xet=2.
            If cmbDot_xet.SelectedIndex >= 0 And cmbHienThi.SelectedIndex = 0 Then
                filter += " AND Dot_xet=" + (cmbDot_xet.SelectedIndex + 1).ToString
            End If
            view.RowFilter = filter
            ' Count covers only rows that pass the new filter, so 40 loaded rows with 12 matching
            ' shows 12.
            lblSo_ho_so.Text = view.Count
        End If
    End Sub


    ''' <summary>
    ''' Writes the check state into column 0 of every grid row; because the grid shows the filtered
    ''' view, only rows passing the current filter are touched.
    ''' </summary>
    Private Sub optCheckAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCheckAll.CheckedChanged
        Try
            If optCheckAll.Checked Then
                For i As Integer = 0 To grdDanhSachThiSinh.Rows.Count - 1
                    grdDanhSachThiSinh.Item(0, i).Value = True
                Next
            Else
                For i As Integer = 0 To grdDanhSachThiSinh.Rows.Count - 1
                    grdDanhSachThiSinh.Item(0, i).Value = False
                Next
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the print grid for the newly chosen year and runs Fillter_Data_print at once, so the
    ''' new list is filtered as soon as it is bound; an empty year only clears the print selection.
    ''' </summary>
    Private Sub cmbNam_tuyen_sinh1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNam_tuyen_sinh1.SelectedIndexChanged
        Try

            If is_loaded = True Then
                If cmbNam_tuyen_sinh1.Text <> "" Then
                    Clear_selected_print()
                    Clear_selected_print()
                    Dim hoso_bll As New HoSoTuyenSinh_BLL
                    FormatDataView(grdViewGiayBaoNhaohoc)
                    grdViewGiayBaoNhaohoc.DataSource = hoso_bll.Load_HoSoTuyenSinh_List(cmbNam_tuyen_sinh1.SelectedValue).DefaultView
                    Fillter_Data_print(Nothing, Nothing)
                Else
                    Clear_selected_print()
                    Clear_selected_print()
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Same check-all logic as optCheckAll, applied to column 0 of the print grid.
    ''' </summary>
    Private Sub optCheckAll_GoiNhapHoc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCheckAll_GoiNhapHoc.CheckedChanged
        Try
            If optCheckAll_GoiNhapHoc.Checked Then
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

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, _
                                                 ByVal e As System.EventArgs) _
            Handles TabControl1.SelectedIndexChanged
        ' set_printer runs on each tab switch, whichever tab is chosen.
        set_printer()

    End Sub

    ''' <summary>
    ''' Rebinds the main grid with a new DataView from the business layer, chosen by cmbHienThi:
    ''' index 0 loads one list, any other index the other. Approve, cancel and edit call it
    ''' afterwards to refresh. The new view carries no RowFilter of its own, so the filter handler
    ''' is called to rebuild it from the controls.
    ''' </summary>
    Private Sub cmdSeach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSeach.Click
        Try
            If is_loaded = True Then
                If cmbNam_tuyen_sinh.Text <> "" Then
                    Dim hoso_bll As HoSoTuyenSinh_BLL = New HoSoTuyenSinh_BLL
                    Dim data As DataView
                    If cmbHienThi.SelectedIndex = 0 Then
                        data = hoso_bll.Load_HoSoTuyenSinh_List(cmbNam_tuyen_sinh.SelectedValue).DefaultView
                    Else
                        data = hoso_bll.Load_TuyenSinhDangKyXetTuyen_List(cmbNam_tuyen_sinh.SelectedValue).DefaultView

                    End If
                    grdDanhSachThiSinh.DataSource = data
                    cmbKet_qua_xet_SelectedIndexChanged(Nothing, Nothing)


                Else
                    Thongbao("Bạn phải chọn năm xét !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try


    End Sub
    ''' <summary>
    ''' Asks for confirmation, then runs TinhDiemToHop_HoSoTuyenSinh_HocBa_EVRIMEX for the selected
    ''' cmbID_he and year; the grid is not rebound here.
    ''' </summary>
    Private Sub cmdTinhDiemToHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTinhDiemToHop.Click
        If is_loaded = True Then
            If cmbNam_tuyen_sinh.Text <> "" Then
                Dim hoso_bll As HoSoTuyenSinh_BLL = New HoSoTuyenSinh_BLL

                If Thongbao("Chắc chắn bạn muốn tính lại điểm tổ hợp các nguyện vọng, thời gian xử lý có thể lâu, bạn có tiếp tục không?", _
                            MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                    ' The Try covers only the long call, so the Catch can restore the cursor when
                    ' it fails.
                    Try
                        Me.Cursor = Cursors.WaitCursor
                        hoso_bll.TinhDiemToHop_HoSoTuyenSinh_HocBa_EVRIMEX(cmbID_he.SelectedValue, cmbNam_tuyen_sinh.SelectedValue)
                        Me.Cursor = Cursors.Default
                        Thongbao("Đã tổng hợp điểm xong !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Catch ex As Exception
                        Me.Cursor = Cursors.Default
                        Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End Try
                End If


            Else
                Thongbao("Bạn phải chọn năm xét !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads the tuning inputs, runs selection through XetTuyen_HoSoTuyenSinh_HocBa_EVRIMEX_PA1 and
    ''' binds the DataView it returns to the main grid, replacing whatever was loaded there.
    ''' </summary>
    Private Sub cmdXet_tuyen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXet_tuyen.Click
        Try
            If is_loaded = True Then
                If cmbNam_tuyen_sinh.Text <> "" Then

                    If Thongbao("Chắc chắn bạn muốn xét lại không?", _
                                MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                        Me.Cursor = Cursors.WaitCursor
                        Dim hoso_bll As HoSoTuyenSinh_BLL = New HoSoTuyenSinh_BLL
                        Dim so_chi_tieu_vuot_can_tren, so_chi_tieu_vuot_can_duoi As Integer
                        ' Defaults used when a box is empty or not numeric: 0 for both
                        ' percentages, 0.01 for diem_thay_doi and 50 for so_nguyen_vong.
                        so_chi_tieu_vuot_can_tren = 0
                        so_chi_tieu_vuot_can_duoi = 0
                        Dim diem_thay_doi As Double = 0.01
                        Dim data As DataView
                        Dim so_nguyen_vong As Integer = 50
                        If txtSo_nguyen_vong.Text <> "" AndAlso IsNumeric(txtSo_nguyen_vong.Text) Then
                            ' The implicit String to Integer conversion rounds to even, so 12.5
                            ' gives 12 and 13.5 gives 14; this holds for all three Integer inputs.
                            so_nguyen_vong = txtSo_nguyen_vong.Text
                        End If
                        If txtPhan_tram_chi_tieu_vuot_can_tren.Text <> "" AndAlso IsNumeric(txtPhan_tram_chi_tieu_vuot_can_tren.Text) Then
                            so_chi_tieu_vuot_can_tren = txtPhan_tram_chi_tieu_vuot_can_tren.Text
                        End If
                        If txtPhan_tram_chi_tieu_vuot_can_duoi.Text <> "" AndAlso IsNumeric(txtPhan_tram_chi_tieu_vuot_can_duoi.Text) Then
                            so_chi_tieu_vuot_can_duoi = txtPhan_tram_chi_tieu_vuot_can_duoi.Text
                        End If
                        If txtDiem_thay_doi.Text <> "" AndAlso IsNumeric(txtDiem_thay_doi.Text) Then
                            diem_thay_doi = txtDiem_thay_doi.Text
                        End If
                        ' The plan and round indexes are passed 1-based, so the first item sends
                        ' 1; with nothing selected the value sent is 0.
                        data = hoso_bll.XetTuyen_HoSoTuyenSinh_HocBa_EVRIMEX_PA1(cmbID_he.SelectedValue, _
                                                                        cmbNam_tuyen_sinh.SelectedValue, cmbPhuong_an_xet.SelectedIndex + 1, _
                                                                        so_chi_tieu_vuot_can_tren, so_chi_tieu_vuot_can_duoi, diem_thay_doi, so_nguyen_vong, cmbDot_xet.SelectedIndex + 1)

                        Thongbao("Bạn đã xét xong thí sinh trúng tuyển", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

                        grdDanhSachThiSinh.DataSource = data
                        ' Re-applies the current filter controls to the new view and updates the
                        ' count label.
                        cmbKet_qua_xet_SelectedIndexChanged(Nothing, Nothing)
                        Me.Cursor = Cursors.Default
                    End If
                Else
                    Thongbao("Bạn phải chọn năm xét !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' Writes approval value 1 with nguyen_vong 1 for each checked record, then reloads.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            ' Both a year and cmbID_he must be selected before anything is written.
            If cmbNam_tuyen_sinh.SelectedIndex < 0 Then
                Thongbao("Bạn phải chọn năm tuyển sinh!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If cmbID_he.SelectedIndex < 0 Then
                Thongbao("Bạn phải chọn hệ!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim hoso_bll As New HoSoTuyenSinh_BLL
            Dim sodaluu As Integer = 0
            Dim data As DataView = grdDanhSachThiSinh.DataSource
            Dim s As String
            Dim nguyen_vong As Integer = 1
            s = " Bạn có muốn PHÊ DUYỆT TRÚNG TUYỂN NGUYỆN VỌNG 1 các hồ sơ đã chọn không?"
            If Thongbao(s, MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                ' The loop runs over the DataView, so only rows passing the current RowFilter are
                ' considered; a checked row hidden by the filter is not updated. Each record is
                ' written by its own call, so if one call fails, the earlier calls have already
                ' run.
                For i As Integer = 0 To data.Count - 1
                    If CBool(data(i)("Chon")) Then

                        hoso_bll.Update_Approved_HoSoTuyenSinh(CInt(data(i)("ID_ho_so")), 1, nguyen_vong)
                        sodaluu += 1
                    End If
                Next
            End If
            Dim ty_le_chi_tieu_vuot_can_tren As Double = 0
            Dim chitieu_bll As New HoSoTuyenSinh_BLL
            If txtPhan_tram_chi_tieu_vuot_can_tren.Text.Trim <> "" AndAlso IsNumeric(txtPhan_tram_chi_tieu_vuot_can_tren.Text.Trim) Then
                ty_le_chi_tieu_vuot_can_tren = txtPhan_tram_chi_tieu_vuot_can_tren.Text.Trim
            End If

            If sodaluu > 0 Then
                Thongbao("Đã phê duyệt thành công " + sodaluu.ToString + " hồ sơ!", MsgBoxStyle.Information, "Thao tác thành công", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn phải chọn hồ sơ để phê duyệt!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            ' Reloading rebuilds the grid from the business layer so the written values appear; it
            ' runs even when nothing was approved.
            cmdSeach_Click(Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Narrows the view to the current row's ID so that row becomes view(0), hands the view and ID
    ''' to frmTuyenSinhHoSoAdd through its shared fields, shows that form modally and reloads
    ''' afterwards.
    ''' </summary>
    Private Sub cmdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            If grdDanhSachThiSinh.CurrentRow IsNot Nothing Then
                Dim i As Integer
                ' The grid row index equals the DataView index because the grid is bound to the
                ' view and shows its rows in the same order.
                i = grdDanhSachThiSinh.CurrentRow.Index
                Dim view As DataView = grdDanhSachThiSinh.DataSource
                view.RowFilter = "ID_ho_so =" & view(i)("ID_ho_so")
                frmTuyenSinhHoSoAdd.ID_ho_so = view(0)("ID_ho_so")
                frmTuyenSinhHoSoAdd.Ho_so = view
                frmTuyenSinhHoSoAdd.is_edit = True
                Dim f As New frmTuyenSinhHoSoAdd
                f.ShowDialog()
                ' Reloading binds a fresh view, which also discards the one-record filter set
                ' above.
                cmdSeach_Click(Nothing, Nothing)
            Else
                Thongbao("Chưa có hồ sơ nào được chọn!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of cmdAdd_Click that writes 0 instead of 1 for the checked rows of the filtered view;
    ''' it does not check for a selected year or cmbID_he.
    ''' </summary>
    Private Sub cmdDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDel.Click
        Try
            Dim hoso_bll As New HoSoTuyenSinh_BLL
            Dim sodaluu As Integer = 0
            Dim data As DataView = grdDanhSachThiSinh.DataSource
            Dim s As String
            ' huy trung tuyen
            Dim nguyen_vong As Integer = 1
            s = "Bạn có muốn HUỶ TRÚNG TUYỂN NGUYỆN VỌNG 1 các hồ sơ đã chọn không?"
            If Thongbao(s, MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                For i As Integer = 0 To data.Count - 1
                    If CBool(data(i)("Chon")) Then
                        hoso_bll.Update_Approved_HoSoTuyenSinh(CInt(data(i)("ID_ho_so")), 0, nguyen_vong)
                        sodaluu += 1
                    End If
                Next
            End If
            If sodaluu > 0 Then
                Thongbao("Đã hủy trúng tuyến thành công " + sodaluu.ToString + " hồ sơ!", MsgBoxStyle.Information, "Thao tác thành công", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn phải chọn hồ sơ để hủy!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            cmdSeach_Click(Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Asks first and checks the year second; the year is passed as the combo's Text, not its
    ''' SelectedValue as in the other handlers.
    ''' </summary>
    Private Sub cmdChuyenDuLieuTrungTuyen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChuyenDuLieuTrungTuyen.Click
        Try
            Dim hoso_bll As New HoSoTuyenSinh_BLL
            If Thongbao("Chắc chắn bạn muốn chuyển toàn bộ hồ sơ trúng tuyến sang nhập học không?", _
                        MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                If cmbNam_tuyen_sinh.Text <> "" Then
                    hoso_bll.Transfer_HoSoTuyenSinh(cmbNam_tuyen_sinh.Text)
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
            Dim f As New frmChiTieuTuyenSinhEVRIMEX
            ' The chosen round is passed as a 1-based number, the same value cmdXet_tuyen_Click
            ' sends.
            f.ShowDialog(cmbDot_xet.SelectedIndex + 1)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Prints one report per checked row of the print grid. The four text and date inputs are
    ''' checked first, and all missing ones are listed together in one message, one per line.
    ''' </summary>
    Private Sub cmdInGiayBao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInGiayBao.Click
        Try
            Dim s As String = ""
            Me.Cursor = Cursors.WaitCursor
            If txtKhoa_hoc.Text = "" Then
                s = s + "Bạn cần nhập khóa học!" + vbCrLf
            End If

            If txtDia_diem.Text = "" Then
                s = s + "Bạn cần nhập địa điểm!" + vbCrLf
            End If
            If txtThoi_gian.Text = "" Then
                s = s + "Bạn cần nhập thời gian!" + vbCrLf
            End If
            If Not dtmNgay_nhap.Checked Then
                s = s + "Bạn cần chọn ngày nhập!" + vbCrLf
            End If
            If s = "" Then
                ' The title uses the year text and the next year, so 2024 gives 2024-2025; Val
                ' yields 0 when the text is not numeric.
                Dim sTieuDe As String = "GIẤY BÁO NHẬP HỌC NĂM HỌC " + cmbNam_tuyen_sinh1.Text + "-" + (Val(cmbNam_tuyen_sinh1.Text) + 1).ToString
                Dim footleft As String = ""
                Dim footright As String = ""
                Dim f As New frmReportView
                Dim s_report_code As String = "GiayBaoNhapHoc"
                Dim ds As DataView = grdViewGiayBaoNhaohoc.DataSource
                With ds
                    ' The four report columns are added to the grid's own table when absent, so
                    ' they stay there for later prints and the ItemArray copy below fits the
                    ' cloned schema.
                    If Not .Table.Columns.Contains("Khoa_hoc") Then
                        .Table.Columns.Add("Khoa_hoc")
                    End If
                    If Not .Table.Columns.Contains("Dia_diem") Then
                        .Table.Columns.Add("Dia_diem")
                    End If
                    If Not .Table.Columns.Contains("Thoi_gian") Then
                        .Table.Columns.Add("Thoi_gian")
                    End If
                    If Not .Table.Columns.Contains("Ngay_nhap") Then
                        .Table.Columns.Add("Ngay_nhap")
                    End If


                End With
                Dim view As DataView = ds
                Dim dt1 As DataTable
                For i As Integer = 0 To view.Count - 1
                    If CBool(view(i)("Chon")) Then
                        dt1 = New DataTable
                        ' Clone copies only the schema, so dt1 holds just this one record and
                        ' Rows(0) below is always it.
                        dt1 = ds.Table.Clone
                        Dim iRowNew As DataRow = dt1.NewRow
                        iRowNew.ItemArray = ds(i).Row.ItemArray
                        iRowNew("Khoa_hoc") = txtKhoa_hoc.Text
                        iRowNew("Dia_diem") = txtDia_diem.Text
                        iRowNew("Thoi_gian") = txtThoi_gian.Text
                        ' The date part of the value is written in the current culture's short
                        ' date format.
                        iRowNew("Ngay_nhap") = dtmNgay_nhap.Value.ToShortDateString
                        dt1.Rows.Add(iRowNew)
                        ' danh sach khoan thu danh rieng cho moi nganh TUYENSINH_MONTHI_NGANH
                        Dim id_nganh_trung_tuyen, id_he_nhap_hoc As Integer
                        id_nganh_trung_tuyen = dt1.Rows(0)("ID_Nganh_Trung_Tuyen")
                        id_he_nhap_hoc = dt1.Rows(0)("id_he_nhap_hoc")
                        Dim khoanthu_bll As New BienLaiThu_BLL
                        ' The year range string is built with CInt, which throws for non-numeric
                        ' year text and ends the whole print loop; reports already shown stay
                        ' done.
                        Dim evrimex_dt1 As DataTable = khoanthu_bll.Load_DanhsachKhoanThuNhapHoc_Tuyensinh(id_he_nhap_hoc, id_nganh_trung_tuyen, (CInt(cmbNam_tuyen_sinh1.Text).ToString + "-" + (CInt(cmbNam_tuyen_sinh1.Text) + 1).ToString).ToString)

                        ' ShowDialog is modal, so three checked rows open three report windows one
                        ' after another.
                        f.ShowDialog(s_report_code, dt1, "GiayBaoNhapHocSub", evrimex_dt1, "SubReport1", sTieuDe, footleft, footright, "", chkInTructiep.Checked, "", Nothing, "", Nothing)
                    End If
                Next


            Else
                Me.Cursor = Cursors.Default

                Thongbao(s, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Prints the label report for every row of the print grid's filtered view, not only checked
    ''' rows; an empty view returns before the cursor changes.
    ''' </summary>
    Private Sub cmdInPhongBiThu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInPhongBiThu.Click
        Try
            Dim ds As New DataView
            ds = grdViewGiayBaoNhaohoc.DataSource
            If ds.Count = 0 Then
                Return
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim headerceter As String = "DANH SÁCH TEM PHONG BÌ THƯ"
            Dim footleft As String = ""
            Dim footright As String = ""
            Dim f As New frmReportView
            Dim s_report_code As String = "DanhSachTemPhongBiThu"
            f.ShowDialog(s_report_code, ds, headerceter, footleft, footright, "", False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
