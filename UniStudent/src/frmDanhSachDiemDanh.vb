' A Windows form that lists attendance totals per student for the classes chosen in HeKhoaKhoaLop1
' within an optional date range, and shows the per-session detail of whichever student is
' selected. Search queries DiemDanhChiChiet_BLL for the summary, binds its DataView to
' grdDanhSachTongHop, then narrows it in memory with a RowFilter. Moving in the summary grid
' reloads grdDanhSachChiTiet for that row's ID_sv. The mLoader flag blocks this until Load has
' finished. Either grid can be printed, and the summary can be exported to Excel.
Imports GarviLin.BLL.Business
Imports System.Drawing.Drawing2D
Public Class frmDanhSachDiemDanh
    ''' <summary>
    ''' Stays False until the last step of Load, so events raised by grdDanhSachTongHop during setup
    ''' do not trigger detail loading in the handler below.
    ''' </summary>
    Dim mLoader As Boolean = False
    
    Private Sub frmDoiTuongTroCap_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim brush As Brush
        ' An angle of 90 degrees gives a vertical gradient from gBgColor1 at the top to gBgColor2
        ' at the bottom. The brush is disposed after each paint because a new one is made every
        ' time.
        brush = New LinearGradientBrush(rect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()
    End Sub
    Private Sub frmDoiTuongTroCap_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objBUS As New DanhMuc_BLL()
        Dim dt As New DataTable
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        SetUpDataGridView(grdDanhSachTongHop)
        SetUpDataGridView(grdDanhSachChiTiet)
        ThietLapHienThiBaoCao(cmdPrint, Nothing)
        ' Set last, so detail loading only starts once both grids have been set up.
        mLoader = True
    End Sub
    Private Sub frmDoiTuongTroCap_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
#Region "Function"
    ''' <summary>
    ''' An unchecked date picker widens that side of the range to 1 January 1900 or 1 January 9999,
    ''' leaving it open. Both strings give the same date in either month/day or day/month culture
    ''' order.
    ''' </summary>
    Private Sub LoadDanhSach_TongHop()
        Dim objBUS As New DiemDanhChiChiet_BLL()
        Dim Tu_ngay, Den_ngay As Date
        If dtpTu_ngay.Checked = True Then
            Tu_ngay = dtpTu_ngay.Value
        Else
            Tu_ngay = CDate("1/1/1900")
        End If
        If dtpDen_ngay.Checked = True Then
            Den_ngay = dtpDen_ngay.Value
        Else
            Den_ngay = CDate("1/1/9999")
        End If
        Dim dv As DataView = objBUS.Load_DiemDanh_TongHop_List(HeKhoaKhoaLop1.ID_lop_list, Tu_ngay, Den_ngay).DefaultView
        ' This count covers the unfiltered view. Fillter_SinhVien updates it after filtering.
        txtSo_sv.Text = CStr(dv.Count)
        grdDanhSachTongHop.DataSource = dv
    End Sub
    ''' <summary>
    ''' Uses the same date-range rule as the summary. It receives ID_sv 0 when the summary grid has
    ''' no current row.
    ''' </summary>
    Private Sub LoadDanhSach_ChiTiet(ByVal ID_sv As Integer)
        Dim objBUS As New DiemDanhChiChiet_BLL()
        Dim Tu_ngay, Den_ngay As Date
        If dtpTu_ngay.Checked = True Then
            Tu_ngay = dtpTu_ngay.Value
        Else
            Tu_ngay = CDate("1/1/1900")
        End If
        If dtpDen_ngay.Checked = True Then
            Den_ngay = dtpDen_ngay.Value
        Else
            Den_ngay = CDate("1/1/9999")
        End If
        Dim dv As DataView = objBUS.Load_DiemDanh_ChiTiet_List(ID_sv, Tu_ngay, Den_ngay).DefaultView
        grdDanhSachChiTiet.DataSource = dv
    End Sub

    ''' <summary>
    ''' Filters the already-bound summary view in place, with no new query. The "1=1" seed lets each
    ''' condition be appended with AND.
    ''' </summary>
    Private Sub Fillter_SinhVien()
        If Not grdDanhSachTongHop.DataSource Is Nothing Then
            Dim dv As DataView = CType(grdDanhSachTongHop.DataSource, DataView)
            Dim strFillter As String = "1=1"
            If txtMaSV_Hoten.Text <> "" Then
                ' Doubled quotes keep the text a valid string literal. Example: O'Ha* becomes
                ' O''Ha*.
                Dim strKey As String = txtMaSV_Hoten.Text.Replace("'", "''")
                ' Only the LIKE pattern escapes wildcards in brackets, so O''Ha* becomes O''Ha[*].
                ' The exact Ma_sv match uses strKey unchanged.
                Dim strLike As String = strKey.Replace("[", "[[]").Replace("*", "[*]").Replace("%", "[%]")
                strFillter = strFillter & " AND (Ma_sv='" & strKey & "' OR Ho_ten like '%" & strLike & "%')"
            End If
            If chkNghi_toan_bo.Checked = True Then
                ' Keeps only students with no periods attended, at least one period absent and no
                ' late arrivals.
                strFillter = strFillter & " And (So_tiet_di_hoc = 0 And So_tiet_vang > 0 And So_buoi_di_muon = 0)"
            End If
            dv.RowFilter = strFillter
            txtSo_sv.Text = CStr(dv.Count)
        End If
    End Sub
#End Region
#Region "events"
    ''' <summary>
    ''' Runs on data-source changes, current-cell changes and clicks. The grid is bound to this
    ''' DataView, so the current row's index addresses the same row in dv.
    ''' </summary>
    Private Sub grdViewCTDT_CellClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDanhSachTongHop.DataSourceChanged, _
        grdDanhSachTongHop.CurrentCellChanged, _
        grdDanhSachTongHop.Click
        Try
            If mLoader = True Then
                Dim dv As DataView = CType(grdDanhSachTongHop.DataSource, DataView)
                Dim keyValue As Integer
                If Not grdDanhSachTongHop.CurrentRow Is Nothing Then
                    keyValue = CInt(dv.Item(grdDanhSachTongHop.CurrentRow.Index).Item("ID_sv"))
                Else
                    keyValue = 0
                End If
                LoadDanhSach_ChiTiet(keyValue)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Filters on every keystroke. Before the first search DataSource is Nothing, so nothing
    ''' happens.
    ''' </summary>
    Private Sub txtMaSV_Hoten_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMaSV_Hoten.TextChanged
        Try
            Call Fillter_SinhVien()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdSeach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSeach.Click
        Try
            ' The fresh DefaultView has no RowFilter, so the search box and checkbox filter is
            ' applied again right after reloading.
            Call LoadDanhSach_TongHop()
            Call Fillter_SinhVien()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdExportExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' Export needs a prior search. Otherwise the user gets a notice and nothing is
            ' written.
            If grdDanhSachTongHop.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim clsExcel As New GarviLin.UniLibrary.ExportToExcel
            Call clsExcel.ExportFromDataGridViewToExcel(grdDanhSachTongHop, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Prints the summary view as currently filtered. The heading comes from
    ''' HeKhoaKhoaLop1.Tieu_de. If no search has run, dv is Nothing and the click does nothing.
    ''' </summary>
    Private Sub cmdPrint_DanhSachTheoLop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DanhSachTongHop.Click
        Try
            Dim dv As New DataView
            dv = CType(grdDanhSachTongHop.DataSource, DataView)
            If Not dv Is Nothing Then
                Me.Cursor = Cursors.WaitCursor
                Dim namBC As String = "DANH SÁCH TỔNG HỢP SINH VIÊN ĐIỂM DANH"
                Dim tieude As String = ""
                Dim tennguoitao As String = " "
                tieude = HeKhoaKhoaLop1.Tieu_de
                Dim frm As New frmReportView()
                Dim ReportName As String = "DanhsachSinhVienTongHopDiemDanh"
                frm.ShowDialog(ReportName, dv, namBC, tieude, tennguoitao, "", False)
                ' The cursor is restored here and also in the Catch block, so a report failure
                ' does not leave the wait cursor showing.
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Prints whatever detail rows are currently bound, under the same heading rules as the summary
    ''' report.
    ''' </summary>
    Private Sub cmdPrint_DanhSachChiTietSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DanhSachChiTietSV.Click
        Try
            Dim dv As New DataView
            dv = CType(grdDanhSachChiTiet.DataSource, DataView)
            If Not dv Is Nothing Then
                Me.Cursor = Cursors.WaitCursor
                Dim namBC As String = "DANH SÁCH CHI TIẾT SINH VIÊN ĐIỂM DANH"
                Dim tieude As String = ""
                Dim tennguoitao As String = " "
                tieude = HeKhoaKhoaLop1.Tieu_de
                Dim frm As New frmReportView()
                Dim ReportName As String = "DanhsachSinhVienChiTietDiemDanh"
                frm.ShowDialog(ReportName, dv, namBC, tieude, tennguoitao, "", False)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
