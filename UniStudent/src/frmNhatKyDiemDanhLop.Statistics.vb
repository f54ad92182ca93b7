' Handles the buttons and the checkbox on the class attendance log form. Saving writes every row
' of the grid back through the business layer and then reloads the grid. Each statistics button
' passes the grid's current DataView to one named report in a modal report dialog. A master
' checkbox toggles the Chon column on all rows. All of these handlers read the grid's DataSource
' as a DataView, so they need the grid to be bound to one. Each handler catches its own errors and
' shows them through Thongbao.
Imports GarviLin.Entity.Entity
Imports GarviLin.BLL.Business
Partial Public Class frmNhatKyDiemDanhLop
    Inherits System.Windows.Forms.Form

#Region "Phương thức liên quan đến việc nhưng sự kiện của form"
    ''' <summary>
    ''' Saves every row reachable through the grid's view, not only rows marked in Chon. Each row
    ''' becomes one NhatKyDiemDanhLop entity and one update call.
    ''' </summary>
    Private Sub cmdLuuTheoDanhSach_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLuuTheoDanhSach.Click
        Try
            ' Commits the cell still being edited, so that its new value is in the DataView before
            ' the rows are read. Without this the last edit would be lost.
            grdNhatKyDiemDanhLop.EndEdit()
            Dim dvDiemDanhLop As System.Data.DataView = CType(grdNhatKyDiemDanhLop.DataSource, System.Data.DataView)
            Dim objNhatKyDiemDanhLop_BLL As New NhatKyDiemDanhLop_BLL
            ' Goes through the view's Count, so rows hidden by a filter or sort on the view are
            ' left out. If any row fails to convert, control jumps to Catch. Rows before it are
            ' already updated and rows after it are not.
            For i As Integer = 0 To dvDiemDanhLop.Count - 1
                Dim objNhatKyDiemDanhLop As New NhatKyDiemDanhLop()
                ' Each cell is turned into a string and then converted with CInt, CDate or CBool.
                ' A DBNull cell becomes an empty string, and these conversions reject it, which
                ' stops the save at that row.
                objNhatKyDiemDanhLop.ID_nhat_ky_diem_danh = CInt(dvDiemDanhLop(i)("ID_nhat_ky_diem_danh").ToString())
                objNhatKyDiemDanhLop.Hoc_ky = CInt(dvDiemDanhLop(i)("Hoc_ky").ToString())
                objNhatKyDiemDanhLop.Nam_hoc = dvDiemDanhLop(i)("Nam_hoc").ToString()
                objNhatKyDiemDanhLop.ID_lop = CInt(dvDiemDanhLop(i)("ID_lop").ToString())
                objNhatKyDiemDanhLop.ID_mon = CInt(dvDiemDanhLop(i)("ID_mon").ToString())
                objNhatKyDiemDanhLop.ID_cb = CInt(dvDiemDanhLop(i)("ID_cb").ToString())
                objNhatKyDiemDanhLop.Ngay_diem_danh = CDate(dvDiemDanhLop(i)("Ngay_diem_danh").ToString())
                ' DayOfWeek counts from Sunday = 0, so adding 1 stores Sunday as 1 and Saturday as
                ' 7. A Monday date, for example, gives 1 + 1 = 2. The date text is parsed again
                ' with the current culture.
                objNhatKyDiemDanhLop.Thu_diem_danh = CType(dvDiemDanhLop(i)("Ngay_diem_danh").ToString(), DateTime).DayOfWeek + 1
                objNhatKyDiemDanhLop.Ca_hoc = dvDiemDanhLop(i)("Ca_hoc").ToString()
                objNhatKyDiemDanhLop.Phong_hoc = dvDiemDanhLop(i)("Phong_hoc").ToString()
                objNhatKyDiemDanhLop.Nhom_thu = CInt(dvDiemDanhLop(i)("Nhom_thu").ToString())
                objNhatKyDiemDanhLop.Ten_lop_ghep = dvDiemDanhLop(i)("Ten_lop_ghep").ToString()
                objNhatKyDiemDanhLop.Lop_ghep = CBool(dvDiemDanhLop(i)("Lop_ghep").ToString())
                objNhatKyDiemDanhLop.Si_so_lop = CInt(dvDiemDanhLop(i)("Si_so_lop").ToString())
                objNhatKyDiemDanhLop.Si_so_di_hoc = CInt(dvDiemDanhLop(i)("Si_so_di_hoc").ToString())
                objNhatKyDiemDanhLop.Si_so_lop_dd = CInt(dvDiemDanhLop(i)("Si_so_lop_dd").ToString())
                objNhatKyDiemDanhLop.Si_so_di_hoc_dd = CInt(dvDiemDanhLop(i)("Si_so_di_hoc_dd").ToString())
                objNhatKyDiemDanhLop.Tong_so_tiet = CInt(dvDiemDanhLop(i)("Tong_so_tiet").ToString())
                objNhatKyDiemDanhLop.So_tiet_day = CInt(dvDiemDanhLop(i)("So_tiet_day").ToString())
                objNhatKyDiemDanhLop.So_phut_that_thoat = CInt(dvDiemDanhLop(i)("So_phut_that_thoat").ToString())
                objNhatKyDiemDanhLop.Khong_ghi_hinh = CBool(dvDiemDanhLop(i)("Khong_ghi_hinh").ToString())
                objNhatKyDiemDanhLop.Khong_thoat_lop = CBool(dvDiemDanhLop(i)("Khong_thoat_lop").ToString())
                objNhatKyDiemDanhLop.Nghi_hoc = CBool(dvDiemDanhLop(i)("Nghi_hoc").ToString())
                objNhatKyDiemDanhLop.Hoc_bu = CBool(dvDiemDanhLop(i)("Hoc_bu").ToString())
                objNhatKyDiemDanhLop.Khong_bat_cam = CBool(dvDiemDanhLop(i)("Khong_bat_cam").ToString())
                objNhatKyDiemDanhLop.Ghi_chu = dvDiemDanhLop(i)("Ghi_chu").ToString()
                ' The create fields and the modify fields both get the current user and time on
                ' every save.
                objNhatKyDiemDanhLop.CreateUserName = gobjUser.UserName
                objNhatKyDiemDanhLop.CreateDate = Date.Now
                objNhatKyDiemDanhLop.ModifyUserName = gobjUser.UserName
                objNhatKyDiemDanhLop.ModifyDate = Date.Now
                ' The record's own ID is passed separately as the key of the row to update.
                objNhatKyDiemDanhLop_BLL.Update_NhatKyDiemDanhLop(objNhatKyDiemDanhLop, objNhatKyDiemDanhLop.ID_nhat_ky_diem_danh)
            Next
            Thongbao("Cập nhật thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' Reuses the school-year selection handler to reload the grid, so the user sees the
            ' stored values after saving.
            cmbNam_hoc_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            ' Shows the raw exception text to the user.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Shows the attendance-rate-by-lecturer report. The report handlers below follow the same
    ''' pattern and differ only in title and report name.
    ''' </summary>
    Private Sub cmdThongKeTyLeTheoGianVien_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdThongKeTyLeTheoGianVien.Click
        Try
            Dim dvTKB As New DataView
            dvTKB = CType(grdNhatKyDiemDanhLop.DataSource, DataView)
            ' An empty view ends the handler silently, so no empty report is opened.
            If dvTKB.Count = 0 Then
                Exit Sub
            End If
            Cursor = Cursors.WaitCursor
            Dim Title As String = "THỐNG KÊ TỶ LỆ ĐI HỌC THEO GIẢNG VIÊN"
            Dim Area As String = ""
            Dim CustomerName As String = ""
            ' The report header text comes from the Tieu_de of the HeKhoaKhoaLop1 selector.
            Area = HeKhoaKhoaLop1.Tieu_de
            Dim frm As New frmReportView
            Dim ReportName As String = "BaoCaoThongKeSoLieuDiHocTheoGiangVien"
            ' Passes the live view, with its filter, to the report. ShowDialog is modal, so the
            ' cursor is reset only after the dialog closes.
            frm.ShowDialog(ReportName, dvTKB, Title, Area, CustomerName, "", False)
            Cursor = Cursors.Default
        Catch ex As Exception
            ' Restores the cursor here too, so a failure does not leave the wait cursor showing.
            Cursor = Cursors.Default
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the Chon column of every row in the view to the checkbox state. Rows hidden by the
    ''' view's filter are not changed.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim dv As New DataView
            dv = CType(grdNhatKyDiemDanhLop.DataSource, DataView)
            If dv.Count > 0 Then
                For i As Integer = 0 To dv.Count - 1
                    dv(i)("Chon") = Me.chkAll.Checked
                Next
                ' Assigns the same view back to the grid, so the grid shows the changed values.
                grdNhatKyDiemDanhLop.DataSource = dv
            End If
        Catch ex As Exception
            ' Shows a fixed message instead of the exception text, so the cause of the error is
            ' not shown.
            Thongbao("Có lỗi bạn hãy liên hệ nhà cung cấp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Shows the teaching-hours summary report built from the grid's current view.
    ''' </summary>
    Private Sub cmdThongKeGioGiangGiaoVien_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdThongKeGioGiangGiaoVien.Click
        Try
            Dim dvTKB As New DataView
            dvTKB = CType(grdNhatKyDiemDanhLop.DataSource, DataView)
            If dvTKB.Count = 0 Then
                Exit Sub
            End If
            Cursor = Cursors.WaitCursor
            Dim Title As String = "BÁO CÁO TỔNG HỢP GIỜ GIẢNG"
            Dim Area As String = ""
            Dim CustomerName As String = ""
            Area = HeKhoaKhoaLop1.Tieu_de
            Dim frm As New frmReportView
            Dim ReportName As String = "BaoCaoThongKeTongHopGioGiangDiemDanh"
            frm.ShowDialog(ReportName, dvTKB, Title, Area, CustomerName, "", False)
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Shows the lost-teaching-time report per class, using the same empty check and cursor
    ''' handling.
    ''' </summary>
    Private Sub cmdBaoCaoThatThoatGioTheoLop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBaoCaoThatThoatGioTheoLop.Click
        Try
            Dim dvTKB As New DataView
            dvTKB = CType(grdNhatKyDiemDanhLop.DataSource, DataView)
            If dvTKB.Count = 0 Then
                Exit Sub
            End If
            Cursor = Cursors.WaitCursor
            Dim Title As String = "THỐNG KÊ THẤT THOÁT GIỜ GIẢNG THEO LỚP"
            Dim Area As String = ""
            Dim CustomerName As String = ""
            Area = HeKhoaKhoaLop1.Tieu_de
            Dim frm As New frmReportView
            Dim ReportName As String = "BaoCaoThongKeSoLieuThatThoatGioGiangTheoLop"
            frm.ShowDialog(ReportName, dvTKB, Title, Area, CustomerName, "", False)
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Shows the attendance-rate report per course from the grid's current view.
    ''' </summary>
    Private Sub cmdThongKeDiHocTheoKhoaHoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdThongKeDiHocTheoKhoaHoc.Click
        Try
            Dim dvTKB As New DataView
            dvTKB = CType(grdNhatKyDiemDanhLop.DataSource, DataView)
            If dvTKB.Count = 0 Then
                Exit Sub
            End If
            Cursor = Cursors.WaitCursor
            Dim Title As String = "THỐNG KÊ TỶ LỆ ĐI HỌC THEO KHÓA HỌC"
            Dim Area As String = ""
            Dim CustomerName As String = ""
            Area = HeKhoaKhoaLop1.Tieu_de
            Dim frm As New frmReportView
            Dim ReportName As String = "BaoCaoThongKeSoLieuDiHocTheoKhoaHoc"
            frm.ShowDialog(ReportName, dvTKB, Title, Area, CustomerName, "", False)
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the summary form as a modal dialog and passes it none of this form's data.
    ''' </summary>
    Private Sub cmdTongHop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTongHop.Click
        Try
            Dim frm As New frmNhatKyDiemDanhTongHopCongGV
            frm.ShowDialog()

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

End Class
