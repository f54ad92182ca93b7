' Lists reward decisions for the classes picked in HeKhoaKhoaLop1, filters them in memory, and
' lets the user add, edit, delete, print or export them. Search, and every add, edit or delete,
' reloads rows from KhenThuong_BLL into a DataView bound to the grid. Fillter_KhenThuong then
' applies a RowFilter built from the text box and the combos. Each filter change reuses the loaded
' view without another database call. Edit, delete and print read the selected record from the
' DataView at the grid's current row index.
Imports GarviLin.BLL.Business
Imports System.Drawing.Drawing2D
Imports GarviLin.UniLibrary

Public Class frmKhenThuongList

    ''' <summary>
    ''' Holds the class id list last passed to the loader; it starts as "0" and only
    ''' Search_QuyetDinh overwrites it.
    ''' </summary>
    Dim mID_lops As String = "0"
    Dim loader As Boolean = False

#Region "Form load"
    Private Sub frmKhenThuongList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Fill data to combo 
        Fill_combo()
        'Setup datagridview
        SetUpDataGridView(grdViewKhenthuong)
        SetQuyenTruyCap(Nothing, cmdAdd, cmdEdit, cmdDelete)
        'Load list of Class
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        loader = True
    End Sub
    ''' <summary>
    ''' Fills the whole form with a vertical (90 degree) gradient from gBgColor1 to gBgColor2 on
    ''' each repaint.
    ''' </summary>
    Private Sub frmKhenThuongList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim gBrush As Brush
        Dim gRec As New Rectangle(0, 0, Me.Width, Me.Height)
        gBrush = New LinearGradientBrush(gRec, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(gBrush, 0, 0, Me.Width, Me.Height)
        ' A new brush is made on every paint, so it is disposed here to release its GDI handle.
        gBrush.Dispose()
    End Sub
    Private Sub frmHoSoSinhVien_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Only the Delete key is acted on; the form itself is passed to HandleCombo_Delkey.
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
#End Region
    'Tải dữ liệu vào các combox
    Private Sub Fill_combo()
        'Add data combo Hoc_ky
        Add_Hocky(cmbHoc_ky)
        'Add data combo Nam_hoc
        Add_Namhoc(cmbNam_hoc)
        ' Leaves both combos unselected so the filter skips semester and year until the user picks
        ' one; the SelectedIndexChanged events this raises do nothing because the grid has no data
        ' source yet.
        cmbHoc_ky.SelectedIndex = -1
        cmbNam_hoc.SelectedIndex = -1

        cmbNam_hoc.SelectedIndex = -1
        Dim dv As DataView
        Dim objDanhmucBll As New DanhMuc_BLL
        'Add data combo ID_loai_kt
        dv = objDanhmucBll.DanhMuc_Load("svLoaiKhenThuong", "ID_loai_kt", "Loai_khen_thuong").DefaultView
        Fillcombo(cmbID_loai_kt, dv)

        dv = objDanhmucBll.DanhMuc_Load("svCapKhenThuongKyLuat", "ID_cap", "Ten_cap").DefaultView
        Fillcombo(cmbID_cap_kt, dv)
    End Sub

    'Tìm kiếm quyết định theo lớp
    Private Sub Search_QuyetDinh()
        Try
            ' A training system must be chosen first; otherwise a message is shown and the grid
            ' keeps its current rows.
            If HeKhoaKhoaLop1.ID_he > 0 Then
                mID_lops = HeKhoaKhoaLop1.ID_lop_list
                Dim objBll As New KhenThuong_BLL
                ' Loads every decision row for the class list unfiltered; all narrowing happens
                ' afterwards on the DataView.
                Dim dv As DataView = objBll.Load_KhenThuong_List(mID_lops).DefaultView
                grdViewKhenthuong.DataSource = dv
                ' Reapplies the current criteria so a reload after add, edit or delete keeps what
                ' the user had filtered.
                Fillter_KhenThuong()
            Else
                Thongbao("Bạn phải chọn hệ đào tạo !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    'Hiển thị kết quả theo bộ lọc
    Private Sub Fillter_KhenThuong()
        ' Before the first search the grid has no source, so filter changes are ignored.
        If Not grdViewKhenthuong.DataSource Is Nothing Then
            Dim dv As DataView = grdViewKhenthuong.DataSource
            ' Starting from "1=1" lets every criterion be appended with " AND "; with no criteria
            ' all loaded rows show.
            Dim filter As String = "1=1"
            'Nếu nhập mã hoặc tên sinh viên
            If txtMaSV_Hoten.Text <> "" Then
                ' Doubling quotes keeps names such as O'Neil valid as 'O''Neil'; the row matches
                ' an exact student code or any name containing the text, e.g. "An" gives Ho_ten
                ' like '%An%'.
                filter &= " AND (Ma_sv='" & txtMaSV_Hoten.Text.Replace("'", "''") & "' OR Ho_ten like '%" & txtMaSV_Hoten.Text.Replace("'", "''") & "%')"
            End If
            'Nếu chọn hoc_ky
            If cmbHoc_ky.Text <> "" Then
                ' Semester is inserted unquoted as a number; non-numeric text makes RowFilter
                ' throw, which the calling handler catches and shows.
                filter &= " AND Hoc_ky=" & cmbHoc_ky.Text
            End If
            'Nếu chọn nam_hoc
            If cmbNam_hoc.Text <> "" Then
                ' Academic year is compared as a quoted string.
                filter &= " AND Nam_hoc='" & cmbNam_hoc.Text & "'"
            End If
            'Nếu chọn Loai_kt
            If cmbID_loai_kt.SelectedIndex >= 0 Then
                filter &= " AND ID_loai_kt=" & cmbID_loai_kt.SelectedValue.ToString
            End If
            'Nếu chọn Cap_kt
            If cmbID_cap_kt.SelectedIndex >= 0 Then
                filter &= " AND ID_cap=" & cmbID_cap_kt.SelectedValue.ToString
            End If

            dv.RowFilter = filter
            ' Count reflects only the rows passing the filter, so the total tracks every criterion
            ' change.
            txtSo_sv.Text = dv.Count
        End If
    End Sub

    'Lọc kết quả tìm kiếm
    Private Sub txtMaSV_Hoten_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMaSV_Hoten.TextChanged, cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged, _
        cmbID_loai_kt.SelectedIndexChanged, cmbID_cap_kt.SelectedIndexChanged
        Try
            Fillter_KhenThuong()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            Search_QuyetDinh()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try

            ' Opens the detail form with id 0 and False, where edit passes the row id and True.
            Dim frm As New frmKhenThuong(HeKhoaKhoaLop1.ID_lop_list, 0, False)
            ' ShowDialog blocks until the detail form closes, so the reload below sees its saved
            ' changes.
            frm.ShowDialog()
            'Load lai danh sach quyet dinh
            Search_QuyetDinh()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            Dim dv As New DataView
            dv = grdViewKhenthuong.DataSource
            ' Stops when the filtered view has no rows to edit.
            If dv.Count <= 0 Then Exit Sub
            ' The grid is bound to this DataView, so the current row index addresses the same row
            ' in the filtered view.
            Dim id As Integer = dv(grdViewKhenthuong.CurrentRow.Index)("ID_khen_thuong")
            Dim frm As New frmKhenThuong(HeKhoaKhoaLop1.ID_lop_list, id, True)
            frm.ShowDialog()
            'Load lai danh sach quyet dinh
            Search_QuyetDinh()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            ' Confirmation comes first; answering No leaves everything untouched.
            If Thongbao("Bạn có muốn xóa quyết định khen thưởng không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Exit Sub
            Dim dv As New DataView
            dv = grdViewKhenthuong.DataSource
            If dv.Count <= 0 Then Exit Sub
            Dim index As Integer = grdViewKhenthuong.CurrentRow.Index
            Dim objBll As New KhenThuong_BLL
            ' The log text is built before deleting so the decision number and id are read while
            ' the row still exists.
            Dim msg As String = "Xóa quyết định khen thưởng số " & dv(index)("So_QD").ToString & _
                                     "; ID_khen_thuong=" & dv(index)("ID_khen_thuong").ToString
            'Xóa quyết định
            objBll.Delete_KhenThuong(dv(index)("ID_khen_thuong"))
            'Xóa sinh viên được khen thưởng
            objBll.Delete_KhenThuongSinhVien(dv(index)("ID_khen_thuong"))

            ' Records the deletion as a Xoa event with the decision number and id.
            SaveLog(LoaiSuKien.Xoa, msg)

            Thongbao("Bạn đã xóa quyết định khen thưởng thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            'Load lai danh sach quyet dinh
            Search_QuyetDinh()

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPrintDanhSach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintDanhSach.Click
        Try
            Dim dv As DataView = grdViewKhenthuong.DataSource
            ' The current row picks which decision gets printed.
            Dim index As Integer = grdViewKhenthuong.CurrentRow.Index
            Me.Cursor = Cursors.WaitCursor
            Dim reportName As String
            Dim title As String = "DANH SÁCH SINH VIÊN KHEN THƯỞNG"
            Dim subTitle As String = ""
            Dim note As String = " "
            ' Number and date are read before filtering because the index refers to the view as it
            ' stands now; after the RowFilter it could point at another row.
            subTitle = "Quyết định số: " & dv(index)("So_qd") & " Ngày quyết định: " & dv(index)("Ngay_qd")
            ' Restricts the view to every row sharing the selected decision's id so the report
            ' lists only that decision.
            dv.RowFilter = "ID_khen_thuong= " & dv(index)("ID_khen_thuong")
            Dim frm As New frmReportView
            reportName = "DanhsachSinhVienQuyetDinhKhenThuong"
            frm.ShowDialog(reportName, dv, title, subTitle, note, "", False)
            Me.Cursor = Cursors.Default
            ' Clearing the filter also drops the user's criteria; all loaded rows show until a
            ' filter control changes.
            dv.RowFilter = ""

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' Only a missing data source is reported; an empty filtered view is still exported.
            If grdViewKhenthuong.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim ex As New ExportToExcel
            ' Exports from the grid itself, so the output holds the rows currently visible.
            ex.ExportFromDataGridViewToExcel(Me.grdViewKhenthuong, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPrintQD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintQD.Click
        Try
            ' Prints the view as currently filtered; the subtitle takes the combo texts, which may
            ' be empty.
            Dim dv As DataView = grdViewKhenthuong.DataSource

            Me.Cursor = Cursors.WaitCursor
            Dim reportName As String
            Dim title As String = "DANH SÁCH SINH VIÊN KHEN THƯỞNG"
            Dim subTitle As String = "Học kỳ: " & cmbHoc_ky.Text & " - Năm học: " & cmbNam_hoc.Text
            Dim note As String = " "
            Dim frm As New frmReportView
            reportName = "DanhsachSinhVienQuyetDinhKhenThuong"
            frm.ShowDialog(reportName, dv, title, subTitle, note, "", False)
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Closes the form without further checks.
        Me.Close()
    End Sub

End Class
