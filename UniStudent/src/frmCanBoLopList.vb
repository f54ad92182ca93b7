' Shows the students and the CanBoLop records for the classes picked in the trvLop tree, and lets
' the user add, edit, delete, annotate, print and export those records. Selecting a tree node
' fills ID_lops and mIn_nhieu, loads the student grid and calls DanhSachCanBoLop to reload the
' officer grid. The action buttons then work on rows ticked in the "Chon" column and reload the
' officer grid when they finish. The print button reads mIn_nhieu to choose between the
' single-class and multi-class report.
Imports System.Collections
Imports System.Data

Public Class frmCanBoLopList

    ''' <summary>
    ''' Class-id list taken from the tree, either comma-separated ids or query text containing
    ''' "select id_lop". It is passed to the BLL constructors and to frmCanBoLop, and
    ''' DanhSachCanBoLop refreshes it on every reload.
    ''' </summary>
    Dim ID_lops As String = ""
    ''' <summary>
    ''' True when ID_lops covers more than one class; cmdPrintList_Click reads it to pick the
    ''' report.
    ''' </summary>
    Dim mIn_nhieu As Boolean = False

    Private Sub frmCanBoLopList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The tree is loaded first so that selection events can supply ID_lops. SetQuyenTruyCap
        ' then applies access rights to the add, edit and delete buttons.
        trvLop.Load_TreeView()
        SetUpDataGridView(grdViewLop)
        SetUpDataGridView(grdDanhSachSinhVien)
        SetQuyenTruyCap(Nothing, cmdAdd, cmdEdit, cmdDelete)
    End Sub

    Private Sub frmCanBoLopList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim Rect As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        ' A 90-degree angle gives a vertical gradient from gBgColor1 to gBgColor2 over the whole
        ' form. The brush is disposed straight after the fill.
        Dim bgGradientBrush As Drawing.Brush = New Drawing2D.LinearGradientBrush(Rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(bgGradientBrush, 0, 0, Me.Width, Me.Height)
        bgGradientBrush.Dispose()
    End Sub

    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_
        ' Nodes without a list, or with ID_chuyen_nganh of 0 or less, are ignored, so both grids
        ' keep their previous contents.
        If trvLop.ID_lop_list IsNot Nothing AndAlso trvLop.ID_chuyen_nganh > 0 Then
            ID_lops = trvLop.ID_lop_list

            ' For example, "12,15" sets the flag and "12" clears it.
            If ID_lops.Contains(",") Or ID_lops.Contains("select id_lop") Then
                mIn_nhieu = True
            Else
                mIn_nhieu = False
            End If

            Dim DanhSachSinhVienBL As New GarviLin.BLL.Business.DanhSachSinhVien_BLL(ID_lops, False)
            Dim dvSinhVien As DataView = DanhSachSinhVienBL.Danh_sach_sinh_vien().DefaultView
            ' Editing stays on so the "Chon" checkbox can be ticked. Rows cannot be added or
            ' deleted through the grid.
            dvSinhVien.AllowDelete = False
            dvSinhVien.AllowEdit = True
            dvSinhVien.AllowNew = False
            grdDanhSachSinhVien.DataSource = dvSinhVien
            grdViewLop.DataSource = DanhSachCanBoLop()
            txtTong_so.Text = dvSinhVien.Count

        End If
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click

        'thêm mới 1 cán bộ lớp
        grdDanhSachSinhVien.EndEdit()
        txtTong_so.Focus()
        Dim dvSV As DataView = grdDanhSachSinhVien.DataSource
        If dvSV Is Nothing OrElse dvSV.Count <= 0 Then
            Exit Sub
        End If
        Dim i As Integer
        Dim mID_svCB As ArrayList = New ArrayList
        ' The string starts with "0" so it is never empty. Ticking students 5 and 9 gives "0,5,9".
        ' With nothing ticked, the dialog still opens with "0" and an empty list.
        Dim mID_svSTR As String = "0"

        For i = 0 To dvSV.Count - 1
            If dvSV.Item(i).Item("Chon") = True Then
                mID_svSTR &= (",") & dvSV.Item(i).Item("ID_sv")

                mID_svCB.Add(dvSV.Item(i).Item("ID_sv"))
            End If

        Next

        Dim dr As frmCanBoLop
        ' The third argument is False here and True in cmdEdit_Click, which separates add from
        ' edit alongside mAdd and mEdit.
        dr = New frmCanBoLop(mID_svSTR, ID_lops, False, mID_svCB)
        dr.mAdd = True
        dr.mEdit = False
        dr.ShowDialog()
        dr.Dispose()
        ' The officer grid is reloaded after the dialog closes, whatever was done in it.
        grdViewLop.DataSource = DanhSachCanBoLop()

    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click

        Try

            'edit 1 cán bộ lớp
            grdViewLop.EndEdit()
            txtTong_so.Focus()
            ' Unlike add, edit reads the ticked rows from the officer grid rather than the student
            ' grid.
            Dim dvSV As DataView = grdViewLop.DataSource
            If dvSV.Count <= 0 Then
                Exit Sub
            End If
            Dim i As Integer
            Dim mID_svCB As ArrayList = New ArrayList
            Dim mID_svSTR As String = "0"

            For i = 0 To dvSV.Count - 1
                If dvSV.Item(i).Item("Chon") Then
                    mID_svSTR &= (",") & dvSV.Item(i).Item("ID_sv")

                    mID_svCB.Add(dvSV.Item(i).Item("ID_sv"))
                End If
            Next

            Dim dr As frmCanBoLop
            dr = New frmCanBoLop(mID_svSTR, ID_lops, True, mID_svCB)
            dr.mEdit = True
            dr.mAdd = False
            dr.ShowDialog()
            dr.Dispose()
            grdViewLop.DataSource = DanhSachCanBoLop()
        Catch ex As Exception

            ' Any error in this handler, including one from the dialog, is shown as a message
            ' instead of propagating.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try

    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim Message As String

        Dim oCBL_BLL As GarviLin.BLL.Business.CanBoLop_BLL
        Try
            grdViewLop.EndEdit()
            ' The user must confirm before any record is removed. Answering No leaves the data
            ' untouched.
            If Thongbao("Bạn có muốn chức danh sinh viên không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Exit Sub
            Dim dvSV As DataView = grdViewLop.DataSource
            If dvSV.Count <= 0 Then
                Exit Sub
            End If
            oCBL_BLL = New GarviLin.BLL.Business.CanBoLop_BLL
            Message = "Xóa cán bộ lớp gồm những sinh viên sau: "
            For i As Integer = 0 To dvSV.Count - 1
                If dvSV.Item(i).Item("Chon") Then
                    ' Each ticked row is deleted by the key ID_sv, Nam_bat_dau and ID_chuc_danh.
                    oCBL_BLL.Delete_CanBoLop(dvSV.Item(i).Item("ID_sv"), dvSV.Item(i).Item("Nam_bat_dau"), dvSV.Item(i).Item("ID_chuc_danh"))
                    Message &= dvSV.Item(i).Item("Ma_sv").ToString & "; "

                End If
            Next
            ' The log entry is written once after the loop and lists the Ma_sv of each deleted
            ' row, for example "...: SV01; SV02; ". It is written even when no row was ticked.
            SaveLog(LoaiSuKien.Xoa, Message)
            Thongbao("Bạn đã xóa chức danh của các sinh viên đã chọn !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            grdViewLop.DataSource = DanhSachCanBoLop()
        Catch ex As Exception
            ' Errors in delete are not shown here; they propagate to the caller.
            Throw ex
        End Try
    End Sub

    Private Sub cmdPrintList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintList.Click

        Try
            Dim dv As DataView = New DataView
            dv = grdViewLop.DataSource
            ' An empty officer grid returns before the cursor changes, so no reset is needed on
            ' that path.
            If dv.Count = 0 Then Return
            Me.Cursor = Cursors.WaitCursor
            Dim drInBaoCao As frmReportView
            Dim ReportName As String = "DanhsachSinhVienCanBoLop"
            Dim Title, SubTitle, KhoaDaoTao As String
            Title = "DANH SÁCH CÁN BỘ LỚP"
            SubTitle = ""
            KhoaDaoTao = " "
            SubTitle = trvLop.Tieu_de
            If mIn_nhieu = True Then
                ReportName = "DanhsachSinhVienCanBoLopNhieuLop"
            End If
            drInBaoCao = New frmReportView
            ' The report receives the view's underlying table, not the view itself.
            drInBaoCao.ShowDialog(ReportName, dv.Table, Title, SubTitle, KhoaDaoTao, "", False)
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' The cursor is reset on the error path too, so a failed report does not leave the
            ' wait cursor.
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click

        Try
            ' Export needs a bound grid with a current row; otherwise it only shows a "no data"
            ' message.
            If grdViewLop.DataSource Is Nothing OrElse grdViewLop.CurrentRow Is Nothing OrElse grdViewLop.CurrentRow.Index < 0 Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim mExportToExcel As New GarviLin.UniLibrary.ExportToExcel
            mExportToExcel.ExportFromDataGridViewToExcel(grdViewLop, Nothing, 1, 1, "Times New Roman", 12)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Function DanhSachCanBoLop() As DataView
        Try
            Dim dvData As New DataView
            ' With no list from the tree, an empty DataView is returned, which clears the officer
            ' grid.
            If trvLop.ID_lop_list IsNot Nothing Then
                ID_lops = trvLop.ID_lop_list
                Dim CanBoLop_BLL As New GarviLin.BLL.Business.CanBoLop_BLL(ID_lops)
                dvData = CanBoLop_BLL.Load_CanBoLop_List().DefaultView
            End If
            Return dvData
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Private Sub cmdCapNhatGhiChu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCapNhatGhiChu.Click
        Try
            Dim dv As DataView = grdViewLop.DataSource
            If dv IsNot Nothing Then
                ' Every row in the view is written back, not just the ticked ones, so edited notes
                ' in Chuc_danh_kiem and Ghi_chu_can_bo_lop are saved together.
                For i As Integer = 0 To dv.Count - 1
                    Dim oCBL_Entity As New GarviLin.Entity.Entity.CanBoLop
                    Dim oCBL_BLL As New GarviLin.BLL.Business.CanBoLop_BLL
                    ' CInt throws on a non-numeric or empty key. The Catch then shows the error,
                    ' and rows already updated earlier in the loop stay updated.
                    oCBL_Entity.ID_sv = CInt(dv.Item(i).Item("ID_sv"))
                    oCBL_Entity.Nam_bat_dau = CInt(dv.Item(i).Item("Nam_bat_dau"))
                    oCBL_Entity.Nam_ket_thuc = CInt(dv.Item(i).Item("Nam_ket_thuc"))
                    oCBL_Entity.ID_chuc_danh = CInt(dv.Item(i).Item("ID_chuc_danh"))
                    oCBL_Entity.Chuc_danh_kiem = dv.Item(i).Item("Chuc_danh_kiem").ToString
                    oCBL_Entity.Ghi_chu_can_bo_lop = dv.Item(i).Item("Ghi_chu_can_bo_lop").ToString
                    oCBL_BLL.Update_CanBoLop(oCBL_Entity, oCBL_Entity.ID_sv, oCBL_Entity.Nam_bat_dau, oCBL_Entity.ID_chuc_danh, oCBL_Entity.ID_chuc_danh)
                Next
                Thongbao("Cập nhật thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                grdViewLop.DataSource = DanhSachCanBoLop()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
