' Manages one activity-content record per student for a chosen semester and school year, across
' the classes picked in the HeKhoaKhoaLop1 selector. A search first loads the existing records
' into the record grid. It then loads the classes' students and shows in the student grid only
' those who have no record yet. Saving writes the typed content for the checked students, and
' removing deletes the checked records by their ID. Both actions re-run the search, so the two
' grids never show the same student. The record grid can also be exported to Excel or printed.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Public Class frmDanhSachHoatDongDoanThe
    ''' <summary>
    ''' Full student list of the selected classes, refreshed by each search. LoadDanhSach_SinhVien
    ''' filters a copy of it, so this table keeps every student.
    ''' </summary>
    Private mdtSinhVien As DataTable
    ''' <summary>
    ''' Records returned by the current search. LoadDanhSach_SinhVien compares students against this
    ''' table, so it must be loaded first.
    ''' </summary>
    Private mdtDSHoatDongDoanThe As DataTable
    ''' <summary>
    ''' Class list captured at search time and passed to the student query.
    ''' </summary>
    Private mID_lops As String
    Private mLoader As Boolean = False
    Private mIn_nhieu As Boolean = False
    Private Sub frmDanhSachHoatDongDoanThe_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Paints a vertical gradient (90 degrees) over the whole form, from gBgColor1 at the top
        ' to gBgColor2 at the bottom. Every repaint creates a new brush, which is disposed right
        ' after the fill.
        Dim aBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(aBrush, 0, 0, Me.Width, Me.Height)
        aBrush.Dispose()
    End Sub

    Private Sub frmDanhSachHoatDongDoanThe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim aBll As New DanhMuc_BLL
        Dim aDtUserInfo As New DataTable
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        SetUpDataGridView(grdDanhSachSinhVien)
        SetUpDataGridView(grdDanhSachHoatDongDoanThe)
        Fill_Combo()

        SetQuyenTruyCap(btnAdd1, btnAdd1, Nothing, btnReMove1, Nothing)
        mLoader = True
    End Sub
    Private Sub frmDanhSachHoatDongDoanThe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' The Delete key is handed to the shared HandleCombo_Delkey helper together with the
            ' whole form.
            HandleCombo_Delkey(Me)
        End If

    End Sub
    Private Sub Fill_Combo()
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
    End Sub
    
    Private Function LoadDanhSach_SinhVien() As DataTable
        ' With no classes selected, the list is returned unfiltered, and it may still be Nothing
        ' before any search.
        If HeKhoaKhoaLop1.ID_lop_list Is Nothing Then Return mdtSinhVien

        ' Rows are deleted from a copy, so mdtSinhVien still holds the full list for the next
        ' filter.
        Dim aDT As DataTable = mdtSinhVien.Copy
        
        ' Both loops run downward, so deleting row k never shifts the lower indices still to be
        ' visited. A student is dropped when their ID_sv matches any record's ID_SV. For example,
        ' students 10, 11 and 12 with a record for 11 leave 10 and 12.
        For k As Integer = mdtSinhVien.Rows.Count - 1 To 0 Step -1
            For j As Integer = mdtDSHoatDongDoanThe.Rows.Count - 1 To 0 Step -1
                If mdtSinhVien.Rows(k)("ID_sv") = mdtDSHoatDongDoanThe.Rows(j)("ID_SV") Then
                    aDT.Rows(k).Delete()
                End If
            Next
        Next
        ' AcceptChanges removes the rows marked deleted, so Rows.Count and the bound view only see
        ' the remaining students.
        aDT.AcceptChanges()
        lblSo_sv.Text = aDT.Rows.Count
        Return aDT
    End Function
    Private Function LoadDanhSach_SinhVien_DoanThe() As DataTable
        ' With no classes selected, the record table is replaced by an empty one, so the filter
        ' and the grid still have a table to read.
        If HeKhoaKhoaLop1.ID_lop_list Is Nothing Then
            mdtDSHoatDongDoanThe = New DataTable
            Return mdtDSHoatDongDoanThe
        End If

        Dim aBll As New HoatDongDoanThe_BLL
        ' CInt throws on a non-numeric semester text, and the caller's Try shows that message.
        mdtDSHoatDongDoanThe = aBll.Load_HoatDongDoanThe_List(HeKhoaKhoaLop1.ID_lop_list, CInt(cmbHoc_ky.Text), cmbNam_hoc.Text)
        Return mdtDSHoatDongDoanThe
    End Function

    Private Sub optAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll.CheckedChanged
        Dim aDv As New DataView
        aDv = grdDanhSachSinhVien.DataSource
        ' Nothing bound yet or an empty view means there is nothing to toggle.
        If aDv Is Nothing OrElse aDv.Count = 0 Then Exit Sub
        For i As Integer = 0 To aDv.Count - 1
            ' Copies the checkbox state into Chon for every row in the view; the save button reads
            ' this flag.
            aDv(i)("Chon") = optAll.Checked
        Next
        grdDanhSachSinhVien.DataSource = aDv
    End Sub

    Private Sub optAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll1.CheckedChanged
        Dim aDv As New DataView
        aDv = grdDanhSachHoatDongDoanThe.DataSource
        If aDv Is Nothing OrElse aDv.Count = 0 Then Exit Sub
        For i As Integer = 0 To aDv.Count - 1
            ' Same toggle for the record grid, whose Chon flag drives the remove button.
            aDv(i)("Chon") = optAll1.Checked
        Next
        grdDanhSachHoatDongDoanThe.DataSource = aDv
    End Sub

    Private Sub btnAdd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd1.Click
        Try
            Dim saveRow As Integer
            ' EndEdit commits a checkbox cell still being edited, so its Chon value reaches the
            ' table before the loop reads it.
            grdDanhSachSinhVien.EndEdit()
            If txtNoi_dung_hoat_dong.Text.Trim = "" Then
                Thongbao("Bạn phải nhập nội dung hoạt động", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            
            Dim aDT As New DataTable
            ' Reads the view's underlying table, so every row is visited whatever sort or filter
            ' the view has.
            aDT = grdDanhSachSinhVien.DataSource.Table

            If aDT.Rows.Count <= 0 Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            Dim aBll As New HoatDongDoanThe_BLL
            For saveRow = aDT.Rows.Count - 1 To 0 Step -1
                If CBool(aDT.Rows(saveRow).Item("Chon")) = True Then
                    Dim aEntity As New HoatDongDoanThe
                    aEntity.ID_sv = CInt(aDT.Rows(saveRow).Item("ID_sv"))
                    aEntity.Hoc_ky = CInt(cmbHoc_ky.Text)
                    aEntity.Nam_hoc = cmbNam_hoc.Text
                    aEntity.Noi_dung_hoat_dong = txtNoi_dung_hoat_dong.Text.Trim
                    ' Keeps one record per student, semester and year: an existing record has its
                    ' content overwritten, otherwise a new one is inserted.
                    If aBll.HoatDongDoanThe_CheckExits(aEntity.ID_sv, aEntity.Hoc_ky, aEntity.Nam_hoc) = True Then
                        aBll.Update_HoatDongDoanThe(aEntity)
                    Else
                        aBll.Insert_HoatDongDoanThe(aEntity)
                    End If
                End If
            Next
            ' Re-running the search moves the saved students out of the student grid and into the
            ' record grid.
            cmdSeach_Click(sender, e)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnReMove1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReMove1.Click
        Try
            Dim savedRow As Integer
            Me.Cursor = Cursors.WaitCursor
            grdDanhSachHoatDongDoanThe.EndEdit()
            savedRow = 0
            Dim aDv As DataView = CType(grdDanhSachHoatDongDoanThe.DataSource, DataView)
            If aDv.Count <= 0 Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            
            ' Deletion runs only after a Yes answer, and savedRow counts the deleted records for
            ' the result message.
            If Thongbao("Chắc chắn bạn muốn xóa không?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                For i As Integer = aDv.Table.Rows.Count - 1 To 0 Step -1
                    If CBool(aDv(i)("Chon")) = True Then
                        Dim aBll As New HoatDongDoanThe_BLL
                        ' Records are deleted by their own ID_hoat_dong_doan_the key, not by
                        ' student ID.
                        aBll.Delete_HoatDongDoanThe(CInt(aDv(i)("ID_hoat_dong_doan_the")))
                        savedRow += 1
                    End If
                Next
                If savedRow > 0 Then
                    Thongbao("Đã xóa " + savedRow.ToString + " sinh viên thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    cmdSeach_Click(sender, e)
                Else
                    Thongbao("Không có sinh viên nào được xóa, bạn hãy chọn sinh viên để xóa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
            ' Runs after the dialog whether or not the user confirmed, refreshing both grids.
            cmdSeach_Click(sender, e)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSeach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSeach.Click
        Try
            ' Without a class selection nothing is reloaded, and both grids keep their previous
            ' contents.
            If Not HeKhoaKhoaLop1.ID_lop_list Is Nothing Then
                Dim aDv As New DataView
                mID_lops = HeKhoaKhoaLop1.ID_lop_list
                ' Records must be loaded before students because LoadDanhSach_SinhVien filters
                ' against mdtDSHoatDongDoanThe.
                aDv = LoadDanhSach_SinhVien_DoanThe.DefaultView
                grdDanhSachHoatDongDoanThe.DataSource = aDv
                Me.lblSo_sv_doanthe.Text = aDv.Count

                Dim aSv_Bll As New DanhSachSinhVien_BLL(mID_lops, False)
                mdtSinhVien = aSv_Bll.Danh_sach_sinh_vien()
                Dim aDv1 As New DataView
                aDv1 = LoadDanhSach_SinhVien.DefaultView
                grdDanhSachSinhVien.DataSource = aDv1
                lblSo_sv.Text = aDv1.Count
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' Only checks that a source is bound, so an empty result is still exported.
            If grdDanhSachHoatDongDoanThe.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim aExpExcel As New GarviLin.UniLibrary.ExportToExcel
            aExpExcel.ExportFromDataGridViewToExcel(grdDanhSachHoatDongDoanThe, Nothing, 1, 1, "Times New Roman", 12, "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPrint_DanhSachTheoLop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint_DanhSachTheoLop.Click
        Try
            Dim aDt As New DataView
            aDt = grdDanhSachHoatDongDoanThe.DataSource
            ' The DataView bound to the record grid is the report's data, and printing is skipped
            ' when nothing is bound.
            If Not aDt Is Nothing Then
                Me.Cursor = Cursors.WaitCursor
                Dim aTitle As String = "DANH SÁCH SINH HOẠT ĐỘNG ĐOÀN THỂ"
                Dim aTitle_Trang As String = "Học kỳ: " & cmbHoc_ky.Text.Trim & " - " _
                                            & "Năm học: " & cmbNam_hoc.Text.Trim
                Dim aTitle_Phu As String = " "
                ' The page title handed to the report is the selector's Tieu_de value.
                aTitle_Trang = HeKhoaKhoaLop1.Tieu_de
                Dim aFrm As New frmReportView
                Dim aDoiTuongIn As String = "DanhsachHoatDongDoanThe"
                aFrm.ShowDialog(aDoiTuongIn, aDt, aTitle, aTitle_Trang, aTitle_Phu, "", False)

                Me.Cursor = Cursors.Default
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
