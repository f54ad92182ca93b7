' A Windows form that shows the homeroom teacher, phone and note for each class picked in the
' HeKhoaKhoaLop1 selector, and lets the user edit them in a grid. Picking classes stores the ID
' list in mID_lops_new and binds the grid to a DataView of the loaded table. Save, export and
' print all read that bound grid, so they do nothing until a selection has loaded data. After
' saving, the form reloads through the same selection handler so the grid shows the stored values.
Imports System.Windows.Forms
Imports System.Drawing
Imports GarviLin.UniLibrary
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity

Imports C1.Win.C1FlexGrid
Public Class frmGiaoVienChuNhiemLop

    ''' <summary>
    ''' Takes the selector's ID list on each selection. Only mID_lops_new is passed on to loading
    ''' and saving.
    ''' </summary>
    Private mID_lops As String = "0" 'ID cua lop duojc chon mac dinh 

    Private mID_lops_new As String = "" 'ID cua lop duojc truyen vao form
    Private loader As Boolean = False

    ''' <summary>
    ''' The grid is set up before the selector is filled, and loader becomes True only after both
    ''' steps.
    ''' </summary>
    Private Sub frmKhenThuongList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpDataGridView(grdGiaoVienChuNhiem)
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        loader = True
    End Sub

    Private Sub frmKhenThuongList_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim aRectangle As New Rectangle(0, 0, Me.Width, Me.Height)
        ' The Using block disposes the gradient brush after each paint. At 90 degrees the gradient
        ' runs vertically from gBgColor1 to gBgColor2 over the whole form.
        Using aLinearGradientBrush As Brush = New Drawing2D.LinearGradientBrush(aRectangle, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(aLinearGradientBrush, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    ''' <summary>
    ''' If the selector has no ID list, the grid keeps whatever it showed before. Binding
    ''' DefaultView rather than the table is what lets print and save treat DataSource as a
    ''' DataView.
    ''' </summary>
    Private Sub trvLop_Select() Handles HeKhoaKhoaLop1.HeKhoaKhoaChuyenNganhLop_Selected_
        Dim dv As DataView
        If Not HeKhoaKhoaLop1.ID_lop_list Is Nothing Then
            mID_lops = HeKhoaKhoaLop1.ID_lop_list
            mID_lops_new = HeKhoaKhoaLop1.ID_lop_list
            dv = Load_GiaoVienChuNhiem_Lop(mID_lops_new).DefaultView
            grdGiaoVienChuNhiem.DataSource = dv
        End If
    End Sub

    Private Sub frmHoSoSinhVien_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' The Delete key is handled for the whole form by HandleCombo_Delkey.
            HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' When no class has been selected yet, a message is shown instead of exporting an
            ' empty grid.
            If grdGiaoVienChuNhiem.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim objExportExcel As New ExportToExcel
            objExportExcel.ExportFromDataGridViewToExcel(grdGiaoVienChuNhiem, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdIn_ds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIn_ds.Click
        Try
            If grdGiaoVienChuNhiem.DataSource Is Nothing Then
                Exit Sub
            End If
            ' DirectCast relies on trvLop_Select binding a DataView. Any other kind of DataSource
            ' would throw here and be reported by the Catch.
            Dim dvSinhVienLop As DataView = DirectCast(grdGiaoVienChuNhiem.DataSource, DataView)

            Dim tenBC As String
            Dim title As String
            Dim header As String
            Dim footer As String
            Dim rpv As frmReportView
            Cursor = Cursors.WaitCursor

            'Ten mau bao cao
            tenBC = "DanhSachGiaoVienChuNhiemLop"
            title = "DANH SÁCH GIÁO VIÊN CHỦ NHIỆM LỚP"

            header = ""
            footer = " "

            rpv = New frmReportView
            rpv.ShowDialog(tenBC, dvSinhVienLop, title, header, footer, "", False)
            Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is reset on the error path too, so it does not stay on the wait cursor.
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdUpdateGVChuNhiem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdateGVChuNhiem.Click
        Try
            ' Ending the edit and moving focus commit the cell being typed in, so its value is in
            ' the table before it is read.
            grdGiaoVienChuNhiem.EndEdit()
            lblFocus.Focus()
            If grdGiaoVienChuNhiem.DataSource Is Nothing Then
                Exit Sub
            End If
            ' The save reads every row of the underlying table, not only the rows the view shows.
            Dim dtSource As DataTable = grdGiaoVienChuNhiem.DataSource.Table
            Dim giaovien As GiaoVienChuNhiemLop_BLL = New GiaoVienChuNhiemLop_BLL(mID_lops_new)
            Dim gv As GiaoVienChuNhiemLop
            For i As Integer = 0 To dtSource.Rows.Count - 1
                gv = New GiaoVienChuNhiemLop
                gv.ID_lop = CInt(dtSource.Rows(i).Item("ID_lop"))
                gv.Giao_vien_chu_nhiem = dtSource.Rows(i).Item("Giao_vien_chu_nhiem").ToString
                gv.So_dien_thoai = dtSource.Rows(i).Item("So_dien_thoai").ToString
                gv.Ghi_chu_chu_nhiem = dtSource.Rows(i).Item("Ghi_chu_chu_nhiem").ToString

                ' Each row is written by ID_lop: an existing record is updated, otherwise one is
                ' inserted. An exception stops the loop, so later rows are not processed.
                If giaovien.CheckExit_GiaoVienChuNhiem(gv.ID_lop) Then
                    giaovien.Update_GiaoVienGiaoVienChuNhiemLop(gv, gv.ID_lop)
                Else
                    giaovien.Insert_GiaoVienChuNhiemLop(gv)
                End If
            Next
            Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' Reloads the grid from storage so it shows what was saved.
            trvLop_Select()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the table built by the business object for the given ID list.
    ''' </summary>
    Public Function Load_GiaoVienChuNhiem_Lop(ByVal dsID_lop As String) As DataTable
        Dim bo As GiaoVienChuNhiemLop_BLL = New GiaoVienChuNhiemLop_BLL(dsID_lop)
        Dim dt As DataTable = bo.GiaoVienChuNhiemLop()
        Return dt
    End Function
End Class
