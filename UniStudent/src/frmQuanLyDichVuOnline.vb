' Manages online service registrations in two grids: pending ones with an empty Ngay_xu_ly and
' processed ones with a non-empty Ngay_xu_ly, both limited to the classes picked in
' HeKhoaKhoaLop1. The search button loads both lists. The text boxes and the service-type combo
' then filter them in memory through each DataView's RowFilter. Rows ticked in the Chon column are
' stamped with a processing date and content, which moves them to the processed list, or are
' cleared, which moves them back. Each update reloads both lists and reapplies the filter, and the
' processed list can be exported to Excel.
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Imports System.Data.SqlClient
Imports ADODB
Imports GarviLin.UniLibrary
Imports System.Runtime.InteropServices.Marshal
Imports GarviLin.Client
Imports GarviLin.Machine
Public Class frmQuanLyDichVuOnline
    Dim mdtSinhVien As DataTable
    ''' <summary>
    ''' Set to True only at the end of Load, so filter events raised while controls are still being
    ''' filled are ignored.
    ''' </summary>
    Dim mLoader As Boolean = False
    Dim mIn_nhieu As Boolean = False


    ' Ve nen form
    Private Sub frmDoiTuongChinhSach_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Vertical gradient (angle 90) from gBgColor1 at the top to gBgColor2 at the bottom. The
        ' brush is disposed right after use because it holds a GDI resource.
        Dim myBrush As System.Drawing.Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New System.Drawing.Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(myBrush, 0, 0, Me.Width, Me.Height)
        myBrush.Dispose()
    End Sub

    ''' <summary>
    ''' The combo and the class picker are filled before the grids are set up. mLoader is raised
    ''' last so the filter handler only runs once everything exists.
    ''' </summary>
    Private Sub frmDoiTuongChinhSach_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadComboBox()
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        SetUpDataGridView(grdDanhSachSinhVien)
        SetUpDataGridView(grdDanhSachSinhVienToiDuong)
        mLoader = True
    End Sub



    Private Sub frmHoSoSinhVien_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Delete Then
            Call HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub LoadComboBox()
        Try
            ' A failure here is reported through Thongbao instead of stopping the form from
            ' loading.
            FillCombo(cmbLoai_dich_vu, "SELECT * FROM svLoaiDichVuOnline")
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Thongbao("Đã cập nhật đối tượng thành công !")
        grdDanhSachSinhVien.DataSource = LoadDanhSach_SinhVien()
        grdDanhSachSinhVienToiDuong.DataSource = LoadDanhSach_SinhVien_DT()
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' Only an unbound grid is refused. A bound grid with zero rows still goes to the
            ' exporter.
            If grdDanhSachSinhVienToiDuong.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !")
                Exit Sub
            End If
            Dim objExcel As New ExportToExcel
            objExcel.ExportFromDataGridViewToExcel(grdDanhSachSinhVienToiDuong, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub optAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll.CheckedChanged
        Try
            Dim n As Integer
            Dim dv As New DataView
            ' The DataSource view replaces the new DataView. If no search has run yet, this is
            ' Nothing and the exception from dv.Count is reported by the Catch.
            dv = grdDanhSachSinhVien.DataSource
            If dv.Count = 0 Then Exit Sub
            For n = 0 To dv.Count - 1
                ' Indexing a DataView covers only rows passing the current RowFilter, so rows
                ' hidden by the search boxes keep their tick state.
                dv(n)("Chon") = optAll.Checked
            Next
            grdDanhSachSinhVien.DataSource = dv
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub btnAdd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd1.Click

        Try

            Dim objBLL As New DanhMuc_BLL
            Dim nSoluong As Integer
            Dim dv As New DataView
            dv = grdDanhSachSinhVien.DataSource
            ' Only ticked rows are written. Each one gets the picker's date as text and txtSo_QD
            ' as the content. Since the pending query keeps only Ngay_xu_ly='', these rows appear
            ' in the processed grid after the reload.
            For nSoluong = dv.Count - 1 To 0 Step -1
                If CBool(dv.Item(nSoluong).Item("Chon")) = True Then
                    objBLL.DanhMuc_Update("svDichVuOnline", "ID_dang_ky", dv(nSoluong)("ID_dang_ky"), "Ngay_xu_ly", dtpNgay_xu_ly.Value.ToString, "Noi_dung_xu_ly", txtSo_QD.Text)
                End If
            Next
            Thongbao("Đã cập nhật xử lý thành công ")
            ' Reloading gives both grids new views, so the RowFilter from the search boxes is
            ' applied to them again.
            cmdSeach_Click(Nothing, Nothing)
            ' Reapplies the search-box filter to the freshly loaded views.
            txtMa_sv_TextChanged(Nothing, Nothing)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message)
        End Try

    End Sub

    Private Sub btnReMove1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReMove1.Click
        Try

            Dim objBLL As New DanhMuc_BLL
            Dim nSoluong As Integer
            Dim dv As New DataView
            dv = grdDanhSachSinhVienToiDuong.DataSource
            For nSoluong = dv.Count - 1 To 0 Step -1
                If CBool(dv.Item(nSoluong).Item("Chon")) = True Then
                    ' Writing empty strings to both fields makes the rows match Ngay_xu_ly=''
                    ' again, so after the reload they are back in the pending grid.
                    objBLL.DanhMuc_Update("svDichVuOnline", "ID_dang_ky", dv(nSoluong)("ID_dang_ky"), "Ngay_xu_ly", "", "Noi_dung_xu_ly", "")
                End If
            Next
            Thongbao("Đã xóa xử lý thành công ")
            cmdSeach_Click(Nothing, Nothing)
            txtMa_sv_TextChanged(Nothing, Nothing)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub optAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll1.CheckedChanged
        Dim n As Integer
        Dim dv As New DataView
        dv = grdDanhSachSinhVienToiDuong.DataSource
        ' Unlike optAll, this handler returns quietly when no list has been loaded.
        If dv Is Nothing Then Exit Sub
        If dv.Count = 0 Then Exit Sub
        For n = 0 To dv.Count - 1
            dv(n)("Chon") = optAll1.Checked
        Next
        grdDanhSachSinhVienToiDuong.DataSource = dv
    End Sub

    Private Function LoadDanhSach_SinhVien() As DataView
        Dim objBLL As New DanhMuc_BLL()
        Dim TableName As String

        ' Chon is produced as a bit 0 column so every row starts unticked and the grid has a
        ' checkbox column to bind. ID_lop_list is spliced into IN(...) as-is.
        TableName = "SELECT CAST(0 AS Bit) AS Chon, Ma_sv, Ho_ten, Ngay_sinh, Ten_lop, dv.* " & _
                    "FROM svDichVuOnline dv INNER JOIN v_svHoSoSinhVien hs ON dv.ID_sv=hs.ID_sv " & _
                    "WHERE Ngay_xu_ly='' AND ID_lop IN (" & HeKhoaKhoaLop1.ID_lop_list & ")"
        ' The DefaultView is returned so the filter handler can set RowFilter on it directly.
        Return objBLL.LoadDanhMuc(TableName).DefaultView
    End Function

    Private Function LoadDanhSach_SinhVien_DT() As DataView
        Dim objBLL As New DanhMuc_BLL()
        Dim TableName As String

        ' Complement of the pending query. A row whose Ngay_xu_ly is NULL satisfies neither '='
        ' nor '<>' in SQL, so it shows in neither grid.
        TableName = "SELECT CAST(0 AS Bit) AS Chon, Ma_sv, Ho_ten, Ngay_sinh, Ten_lop, dv.* " & _
                    "FROM svDichVuOnline dv INNER JOIN v_svHoSoSinhVien hs ON dv.ID_sv=hs.ID_sv " & _
                    "WHERE Ngay_xu_ly<>'' AND ID_lop IN (" & HeKhoaKhoaLop1.ID_lop_list & ")"
        Return objBLL.LoadDanhMuc(TableName).DefaultView
    End Function


    Private Sub cmdSeach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSeach.Click
        ' Nothing is loaded until the class picker has produced a list.
        If HeKhoaKhoaLop1.ID_lop_list Is Nothing Then Exit Sub
        ' New views replace the old ones, so earlier ticks and RowFilter settings are dropped
        ' here.
        grdDanhSachSinhVien.DataSource = LoadDanhSach_SinhVien()
        grdDanhSachSinhVienToiDuong.DataSource = LoadDanhSach_SinhVien_DT()
    End Sub


    ''' <summary>
    ''' One handler serves all three inputs. The filter starts as "1=1" so each condition can be
    ''' appended with " and ". For example, Ma_sv "12" with service type "A" gives "1=1 and Ma_sv
    ''' like '%12%' and Loai_dich_vu like '%A%'". The same filter is applied to both grids.
    ''' </summary>
    Private Sub txtMa_sv_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMa_sv.TextChanged, txtHo_ten.TextChanged, cmbLoai_dich_vu.SelectedIndexChanged
        Try
            If mLoader = True Then
                Dim dvSV As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)
                Dim dvSV1 As DataView = CType(grdDanhSachSinhVienToiDuong.DataSource, DataView)
                Dim sSQL As String = "1=1"
                If txtMa_sv.Text <> "" Then sSQL &= " and Ma_sv like '%" & txtMa_sv.Text & "%' "
                If txtHo_ten.Text <> "" Then sSQL &= " and Ho_ten like '%" & txtHo_ten.Text & "%' "
                If cmbLoai_dich_vu.Text <> "" Then sSQL &= " and Loai_dich_vu like '%" & cmbLoai_dich_vu.Text & "%' "
                If grdDanhSachSinhVien.DataSource Is Nothing = False Then
                    dvSV.RowFilter = sSQL
                    grdDanhSachSinhVien.DataSource = dvSV
                    ' Only the pending grid's filtered row count is shown in lblSo_sv.
                    lblSo_sv.Text = dvSV.Count
                End If
                If grdDanhSachSinhVienToiDuong.DataSource Is Nothing = False Then
                    dvSV1.RowFilter = sSQL
                    grdDanhSachSinhVienToiDuong.DataSource = dvSV1
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message())
        End Try

    End Sub

    Private Sub frmDoiTuongChinhSach_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Delete hands the whole form to HandleCombo_Delkey.
        If e.KeyCode = Keys.Delete Then
            Call HandleCombo_Delkey(Me)
        End If
    End Sub
End Class
