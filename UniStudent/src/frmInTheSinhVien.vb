' Prints student ID cards eight to a sheet from the table passed to the constructor and shown in
' grdDanhSachSinhVien, and renames photo files to converted student codes. Each print handler
' reads the first report-title record and keeps only rows ticked in the Chon column. It deals the
' ticked students one per slot into eight single-row tables. After every eighth student, and after
' the last one, it hands all eight tables to frmReportView and empties them for the next sheet.
' Front prints load each photo as BMP bytes, back prints swap neighbouring slots, and mQuy_che
' picks the report family.
Imports System.Drawing.Color
Imports System.Drawing.Text.PrivateFontCollection
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Drawing.Rectangle
Imports System.Drawing.Bitmap
Imports System.Drawing.Brush
Imports System.IO
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports GarviLin.UniLibrary
Imports System.Data

''' <summary>
''' The form keeps only the bound student table, the layout code and one title object; each print
''' run builds its own tables and its own report viewer.
''' </summary>
Public Class frmInTheSinhVien
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Layout code read by every print handler: 25 or 36 (and 43 in the wired front print) selects
    ''' the Sinh Vien reports, and any other value selects the Hoc Sinh reports. No handler here
    ''' assigns it, so with its initial 25 the Sinh Vien reports are chosen.
    ''' </summary>
    Dim mQuy_che As Integer = 25
    Dim mIn_nhieu As Boolean = False
    ''' <summary>
    ''' Student table handed to the second constructor; Load binds the grid to its DefaultView, so
    ''' it must be set before the form loads.
    ''' </summary>
    Private mdtSv As DataTable
    ''' <summary>
    ''' Created with each form instance, with the fixed first argument "P1" in the position where
    ''' the print handlers pass gobjUser.ID_dv.
    ''' </summary>
    Dim obj As New BaoCaoTieuDe_BLL("P1", gobjUser.UserID)
    Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Stores the table before InitializeComponent runs; a form built with the parameterless
    ''' constructor leaves mdtSv Nothing, and Load then throws on DefaultView.
    ''' </summary>
    Sub New(ByVal dtInthe As DataTable)
        mdtSv = dtInthe
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Formats the three grids, then binds the student grid to mdtSv.DefaultView; that view is the
    ''' object the print and rename handlers cast DataSource back to.
    ''' </summary>
    Private Sub frmDanhSachLop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpDataGridView(grdDanhSachSinhVien)
        SetUpDataGridView(DataGridView2)
        SetUpDataGridView(DataGridView1)
        grdDanhSachSinhVien.DataSource = mdtSv.DefaultView
    End Sub
    Private Sub DownLoad_PictureServer(ByVal Ma_sv As String)
    End Sub

    ''' <summary>
    ''' Fills the whole form with a vertical gradient (angle 90) from gBgColor1 to gBgColor2; a new
    ''' brush is made on each paint and disposed right after drawing.
    ''' </summary>
    Private Sub frmDanhSachLop_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim oRect As New Rectangle(0, 0, Width, Height)
        Dim oBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(oRect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(oBrush, 0, 0, Width, Height)
        oBrush.Dispose()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sends the grid to Excel through ExportToExcel; only a Nothing DataSource is refused, so an
    ''' empty but bound grid still exports, and any failure is shown as a message.
    ''' </summary>
    Private Sub cmdExcel_ds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If grdDanhSachSinhVien.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim objExport As New ExportToExcel
            objExport.ExportFromDataGridViewToExcel(grdDanhSachSinhVien, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Front-side print that looks for photos in the application folder. It checks the title
    ''' record, builds eight tables with the same columns, filters the grid's own view to ticked
    ''' rows and sends a sheet for every eight students.
    ''' </summary>
    Private Sub cmdPrint_truoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            Dim tieude As String, tencty As String, donvi As String, ten_nguoi_ky As String, ten_chuc_vu As String
            Dim obj1 As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            ' A count of 0 means no report-title record for this unit and user, so nothing can be
            ' printed.
            If obj1.Count = 0 Then
                Thongbao("Bạn phải nhập tiêu đề báo cáo !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The wait cursor is set only after the title check, so that early exit needs no
            ' cursor reset.
            Me.Cursor = Cursors.WaitCursor
            grdDanhSachSinhVien.EndEdit()
            ' Only the first title record is used; every title field except the signing place is
            ' upper-cased on the front.
            tieude = obj1.get_BaoCaoTieuDe(0).Tieu_de_ten_bo.ToUpper
            tencty = obj1.get_BaoCaoTieuDe(0).Tieu_de_Ten_truong.ToUpper
            donvi = obj1.get_BaoCaoTieuDe(0).Tieu_de_noi_ky
            ten_chuc_vu = obj1.get_BaoCaoTieuDe(0).Tieu_de_chuc_danh1.ToUpper
            ten_nguoi_ky = obj1.get_BaoCaoTieuDe(0).Tieu_de_nguoi_ky1.ToUpper
            Dim i, j As Integer
            ' An empty view ends the print here without a message.
            If CType(grdDanhSachSinhVien.DataSource, DataView).Count = 0 Then Exit Sub

            Dim dtDetail1 As New DataTable
            Dim dtDetail2 As New DataTable
            Dim dtDetail3 As New DataTable
            Dim dtDetail4 As New DataTable
            Dim dtDetail5 As New DataTable
            Dim dtDetail6 As New DataTable
            Dim dtDetail7 As New DataTable
            Dim dtDetail8 As New DataTable


            ' Anh holds the photo as bytes; only the front tables have this column.
            dtDetail1.Columns.Add("Anh", GetType(Byte()))
            dtDetail1.Columns.Add("Ma_sv")
            dtDetail1.Columns.Add("Ho_ten")
            dtDetail1.Columns.Add("Ngay_sinh", GetType(Date))
            dtDetail1.Columns.Add("Dia_chi_tt")

            dtDetail1.Columns.Add("Nien_khoa")
            dtDetail1.Columns.Add("Ten_lop")
            dtDetail1.Columns.Add("Ten_nganh")

            dtDetail1.Columns.Add("Tieu_de_ten_bo")
            dtDetail1.Columns.Add("Tieu_de_ten_truong")
            dtDetail1.Columns.Add("Tieu_de_noi_ky")
            dtDetail1.Columns.Add("Tieu_de_chuc_danh1")
            dtDetail1.Columns.Add("Tieu_de_nguoi_ky1")

            ' Clone copies the columns without rows, so dtDetail2 to dtDetail8 share dtDetail1's
            ' schema and start empty, one table per card slot on the sheet.
            dtDetail2 = dtDetail1.Clone
            dtDetail3 = dtDetail1.Clone
            dtDetail4 = dtDetail1.Clone
            dtDetail5 = dtDetail1.Clone
            dtDetail6 = dtDetail1.Clone
            dtDetail7 = dtDetail1.Clone
            dtDetail8 = dtDetail1.Clone

            Dim newRow As DataRow
            ' One viewer instance is reused for every sheet of the run.
            Dim frm As New frmReportView

            Dim dsSv As DataView

            ' This is the same view object the grid displays, so the Chon filter below also
            ' changes what the grid shows and stays set after this handler.
            dsSv = CType(grdDanhSachSinhVien.DataSource, DataView)

            dsSv.RowFilter = "Chon=1"
            If dsSv.Count = 0 Then
                Me.Cursor = Cursors.Default
                Thongbao("Bạn phải chọn HSSV trên danh sách !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' Student i goes to slot i Mod 8 plus one. Example: i = 10 gives 10 Mod 8 = 2, so its
            ' row is created in dtDetail3.
            For i = 0 To dsSv.Count - 1
                If i = 0 Or i Mod 8 = 0 Then newRow = dtDetail1.NewRow()

                If i = 1 Or i Mod 8 = 1 Then newRow = dtDetail2.NewRow()

                If i = 2 Or i Mod 8 = 2 Then newRow = dtDetail3.NewRow()

                If i = 3 Or i Mod 8 = 3 Then newRow = dtDetail4.NewRow()

                If i = 4 Or i Mod 8 = 4 Then newRow = dtDetail5.NewRow()

                If i = 5 Or i Mod 8 = 5 Then newRow = dtDetail6.NewRow()

                If i = 6 Or i Mod 8 = 6 Then newRow = dtDetail7.NewRow()

                If i = 7 Or i Mod 8 = 7 Then newRow = dtDetail8.NewRow()

                'Load Picture From Thư mục
                Dim ms As New System.IO.MemoryStream
                ' Photo path is the application base directory, then the converted student code,
                ' then .jpg; when no such file exists the stream stays empty.
                Dim sServerDirectory As String = System.AppDomain.CurrentDomain.BaseDirectory + Convert_MaSV_To_KhongDau(dsSv(i)("Ma_sv")) + ".jpg"

                If System.IO.File.Exists(sServerDirectory) Then
                    If Not sServerDirectory = "" Then
                        Dim Img As Image
                        Img = Image.FromFile(sServerDirectory)
                        ' Re-encoding as BMP into memory gives the report raw image bytes instead
                        ' of a file path.
                        Img.Save(ms, System.Drawing.Imaging.ImageFormat.Bmp)
                    End If
                End If
                ' An untouched stream has a zero-length buffer, so a student without a photo keeps
                ' Anh as DBNull.
                If ms.GetBuffer.Length > 0 Then newRow("Anh") = ms.GetBuffer()
                ms.Dispose()
                ms.Close()

                newRow("Ma_sv") = dsSv(i)("Ma_sv")
                newRow("Ho_ten") = dsSv(i)("Ho_ten").ToString.ToUpper()
                ' The cast throws on a DBNull birth date; the Catch then shows the message, and
                ' sheets already sent stay sent while the rest are skipped.
                newRow("Ngay_sinh") = CType(dsSv(i)("Ngay_sinh"), Date).Date
                newRow("Dia_chi_tt") = dsSv(i)("Dia_chi_tt")
                newRow("Nien_khoa") = dsSv(i)("Nien_khoa")
                newRow("Ten_lop") = dsSv(i)("Ten_lop")
                ' The source column is Chuyen_nganh, stored under Ten_nganh where the report
                ' expects it.
                newRow("Ten_nganh") = dsSv(i)("Chuyen_nganh")
                newRow("Tieu_de_ten_bo") = tieude
                newRow("Tieu_de_ten_truong") = tencty
                newRow("Tieu_de_noi_ky") = donvi
                newRow("Tieu_de_chuc_danh1") = ten_chuc_vu
                newRow("Tieu_de_nguoi_ky1") = ten_nguoi_ky
                ' The row is added only after all fields are set, and each table receives at most
                ' one row per sheet.
                If (i = 0 Or i Mod 8 = 0) Then dtDetail1.Rows.Add(newRow)
                If (i = 1 Or i Mod 8 = 1) Then dtDetail2.Rows.Add(newRow)
                If (i = 2 Or i Mod 8 = 2) Then dtDetail3.Rows.Add(newRow)
                If (i = 3 Or i Mod 8 = 3) Then dtDetail4.Rows.Add(newRow)
                If (i = 4 Or i Mod 8 = 4) Then dtDetail5.Rows.Add(newRow)
                If (i = 5 Or i Mod 8 = 5) Then dtDetail6.Rows.Add(newRow)
                If (i = 6 Or i Mod 8 = 6) Then dtDetail7.Rows.Add(newRow)
                If (i = 7 Or i Mod 8 = 7) Then dtDetail8.Rows.Add(newRow)
                ' And binds tighter than Or, so this reads i = 7 Or (i Mod 8 = 7 And i <> 0) Or
                ' the last index: true at 7, 15, 23 and at the final student. With 10 ticked it
                ' prints at i = 7 (eight cards) and at i = 9 (two cards, dtDetail3 to dtDetail8
                ' empty).
                If i = 7 Or i Mod 8 = 7 And Not (i = 0) Or i = dsSv.Count - 1 Then
                    If mQuy_che = 25 Or mQuy_che = 36 Then
                        ' dtDetail1 is passed twice, as the main report's data and as the first
                        ' subreport's; Subreport1 to Subreport8 pair with dtDetail1 to dtDetail8
                        ' in order.
                        frm.ShowDialog_Print_The_Sinh_Vien("The Sinh Vien Main" _
                                , dtDetail1 _
                                , "The Sinh Vien Sub" _
                                , dtDetail1, dtDetail2, dtDetail3, dtDetail4 _
                                , dtDetail5, dtDetail6, dtDetail7, dtDetail8 _
                                , "Subreport1", "Subreport2", "Subreport3" _
                                , "Subreport4", "Subreport5", "Subreport6" _
                                , "Subreport7", "Subreport8" _
                                , "", "", "", "")
                    Else
                        frm.ShowDialog_Print_The_Sinh_Vien("The Hoc Sinh Main" _
                                , dtDetail1 _
                                , "The Hoc Sinh Sub" _
                                , dtDetail1, dtDetail2, dtDetail3, dtDetail4 _
                                , dtDetail5, dtDetail6, dtDetail7, dtDetail8 _
                                , "Subreport1", "Subreport2", "Subreport3" _
                                , "Subreport4", "Subreport5", "Subreport6" _
                                , "Subreport7", "Subreport8" _
                                , "", "", "", "")
                    End If

                    ' Each table holds at most one row here, and Delete removes a row still in the
                    ' Added state outright, so these lines leave all eight tables empty for the
                    ' next sheet.
                    If dtDetail1.Rows.Count > 0 Then dtDetail1.Rows(0).Delete()
                    If dtDetail2.Rows.Count > 0 Then dtDetail2.Rows(0).Delete()
                    If dtDetail3.Rows.Count > 0 Then dtDetail3.Rows(0).Delete()
                    If dtDetail4.Rows.Count > 0 Then dtDetail4.Rows(0).Delete()
                    If dtDetail5.Rows.Count > 0 Then dtDetail5.Rows(0).Delete()
                    If dtDetail6.Rows.Count > 0 Then dtDetail6.Rows(0).Delete()
                    If dtDetail7.Rows.Count > 0 Then dtDetail7.Rows(0).Delete()
                    If dtDetail8.Rows.Count > 0 Then dtDetail8.Rows(0).Delete()
                End If

            Next

            ' Reached only when every sheet was sent to the viewer without an exception.
            Me.Cursor = Cursors.Default
            Thongbao("Bạn đã in xong thẻ HSSV !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Back-side print. It works on a copy of the bound table, so the Chon filter leaves the grid's
    ''' own view as it was, and it fills no photo, name or birth date.
    ''' </summary>
    Private Sub cmdPrint_sau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim tieude As String, donvi As String, ten_nguoi_ky As String, ten_chuc_vu As String, tencty As String
            ' Commits the grid's pending cell edit before the bound table is read.
            grdDanhSachSinhVien.EndEdit()
            Dim obj1 As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            If obj1.Count = 0 Then
                Me.Cursor = Cursors.Default
                Thongbao("Bạn phải nhập tiêu đề báo cáo !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            tieude = obj1.get_BaoCaoTieuDe(0).Tieu_de_ten_bo
            tencty = obj1.get_BaoCaoTieuDe(0).Tieu_de_Ten_truong
            donvi = obj1.get_BaoCaoTieuDe(0).Tieu_de_noi_ky
            ten_chuc_vu = obj1.get_BaoCaoTieuDe(0).Tieu_de_chuc_danh1
            ten_nguoi_ky = obj1.get_BaoCaoTieuDe(0).Tieu_de_nguoi_ky1

            ' DataSource is used late-bound to reach the view's Table, and the copy holds every
            ' row of that table, not just the rows the grid currently shows.
            Dim dt As DataTable = grdDanhSachSinhVien.DataSource.Table
            Dim dvSinhVien As DataView = dt.Copy.DefaultView
            Dim i, j As Integer
            Dim dtDetail1 As New DataTable
            Dim dtDetail2 As New DataTable
            Dim dtDetail3 As New DataTable
            Dim dtDetail4 As New DataTable
            Dim dtDetail5 As New DataTable
            Dim dtDetail6 As New DataTable
            Dim dtDetail7 As New DataTable
            Dim dtDetail8 As New DataTable

            dtDetail1.Columns.Add("Ma_sv")
            dtDetail1.Columns.Add("Ho_ten")
            dtDetail1.Columns.Add("Ngay_sinh", GetType(Date))
            dtDetail1.Columns.Add("Dia_chi_tt")

            dtDetail1.Columns.Add("Nien_khoa")
            dtDetail1.Columns.Add("Ten_lop")
            dtDetail1.Columns.Add("Ten_nganh")


            dtDetail1.Columns.Add("Tieu_de_ten_bo")
            dtDetail1.Columns.Add("Tieu_de_ten_truong")
            dtDetail1.Columns.Add("Tieu_de_noi_ky")
            dtDetail1.Columns.Add("Tieu_de_chuc_danh1")
            dtDetail1.Columns.Add("Tieu_de_nguoi_ky1")

            dtDetail2 = dtDetail1.Clone
            dtDetail3 = dtDetail1.Clone
            dtDetail4 = dtDetail1.Clone
            dtDetail5 = dtDetail1.Clone
            dtDetail6 = dtDetail1.Clone
            dtDetail7 = dtDetail1.Clone
            dtDetail8 = dtDetail1.Clone

            Dim newRow As DataRow
            Dim frm As New frmReportView

            Dim dsSv As DataView

            dsSv = dvSinhVien
            ' The filter applies to the copy's view, so nothing has to be cleared on any exit
            ' path.
            dsSv.RowFilter = "Chon=1"
            If dsSv.Count = 0 Then
                Me.Cursor = Cursors.Default
                Thongbao("Bạn phải chọn HSSV trên danh sách !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            For i = 0 To dsSv.Count - 1
                ' Slots are swapped in pairs: student 0 goes to dtDetail2, 1 to dtDetail1, 2 to
                ' dtDetail4, 3 to dtDetail3, and so on, mirroring the front order within each
                ' pair. Example: i = 9 gives 9 Mod 8 = 1, so dtDetail1.
                If i = 0 Or i Mod 8 = 0 Then newRow = dtDetail2.NewRow()

                If i = 1 Or i Mod 8 = 1 Then newRow = dtDetail1.NewRow()

                If i = 2 Or i Mod 8 = 2 Then newRow = dtDetail4.NewRow()

                If i = 3 Or i Mod 8 = 3 Then newRow = dtDetail3.NewRow()

                If i = 4 Or i Mod 8 = 4 Then newRow = dtDetail6.NewRow()

                If i = 5 Or i Mod 8 = 5 Then newRow = dtDetail5.NewRow()

                If i = 6 Or i Mod 8 = 6 Then newRow = dtDetail8.NewRow()

                If i = 7 Or i Mod 8 = 7 Then newRow = dtDetail7.NewRow()
                ' Ho_ten and Ngay_sinh are left DBNull on the back; the title text is copied as
                ' stored, not upper-cased.
                newRow("Ma_sv") = dsSv(i)("Ma_sv")
                newRow("Dia_chi_tt") = dsSv(i)("Dia_chi_tt")
                newRow("Ten_lop") = dsSv(i)("Ten_lop")
                newRow("Ten_nganh") = dsSv(i)("Chuyen_nganh")
                newRow("Nien_khoa") = dsSv(i)("Nien_khoa")
                newRow("Tieu_de_ten_bo") = tieude
                newRow("Tieu_de_ten_truong") = tencty
                newRow("Tieu_de_noi_ky") = donvi
                newRow("Tieu_de_chuc_danh1") = ten_chuc_vu
                newRow("Tieu_de_nguoi_ky1") = ten_nguoi_ky
                If (i = 0 Or i Mod 8 = 0) Then dtDetail2.Rows.Add(newRow)
                If (i = 1 Or i Mod 8 = 1) Then dtDetail1.Rows.Add(newRow)
                If (i = 2 Or i Mod 8 = 2) Then dtDetail4.Rows.Add(newRow)
                If (i = 3 Or i Mod 8 = 3) Then dtDetail3.Rows.Add(newRow)
                If (i = 4 Or i Mod 8 = 4) Then dtDetail6.Rows.Add(newRow)
                If (i = 5 Or i Mod 8 = 5) Then dtDetail5.Rows.Add(newRow)
                If (i = 6 Or i Mod 8 = 6) Then dtDetail8.Rows.Add(newRow)
                If (i = 7 Or i Mod 8 = 7) Then dtDetail7.Rows.Add(newRow)
                ' Same batch test as the front print. With 9 ticked, the last card sits in
                ' dtDetail2 while dtDetail1, which is also the main report's data, is empty.
                If i = 7 Or i Mod 8 = 7 And Not (i = 0) Or i = dsSv.Count - 1 Then
                    If mQuy_che = 25 Or mQuy_che = 36 Then
                        frm.ShowDialog_Print_The_Sinh_Vien("The Sinh Vien Main mat sau" _
                                , dtDetail1 _
                                , "The Sinh Vien Sub mat sau" _
                                , dtDetail1, dtDetail2, dtDetail3, dtDetail4 _
                                , dtDetail5, dtDetail6, dtDetail7, dtDetail8 _
                                , "Subreport1", "Subreport2", "Subreport3" _
                                , "Subreport4", "Subreport5", "Subreport6" _
                                , "Subreport7", "Subreport8" _
                                , "", "", "", "")
                    Else
                        frm.ShowDialog_Print_The_Sinh_Vien("The Hoc Sinh Main mat sau" _
                                , dtDetail1 _
                                , "The Hoc Sinh Sub mat sau" _
                                , dtDetail1, dtDetail2, dtDetail3, dtDetail4 _
                                , dtDetail5, dtDetail6, dtDetail7, dtDetail8 _
                                , "Subreport1", "Subreport2", "Subreport3" _
                                , "Subreport4", "Subreport5", "Subreport6" _
                                , "Subreport7", "Subreport8" _
                                , "", "", "", "")
                    End If

                    ' Clearing has to follow the print call, because the viewer was handed these
                    ' same table objects.
                    If dtDetail1.Rows.Count > 0 Then dtDetail1.Rows(0).Delete()
                    If dtDetail2.Rows.Count > 0 Then dtDetail2.Rows(0).Delete()
                    If dtDetail3.Rows.Count > 0 Then dtDetail3.Rows(0).Delete()
                    If dtDetail4.Rows.Count > 0 Then dtDetail4.Rows(0).Delete()
                    If dtDetail5.Rows.Count > 0 Then dtDetail5.Rows(0).Delete()
                    If dtDetail6.Rows.Count > 0 Then dtDetail6.Rows(0).Delete()
                    If dtDetail7.Rows.Count > 0 Then dtDetail7.Rows(0).Delete()
                    If dtDetail8.Rows.Count > 0 Then dtDetail8.Rows(0).Delete()
                End If
            Next

            Me.Cursor = Cursors.Default
            Thongbao("Bạn đã in xong thẻ HSSV !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Front print wired to the front button. Photos come from the folder typed or chosen in
    ''' txtPathName, Ten_he and Ten_khoa are added to each card, and the Chon filter on the grid's
    ''' own view is cleared once the run ends normally.
    ''' </summary>
    Private Sub cmdPrint_InTheSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_InTheSV_Mattruoc.Click
        Try

            Dim tieude As String, tencty As String, donvi As String, ten_nguoi_ky As String, ten_chuc_vu As String
            Dim obj1 As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            ' With no title record the print stops before the cursor or the grid is touched.
            If obj1.Count = 0 Then
                Thongbao("Bạn phải nhập tiêu đề báo cáo !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            grdDanhSachSinhVien.EndEdit()
            tieude = obj1.get_BaoCaoTieuDe(0).Tieu_de_ten_bo.ToUpper
            tencty = obj1.get_BaoCaoTieuDe(0).Tieu_de_Ten_truong.ToUpper
            donvi = obj1.get_BaoCaoTieuDe(0).Tieu_de_noi_ky
            ten_chuc_vu = obj1.get_BaoCaoTieuDe(0).Tieu_de_chuc_danh1.ToUpper
            ten_nguoi_ky = obj1.get_BaoCaoTieuDe(0).Tieu_de_nguoi_ky1.ToUpper
            Dim i, j As Integer
            ' Unlike the application-folder front print, an empty grid gets a message and the
            ' cursor is reset before returning.
            If CType(grdDanhSachSinhVien.DataSource, DataView).Count = 0 Then
                Me.Cursor = Cursors.Default
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim dtDetail1 As New DataTable
            Dim dtDetail2 As New DataTable
            Dim dtDetail3 As New DataTable
            Dim dtDetail4 As New DataTable
            Dim dtDetail5 As New DataTable
            Dim dtDetail6 As New DataTable
            Dim dtDetail7 As New DataTable
            Dim dtDetail8 As New DataTable


            dtDetail1.Columns.Add("Anh", GetType(Byte()))
            dtDetail1.Columns.Add("Ma_sv")
            dtDetail1.Columns.Add("Ho_ten")
            dtDetail1.Columns.Add("Ngay_sinh", GetType(Date))
            dtDetail1.Columns.Add("Dia_chi_tt")
            ' Ten_he and Ten_khoa are the two columns this layout carries beyond the
            ' application-folder print.
            dtDetail1.Columns.Add("Ten_he")
            dtDetail1.Columns.Add("Ten_khoa")
            dtDetail1.Columns.Add("Nien_khoa")
            dtDetail1.Columns.Add("Ten_lop")
            dtDetail1.Columns.Add("Ten_nganh")


            dtDetail1.Columns.Add("Tieu_de_ten_bo")
            dtDetail1.Columns.Add("Tieu_de_ten_truong")
            dtDetail1.Columns.Add("Tieu_de_noi_ky")
            dtDetail1.Columns.Add("Tieu_de_chuc_danh1")
            dtDetail1.Columns.Add("Tieu_de_nguoi_ky1")

            dtDetail2 = dtDetail1.Clone
            dtDetail3 = dtDetail1.Clone
            dtDetail4 = dtDetail1.Clone
            dtDetail5 = dtDetail1.Clone
            dtDetail6 = dtDetail1.Clone
            dtDetail7 = dtDetail1.Clone
            dtDetail8 = dtDetail1.Clone

            Dim newRow As DataRow
            Dim frm As New frmReportView

            Dim dsSv As DataView

            dsSv = CType(grdDanhSachSinhVien.DataSource, DataView)

            ' This filter is set on the grid's own view and taken off after the print: a row unticked
            ' under it would leave Mono's grid, which still points at it and ends the program.
            dsSv.RowFilter = "Chon=1"
            If dsSv.Count = 0 Then
                ' The filter is removed before returning so the grid shows every row again.
                dsSv.RowFilter = ""
                Me.Cursor = Cursors.Default
                Thongbao("Bạn phải chọn HSSV trên danh sách !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            For i = 0 To dsSv.Count - 1
                ' Slot choice matches the other front print: student i goes to dtDetail(i Mod 8 +
                ' 1).
                If i = 0 Or i Mod 8 = 0 Then newRow = dtDetail1.NewRow()

                If i = 1 Or i Mod 8 = 1 Then newRow = dtDetail2.NewRow()

                If i = 2 Or i Mod 8 = 2 Then newRow = dtDetail3.NewRow()

                If i = 3 Or i Mod 8 = 3 Then newRow = dtDetail4.NewRow()

                If i = 4 Or i Mod 8 = 4 Then newRow = dtDetail5.NewRow()

                If i = 5 Or i Mod 8 = 5 Then newRow = dtDetail6.NewRow()

                If i = 6 Or i Mod 8 = 6 Then newRow = dtDetail7.NewRow()

                If i = 7 Or i Mod 8 = 7 Then newRow = dtDetail8.NewRow()

                'Load Picture From Thư mục
                Dim ms As New System.IO.MemoryStream
                ' btnFile ends the folder with a backslash, so the code is appended directly; an
                ' empty box makes this a bare file name resolved against the current directory.
                Dim sServerDirectory As String = txtPathName.Text + Convert_MaSV_To_KhongDau(dsSv(i)("Ma_sv")) + ".jpg"

                If System.IO.File.Exists(sServerDirectory.ToString.Trim.ToUpper) Then
                    If Not sServerDirectory = "" Then
                        Dim Img As Image
                        Img = Image.FromFile(sServerDirectory)
                        Img.Save(ms, System.Drawing.Imaging.ImageFormat.Bmp)
                        ' Disposing the image releases the file lock that Image.FromFile holds, so
                        ' the photo can be renamed or replaced afterwards.
                        Img.Dispose()
                    End If
                End If
                ' A missing photo leaves the buffer empty and Anh stays DBNull.
                If ms.GetBuffer.Length > 0 Then newRow("Anh") = ms.GetBuffer()
                ms.Dispose()
                ms.Close()

                newRow("Ma_sv") = dsSv(i)("Ma_sv")
                newRow("Ho_ten") = dsSv(i)("Ho_ten").ToString.ToUpper()
                ' A DBNull birth date makes this cast throw, which ends the run in the Catch.
                newRow("Ngay_sinh") = CType(dsSv(i)("Ngay_sinh"), Date).Date
                newRow("Dia_chi_tt") = dsSv(i)("Dia_chi_tt")
                newRow("Ten_he") = dsSv(i)("Ten_he")
                newRow("Ten_khoa") = dsSv(i)("Ten_khoa")
                newRow("Nien_khoa") = dsSv(i)("Nien_khoa")
                newRow("Ten_lop") = dsSv(i)("Ten_lop")
                newRow("Ten_nganh") = dsSv(i)("Chuyen_nganh")
                newRow("Tieu_de_ten_bo") = tieude
                newRow("Tieu_de_ten_truong") = tencty
                newRow("Tieu_de_noi_ky") = donvi
                newRow("Tieu_de_chuc_danh1") = ten_chuc_vu
                newRow("Tieu_de_nguoi_ky1") = ten_nguoi_ky
                If (i = 0 Or i Mod 8 = 0) Then dtDetail1.Rows.Add(newRow)
                If (i = 1 Or i Mod 8 = 1) Then dtDetail2.Rows.Add(newRow)
                If (i = 2 Or i Mod 8 = 2) Then dtDetail3.Rows.Add(newRow)
                If (i = 3 Or i Mod 8 = 3) Then dtDetail4.Rows.Add(newRow)
                If (i = 4 Or i Mod 8 = 4) Then dtDetail5.Rows.Add(newRow)
                If (i = 5 Or i Mod 8 = 5) Then dtDetail6.Rows.Add(newRow)
                If (i = 6 Or i Mod 8 = 6) Then dtDetail7.Rows.Add(newRow)
                If (i = 7 Or i Mod 8 = 7) Then dtDetail8.Rows.Add(newRow)
                ' Prints after every eighth student and after the last one; e.g. 17 ticked give
                ' sheets at i = 7, 15 and 16.
                If i = 7 Or i Mod 8 = 7 And Not (i = 0) Or i = dsSv.Count - 1 Then
                    ' Code 43 is accepted here alongside 25 and 36; the report names in this pair
                    ' have no spaces.
                    If mQuy_che = 25 Or mQuy_che = 36 Or mQuy_che = 43 Then
                        frm.ShowDialog_Print_The_Sinh_Vien("TheSinhVienMain" _
                                , dtDetail1 _
                                , "TheSinhVienSub" _
                                , dtDetail1, dtDetail2, dtDetail3, dtDetail4 _
                                , dtDetail5, dtDetail6, dtDetail7, dtDetail8 _
                                , "Subreport1", "Subreport2", "Subreport3" _
                                , "Subreport4", "Subreport5", "Subreport6" _
                                , "Subreport7", "Subreport8" _
                                , "", "", "", "")
                    Else
                        frm.ShowDialog_Print_The_Sinh_Vien("TheHocSinhMain" _
                                , dtDetail1 _
                                , "TheHocSinhSub" _
                                , dtDetail1, dtDetail2, dtDetail3, dtDetail4 _
                                , dtDetail5, dtDetail6, dtDetail7, dtDetail8 _
                                , "Subreport1", "Subreport2", "Subreport3" _
                                , "Subreport4", "Subreport5", "Subreport6" _
                                , "Subreport7", "Subreport8" _
                                , "", "", "", "")
                    End If

                    ' Empties the single-row tables so the next eight students start in fresh
                    ' slots.
                    If dtDetail1.Rows.Count > 0 Then dtDetail1.Rows(0).Delete()
                    If dtDetail2.Rows.Count > 0 Then dtDetail2.Rows(0).Delete()
                    If dtDetail3.Rows.Count > 0 Then dtDetail3.Rows(0).Delete()
                    If dtDetail4.Rows.Count > 0 Then dtDetail4.Rows(0).Delete()
                    If dtDetail5.Rows.Count > 0 Then dtDetail5.Rows(0).Delete()
                    If dtDetail6.Rows.Count > 0 Then dtDetail6.Rows(0).Delete()
                    If dtDetail7.Rows.Count > 0 Then dtDetail7.Rows(0).Delete()
                    If dtDetail8.Rows.Count > 0 Then dtDetail8.Rows(0).Delete()
                End If

            Next
            ' Mono's grid opens an edit on the first ticked row, which would tick the row put there next.
            grdDanhSachSinhVien.EndEdit()
            ' Restores the unfiltered view so the grid lists every student again.
            dsSv.RowFilter = ""

            Me.Cursor = Cursors.Default
            Thongbao("Bạn đã in xong thẻ HSSV !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Back print wired to the back button, using the same copy-and-swap scheme as
    ''' cmdPrint_sau_Click plus Ten_he and Ten_khoa. Both branches use TheSinhVienMain as the main
    ''' report; only the subreport name differs.
    ''' </summary>
    Private Sub cmdPrint_InTheSV_MatSau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_InTheSV_MatSau.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim tieude As String, donvi As String, ten_nguoi_ky As String, ten_chuc_vu As String, tencty As String
            grdDanhSachSinhVien.EndEdit()
            Dim obj1 As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            ' The cursor is already waiting here, so it is reset before the message.
            If obj1.Count = 0 Then
                Me.Cursor = Cursors.Default
                Thongbao("Bạn phải nhập tiêu đề báo cáo !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            tieude = obj1.get_BaoCaoTieuDe(0).Tieu_de_ten_bo
            tencty = obj1.get_BaoCaoTieuDe(0).Tieu_de_Ten_truong
            donvi = obj1.get_BaoCaoTieuDe(0).Tieu_de_noi_ky
            ten_chuc_vu = obj1.get_BaoCaoTieuDe(0).Tieu_de_chuc_danh1
            ten_nguoi_ky = obj1.get_BaoCaoTieuDe(0).Tieu_de_nguoi_ky1

            ' Copying keeps the grid's own view unfiltered, unlike the wired front print, which
            ' filters the grid's view and clears it afterwards.
            Dim dt As DataTable = grdDanhSachSinhVien.DataSource.Table
            Dim dvSinhVien As DataView = dt.Copy.DefaultView
            Dim i, j As Integer
            Dim dtDetail1 As New DataTable
            Dim dtDetail2 As New DataTable
            Dim dtDetail3 As New DataTable
            Dim dtDetail4 As New DataTable
            Dim dtDetail5 As New DataTable
            Dim dtDetail6 As New DataTable
            Dim dtDetail7 As New DataTable
            Dim dtDetail8 As New DataTable

            dtDetail1.Columns.Add("Ma_sv")
            dtDetail1.Columns.Add("Ho_ten")
            dtDetail1.Columns.Add("Ngay_sinh", GetType(Date))
            dtDetail1.Columns.Add("Dia_chi_tt")
            dtDetail1.Columns.Add("Nien_khoa")
            dtDetail1.Columns.Add("Ten_lop")
            dtDetail1.Columns.Add("Ten_nganh")
            dtDetail1.Columns.Add("Ten_he")
            dtDetail1.Columns.Add("Ten_khoa")
            dtDetail1.Columns.Add("Tieu_de_ten_bo")
            dtDetail1.Columns.Add("Tieu_de_ten_truong")
            dtDetail1.Columns.Add("Tieu_de_noi_ky")
            dtDetail1.Columns.Add("Tieu_de_chuc_danh1")
            dtDetail1.Columns.Add("Tieu_de_nguoi_ky1")

            dtDetail2 = dtDetail1.Clone
            dtDetail3 = dtDetail1.Clone
            dtDetail4 = dtDetail1.Clone
            dtDetail5 = dtDetail1.Clone
            dtDetail6 = dtDetail1.Clone
            dtDetail7 = dtDetail1.Clone
            dtDetail8 = dtDetail1.Clone

            Dim newRow As DataRow
            Dim frm As New frmReportView

            Dim dsSv As DataView

            dsSv = dvSinhVien
            dsSv.RowFilter = "Chon=1"
            If dsSv.Count = 0 Then
                Me.Cursor = Cursors.Default
                Thongbao("Bạn phải chọn HSSV trên danh sách !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            For i = 0 To dsSv.Count - 1
                ' Same pairwise swap as the other back print; e.g. the third ticked student (i =
                ' 2) lands in dtDetail4.
                If i = 0 Or i Mod 8 = 0 Then newRow = dtDetail2.NewRow()

                If i = 1 Or i Mod 8 = 1 Then newRow = dtDetail1.NewRow()

                If i = 2 Or i Mod 8 = 2 Then newRow = dtDetail4.NewRow()

                If i = 3 Or i Mod 8 = 3 Then newRow = dtDetail3.NewRow()

                If i = 4 Or i Mod 8 = 4 Then newRow = dtDetail6.NewRow()

                If i = 5 Or i Mod 8 = 5 Then newRow = dtDetail5.NewRow()

                If i = 6 Or i Mod 8 = 6 Then newRow = dtDetail8.NewRow()

                If i = 7 Or i Mod 8 = 7 Then newRow = dtDetail7.NewRow()
                ' Ho_ten and Ngay_sinh stay DBNull; Ten_he and Ten_khoa come straight from the
                ' source row.
                newRow("Ma_sv") = dsSv(i)("Ma_sv")
                newRow("Dia_chi_tt") = dsSv(i)("Dia_chi_tt")
                newRow("Ten_lop") = dsSv(i)("Ten_lop")
                newRow("Ten_nganh") = dsSv(i)("Chuyen_nganh")
                newRow("Ten_he") = dsSv(i)("Ten_he")
                newRow("Ten_khoa") = dsSv(i)("Ten_khoa")
                newRow("Nien_khoa") = dsSv(i)("Nien_khoa")
                newRow("Tieu_de_ten_bo") = tieude
                newRow("Tieu_de_ten_truong") = tencty
                newRow("Tieu_de_noi_ky") = donvi
                newRow("Tieu_de_chuc_danh1") = ten_chuc_vu
                newRow("Tieu_de_nguoi_ky1") = ten_nguoi_ky
                If (i = 0 Or i Mod 8 = 0) Then dtDetail2.Rows.Add(newRow)
                If (i = 1 Or i Mod 8 = 1) Then dtDetail1.Rows.Add(newRow)
                If (i = 2 Or i Mod 8 = 2) Then dtDetail4.Rows.Add(newRow)
                If (i = 3 Or i Mod 8 = 3) Then dtDetail3.Rows.Add(newRow)
                If (i = 4 Or i Mod 8 = 4) Then dtDetail6.Rows.Add(newRow)
                If (i = 5 Or i Mod 8 = 5) Then dtDetail5.Rows.Add(newRow)
                If (i = 6 Or i Mod 8 = 6) Then dtDetail8.Rows.Add(newRow)
                If (i = 7 Or i Mod 8 = 7) Then dtDetail7.Rows.Add(newRow)
                ' Prints after every eighth student and after the last one, as in the front print.
                If i = 7 Or i Mod 8 = 7 And Not (i = 0) Or i = dsSv.Count - 1 Then
                    ' Only codes 25 and 36 pick TheSinhVienSubMatSau here; any other code, 43
                    ' included, picks TheHocSinhSubMatSau.
                    If mQuy_che = 25 Or mQuy_che = 36 Then
                        frm.ShowDialog_Print_The_Sinh_Vien("TheSinhVienMain" _
                                , dtDetail1 _
                                , "TheSinhVienSubMatSau" _
                                , dtDetail1, dtDetail2, dtDetail3, dtDetail4 _
                                , dtDetail5, dtDetail6, dtDetail7, dtDetail8 _
                                , "Subreport1", "Subreport2", "Subreport3" _
                                , "Subreport4", "Subreport5", "Subreport6" _
                                , "Subreport7", "Subreport8" _
                                , "", "", "", "")
                    Else
                        frm.ShowDialog_Print_The_Sinh_Vien("TheSinhVienMain" _
                                , dtDetail1 _
                                , "TheHocSinhSubMatSau" _
                                , dtDetail1, dtDetail2, dtDetail3, dtDetail4 _
                                , dtDetail5, dtDetail6, dtDetail7, dtDetail8 _
                                , "Subreport1", "Subreport2", "Subreport3" _
                                , "Subreport4", "Subreport5", "Subreport6" _
                                , "Subreport7", "Subreport8" _
                                , "", "", "", "")
                    End If

                    ' Empties each single-row table once its sheet has been handed to the viewer.
                    If dtDetail1.Rows.Count > 0 Then dtDetail1.Rows(0).Delete()
                    If dtDetail2.Rows.Count > 0 Then dtDetail2.Rows(0).Delete()
                    If dtDetail3.Rows.Count > 0 Then dtDetail3.Rows(0).Delete()
                    If dtDetail4.Rows.Count > 0 Then dtDetail4.Rows(0).Delete()
                    If dtDetail5.Rows.Count > 0 Then dtDetail5.Rows(0).Delete()
                    If dtDetail6.Rows.Count > 0 Then dtDetail6.Rows(0).Delete()
                    If dtDetail7.Rows.Count > 0 Then dtDetail7.Rows(0).Delete()
                    If dtDetail8.Rows.Count > 0 Then dtDetail8.Rows(0).Delete()
                End If
            Next

            Me.Cursor = Cursors.Default
            Thongbao("Bạn đã in xong thẻ HSSV !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Loads one student's details through ThongTinSinhVien_BLL; on an exception it shows the
    ''' message, and Exit Function returns Nothing, so a caller has to test for Nothing.
    ''' </summary>
    Private Function ThongTinSinhVien(ByVal ID_sv As Integer) As DataTable
        Try
            Dim objsv As New ThongTinSinhVien_BLL
            Dim dtSv As DataTable = objsv.Load_ThongTinSinhVien(ID_sv)
            Return dtSv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Function
        End Try
    End Function
    '-Đổi tên
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Renames each listed student's photo in the chosen folder from the code as stored to its
        ' converted form; the folder is required because every path is built by appending to
        ' txtPathName.
        Try
            If txtPathName.Text = "" Then
                Thongbao("Bạn phải chọn thư mục ảnh !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim form As DataView
            Dim dt_sv As DataTable
            Dim Folder_Name_path As String = ""
            Dim File_Name_rename As String = ""

            form = grdDanhSachSinhVien.DataSource
            ' Convert_MaSV_To_KhongDau works on a copy of the whole table, so the grid's codes
            ' stay unchanged and the lookup below matches on ID_sv rather than on row position.
            dt_sv = Convert_MaSV_To_KhongDau(form.Table.Copy)

            ' Walks the grid's current view.
            For i As Integer = 0 To form.Count - 1
                Folder_Name_path = txtPathName.Text
                File_Name_rename = txtPathName.Text
                ' Source file name is the student code as stored in the bound table, plus .jpg.
                Folder_Name_path = Folder_Name_path & form(i)("Ma_sv") & ".jpg"
                ' ID_sv is joined into the filter unquoted, so it has to be numeric; with no
                ' matching row, DefaultView(0) throws and the Catch ends the loop with the
                ' message.
                dt_sv.DefaultView.RowFilter = "ID_sv=" & form(i)("ID_sv")
                ' Target name is the converted code, trimmed and upper-cased, in the same folder
                ' with the same .jpg extension.
                File_Name_rename = File_Name_rename & dt_sv.DefaultView(0)("Ma_sv").ToString.Trim.ToUpper() & ".jpg"
                ' The returned integer is not inspected, so the closing message appears whatever
                ' each rename returned.
                Dim success As Integer = Rename_file(Folder_Name_path, File_Name_rename)

            Next
            Thongbao("Bạn đã đổi tên thành không dấu thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Starting at MyComputer lets the user pick a folder on any drive.
    ''' </summary>
    Private Sub btnFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFile.Click
        With FolderBrowser
            .RootFolder = Environment.SpecialFolder.MyComputer
        End With
        If FolderBrowser.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                ' The trailing backslash lets the print and rename handlers append file names
                ' directly to this text.
                txtPathName.Text = FolderBrowser.SelectedPath & "\"
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub optAnh_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optAnh.CheckedChanged

        Try
            ' gXoaFile is a shared flag, cleared whenever this option changes state, on both
            ' checking and unchecking.
            gXoaFile = False
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
