' Runs a selection over the listed rows of the form's dtXetHocBong table, replaces the stored
' result list, and maintains the grid that shows it. cmdProcess_Click checks that a list is shown,
' reads the count, percentage and amount boxes, and for one gDon_vi_su_dung value drops students
' found in the DanhSach_TroCap table. It then passes the table to clsXetHocBong.XetHocBong_Lite,
' deletes the stored rows for the selected classes, term, year and cmbPhuongan, and inserts one
' row per result. cmdDelete_Click removes ticked students using the "Chon" column that
' FormatDataViewThangDiem10 builds. The handlers share grdView.DataSource and the term, year and
' cmbPhuongan selections.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Imports GarviLin.Catalogue
Imports GarviLin.UniLibrary

Partial Public Class frmXetHocBong
    Inherits System.Windows.Forms.Form

    Private Sub cmdProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProcess.Click
        Try
            ' A Nothing dtXetHocBong means no list has been loaded yet, so the Else branch below
            ' shows a message and marks optChua_xet instead of processing.
            If Not dtXetHocBong Is Nothing Then
                Dim dv As DataView = grdView.DataSource
                ' The grid's DataSource is cast to a DataView; both an unbound grid and an empty
                ' view stop here with the same message before any stored data is touched.
                If dv Is Nothing Then
                    Thongbao("Bạn phải liệt kê danh sách để xét !")
                    Return
                ElseIf dv.Count = 0 Then
                    Thongbao("Bạn phải liệt kê danh sách để xét !")
                    Return
                End If
                If Not CheckInputData() Then Return

                Dim objEntityHB As New GarviLin.Entity.Entity.DanhSachHocBong
                Dim so_xuat_hb As Integer = 0
                Dim ty_le As Double = 0
                Dim so_tien As Double = 0
                ' The text boxes are converted implicitly. Text that is not numeric throws, and
                ' the Catch at the end shows the message. An empty box leaves its value at 0.
                If txtSo_xuat_hb.Text <> "" Then so_xuat_hb = txtSo_xuat_hb.Text
                If txtPhan_tram_sv.Text <> "" Then ty_le = txtPhan_tram_sv.Text
                If txtSo_tien.Text <> "" Then so_tien = txtSo_tien.Text
                If gDon_vi_su_dung = "ZALRELIO" Then
                    ' With a percentage given, the count is recomputed from Tong_so_sv. The Double
                    ' result is rounded to the nearest Integer, with halves going to the even
                    ' number. For example, 45 students at 10 gives 4.5, which is stored as 4,
                    ' while 50 at 15 gives 7.5, which becomes 8.
                    If ty_le > 0 Then
                        so_xuat_hb = (Tong_so_sv * ty_le) / 100
                    End If
                End If

                ' For this gDon_vi_su_dung value, any student who has a row in the DanhSach_TroCap
                ' result for the same term index, year and class list is taken out before the
                ' selection runs. The term is passed as SelectedIndex + 1 here, while the stored
                ' rows use SelectedValue.
                If gDon_vi_su_dung = "DHNORMELIN" Then
                    Dim objBOL As New DanhSachTroCap_BLL
                    Dim dtTroCap As DataTable = objBOL.DanhSach_TroCap(cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, HeKhoaKhoaLop1.ID_lop_list)
                    ' Looping backwards means each row index is visited once while rows are being
                    ' deleted. Exit For stops at the first matching ID_sv, so a student listed
                    ' twice in dtTroCap is deleted only once.
                    For i As Integer = dtXetHocBong.Rows.Count - 1 To 0 Step -1
                        For j As Integer = 0 To dtTroCap.Rows.Count - 1
                            If dtXetHocBong.Rows(i).Item("ID_sv") = dtTroCap.Rows(j).Item("ID_sv") Then
                                dtXetHocBong.Rows(i).Delete()
                                Exit For
                            End If
                        Next
                    Next
                    ' AcceptChanges removes the rows marked deleted, so XetHocBong_Lite never sees
                    ' them. The pruning changes the form's dtXetHocBong itself, so it remains on
                    ' later clicks.
                    dtXetHocBong.AcceptChanges()
                End If


                ' Uu_tien_diem_hoc_tap and ThangDiem_XetHocBong are passed through with the two
                ' tie checkboxes. The rows this returns are the ones written below.
                Dim dt_Result As DataTable = clsXetHocBong.XetHocBong_Lite(dtXetHocBong, so_xuat_hb, ty_le, so_tien, chkHon.Checked, chkKem.Checked, _
                                                         Uu_tien_diem_hoc_tap, ThangDiem_XetHocBong)
                ' The stored rows for the same classes, term value, year and cmbPhuongan are
                ' deleted first, so running the process again replaces the list instead of adding
                ' to it.
                clsXetHocBong.Delete_DanhSachHocBong(dsID_lop, cmbHoc_ky.SelectedValue, cmbNam_hoc.Text, cmbPhuongan.Text)

                ' The note is built from the raw box text, not from the computed values. With a
                ' percentage, it records the percentage typed rather than the derived count. Each
                ' filled box adds its own sentence, so several criteria can appear in one note.
                Dim Ghi_chu As String = "Phương án xét: " & cmbPhuongan.Text & "."
                If txtSo_xuat_hb.Text <> "" Then
                    Ghi_chu &= " Xét theo số suất được học bổng là " & txtSo_xuat_hb.Text
                    If chkHon.Checked Then
                        ' Uu_tien_diem_hoc_tap = 1 selects the wording about equal TBCHT. Any
                        ' other value selects the wording about equal conduct points. The same
                        ' rule applies in the two blocks below.
                        If Uu_tien_diem_hoc_tap = 1 Then
                            Ghi_chu &= " Lấy hơn số suất học bổng nếu có sinh viên TBCHT bằng nhau"
                        Else
                            Ghi_chu &= " Lấy hơn số suất học bổng nếu có sinh viên Điểm rèn luyện bằng nhau"
                        End If
                    End If
                    If chkKem.Checked Then
                        If Uu_tien_diem_hoc_tap = 1 Then
                            Ghi_chu &= " Lấy nhỏ hơn số suất học bổng nếu có sinh viên TBCHT bằng nhau"
                        Else
                            Ghi_chu &= " Lấy nhỏ hơn số suất học bổng nếu có sinh viên Điểm rèn luyện bằng nhau"
                        End If
                    End If

                End If
                ' This block is independent of the count block above. If both boxes are filled,
                ' the note holds both sentences, each followed by its own tie wording.
                If txtPhan_tram_sv.Text <> "" Then
                    Ghi_chu &= " Xét theo % số sinh viên được học bổng là " & txtPhan_tram_sv.Text
                    If chkHon.Checked Then
                        If Uu_tien_diem_hoc_tap = 1 Then
                            Ghi_chu &= " Lấy hơn số % sinh viên được học bổng nếu có sinh viên TBCHT bằng nhau"
                        Else
                            Ghi_chu &= " Lấy hơn số % sinh viên được học bổng nếu có sinh viên Điểm rèn luyện bằng nhau"
                        End If
                    End If

                    If chkKem.Checked Then
                        If Uu_tien_diem_hoc_tap = 1 Then
                            Ghi_chu &= " Lấy nhỏ hơn số % sinh viên được bổng nếu có sinh viên TBCHT bằng nhau"
                        Else
                            Ghi_chu &= " Lấy nhỏ hơn số % sinh viên được bổng nếu có sinh viên Điểm rèn luyện bằng nhau"
                        End If
                    End If
                End If
                If txtSo_tien.Text <> "" Then
                    ' The amount is re-parsed and formatted with group separators; for example,
                    ' 1500000 becomes "1,500,000" in a culture that uses commas. An amount of 0
                    ' formats as an empty string because every digit is optional.
                    Ghi_chu &= " Xét theo số tiền quỹ là: " & Format(CDbl(txtSo_tien.Text), "###,###").ToString

                    If chkHon.Checked Then
                        If Uu_tien_diem_hoc_tap = 1 Then
                            Ghi_chu &= " Lấy hơn số tiền nếu có sinh viên TBCHT bằng nhau"
                        Else
                            Ghi_chu &= " Lấy hơn số tiền nếu có sinh viên Điểm rèn luyện bằng nhau"
                        End If
                    End If

                    If chkKem.Checked Then
                        If Uu_tien_diem_hoc_tap = 1 Then
                            Ghi_chu &= " Lấy nhỏ hơn số tiền nếu có sinh viên TBCHT bằng nhau"
                        Else
                            Ghi_chu &= " Lấy nhỏ hơn số tiền nếu có sinh viên Điểm rèn luyện bằng nhau"
                        End If
                    End If

                End If

                ' A single entity object is refilled and passed to Insert_DanhSachHocBong for each
                ' result row. ID_phan_bo is always 0, and Hoc_ky uses SelectedValue so that the
                ' inserted rows match what the delete above removes.
                For Each rs As DataRow In dt_Result.Rows
                    With objEntityHB
                        .ID_sv = rs("ID_sv")
                        .ID_phan_bo = 0
                        .ID_xep_loai_hb = rs("ID_xep_loai_hb")
                        ' Missing or DBNull amounts become 0, because DBNull.ToString gives an
                        ' empty string. IIf evaluates both arguments, which is harmless here
                        ' because reading the column has no side effects.
                        .HB_HT = IIf(rs("HB_HT").ToString = "", 0, rs("HB_HT"))
                        .HB_CS = IIf(rs("HB_CS").ToString = "", 0, rs("HB_CS"))
                        .Hoc_ky = cmbHoc_ky.SelectedValue
                        .Nam_hoc = cmbNam_hoc.Text
                        .Phuong_an_xet = cmbPhuongan.Text
                        .Ghi_chu = Ghi_chu
                    End With
                    clsXetHocBong.Insert_DanhSachHocBong(objEntityHB)
                Next


                ' The log entry combines the term and year text with the class title from
                ' HeKhoaKhoaLop1.
                Dim Noi_dung As String = "Xét học bổng học phí học kỳ " & cmbHoc_ky.Text & " năm học " & cmbNam_hoc.Text & "; " & HeKhoaKhoaLop1.Tieu_de
                SaveLog(LoaiSuKien.Them, Noi_dung)

                '____Hien thi du lieu
                Me.lblTong_sv.Text = dt_Result.Rows.Count
                ' Switching to optDa_xet shows the list that was just stored. The count,
                ' percentage and tie checkboxes are cleared for the next run, but txtSo_tien keeps
                ' its value.
                optDa_xet.Checked = True
                txtPhan_tram_sv.Text = ""
                txtSo_xuat_hb.Text = ""
                chkHon.Checked = False
                chkKem.Checked = False
            Else
                Thongbao("Bạn phải lựa chọn danh sách chưa xét học bổng và liệt kê danh sách trước khi xét học bổng !")
                Dim objControl As Control = Nothing
                SetErrPro(optChua_xet, ErrorProvider1, "Bạn phải lựa chọn danh sách chưa xét học bổng và liệt kê danh sách trước khi xét học bổng !", ErrorIconAlignment.MiddleLeft)
                If objControl Is Nothing Then objControl = optChua_xet
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    '---------
    Private Sub cmdTongHopDiemKy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTongHopDiemKy.Click
        Try
            ' The summary form opens modally, so this form waits until it closes. Any exception is
            ' shown as a message.
            Dim frm As New frmTongHopHocKy
            frm.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    '-----------------------
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            ' A ticked box is still in the grid's editor when a toolbar button is clicked.
            grdView.EndEdit()
            ' Deletion applies only while the already-considered list is shown, and it asks for
            ' confirmation before doing anything.
            If Not optDa_xet.Checked Then Return
            If Thongbao("Bạn có muốn xóa sinh viên khỏi danh sách học bổng không ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return
            Dim dv As DataView = grdView.DataSource
            ' AllowDelete is switched on so the DataRowView.Delete calls below are permitted on
            ' this view.
            If dv IsNot Nothing Then dv.AllowDelete = True
            If dv Is Nothing OrElse dv.Count = 0 Then Return
            Dim objBOL As New DanhSachHocBong_BLL
            Dim Noi_dung As String = "Xóa sinh viên xét học bổng học kỳ " & cmbHoc_ky.Text & " năm học " & cmbNam_hoc.Text & " gồm những sinh viên sau: "
            ' The loop runs from the end because deleting a row through the view removes it from
            ' the view's index. Counting forward would skip the row that slides into the freed
            ' slot.
            For i As Integer = dv.Count - 1 To 0 Step -1
                ' Only rows ticked in the "Chon" column are removed. Each one is deleted from
                ' storage by ID_sv and cmbPhuongan, with 0 as the first argument, and its Ma_sv is
                ' added to the log text.
                If CBool(dv.Item(i).Item("Chon")) = True Then
                    objBOL.Delete_DanhSachHocBong_SinhVien(0, dv.Item(i).Item("ID_sv"), cmbPhuongan.Text)
                    Noi_dung &= dv.Item(i).Item("Ma_sv").ToString & "; "
                    dv.Item(i).Delete()
                End If
            Next
            ' The log is written even when nothing was ticked. In that case it contains only the
            ' heading text.
            SaveLog(LoaiSuKien.Xoa, Noi_dung)
            ' Committing the table makes the deletions final in the DataTable, and reassigning
            ' DataSource refreshes the grid. Unticking chkAll resets the select-all box.
            dv.Table.AcceptChanges()
            grdView.DataSource = dv
            chkAll.Checked = False
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click

        Try
            Me.Cursor = Cursors.WaitCursor
            Dim objExcel As New ExportToExcel
            Dim Tieu_de1 As String = "DANH SÁCH SINH VIÊN "
            ' The first title depends on which list is shown: optChua_xet selects the first
            ' wording and any other state selects the second. The second title is the upper-cased
            ' class title.
            If optChua_xet.Checked Then Tieu_de1 &= "KHÔNG ĐƯỢC HỌC BỔNG" Else Tieu_de1 &= "ĐƯỢC HỌC BỔNG"
            Dim Tieu_de2 As String = HeKhoaKhoaLop1.Tieu_de.ToUpper
            Dim objArr As New ArrayList
            ' The titles are placed across cells B1:F1 and B2:F2, with 14pt and 12pt Arial fonts.
            ' The grid itself is exported with 4, 1 and a 12pt Times New Roman font.
            Dim tit1 As New Xls_title("B1", "F1", Tieu_de1, New Font("Arial", 14, FontStyle.Regular), Color.Black)
            objArr.Add(tit1)
            Dim tit2 As New Xls_title("B2", "F2", Tieu_de2, New Font("Arial", 12, FontStyle.Regular), Color.Black)
            objArr.Add(tit2)
            objExcel.ExportFromDataGridViewToExcel(Me.grdView, objArr, 4, 1, "Times New Roman", 12)
            ' The cursor is reset on both the success path and the error path, so a failed export
            ' does not leave the wait cursor showing.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Rebuilds every grid column by hand, in display order, for the 10-point scale layout. The
    ''' DataPropertyName values must match the column names of the bound table, and "Chon" must
    ''' exist for cmdDelete_Click to read it.
    ''' </summary>
    Private Sub FormatDataViewThangDiem10()
        Try
            ' Scrolling back to the first column before clearing keeps the grid from holding a
            ' horizontal offset into columns that are about to be removed.
            ScrollToFirstColumn(grdView)
            ' Under Mono a current cell left in edit (EditOnEnter) makes clearing a bound grid's columns fail.
            grdView.CurrentCell = Nothing
            grdView.Columns.Clear()

            '___Chon
            Dim Chon As New DataGridViewCheckBoxColumn
            ' Chon is the only editable column. TrueValue and FalseValue make the cell write
            ' Boolean values, which cmdDelete_Click then converts with CBool.
            With Chon
                .Name = "Chon" : .DataPropertyName = "Chon"
                .HeaderText = "Chọn" : .Width = 60
                ' The four frozen columns are added before any unfrozen one. A DataGridView only
                ' accepts frozen columns as a contiguous block at the left, so they must stay
                ' first.
                .Frozen = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .TrueValue = True
                .FalseValue = False
            End With
            grdView.Columns.Add(Chon)

            '___Ma_sv
            Dim Ma_sv As New DataGridViewTextBoxColumn
            With Ma_sv
                .Name = "Ma_sv" : .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên" : .Width = 90
                .Frozen = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(Ma_sv)

            '___Ho_ten
            Dim Ho_ten As New DataGridViewTextBoxColumn
            With Ho_ten
                .Name = "Ho_ten" : .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên" : .Width = 180
                .Frozen = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(Ho_ten)

            '___Ngay_sinh
            Dim Ngay_sinh As New DataGridViewTextBoxColumn
            With Ngay_sinh
                .Name = "Ngay_sinh" : .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh" : .Width = 120
                .Frozen = True
                ' The dd/MM/yyyy format takes effect only when the bound value is a date; a string
                ' value is shown as it is.
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(Ngay_sinh)

            '___Ten_lop
            Dim Ten_lop As New DataGridViewTextBoxColumn
            With Ten_lop
                .Name = "Ten_lop" : .DataPropertyName = "Ten_lop"
                .HeaderText = "Tên lớp" : .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
            End With
            grdView.Columns.Add(Ten_lop)

            '___TBCHT4
            Dim diem_hoc_tap4 As New DataGridViewTextBoxColumn
            With diem_hoc_tap4
                .Name = "TBCHT4" : .DataPropertyName = "TBCHT4"
                .HeaderText = "TBCHT4" : .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(diem_hoc_tap4)

            '___TBCHT10
            Dim diem_hoc_tap10 As New DataGridViewTextBoxColumn
            With diem_hoc_tap10
                .Name = "TBCHT10" : .DataPropertyName = "TBCHT10"
                .HeaderText = "TBCHT10" : .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(diem_hoc_tap10)
            ' The TBCMR10 column appears only when TBCMR_XetHocBong is 1. It sits right after
            ' TBCHT10.
            If TBCMR_XetHocBong = 1 Then
                Dim diem_hoc_tap_MR10 As New DataGridViewTextBoxColumn
                With diem_hoc_tap_MR10
                    .Name = "TBCMR10" : .DataPropertyName = "TBCMR10"
                    .HeaderText = "TBCMR10" : .Width = 80
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                grdView.Columns.Add(diem_hoc_tap_MR10)
            End If
            '___Diem_thuong_hoc_bong
            Dim Diem_thuong_hoc_bong As New DataGridViewTextBoxColumn
            With Diem_thuong_hoc_bong
                .Name = "Diem_thuong_hoc_bong" : .DataPropertyName = "Diem_thuong_hoc_bong"
                .HeaderText = "Điểm thưởng" : .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(Diem_thuong_hoc_bong)

            '___Tong_so_hoc_trinh
            Dim Tong_so_hoc_trinh As New DataGridViewTextBoxColumn
            With Tong_so_hoc_trinh
                .Name = "Tong_so_hoc_trinh" : .DataPropertyName = "Tong_so_hoc_trinh"
                .HeaderText = "Tổng số tín chỉ" : .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(Tong_so_hoc_trinh)

            '___Xep_loai_hoc_tap
            Dim Xep_loai_hoc_tap As New DataGridViewTextBoxColumn
            With Xep_loai_hoc_tap
                .Name = "Xep_loai10" : .DataPropertyName = "Xep_loai10"
                .HeaderText = "Xếp loại HT" : .Width = 120
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(Xep_loai_hoc_tap)

            '___Tong_diem_rl
            Dim Tong_diem_rl As New DataGridViewTextBoxColumn
            With Tong_diem_rl
                .Name = "Tong_diem_rl" : .DataPropertyName = "Tong_diem_rl"
                .HeaderText = "Tổng điểm RL" : .Width = 120
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(Tong_diem_rl)

            '___Diem_RL_QD
            Dim DRLQĐ As New DataGridViewTextBoxColumn
            With DRLQĐ
                ' The column is named Diem_RL_QD but reads the Diem_RL_QD10 field of the 10-point
                ' table.
                .Name = "Diem_RL_QD" : .DataPropertyName = "Diem_RL_QD10"
                .HeaderText = "Điểm RLQĐ" : .Width = 120
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(DRLQĐ)

            '___TBCMR
            Dim DTBCMR As New DataGridViewTextBoxColumn
            ' DTBCMR is configured here, but it is not added to the grid.
            With DTBCMR
                .Name = "TBCMR" : .DataPropertyName = "TBCMR10"
                .HeaderText = "Điểm TBCMR" : .Width = 120
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With

            '____Xep_loai_rl
            Dim Xep_loai_rl As New DataGridViewTextBoxColumn
            With Xep_loai_rl
                .Name = "Xep_loai_rl" : .DataPropertyName = "Xep_loai_rl"
                .HeaderText = "Xếp loại RL" : .Width = 120
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(Xep_loai_rl)

            '___Xep_loai_hb
            Dim Xep_loai_hb As New DataGridViewTextBoxColumn
            With Xep_loai_hb
                .Name = "Xep_loai_HB" : .DataPropertyName = "Xep_loai_HB"
                .HeaderText = "Xếp loại HB" : .Width = 120
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(Xep_loai_hb)

            '___HB_HT
            Dim HB_HT As New DataGridViewTextBoxColumn
            With HB_HT
                .Name = "HB_HT" : .DataPropertyName = "HB_HT"
                .HeaderText = "Số tiền" : .Width = 170
                ' The amount uses the same optional-digit format as the note, so a zero amount
                ' shows as a blank cell.
                .DefaultCellStyle.Format = "###,###"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(HB_HT)

            '___Xu_ly_ky_luat
            Dim Xu_ly_ky_luat As New DataGridViewTextBoxColumn
            With Xu_ly_ky_luat
                .Name = "Xu_ly_ky_luat" : .DataPropertyName = "Xu_ly_ky_luat"
                .HeaderText = "Kỷ luật" : .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(Xu_ly_ky_luat)

            ' The two threshold columns are added only when their pass mark is above 0, and each
            ' header shows the threshold. For example, a mark of 5 gives the header "... < 5".
            If Diem_kiem_tra_dat_xethocbong > 0 Then
                '___Tong_so_mon_khong_dat_kiem_tra
                Dim Tong_so_mon_khong_dat_kiem_tra As New DataGridViewTextBoxColumn
                With Tong_so_mon_khong_dat_kiem_tra
                    .Name = "Tong_so_mon_khong_dat_kiem_tra" : .DataPropertyName = "Tong_so_mon_khong_dat_kiem_tra"
                    .HeaderText = "Tổng số môn có bài kiểm tra < " & Diem_kiem_tra_dat_xethocbong.ToString : .Width = 170
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                grdView.Columns.Add(Tong_so_mon_khong_dat_kiem_tra)
            End If
            If Diem_thi_dat_xethocbong > 0 Then
                '___Tong_so_mon_khong_dat_thi
                Dim Tong_so_mon_khong_dat_thi As New DataGridViewTextBoxColumn
                With Tong_so_mon_khong_dat_thi
                    .Name = "Tong_so_mon_khong_dat_thi" : .DataPropertyName = "Tong_so_mon_khong_dat_thi"
                    .HeaderText = "Tổng số môn điểm thi < " & Diem_thi_dat_xethocbong.ToString : .Width = 170
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                grdView.Columns.Add(Tong_so_mon_khong_dat_thi)
            End If

            '___Tong_so_mon_khong_dat_tbchp
            Dim Tong_so_mon_khong_dat_tbchp As New DataGridViewTextBoxColumn
            ' The TBHP column is always added, even when Diem_hoc_phan_dat_xethocbong is 0. In
            ' that case the header ends in "< 0".
            With Tong_so_mon_khong_dat_tbchp
                .Name = "Tong_so_mon_khong_dat_tbchp" : .DataPropertyName = "Tong_so_mon_khong_dat_tbchp"
                .HeaderText = "Số môn có điểm TBHP < " & Diem_hoc_phan_dat_xethocbong.ToString : .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdView.Columns.Add(Tong_so_mon_khong_dat_tbchp)
        Catch ex As Exception
            ' Any error while building the columns is shown as a message. Columns added before the
            ' failure stay in the grid.
            Thongbao(ex.Message)
        End Try
    End Sub

End Class
