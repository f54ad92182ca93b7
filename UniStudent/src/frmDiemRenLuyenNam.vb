' Builds a yearly conduct score list for the classes picked in HeKhoaKhoaLop1 and the school year
' in cmbNam_hoc, shows it in grdDanhSachSinhVien, and prints or exports it. cmdTongHop_Click
' fetches the student list and has DiemRenLuyenTongHop add the yearly conduct totals. When
' chkHienThi is ticked, it also merges in academic results through Load_diem_ht. It then binds a
' sorted DataView to the grid and rebuilds the grid's columns. The grid's DataSource is the state
' the report and export handlers read, so they have nothing to work on until cmdTongHop_Click has
' run. cmbLoai_diem chooses the academic score scale that is loaded, the columns that are shown
' and the layout of the classification report.
Option Explicit On
Imports GarviLin.BLL
Imports GarviLin.Entity
Imports System.Data

Public Class frmDiemRenLuyenNam
    Private mdtDanhSachSinhVien As New DataTable
    ''' <summary>
    ''' Business object whose get_TongHopPhanLoaiKetQuaDiem and PhanLoaiRenLuyen_TongHop feed the
    ''' classification text and table used by the report handlers.
    ''' </summary>
    Dim cls As New Business.DiemRenLuyen_BLL
    ''' <summary>
    ''' Supplies the yearly academic score tables that Load_diem_ht merges into the conduct table.
    ''' </summary>
    Private clsDiemCore As New GarviLin.MarkCore.Business.DiemTongHop

    ''' <summary>
    ''' Rebuilds the grid's columns for the combined conduct and academic view; each
    ''' DataPropertyName must match a column of the merged table bound in cmdTongHop_Click.
    ''' </summary>
    Private Sub FormatDataView_HocTap()
        Try
            Dim col As DataGridViewTextBoxColumn

            ' Leave the current cell first: Mono's grid leaves it while clearing the columns and then reads a row it no longer has.
            grdDanhSachSinhVien.CurrentCell = Nothing
            grdDanhSachSinhVien.Columns.Clear()

            '1
            col = New DataGridViewTextBoxColumn
            With col
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                ' Only the four identity columns (Ma_sv, Ho_ten, Ten_lop, Ngay_sinh) are set
                ' ReadOnly; the score columns keep the grid's default.
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(col)

            '2
            col = New DataGridViewTextBoxColumn
            With col
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 200
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(col)

            '3
            col = New DataGridViewTextBoxColumn
            With col
                .Name = "Ten_lop"
                .DataPropertyName = "Ten_lop"
                .HeaderText = "Tên lớp"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(col)

            '4
            col = New DataGridViewTextBoxColumn
            With col
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 90
                ' The dd/MM/yyyy format applies only when the bound value is a date; a value
                ' stored as text is shown unchanged.
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(col)

            'Môn lần thi
            col = New DataGridViewTextBoxColumn
            With col
                .Name = "So_mon_thi_lai"
                .DataPropertyName = "So_mon_thi_lai"
                .HeaderText = "Số môn thi lại"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            grdDanhSachSinhVien.Columns.Add(col)

            '6
            If cmbLoai_diem.SelectedIndex <> 1 Then
                col = New DataGridViewTextBoxColumn
                With col
                    ' If the bound table has no column with this name, the column stays unbound
                    ' and its cells show the empty NullValue.
                    .Name = "TBCHT10"
                    .DataPropertyName = "TBCHT10"
                    .HeaderText = "TBCHT"
                    .Width = 100
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                End With
                grdDanhSachSinhVien.Columns.Add(col)

                col = New DataGridViewTextBoxColumn
                With col
                    .Name = "Xep_loai10"
                    .DataPropertyName = "Xep_loai10"
                    .HeaderText = "Xếp loại HT"
                    .Width = 100
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                End With
                grdDanhSachSinhVien.Columns.Add(col)
            Else
                col = New DataGridViewTextBoxColumn
                With col
                    .Name = "TBCHT4"
                    .DataPropertyName = "TBCHT4"
                    .HeaderText = "TBCHT"
                    .Width = 100
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                End With
                grdDanhSachSinhVien.Columns.Add(col)

                col = New DataGridViewTextBoxColumn
                With col
                    .Name = "Xep_loai4"
                    .DataPropertyName = "Xep_loai4"
                    .HeaderText = "Xếp loại HT"
                    .Width = 100
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                End With
                grdDanhSachSinhVien.Columns.Add(col)
            End If

            '7
            col = New DataGridViewTextBoxColumn
            With col
                .Name = "Tong_diem_ky1"
                .DataPropertyName = "Tong_diem_ky1"
                .HeaderText = "Kỳ 1"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            grdDanhSachSinhVien.Columns.Add(col)

            '8
            col = New DataGridViewTextBoxColumn
            With col
                .Name = "Tong_diem_ky2"
                .DataPropertyName = "Tong_diem_ky2"
                .HeaderText = "Kỳ 2"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            grdDanhSachSinhVien.Columns.Add(col)

            '9
            col = New DataGridViewTextBoxColumn
            With col
                .Name = "Tong_diem_rl"
                .DataPropertyName = "Tong_diem_rl"
                .HeaderText = "Tổng điểm"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            grdDanhSachSinhVien.Columns.Add(col)

            '10
            col = New DataGridViewTextBoxColumn
            With col
                .Name = "Xep_loai"
                .DataPropertyName = "Xep_loai"
                .HeaderText = "Xếp loại"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            grdDanhSachSinhVien.Columns.Add(col)

            'Kỷ luật
            col = New DataGridViewTextBoxColumn
            With col
                .Name = "Ky_luat"
                .DataPropertyName = "Ky_luat"
                .HeaderText = "Kỷ luật"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            grdDanhSachSinhVien.Columns.Add(col)

            col = New DataGridViewTextBoxColumn
            With col
                .Name = "Ghi_chu"
                .DataPropertyName = "Ghi_chu"
                .HeaderText = "Ghi chú"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            grdDanhSachSinhVien.Columns.Add(col)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Column layout for the conduct-only view. Unlike FormatDataView_HocTap, it has no
    ''' retake-count, academic or Ghi_chu columns, puts Ngay_sinh before Ten_lop and makes Ky_luat
    ''' wider.
    ''' </summary>
    Private Sub FormatDataView()
        Try
            Dim col As DataGridViewTextBoxColumn
            ' Leave the current cell first: Mono's grid leaves it while clearing the columns and then reads a row it no longer has.
            grdDanhSachSinhVien.CurrentCell = Nothing
            grdDanhSachSinhVien.Columns.Clear()

            '1
            col = New DataGridViewTextBoxColumn
            With col
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(col)

            '2
            col = New DataGridViewTextBoxColumn
            With col
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 200
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(col)

            '3
            col = New DataGridViewTextBoxColumn
            With col
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 90
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(col)

            '4
            col = New DataGridViewTextBoxColumn
            With col
                .Name = "Ten_lop"
                .DataPropertyName = "Ten_lop"
                .HeaderText = "Tên lớp"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(col)

            '7
            col = New DataGridViewTextBoxColumn
            With col
                .Name = "Tong_diem_ky1"
                .DataPropertyName = "Tong_diem_ky1"
                .HeaderText = "Kỳ 1"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            grdDanhSachSinhVien.Columns.Add(col)

            '8
            col = New DataGridViewTextBoxColumn
            With col
                .Name = "Tong_diem_ky2"
                .DataPropertyName = "Tong_diem_ky2"
                .HeaderText = "Kỳ 2"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            grdDanhSachSinhVien.Columns.Add(col)

            '9
            col = New DataGridViewTextBoxColumn
            With col
                .Name = "Tong_diem_rl"
                .DataPropertyName = "Tong_diem_rl"
                .HeaderText = "Tổng điểm"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            grdDanhSachSinhVien.Columns.Add(col)

            '10
            col = New DataGridViewTextBoxColumn
            With col
                .Name = "Xep_loai"
                .DataPropertyName = "Xep_loai"
                .HeaderText = "Xếp loại RL"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            grdDanhSachSinhVien.Columns.Add(col)

            '10
            col = New DataGridViewTextBoxColumn
            With col
                .Name = "Ky_luat"
                .DataPropertyName = "Ky_luat"
                .HeaderText = "Kỷ luật"
                .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            grdDanhSachSinhVien.Columns.Add(col)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Adds academic result columns to dtRen_luyen and fills them for each student by matching
    ''' ID_sv in the score table. dtRen_luyen is changed in place and the same instance is returned.
    ''' </summary>
    Private Function Load_diem_ht(ByVal dtRen_luyen As DataTable, ByVal Hien_thi_loai_diem As Integer) As DataTable
        Dim dt_diem_ht As New DataTable
        Try
            Dim i As Integer
            ' Lan_thi index 0 loads through the scholarship-review query; every other index uses
            ' Load_DiemTongHopNamHoc with an extra True argument. Both receive the same year,
            ' class and score-type values.
            If cmbLan_thi.SelectedIndex = 0 Then
                dt_diem_ht = clsDiemCore.Load_DiemTongHopNamHoc_XetHocBong(cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop, Hien_thi_loai_diem, False, False, False, False)
            Else
                dt_diem_ht = clsDiemCore.Load_DiemTongHopNamHoc(cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop, Hien_thi_loai_diem, False, False, False, False, True)
            End If

            ' Columns already in dtRen_luyen are not added again, so a column name present in both
            ' tables is kept once and later overwritten with the score table's value.
            For i = 0 To dt_diem_ht.Columns.Count - 1
                If dtRen_luyen.Columns.Contains(dt_diem_ht.Columns(i).ColumnName) = False Then
                    ' Columns.Add with only a name creates a String column, so copied numbers and
                    ' dates are stored as text here.
                    dtRen_luyen.Columns.Add(dt_diem_ht.Columns(i).ColumnName)
                End If
            Next
            For Each R As DataRow In dtRen_luyen.Rows
                ' Filters the score table on the current student, for example R("ID_sv") = 17
                ' gives the filter ID_sv=17.
                dt_diem_ht.DefaultView.RowFilter = "ID_sv=" & R("ID_sv")
                ' Students with no academic row are left with DBNull in every added column.
                If dt_diem_ht.DefaultView.Count > 0 Then
                    For e As Integer = 0 To dt_diem_ht.Columns.Count - 1
                        ' Only the first matching row is used, and every score-table column is
                        ' copied, including ID_sv itself.
                        R(dt_diem_ht.Columns(e).ColumnName) = dt_diem_ht.DefaultView.Item(0).Item(dt_diem_ht.Columns(e).ColumnName)
                    Next
                End If
            Next

            Return dtRen_luyen
        Catch ex As Exception
            ' Rethrows to the caller, whose Catch in cmdTongHop_Click shows the message.
            Throw ex
        End Try
    End Function
#Region "Vẽ background"
    ''' <summary>
    ''' Fills the year combo and the faculty and class selector, applies the shared grid setup and
    ''' prepares cmdPrint before the user can run a summary.
    ''' </summary>
    Private Sub frmDiemRenLuyenNam_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Add_Namhoc(cmbNam_hoc)

        HeKhoaKhoaLop1.Load_HeKhoaKhoa()

        SetUpDataGridView(grdDanhSachSinhVien)
        ThietLapHienThiBaoCao(cmdPrint, Nothing)
    End Sub
    ''' <summary>
    ''' Paints a gradient over the whole form, running from gBgColor1 to gBgColor2.
    ''' </summary>
    Private Sub frmDiemRenLuyenNam_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim myRect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 degrees makes the gradient run from top to bottom.
        Dim myBrush As New Drawing2D.LinearGradientBrush(myRect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(myBrush, 0, 0, Me.Width, Me.Height)
        ' The brush holds a GDI+ resource, so it is released on each paint instead of being left
        ' for the garbage collector.
        myBrush.Dispose()
    End Sub
#End Region

    ''' <summary>
    ''' On Delete, the key is first passed to HeKhoaKhoaLop1 and then to HandleCombo_Delkey for the
    ''' form's combo boxes.
    ''' </summary>
    Private Sub frmDanhHieuThiDuaTapThe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HeKhoaKhoaLop1.HeKhoaKhoaLop_KeyDown(sender, e)
        End If
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
    ''' <summary>
    ''' Runs the yearly summary: load students, add conduct totals, optionally merge academic
    ''' results, then bind and format the grid. The column layout is applied after DataSource is
    ''' set, so the columns end up as FormatDataView or FormatDataView_HocTap defines them.
    ''' </summary>
    Private Sub cmdTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTongHop.Click
        Try
            Dim objRenLuyen As New GarviLin.MarkCore.Business.DiemRenLuyenTongHop(HeKhoaKhoaLop1.ID_he, gobjUser.UserName)

            ' Loads the students of every class in HeKhoaKhoaLop1.ID_lop_list.
            Dim bll As New GarviLin.BLL.Business.DanhSachSinhVien_BLL(HeKhoaKhoaLop1.ID_lop_list, False)

            Dim vData As DataView = bll.Danh_sach_sinh_vien().DefaultView
            ' Works directly on vData.Table, so the conduct totals are added to the table that the
            ' unticked branch later binds.
            objRenLuyen.TongHopDiemRenLuyenNam(vData.Table, HeKhoaKhoaLop1.objLop, cmbNam_hoc.Text)
            ' The copy is taken after TongHopDiemRenLuyenNam runs on vData.Table, so dt_data
            ' holds the yearly conduct totals as well.
            Dim dt_data As DataTable = vData.Table.Copy

            If chkHienThi.Checked = True Then
                ' Maps the combo to the score type: SelectedIndex 1 gives 1, and index 0 or any
                ' other index gives 2. For example, index 0 loads with value 2 and the grid shows
                ' the TBCHT10 columns.
                Dim Hien_thi_loai_diem As Integer = 0
                If cmbLoai_diem.SelectedIndex = 1 Then
                    Hien_thi_loai_diem = 1
                ElseIf cmbLoai_diem.SelectedIndex = 0 Then
                    Hien_thi_loai_diem = 2
                Else
                    Hien_thi_loai_diem = 2
                End If

                ' vData now points at the merged copy, not at the original student table.
                vData = Load_diem_ht(dt_data, Hien_thi_loai_diem).DefaultView
                ' Sorting needs a Hoten_Order column in the table; without it an exception is
                ' raised and shown by the Catch below.
                vData.Sort = "Hoten_Order"
                grdDanhSachSinhVien.DataSource = vData
                FormatDataView_HocTap()
            Else
                ' In this branch the grid is bound to the original table, not to the copy in
                ' dt_data.
                vData.Sort = "Hoten_Order"
                grdDanhSachSinhVien.DataSource = vData
                FormatDataView()
            End If

            ' Shows the number of rows in the bound view; Option Strict is off, so the Integer is
            ' converted to text implicitly.
            lblSo_sv.Text = vData.Count

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Has no Handles clause, so it runs only if attached to an event elsewhere. Its body matches
    ''' cmdBangDiemRenLuyen_Click, so the two must be kept in step.
    ''' </summary>
    Private Sub cmdInBangDiemRL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If grdDanhSachSinhVien.DataSource Is Nothing Then
                Exit Sub
            End If

            Dim vData As DataView
            vData = CType(grdDanhSachSinhVien.DataSource, DataView)
            If vData.Count = 0 Then Exit Sub
            Cursor = Cursors.WaitCursor

            Dim ReportName As String = ""
            Dim ReportTitle As String = "TỔNG HỢP ĐIỂM RÈN LUYỆN NĂM"
            Dim ReportUnit As String = ""
            Dim ReportPara As String = " NĂM HỌC: " & cmbNam_hoc.Text.Trim
            Dim ReportPhanLoai As String = ""
            ReportUnit = HeKhoaKhoaLop1.Tieu_de.ToUpper
            ReportName = "TongHopDiemRenLuyenNam"

            vData = grdDanhSachSinhVien.DataSource
            ' The classification summary is worked out from the view before the text is added to
            ' the rows.
            ReportPhanLoai = cls.get_TongHopPhanLoaiKetQuaDiem(vData)
            ' Reads .table by late binding on the Object-typed DataSource; this gives the grid's
            ' own table, not a copy.
            Dim dt As DataTable = grdDanhSachSinhVien.DataSource.table
            ' The column stays in the grid's table after the first print, so the check stops a
            ' second print from adding it again.
            If Not dt.Columns.Contains("PhanLoaiKetQuaRenLuyen") Then
                dt.Columns.Add("PhanLoaiKetQuaRenLuyen", GetType(String))
            End If
            For i As Integer = 0 To dt.Rows.Count - 1
                ' Every row gets the same summary text, so the report can show it from any row.
                dt.Rows(i)("PhanLoaiKetQuaRenLuyen") = ReportPhanLoai
            Next

            Dim f As New frmReportView()
            f.mReportName = ReportName
            ' The report receives the unsorted table, not the view, so its rows follow table order
            ' rather than the grid's Hoten_Order sort.
            f.ShowDialog(ReportName, dt, ReportTitle, ReportPara, ReportUnit, "", False)
            Cursor = Cursors.Default

        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Exports the grid as displayed, including its current columns, to Excel.
    ''' </summary>
    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' Having no current row counts as having no data, so an empty or unselected grid only
            ' shows a message.
            If grdDanhSachSinhVien.CurrentRow Is Nothing OrElse grdDanhSachSinhVien.CurrentRow.Index < 0 Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Dim export As New GarviLin.UniLibrary.ExportToExcel
                export.ExportFromDataGridViewToExcel(grdDanhSachSinhVien, Nothing, 1, 1, "Times New Roman", 12)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the conduct classification statistics dialog for the selected ID_he and school year.
    ''' </summary>
    Private Sub cmdPhanLoai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPhanLoai.Click
        Try
            Dim frm As New frmThongKeXepLoaiRenLuyen
            frm.ShowDialog(HeKhoaKhoaLop1.ID_he, 0, cmbNam_hoc.Text, 1, False)
            frm.MdiParent = frmMain
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.WindowState = FormWindowState.Maximized
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Prints the yearly conduct summary from the bound grid. It adds the PhanLoaiKetQuaRenLuyen
    ''' column to the grid's own table and fills it, then passes that table to the
    ''' TongHopDiemRenLuyenNam report.
    ''' </summary>
    Private Sub cmdBangDiemRenLuyen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBangDiemRenLuyen.Click
        Try
            If grdDanhSachSinhVien.DataSource Is Nothing Then
                Exit Sub
            End If

            Dim vData As DataView
            vData = CType(grdDanhSachSinhVien.DataSource, DataView)
            If vData.Count = 0 Then Exit Sub
            ' The cursor is reset both on success and in the Catch, so a failed report does not
            ' leave the wait cursor showing.
            Cursor = Cursors.WaitCursor

            Dim ReportName As String = ""
            Dim ReportTitle As String = "TỔNG HỢP ĐIỂM RÈN LUYỆN NĂM"
            Dim ReportUnit As String = ""
            Dim ReportPara As String = " NĂM HỌC: " & cmbNam_hoc.Text.Trim
            Dim ReportPhanLoai As String = ""
            ReportUnit = HeKhoaKhoaLop1.Tieu_de.ToUpper
            ReportName = "TongHopDiemRenLuyenNam"

            vData = grdDanhSachSinhVien.DataSource
            ReportPhanLoai = cls.get_TongHopPhanLoaiKetQuaDiem(vData)
            Dim dt As DataTable = grdDanhSachSinhVien.DataSource.table
            If Not dt.Columns.Contains("PhanLoaiKetQuaRenLuyen") Then
                dt.Columns.Add("PhanLoaiKetQuaRenLuyen", GetType(String))
            End If
            For i As Integer = 0 To dt.Rows.Count - 1
                dt.Rows(i)("PhanLoaiKetQuaRenLuyen") = ReportPhanLoai
            Next

            Dim f As New frmReportView()
            f.mReportName = ReportName
            f.ShowDialog(ReportName, dt, ReportTitle, ReportPara, ReportUnit, "", False)
            Cursor = Cursors.Default

        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the combined conduct and academic classification report, choosing the report by score
    ''' scale in the same way as the column layout.
    ''' </summary>
    Private Sub cmdBangPhanLoaiRL_HT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBangPhanLoaiRL_HT.Click
        Try
            If grdDanhSachSinhVien.DataSource Is Nothing Then
                Exit Sub
            End If

            ' Index 1 uses the four-point report and passes Nothing for the conduct classification
            ' subreport table; every other index uses the ten-point report with a table built by
            ' PhanLoaiRenLuyen_TongHop.
            If cmbLoai_diem.SelectedIndex = 1 Then 'Hệ 4 
                Dim dv As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)
                ' The report gets a copy, so the grid's bound table is not the one handed to the
                ' report viewer.
                Dim dt_data As DataTable = dv.Table.Copy

                Dim Title As String = "PHÂN LOẠI RÈN LUYỆN VÀ HỌC TẬP SINH VIÊN"
                Dim ReportPara As String = " NĂM HỌC: " & cmbNam_hoc.Text.Trim
                Dim Faculty As Object = HeKhoaKhoaLop1.Tieu_de.ToUpper

                Dim f As New frmReportView()
                f.mReportName = "TongHopPhanLoaiRenLuyenVaHocTapThangDiem4"
                f.ShowDialog("TongHopPhanLoaiRenLuyenVaHocTapThangDiem4", dt_data, _
                                        "ReportSub_PhanLoaiRenLuyen", Nothing, _
                                        "ReportSub_PhanLoaiHocTap", Nothing, _
                                        "PhanLoaiKetQuaRenLuyen", "PhanLoaiKetQuaHocTap", _
                                        Title, ReportPara, Faculty, "", False, 1)
            Else
                Dim dv As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)
                Dim dt_data As DataTable = dv.Table.Copy
                ' The classification table is built from the same copy that the main report
                ' receives.
                Dim dtPhanLoai As DataTable = cls.PhanLoaiRenLuyen_TongHop(dt_data)

                Dim Title As String = "PHÂN LOẠI RÈN LUYỆN VÀ HỌC TẬP SINH VIÊN"
                Dim ReportPara As String = " NĂM HỌC: " & cmbNam_hoc.Text.Trim
                Dim Faculty As Object = HeKhoaKhoaLop1.Tieu_de.ToUpper

                Dim f As New frmReportView()
                f.mReportName = "TongHopPhanLoaiRenLuyenVaHocTapThangDiem10"
                f.ShowDialog("TongHopPhanLoaiRenLuyenVaHocTapThangDiem10", dt_data, _
                                        "ReportSub_PhanLoaiRenLuyen", dtPhanLoai, _
                                        "ReportSub_PhanLoaiHocTap", Nothing, _
                                        "PhanLoaiKetQuaRenLuyen", "PhanLoaiKetQuaHocTap", _
                                        Title, ReportPara, Faculty, "", False, 1)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Closes only this form; the grid data is not kept anywhere else.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub


End Class
