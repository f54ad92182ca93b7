' Print handlers and small input handlers for frmXetHocBong. Each print button first checks which
' of optDa_xet and optChua_xet is selected and takes the table behind grdView. It works on a copy,
' so the grid's own rows and order stay untouched. It sorts the copy (the pre-list buttons also
' filter it), builds title strings from cmbHoc_ky, cmbNam_hoc and HeKhoaKhoaLop1.Tieu_de, and
' passes the view to a new frmReportView. ThangDiem_XetHocBong picks the TBCHT10 or the TBCHT4
' score column and the matching report name. Each handler catches its own errors, restores the
' cursor and shows the message through Thongbao.
Imports GarviLin.BLL.Business

Partial Public Class frmXetHocBong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the rows currently bound to grdView. It only runs while optDa_xet is selected, so the
    ''' report holds the already-reviewed list.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintDuocCap.Click
        Try
            If optDa_xet.Checked = False Then
                Thongbao("Bạn phải chọn danh sách sinh viên đã được xét học bổng để in!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim myViewDuocHB As DataView = New DataView
            ' DataSource is assigned as a DataView here, so the grid must be bound to a view and
            ' not to a bare table, or the cast throws and the catch reports it.
            myViewDuocHB = grdView.DataSource

            ' Copying the underlying table means the sort set below applies to the copy's
            ' DefaultView and never reorders the grid.
            Dim tbReport As DataTable = myViewDuocHB.Table.Copy()

            ' This check must run before Ghi_chu reads row 0 of the view, which would fail on an
            ' empty list.
            If myViewDuocHB.Count = 0 Then
                Me.Cursor = Cursors.Default
                Return
            End If
            '----------------------------------
            Dim DonVi As String = "DANH SÁCH SINH VIÊN"
            If optChua_xet.Checked = True Then
                DonVi &= " KHÔNG ĐƯỢC HỌC BỔNG HỌC KỲ " & cmbHoc_ky.Text.ToUpper
            End If
            If optDa_xet.Checked = True Then
                DonVi &= " ĐƯỢC CẤP HỌC BỔNG HỌC KỲ " & cmbHoc_ky.Text.ToUpper
            End If
            Dim Lop As String = ""
            Lop &= "NĂM HỌC " & cmbNam_hoc.Text.ToUpper & " - " & HeKhoaKhoaLop1.Tieu_de.ToUpper
            ' The note printed on the report comes from the Ghi_chu column of the first row in the
            ' grid's current order, not from a fixed text.
            Dim Ghi_chu As String = CStr(myViewDuocHB(0)("Ghi_chu"))
            Dim Ghi_chu2 As String = "Điểm học tập và rèn luyện"
            '----------------------------------
            Dim frm As New frmReportView

            ' A value of 0 selects TBCHT10 and the report without a suffix; any other value
            ' selects TBCHT4 and the report ending in 4.
            If Me.ThangDiem_XetHocBong = 0 Then
                ' Rows are ordered by Xep_loai_HB_order, then score, then Tong_diem_rl. For
                ' example, two rows with order 3 and TBCHT10 values 8.5 and 8.0 print 8.5 first,
                ' and only rows equal on both fall back to Tong_diem_rl.
                tbReport.DefaultView.Sort = "Xep_loai_HB_order DESC,TBCHT10 DESC,Tong_diem_rl DESC"
                frm.ShowDialog("HocBongHocTapDanhSach", tbReport.DefaultView, DonVi, Lop, Ghi_chu, Ghi_chu2, chkPrint.Checked)
            Else
                tbReport.DefaultView.Sort = "Xep_loai_HB_order DESC,TBCHT4 DESC,Tong_diem_rl DESC"
                frm.ShowDialog("HocBongHocTapDanhSach4", tbReport.DefaultView, DonVi, Lop, Ghi_chu, Ghi_chu2, chkPrint.Checked)
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same list as cmdPrint_Click, but grouped by class, with a fixed Ghi_chu and no empty-list
    ''' check, so an empty grid still opens the report.
    ''' </summary>
    Private Sub cmdPrint_lop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_lop.Click
        Try
            If optDa_xet.Checked = False Then

                Thongbao("Bạn phải chọn danh sách sinh viên đã được xét học bổng để in", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            '------------
            Me.Cursor = Cursors.WaitCursor
            ' DataSource is reached through late binding. Whatever the grid is bound to must
            ' expose a Table property, or a runtime error goes to the catch.
            Dim tbReport As DataTable = grdView.DataSource.Table
            ' Sorting the copy's DefaultView keeps the grid's row order unchanged.
            Dim myViewDuocHB As DataView = tbReport.Copy.DefaultView
            If myViewDuocHB Is Nothing Then Return
            Dim DonVi As String = "DANH SÁCH SINH VIÊN"
            If optChua_xet.Checked = True Then
                DonVi &= " KHÔNG ĐƯỢC HỌC BỔNG"
            End If
            If optDa_xet.Checked = True Then
                DonVi &= " ĐƯỢC CẤP HỌC BỔNG HỌC KỲ " & cmbHoc_ky.Text.ToUpper
            End If
            Dim Lop As String = ""
            Lop &= "NĂM HỌC " & cmbNam_hoc.Text.ToUpper & " - " & HeKhoaKhoaLop1.Tieu_de.ToUpper
            Dim Ghi_chu As String = "(Kèm theo biên bản họp ngày.....tháng.....năm......)"
            Dim Ghi_chu2 As String = "Điểm học tập và rèn luyện"
            Me.Cursor = Cursors.WaitCursor
            Dim frm As New frmReportView
            If Me.ThangDiem_XetHocBong = 0 Then
                ' Ten_lop leads the sort so rows of one class stay together. Within a class, the
                ' order is the same as in cmdPrint_Click.
                myViewDuocHB.Sort = "Ten_lop ASC, Xep_loai_HB_order DESC,TBCHT10 DESC,Tong_diem_rl DESC"
                frm.ShowDialog("HocBongHocTapDanhSach", myViewDuocHB, DonVi, Lop, Ghi_chu, Ghi_chu2, chkPrint.Checked)
            Else
                myViewDuocHB.Sort = "Ten_lop ASC, Xep_loai_HB_order DESC,TBCHT4 DESC,Tong_diem_rl DESC"
                frm.ShowDialog("HocBongHocTapDanhSach4", myViewDuocHB, DonVi, Lop, Ghi_chu, Ghi_chu2, chkPrint.Checked)
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the Chon column of every row visible through the view to the state of chkAll. Rows
    ''' hidden by a RowFilter are left alone, because the view's Count covers only visible rows.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Dim myView As DataView = grdView.DataSource
        ' Ends the grid's pending cell edit first, or Mono's grid would write its old value back over the row.
        grdView.EndEdit()
        For Dong As Integer = 0 To myView.Count - 1
            myView(Dong)("Chon") = chkAll.Checked
        Next
        ' Reassigning the same view as DataSource makes the grid redraw the new Chon values.
        grdView.DataSource = myView
    End Sub

    ''' <summary>
    ''' Builds the pre-review list. It only runs while optChua_xet is selected and only with a
    ''' non-empty grid.
    ''' </summary>
    Private Sub cmdDanhSachTruocKhiXet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            If optChua_xet.Checked = False Then
                Thongbao("Bạn phải chọn danh sách sinh viên chưa xét học bổng!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim myTable As New DataTable
            myTable = grdView.DataSource.table
            If myTable.Rows.Count = 0 Then
                Me.Cursor = Cursors.Default
                Return
            End If
            ' Rows are deleted below, so they are removed from a copy, leaving the grid's table
            ' intact.
            Dim tbReport As DataTable = myTable.Copy

            Dim DonVi As String = "DANH SÁCH SINH VIÊN"
            If optChua_xet.Checked = True Then
                DonVi &= " ĐỀ NGHỊ XÉT HỌC BỔNG"
            End If
            If optDa_xet.Checked = True Then
                DonVi &= " ĐƯỢC HỌC BỔNG"
            End If

            Dim Lop As String = ""
            Lop &= HeKhoaKhoaLop1.Tieu_de.ToUpper
            Dim Ghi_chu As String = "Học kỳ: " & cmbHoc_ky.Text & " - " & "Năm học: " & cmbNam_hoc.Text
            Dim Ghi_chu2 As String = "Kết quả rèn luyện và học tập"

            ' Delete keeps an unchanged or modified row in Rows, marked Deleted, so the forward
            ' index stays aligned until AcceptChanges removes those rows.
            For i As Integer = 0 To tbReport.Rows.Count - 1
                ' A row is dropped when TBCHT10 is empty. DBNull converts to "" with ToString, so
                ' null scores are dropped too.
                If tbReport.Rows(i)("TBCHT10").ToString = "" Then
                    tbReport.Rows(i).Delete()
                Else
                    ' Or evaluates both sides, but the right side checks for a non-empty value
                    ' first, so the < 0 comparison only runs on a value. An ID_xep_loai_HB of -1
                    ' or null is dropped; 2 is kept.
                    If tbReport.Rows(i)("ID_xep_loai_HB").ToString = "" Or _
                       (tbReport.Rows(i)("ID_xep_loai_HB").ToString <> "" AndAlso tbReport.Rows(i)("ID_xep_loai_HB") < 0) Then
                        tbReport.Rows(i).Delete()
                    End If
                End If
            Next
            ' AcceptChanges physically removes the Deleted rows, so the view and the report see
            ' only the kept rows.
            tbReport.AcceptChanges()
            Dim myView As DataView
            myView = tbReport.DefaultView
            '------------
            If Me.ThangDiem_XetHocBong = 0 Then
                ' In the pre-list, rows are ranked by score alone, with Tong_diem_rl breaking
                ' ties, since no classification order applies yet.
                myView.Sort = "TBCHT10 DESC, Tong_diem_rl DESC"
                Dim frm As New frmReportView
                frm.ShowDialog("HocBongHocTapDanhSachTruocKhiXet", myView, True, DonVi, Lop, Ghi_chu, Ghi_chu2, chkPrint.Checked)
            Else
                myView.Sort = "TBCHT4 DESC, Tong_diem_rl DESC"
                Dim frm As New frmReportView
                frm.ShowDialog("HocBongHocTapDanhSachTruocKhiXetThang4", myView, True, DonVi, Lop, Ghi_chu, Ghi_chu2, chkPrint.Checked)
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' On Delete, the form is passed to HandleCombo_Delkey. A form-level KeyDown sees keys pressed
    ''' in child controls only when KeyPreview is on.
    ''' </summary>
    Private Sub frmXetHocBong_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            Call HandleCombo_Delkey(Me)
        End If
    End Sub

    ''' <summary>
    ''' Prints the reviewed list grouped by class. Lop carries the term and year, and Ghi_chu
    ''' carries Tieu_de.
    ''' </summary>
    Private Sub cmdDanhSachDuocHocBongXetCoDiemTBCMR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDanhSachDuocHocBongXetCoDiemTBCMR.Click
        Try
            If optDa_xet.Checked = False Then
                Thongbao("Bạn phải chọn danh sách sinh viên đã được xét học bổng để in", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            '------------
            Me.Cursor = Cursors.WaitCursor
            Dim tbReport As DataTable = grdView.DataSource.Table
            Dim myViewDuocHB As DataView = tbReport.Copy.DefaultView
            If myViewDuocHB Is Nothing Then Return
            Dim DonVi As String = "DANH SÁCH HỌC SINH, SINH VIÊN"
            If optChua_xet.Checked = True Then
                DonVi &= " KHÔNG ĐƯỢC HỌC BỔNG"
            End If
            If optDa_xet.Checked = True Then
                DonVi &= " ĐƯỢC CẤP HỌC BỔNG"
            End If
            Dim Lop As String = ""
            Lop &= "HỌC KỲ " & cmbHoc_ky.Text.ToUpper & " - NĂM HỌC " & cmbNam_hoc.Text.ToUpper
            Dim Ghi_chu As String = HeKhoaKhoaLop1.Tieu_de.ToUpper
            Dim Ghi_chu2 As String = "Điểm học tập và rèn luyện"
            Dim frm As New frmReportView
            ' Both branches print the same report name; only the score column in the sort changes.
            If Me.ThangDiem_XetHocBong = 0 Then
                myViewDuocHB.Sort = "Ten_lop ASC,Xep_loai_HB_order DESC,TBCHT10 DESC,Tong_diem_rl DESC"
                frm.ShowDialog("HocBongHocTapDanhSachTBCMR", myViewDuocHB, DonVi, Lop, Ghi_chu, Ghi_chu2, chkPrint.Checked)
            Else
                myViewDuocHB.Sort = "Ten_lop ASC,Xep_loai_HB_order DESC,TBCHT4 DESC,Tong_diem_rl DESC"
                frm.ShowDialog("HocBongHocTapDanhSachTBCMR", myViewDuocHB, DonVi, Lop, Ghi_chu, Ghi_chu2, chkPrint.Checked)
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same filtering and ranking as cmdDanhSachTruocKhiXet_Click, with a different title and
    ''' report names. The nonzero branch shares that method's report ending in Thang4.
    ''' </summary>
    Private Sub cmdDanhSachTruocKhiXetCoDiemTBCMR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDanhSachTruocKhiXetCoDiemTBCMR.Click
        Try

            If optChua_xet.Checked = False Then
                Thongbao("Bạn phải chọn danh sách sinh viên chưa xét học bổng!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim myTable As New DataTable
            myTable = grdView.DataSource.table
            If myTable.Rows.Count = 0 Then
                Me.Cursor = Cursors.Default
                Return
            End If
            Dim tbReport As DataTable = myTable.Copy

            Dim DonVi As String = "DANH SÁCH HỌC SINH, SINH VIÊN"
            If optChua_xet.Checked = True Then
                DonVi &= " TRƯỚC KHI XÉT HỌC BỔNG"
            End If
            If optDa_xet.Checked = True Then
                DonVi &= " ĐƯỢC HỌC BỔNG"
            End If

            Dim Lop As String = ""
            Lop &= HeKhoaKhoaLop1.Tieu_de.ToUpper
            Dim Ghi_chu As String = "Học kỳ: " & cmbHoc_ky.Text & " - " & "Năm học: " & cmbNam_hoc.Text
            Dim Ghi_chu2 As String = "Kết quả rèn luyện và học tập"

            ' Deletes rows with no TBCHT10 and rows whose ID_xep_loai_HB is empty or negative.
            ' AcceptChanges below then removes them from the copy.
            For i As Integer = 0 To tbReport.Rows.Count - 1
                If tbReport.Rows(i)("TBCHT10").ToString = "" Then
                    tbReport.Rows(i).Delete()
                Else
                    If tbReport.Rows(i)("ID_xep_loai_HB").ToString = "" Or _
                       (tbReport.Rows(i)("ID_xep_loai_HB").ToString <> "" AndAlso tbReport.Rows(i)("ID_xep_loai_HB") < 0) Then
                        tbReport.Rows(i).Delete()
                    End If
                End If
            Next
            tbReport.AcceptChanges()
            Dim myView As DataView
            myView = tbReport.DefaultView
            '------------
            If Me.ThangDiem_XetHocBong = 0 Then
                myView.Sort = " TBCHT10 DESC, Tong_diem_rl DESC"
                Dim frm As New frmReportView
                frm.ShowDialog("HocBongHocTapDanhSachTruocKhiXetTBCMR", myView, True, DonVi, Lop, Ghi_chu, Ghi_chu2, chkPrint.Checked)
            Else
                myView.Sort = "TBCHT4 DESC, Tong_diem_rl DESC"
                Dim frm As New frmReportView
                frm.ShowDialog("HocBongHocTapDanhSachTruocKhiXetThang4", myView, True, DonVi, Lop, Ghi_chu, Ghi_chu2, chkPrint.Checked)
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the pre-review list together with a per-class summary of how many kept rows carry the
    ''' codes XS, GI and KH, and their total.
    ''' </summary>
    Private Sub cmdDanhSachTruocKhiXetCoPhanLoai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDanhSachTruocKhiXetCoPhanLoai.Click
        Try

            If optChua_xet.Checked = False Then
                Thongbao("Bạn phải chọn danh sách sinh viên chưa xét học bổng!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            Me.Cursor = Cursors.WaitCursor

            Dim myTable As New DataTable : myTable = grdView.DataSource.table
            If myTable.Rows.Count = 0 Then
                Me.Cursor = Cursors.Default
                Return
            End If
            Dim tbReport As DataTable = myTable.Copy

            Dim DonVi As String = "DANH SÁCH "
            If optChua_xet.Checked = True Then
                DonVi &= " ĐỀ NGHỊ XÉT HỌC BỔNG"
            End If
            If optDa_xet.Checked = True Then
                DonVi &= " HỌC BỔNG"
            End If

            Dim Lop As String = ""
            Lop &= HeKhoaKhoaLop1.Tieu_de.ToUpper
            Dim Ghi_chu As String = "Học kỳ: " & cmbHoc_ky.Text & " - " & "Năm học: " & cmbNam_hoc.Text
            Dim Ghi_chu2 As String = "Kết quả rèn luyện và học tập"

            ' Same row filter as the other pre-list printers. The summary counts below are taken
            ' after these deletions, so dropped rows are never counted.
            For i As Integer = 0 To tbReport.Rows.Count - 1
                If tbReport.Rows(i)("TBCHT10").ToString = "" Then
                    tbReport.Rows(i).Delete()
                Else
                    If tbReport.Rows(i)("ID_xep_loai_HB").ToString = "" Or _
                       (tbReport.Rows(i)("ID_xep_loai_HB").ToString <> "" AndAlso tbReport.Rows(i)("ID_xep_loai_HB") < 0) Then
                        tbReport.Rows(i).Delete()
                    End If
                End If
            Next
            tbReport.AcceptChanges()
            Dim myView As DataView
            myView = tbReport.DefaultView
            '------------
            Dim myTablePhanLoai As New DataTable
            myTablePhanLoai.Columns.Add("Ten_lop", GetType(String))
            myTablePhanLoai.Columns.Add("XS", GetType(Integer))
            myTablePhanLoai.Columns.Add("GI", GetType(Integer))
            myTablePhanLoai.Columns.Add("KH", GetType(Integer))
            myTablePhanLoai.Columns.Add("Tong_lop", GetType(Integer))

            Dim myDBPhanLoai As DanhMuc_BLL = New DanhMuc_BLL
            ' Classes come from svLop rows whose ID_lop appears in HeKhoaKhoaLop1.ID_lop_list,
            ' which is placed inside an IN clause. A class with no kept students still gets a row,
            ' with counts of 0.
            Dim myTableLop As DataTable = myDBPhanLoai.LoadDanhMuc("Select * from svLop where ID_lop in (" & HeKhoaKhoaLop1.ID_lop_list & ")")

            For i As Integer = 0 To myTableLop.Rows.Count - 1
                Dim myRowPhanLoai As DataRow = myTablePhanLoai.NewRow
                myRowPhanLoai("Ten_lop") = myTableLop.Rows(i)("Ten_lop")
                myTablePhanLoai.Rows.Add(myRowPhanLoai)
            Next
            myTablePhanLoai.AcceptChanges()

            If Me.ThangDiem_XetHocBong = 0 Then
                myView.Sort = "TBCHT10 DESC, Tong_diem_rl DESC"
                For i As Integer = 0 To myTablePhanLoai.Rows.Count - 1
                    ' Each class name goes between single quotes in the filter expression. A name
                    ' containing a quote makes the expression fail, and the catch shows the error.
                    myView.RowFilter = "Ma_xep_loai_HB = 'XS' and Ten_lop = '" & myTablePhanLoai.Rows(i)("Ten_lop").ToString & "'"
                    ' Count reflects the RowFilter just set, so it is the number of kept rows in
                    ' this class with code XS.
                    myTablePhanLoai.Rows(i)("XS") = myView.Count

                    myView.RowFilter = "Ma_xep_loai_HB = 'GI' and Ten_lop = '" & myTablePhanLoai.Rows(i)("Ten_lop").ToString & "'"
                    myTablePhanLoai.Rows(i)("GI") = myView.Count

                    myView.RowFilter = "Ma_xep_loai_HB = 'KH' and Ten_lop = '" & myTablePhanLoai.Rows(i)("Ten_lop").ToString & "'"
                    myTablePhanLoai.Rows(i)("KH") = myView.Count
                Next

                For i As Integer = 0 To myTablePhanLoai.Rows.Count - 1
                    ' Tong_lop is the sum of the three counts. For example, 2 XS, 5 GI and 0 KH
                    ' give 7. Rows with other codes are not included.
                    myTablePhanLoai.Rows(i)("Tong_lop") = myTablePhanLoai.Rows(i)("XS") + myTablePhanLoai.Rows(i)("GI") + myTablePhanLoai.Rows(i)("KH")
                Next
                myTablePhanLoai.AcceptChanges()

                ' Resets the filter to a condition that is always true, so the main report gets
                ' every kept row again, in the sort set above.
                myView.RowFilter = "1 = 1"
                Dim frm2 As New frmReportView
                ' The main view and the summary view go to the report together with the sub-report
                ' names.
                frm2.ShowDialog("HocBongHocTapDanhSachTruocKhiXetCoPhanLoai", myView, "ReportSub_PhanLoaiHocBong", myTablePhanLoai.DefaultView, "rptSubTongHopPhanLoai", DonVi, Lop, Ghi_chu, Ghi_chu2, chkPrint.Checked)
            Else
                myView.Sort = "TBCHT4 DESC, Tong_diem_rl DESC"
                For i As Integer = 0 To myTablePhanLoai.Rows.Count - 1
                    myView.RowFilter = "Ma_xep_loai_HB = 'XS' and Ten_lop = '" & myTablePhanLoai.Rows(i)("Ten_lop").ToString & "'"
                    myTablePhanLoai.Rows(i)("XS") = myView.Count

                    myView.RowFilter = "Ma_xep_loai_HB = 'GI' and Ten_lop = '" & myTablePhanLoai.Rows(i)("Ten_lop").ToString & "'"
                    myTablePhanLoai.Rows(i)("GI") = myView.Count

                    myView.RowFilter = "Ma_xep_loai_HB = 'KH' and Ten_lop = '" & myTablePhanLoai.Rows(i)("Ten_lop").ToString & "'"
                    myTablePhanLoai.Rows(i)("KH") = myView.Count
                Next
                For i As Integer = 0 To myTablePhanLoai.Rows.Count - 1
                    myTablePhanLoai.Rows(i)("Tong_lop") = myTablePhanLoai.Rows(i)("XS") + myTablePhanLoai.Rows(i)("GI") + myTablePhanLoai.Rows(i)("KH")
                Next
                myTablePhanLoai.AcceptChanges()

                ' Clears the per-class filter before the view is handed to the report, as in the
                ' other branch.
                myView.RowFilter = "1 = 1"
                Dim frm As New frmReportView
                frm.ShowDialog("HocBongHocTapDanhSachTruocKhiXetCoPhanLoaiThang4", myView, "ReportSub_PhanLoaiHocBong", myTablePhanLoai.DefaultView, "rptSubTongHopPhanLoai", DonVi, Lop, Ghi_chu, Ghi_chu2, chkPrint.Checked)
            End If
            Me.Cursor = Cursors.Default


        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Having a handler, even an empty one, stops DataGridView from showing its default error
    ''' dialog, so cell values that cannot be converted are dropped without a message.
    ''' </summary>
    Private Sub grdView_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdView.DataError

    End Sub

    ''' <summary>
    ''' Runs when focus leaves txtXs and regroups the number with thousands separators. For example,
    ''' 1500000 becomes 1,500,000 (the separator follows the culture), and 1234.6 rounds to 1,235.
    ''' </summary>
    Private Sub txtXs_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtXs.Leave
        Try
            If txtXs.Text = "" Then Exit Sub
            ' With "###,###", an entry of 0 formats to an empty string and clears the box. Text
            ' that is not a number makes CDbl throw, and the catch shows the message while the
            ' text stays as typed.
            txtXs.Text = Format(CDbl(txtXs.Text), "###,###")
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same formatting as txtXs, applied to txtGioi when it loses focus.
    ''' </summary>
    Private Sub txtG_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGioi.Leave
        Try
            If txtGioi.Text = "" Then Exit Sub
            txtGioi.Text = Format(CDbl(txtGioi.Text), "###,###")
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same formatting as txtXs, applied to txtKha when it loses focus.
    ''' </summary>
    Private Sub txtKha_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKha.Leave
        Try
            If txtKha.Text = "" Then Exit Sub
            txtKha.Text = Format(CDbl(txtKha.Text), "###,###")
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


End Class
