' Shows the students of the classes picked in the trvLop tree, and lets the user open dialogs that
' add, edit or delete their records, print reports or export the grid. Selecting a tree node
' stores the class id list in mID_lops. Every grid reload through Load_noi_ngoai_tru and every
' report reuses that list, which holds "0" until a node is selected. Each record button reads the
' current grid row from the bound DataView and copies its columns into a NoiNgoaiTru entity. It
' then hands the entity to frmNoiTru, frmNgoaiTru or the BLL delete, and rebinds the grid with a
' fresh view so the change shows. When mID_lops is "0", the two statistics reports build their own
' comma list of class ids from svLop instead.
Imports GarviLin

Public Class frmNhapSinhVienNoiNgoaiTruList
    ''' <summary>
    ''' Comma-separated class ids from the tree. "0" means no node has been selected yet, and the
    ''' report buttons then build the list from svLop.
    ''' </summary>
    Dim mID_lops As String = "0"
    Dim loader As Boolean = False
    ''' <summary>
    ''' Loads the class tree and prepares the grid. It passes cmdNoi_tru to SetQuyenTruyCap in the
    ''' first and last positions, with Nothing in the middle two.
    ''' </summary>
    Private Sub frmKhenThuongList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        trvLop.Load_TreeView()
        SetUpDataGridView(grdDanhSachSinhVien)
        SetQuyenTruyCap(cmdNoi_tru, Nothing, Nothing, cmdNoi_tru)
    End Sub
    ''' <summary>
    ''' Paints the whole form as a vertical (90 degree) gradient from gBgColor1 to gBgColor2. A new
    ''' brush is made on every paint, so it is disposed here.
    ''' </summary>
    Private Sub frmKhenThuongList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim brush As Brush = New Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()
    End Sub
    ''' <summary>
    ''' Runs when a tree node is selected. If ID_lop_list is Nothing, both mID_lops and the grid
    ''' keep their previous values.
    ''' </summary>
    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_
        If trvLop.ID_lop_list IsNot Nothing Then
            mID_lops = trvLop.ID_lop_list
            Dim dt As DataView = Load_noi_ngoai_tru()
            ' The view is read-only so the grid cannot change the loaded rows; changes go through
            ' the dialogs and a reload.
            dt.AllowDelete = False
            dt.AllowEdit = False
            dt.AllowNew = False
            grdDanhSachSinhVien.DataSource = dt
        End If
    End Sub
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens the history dialog for the current row's student, passing its ID_sv and Ho_ten, then
    ''' reloads the grid.
    ''' </summary>
    Private Sub cmdXemChiTiet_Click(sender As Object, e As EventArgs) Handles cmdXemChiTiet.Click
        Dim frm As New frmNgoaiTruXemQuaTrinh
        Dim dv AS New DataView
        ' Assumes the grid's DataSource is the DataView set by trvLop_Select or a reload; the New
        ' DataView above is simply replaced.
        dv = grdDanhSachSinhVien.DataSource
        If dv Is Nothing OrElse dv.Count <= 0 then
            Exit Sub
        End If
        Dim detail As New Entity.Entity.NoiNgoaiTru
        ' The grid row index is used directly against dv, so the grid's row order must match the
        ' view's order.
        Dim i AS Integer = grdDanhSachSinhVien.CurrentRow.Index
        If i < 0 Then
            Thongbao("Bạn chưa chọn sinh viên!")
            Exit Sub
        End If
        frm.ShowDialog(dv(i)("ID_sv"), dv(i)("Ho_ten"))
        grdDanhSachSinhVien.DataSource = Load_noi_ngoai_tru
    End Sub
    ''' <summary>
    ''' Fetches the rows for the classes in mID_lops through NoiNgoaiTru_BLL and returns the table's
    ''' DefaultView. Any failure is rethrown to the calling handler.
    ''' </summary>
    Private Function Load_noi_ngoai_tru() As DataView
        Try
            Dim noinoaitru As New BLL.Business.NoiNgoaiTru_BLL
            Return noinoaitru.Load_NoiNgoaiTru(mID_lops).DefaultView
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    Private Sub cmdPrintDanhSach_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Exports the grid as displayed, using Times New Roman size 12 with Nothing as the second
    ''' argument. Errors are shown as a message rather than rethrown.
    ''' </summary>
    Private Sub cmdXuatExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdXuatExcel.Click
        Try

            If grdDanhSachSinhVien.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim xls As New UniLibrary.ExportToExcel
            xls.ExportFromDataGridViewToExcel(grdDanhSachSinhVien, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the statistics report. For each class row it calls loadNoiNgoaiTruLop twice, with 0
    ''' and with -1, and writes the first result row's Tong_so into the Noi_tru and Ngoai_tru
    ''' columns.
    ''' </summary>
    Private Sub cmdPrintThongKe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintThongKe.Click
        Try
            Dim BLL As New BLL.Business.NoiNgoaiTru_BLL
            Dim dt As DataTable
            Dim idHe As Integer = 0
            Dim chuoiLop As String = "0"
            ' Example: if trvLop.ID_he is 2 and the query returns classes 5 and 7, chuoiLop
            ' becomes "0,5,7". The leading "0" keeps the list non-empty when no class is returned.
            If mID_lops = "0" Then
                idHe = trvLop.ID_he
                Dim dm As New BLL.Business.DanhMuc_BLL
                Dim dtLop As DataTable
                ' Only classes of that ID_he with Ra_truong = 0 are included.
                dtLop = dm.DanhMuc_Load("SELECT ID_lop FROM svLop WHERE ID_he in (" & idHe.ToString & ") and svLop.Ra_truong = 0")
                For i As Integer = 0 To dtLop.Rows.Count - 1
                    chuoiLop = chuoiLop & "," & dtLop.Rows(i)("ID_lop").ToString
                Next
            Else
                chuoiLop = mID_lops
            End If
            dt = BLL.loadNoiNgoaiTruLop(chuoiLop)
            Dim dt1 As DataTable
            Dim c As Integer
            Dim d As Integer
            For i As Integer = 0 To dt.Rows.Count - 1
                ' Both counts reset for each class, so a class with no result row reports 0 rather
                ' than the previous class's count.
                c = 0
                d = 0
                dt1 = BLL.loadNoiNgoaiTruLop(dt.Rows(i)("ID_lop"), 0)
                If dt1.Rows.Count > 0 Then
                    c = dt1.Rows(0)("Tong_so")
                End If
                dt1 = BLL.loadNoiNgoaiTruLop(dt.Rows(i)("ID_lop"), -1)
                If dt1.Rows.Count > 0 Then
                    d = dt1.Rows(0)("Tong_so")
                End If
                dt.Rows(i)("Noi_tru") = c
                dt.Rows(i)("Ngoai_tru") = d
            Next
            Dim frm As New frmReportView
            frm.ShowDialog("RpDSSVNoiNgoaiTru_New", dt)
        Catch ex As Exception
            Thongbao(ex.ToString, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Opens frmNoiTru in add mode, passing only the student's identity fields, then reloads the
    ''' grid.
    ''' </summary>
    Private Sub cmdAddNoiTru_Click(sender As Object, e As EventArgs) Handles cmdAddNoiTru.Click
        Try
            Dim dv As New DataView
            dv = grdDanhSachSinhVien.DataSource
            If dv Is Nothing OrElse dv.Count <= 0 then
                Exit Sub
            End If
            Dim info As New Entity.Entity.NoiNgoaiTru
            Dim i As Integer = grdDanhSachSinhVien.CurrentRow.Index
            info.ID_sv = dv(i)("ID_sv")
            info.Ma_sv = dv(i)("Ma_sv")
            info.Ho_ten = dv(i)("Ho_ten")
            info.Ngay_sinh = dv(i)("Ngay_sinh")
            Dim frm As New frmNoiTru(info)
            frm.ShowDialog()
            grdDanhSachSinhVien.DataSource = Load_noi_ngoai_tru
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens frmNoiTru with Edit = True, passing the current record's fields, then reloads the
    ''' grid.
    ''' </summary>
    Private Sub cmdEditNoiTru_Click(sender As Object, e As EventArgs) Handles cmdEditNoiTru.Click
        Try
            Dim dv As New DataView
            dv = grdDanhSachSinhVien.DataSource
            If dv Is Nothing OrElse dv.Count <= 0 then
                Exit Sub
            End If
            Dim info As New Entity.Entity.NoiNgoaiTru
            Dim i As Integer = grdDanhSachSinhVien.CurrentRow.Index
            info.ID_sv = dv(i)("ID_sv")
            info.Ma_sv = dv(i)("Ma_sv")
            info.Ho_ten = dv(i)("Ho_ten")
            info.Ngay_sinh = dv(i)("Ngay_sinh")
            ' An empty Tu_ngay means the row has no dated record. In that case Tu_ngay,
            ' ID_phong_ktx and ID_nha_KTX keep the entity's defaults.
            If dv(i)("Tu_ngay").ToString <> "" Then
                info.Tu_ngay = dv(i)("Tu_ngay")
                info.ID_phong_ktx = dv(i)("ID_phong_ktx")
                info.ID_nha_KTX = dv(i)("ID_nha_KTX")
            End If
            info.Dia_chi = dv(i)("Dia_chi")
            Dim noinoaitru As New BLL.Business.NoiNgoaiTru_BLL(mID_lops)
            Dim frm As New frmNoiTru(info)
            frm.Edit = True
            frm.ShowDialog()
            grdDanhSachSinhVien.DataSource = Load_noi_ngoai_tru
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current row's record as soon as the button is pressed, then shows a message,
    ''' writes a log entry and reloads the grid.
    ''' </summary>
    Private Sub cmdDeleteNoiTru_Click(sender As Object, e As EventArgs) Handles cmdDeleteNoiTru.Click
        Try
            Dim dv As New DataView
            dv = grdDanhSachSinhVien.DataSource
            If dv Is Nothing OrElse dv.Count <= 0 then
                Exit Sub
            End If
            Dim info As New Entity.Entity.NoiNgoaiTru
            Dim i As Integer = grdDanhSachSinhVien.CurrentRow.Index
            info.ID_sv = dv(i)("ID_sv")
            info.Ma_sv = dv(i)("Ma_sv")
            info.Ho_ten = dv(i)("Ho_ten")
            info.Ngay_sinh = dv(i)("Ngay_sinh")
            If dv(i)("Tu_ngay").ToString <> "" then
                info.Tu_ngay = dv(i)("Tu_ngay")
            End If
            ' Each optional column is copied only when non-empty, so an empty value leaves the
            ' entity's default in place.
            If dv(i)("ID_phong_ktx").ToString <> "" Then
                info.ID_phong_ktx = dv(i)("ID_phong_ktx")
            End If
            info.Dia_chi = dv(i)("Dia_chi").ToString
            Dim noinoaitru As New BLL.Business.NoiNgoaiTru_BLL(mID_lops)
            ' The record is identified by ID_sv together with Tu_ngay. When the row's Tu_ngay was
            ' empty, the entity's default Tu_ngay is passed.
            noinoaitru.Delete_NoiNgoaiTru(info.ID_sv, info.Tu_ngay)
            Thongbao("Bạn đã xóa thành công nội ngoại trú !", MsgBoxStyle.Information)
            ' The log text is built from the entity fields, including So_phong_KTX and Tu_ngay, as
            ' they stand after the copy above.
            SaveLog(LoaiSuKien.Xoa, "Xóa nội trú sinh viên:" & info.Ma_sv & " - Nội dung: Số phòng " & info.So_phong_KTX & "," & info.Tu_ngay)
            grdDanhSachSinhVien.DataSource = Load_noi_ngoai_tru
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Opens frmNgoaiTru in add mode with the student's identity fields, then reloads the grid.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            Dim dv As New DataView
            dv = grdDanhSachSinhVien.DataSource
            If dv Is Nothing OrElse dv.Count <= 0 Then
                Exit Sub
            End If
            Dim info As New Entity.Entity.NoiNgoaiTru
            Dim i As Integer = grdDanhSachSinhVien.CurrentRow.Index
            info.ID_sv = dv(i)("ID_sv")
            info.Ma_sv = dv(i)("Ma_sv")
            info.Ho_ten = dv(i)("Ho_ten")
            info.Ngay_sinh = dv(i)("Ngay_sinh")
            Dim frm As New frmNgoaiTru(info)
            frm.ShowDialog()
            grdDanhSachSinhVien.DataSource = Load_noi_ngoai_tru
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens frmNgoaiTru with Edit = True, passing Tu_ngay when present and Dia_chi as text, then
    ''' reloads the grid.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            Dim dv As New DataView
            dv = grdDanhSachSinhVien.DataSource
            If dv Is Nothing OrElse dv.Count <= 0 Then
                Exit Sub
            End If
            Dim info As New Entity.Entity.NoiNgoaiTru
            Dim i As Integer = grdDanhSachSinhVien.CurrentRow.Index
            info.ID_sv = dv(i)("ID_sv")
            info.Ma_sv = dv(i)("Ma_sv")
            info.Ho_ten = dv(i)("Ho_ten")
            info.Ngay_sinh = dv(i)("Ngay_sinh")
            If dv(i)("Tu_ngay").ToString <> "" Then
                info.Tu_ngay = dv(i)("Tu_ngay")
            End If
            info.Dia_chi = dv(i)("Dia_chi").ToString
            Dim frm As New frmNgoaiTru(info)
            frm.Edit = True
            frm.ShowDialog()
            grdDanhSachSinhVien.DataSource = Load_noi_ngoai_tru
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same delete call and key as cmdDeleteNoiTru_Click, but logs a different text built
    ''' from the entity fields.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            Dim dv As New DataView
            dv = grdDanhSachSinhVien.DataSource
            If dv Is Nothing OrElse dv.Count <= 0 Then
                Exit Sub
            End If
            Dim info As New Entity.Entity.NoiNgoaiTru
            Dim i As Integer = grdDanhSachSinhVien.CurrentRow.Index
            info.ID_sv = dv(i)("ID_sv")
            info.Ma_sv = dv(i)("Ma_sv")
            info.Ho_ten = dv(i)("Ho_ten")
            info.Ngay_sinh = dv(i)("Ngay_sinh")
            If dv(i)("Tu_ngay").ToString <> "" Then
                info.Tu_ngay = dv(i)("Tu_ngay")
            End If
            info.Dia_chi = dv(i)("Dia_chi").ToString
            Dim noinoaitru As New BLL.Business.NoiNgoaiTru_BLL(mID_lops)
            noinoaitru.Delete_NoiNgoaiTru(info.ID_sv, info.Tu_ngay)
            Dim Chuoi As String
            Chuoi = "Xóa ngoại trú sinh viên:" & info.Ma_sv & " - Nội dung cũ: Tên chủ hộ " & info.Ten_chu_ho & ", Địa chỉ " & info.Dia_chi & ", Tu_ngay " & info.Tu_ngay
            SaveLog(LoaiSuKien.Xoa, Chuoi)
            grdDanhSachSinhVien.DataSource = Load_noi_ngoai_tru
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints the grid's current view, passing a fixed title and trvLop.Tieu_de as the subtitle.
    ''' The wait cursor shows while the report dialog is open.
    ''' </summary>
    Private Sub cmdInDanhSach_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdInDanhSach.Click
        Dim dv As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)
        Me.Cursor = Cursors.WaitCursor
        Dim tieude As String = ""

        tieude = trvLop.Tieu_de
        Dim frm As New frmReportView
        frm.ShowDialog("RpDSSVNoiNgoaiTru", dv, "DANH SÁCH SINH VIÊN NỘI NGOẠI TRÚ", tieude, " ")
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Prints the student list report for the selected classes.
    ''' </summary>
    Private Sub cmdIndanhsachnoitru_Click(sender As Object, e As EventArgs) Handles cmdIndanhsachnoitru.Click
        Try
            Dim BLL As New BLL.Business.NoiNgoaiTru_BLL()
            Dim idHe As Integer = 0
            Dim chuoiLop As String = "0"
            Dim dt As DataTable
            ' Unlike cmdPrintThongKe_Click, the fallback query here is not filtered by ID_he. It
            ' takes every class with Ra_truong = 0 and joins the ids after a leading "0".
            If mID_lops = "0" Then
                idHe = trvLop.ID_he
                Dim dm As New BLL.Business.DanhMuc_BLL
                Dim dt1 As DataTable
                dt1 = dm.DanhMuc_Load("SELECT ID_lop FROM svLop WHERE svLop.Ra_truong = 0")
                For i As Integer = 0 To dt1.Rows.Count - 1
                    chuoiLop = chuoiLop & "," & dt1.Rows(i)("ID_lop").ToString
                Next
            Else
                chuoiLop = mID_lops
            End If
            ' The BLL method receives the whole comma list at once, so no per-class loop is needed
            ' here.
            dt = BLL.Load_NoiNgoaiTru_DanhSachNoiTru(chuoiLop)
            Dim frm As New frmReportView
            frm.ShowDialog("rpDanhSachSinhVienNoiTru", dt)
        Catch ex As Exception
            Thongbao(ex.ToString, MsgBoxStyle.Information)
        End Try
    End Sub
End Class
