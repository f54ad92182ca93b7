' Lists classes in a grid for whatever the trvLop tree has selected, and lets the user add, edit,
' delete and bulk-update them. A tree selection stores a comma-separated id list in ID_lops, and
' Load_data turns it into a filtered, sorted DataView bound to grdViewLop. The button handlers
' read rows back from that same DataView by CurrentRow index, call Lop_BLL or the frmLop dialog,
' and then call Load_data and often Load_TreeView so the grid and tree show the change. The
' chkRa_truong state drives both the tree load and the Ra_truong row filter.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports GarviLin.UniLibrary

Public Class frmLopList

#Region "MEMBERS"

    ''' <summary>
    ''' These four values are appended to the row filter in Load_data, but only when greater than
    ''' zero.
    ''' </summary>
    Private ID_he As Integer = 0
    Private ID_khoa As Integer = 0
    Private Khoa_hoc As Integer = 0
    Private ID_chuyen_nganh As Integer = 0
    ''' <summary>
    ''' Holds the comma-separated class id list from the tree and is passed to the Lop_BLL
    ''' constructor; it starts as "0", and an empty string makes Load_data do nothing.
    ''' </summary>
    Private ID_lops As String = "0"

#End Region

#Region "EVENT"
    Private Sub frmLopList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        trvLop.Load_TreeView(chkRa_truong.Checked)
        SetUpDataGridView(grdViewLop)
        ' Each SetQuyenTruyCap call passes Nothing in the button slots it does not use.
        SetQuyenTruyCap(Nothing, cmdAdd, cmdEdit, cmdDelete)
        SetQuyenTruyCap(cmdOut, cmdIn, Nothing, Nothing)
    End Sub

    Private Sub frmLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim gradBrush As System.Drawing.Brush
        Dim myBounds As Rectangle = _
            New Rectangle(0, 0, Me.Width, Me.Height)
        ' The 90 angle draws the gradient top to bottom from gBgColor1 to gBgColor2, and the brush
        ' is disposed on every paint.
        gradBrush = New Drawing2D.LinearGradientBrush _
        (myBounds, gBgColor1, gBgColor2, 90S)
        e.Graphics.FillRectangle(gradBrush, 0, 0, Me.Width, Me.Height)
        gradBrush.Dispose()
    End Sub

    Private Sub TreeViewChuyenNganh_Select() Handles trvLop.TreeNodeSelected_
        ' Takes the tree's current id list before reloading, so the grid always follows the latest
        ' selection.
        ID_lops = trvLop.ID_lop_list
        Load_data()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            ' Seeds the new class with the tree's current selection values so the dialog opens
            ' already placed in that branch.
            Dim objLop As New GarviLin.Entity.Entity.Lop With {.ID_he = trvLop.ID_he, .ID_khoa = trvLop.ID_khoa, .Khoa_hoc = trvLop.Khoa_hoc, .ID_chuyen_nganh = trvLop.ID_chuyen_nganh}
            Dim frmLopEdit As New frmLop(objLop)
            frmLopEdit.Edit = False
            frmLopEdit.ShowDialog()
            ' Adds the id returned by the dialog to the list, so Load_data also fetches the new
            ' class; for example "4,7" becomes "4,7,12". The tree is reloaded only when that id is
            ' not "0".
            ID_lops &= "," & frmLopEdit.mID_lop
            If frmLopEdit.mID_lop <> "0" Then trvLop.Load_TreeView(chkRa_truong.Checked)
            Load_data()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            Dim dtLop As New DataView
            dtLop = grdViewLop.DataSource

            ' With no rows there is no CurrentRow to read, so the handler stops here.
            If dtLop.Count = 0 Then Exit Sub

            Dim iRowId As Integer = 0
            ' The grid's data source is the DataView itself, so the grid row index matches the
            ' view's sorted, filtered order.
            iRowId = grdViewLop.CurrentRow.Index

            Dim objLop As New GarviLin.Entity.Entity.Lop With {.ID_lop = dtLop(iRowId)("ID_lop"), _
                                .ID_he = dtLop(iRowId)("ID_he"), _
                                .ID_khoa = dtLop(iRowId)("ID_khoa"), _
                                .Khoa_hoc = dtLop(iRowId)("Khoa_hoc"), _
                                .ID_nganh = dtLop(iRowId)("ID_nganh"), _
                                .ID_chuyen_nganh = dtLop(iRowId)("ID_chuyen_nganh"), _
                                .Nien_khoa = dtLop(iRowId)("Nien_khoa"), _
                                .Ten_lop = dtLop(iRowId)("Ten_lop"), _
                                .So_sv = dtLop(iRowId)("So_sv")}

            Dim frmLopEdit As New frmLop(objLop)
            frmLopEdit.Edit = True
            frmLopEdit.ShowDialog()

            ' Reloads the grid and then the tree, so edited fields and any moved branch both show.
            Load_data()
            trvLop.Load_TreeView(chkRa_truong.Checked)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            Dim objDs_BLL As DanhSachSinhVien_BLL
            Dim dtSv As DataTable
            Dim dtLop As New DataView
            dtLop = grdViewLop.DataSource
            If dtLop.Count = 0 Then Exit Sub

            ' Fetches the students of the selected class first; deletion goes ahead only when that
            ' list is empty and the user does not answer No.
            objDs_BLL = New DanhSachSinhVien_BLL(dtLop(grdViewLop.CurrentRow.Index)("ID_lop").ToString, False)
            dtSv = objDs_BLL.Danh_sach_sinh_vien
            If dtSv.Rows.Count > 0 Then
                Thongbao("Lớp đã có sinh viên. Bạn không thể xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            Else
                If Thongbao("Bạn có muốn xóa lớp không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Exit Sub
            End If

            Dim objLopBLL As New Lop_BLL()
            objLopBLL.Delete_svLop(dtLop(grdViewLop.CurrentRow.Index)("ID_lop"))
            Dim NoiDung As String = String.Format("Xóa lớp {0}", dtLop(grdViewLop.CurrentRow.Index)("Ten_lop").ToString)
            ' Logs the deletion under LoaiSuKien.Xoa with the class name, after the delete call
            ' has returned without throwing.
            SaveLog(LoaiSuKien.Xoa, NoiDung)

            Thongbao("Đã xóa thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Load_data()
            trvLop.Load_TreeView(chkRa_truong.Checked) 'Tự động cập nhật cây thư mục
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdCapNhatSoSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCapNhatSoSV.Click
        Try
            Dim dtLop As DataView = grdViewLop.DataSource
            Dim objLop As New Lop_BLL
            ' Updates So_sv for every row currently visible in the view, not only the selected
            ' row.
            For i As Integer = 0 To dtLop.Count - 1
                objLop.UpdateSoSVTheoDanhSach(dtLop(i)("ID_lop"))
            Next

            ' Re-reads the id list from the tree and reloads the grid, so the refreshed counts
            ' appear.
            TreeViewChuyenNganh_Select()
            Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOut.Click
        Try
            Dim dtLop As DataView = grdViewLop.DataSource
            If dtLop Is Nothing Then Exit Sub
            Dim objLop As New Lop_BLL
            Dim NoiDung As String = "Cho lớp ra trường gồm các lớp sau: "
            ' Acts on every visible row and builds the log text, e.g. two rows give "...: A1;
            ' ID_lop=5; B2; ID_lop=6; ".
            For i As Integer = 0 To dtLop.Count - 1
                objLop.Update_Lop_RaTruong(dtLop(i)("ID_lop"))
                NoiDung &= dtLop(i)("Ten_lop").ToString & "; ID_lop=" & dtLop(i)("ID_lop").ToString & "; "
            Next

            ' A fresh load applies the Ra_truong filter again to newly queried data, so the grid
            ' reflects the updated classes.
            Load_data()
            SaveLog(LoaiSuKien.Them, NoiDung)
            Thongbao("Đã cho ra trường thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIn.Click
        Try
            Dim dtLop As DataView = grdViewLop.DataSource
            If dtLop Is Nothing Then Exit Sub
            Dim objLop As New Lop_BLL
            Dim NoiDung As String = "Cho lớp nhập trường gồm các lớp sau: "
            ' Mirrors cmdOut_Click but calls Update_Lop_VaoTruong for each visible row, and logs
            ' under LoaiSuKien.Them.
            For i As Integer = 0 To dtLop.Count - 1
                objLop.Update_Lop_VaoTruong(dtLop(i)("ID_lop"))
                NoiDung &= dtLop(i)("Ten_lop").ToString & "; ID_lop=" & dtLop(i)("ID_lop").ToString & "; "
            Next

            Load_data()
            SaveLog(LoaiSuKien.Them, NoiDung)
            Thongbao("Đã cho nhập trường thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub chkRa_truong_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRa_truong.CheckedChanged
        Try
            ' The tree is rebuilt for the new checkbox state, and the grid is emptied by binding a
            ' blank DataView until a node is selected again.
            trvLop.Load_TreeView(chkRa_truong.Checked)
            Dim dt As New DataView
            grdViewLop.DataSource = dt
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "METHOD"

    Private Sub Load_data()
        Try
            If ID_lops = "" Then Exit Sub
            Dim objLop As New Lop_BLL(ID_lops)
            ' Each call creates a new Lop_BLL, so the class list is queried again rather than
            ' reused.
            Dim dt As DataView = objLop.Danh_sach_lop.DefaultView

            If chkRa_truong.Checked Then
                dt.RowFilter = "Ra_truong=1"
            Else
                dt.RowFilter = "Ra_truong=0"
            End If

            ' The other conditions are added to the graduated filter above.
            Dim SC As String = dt.RowFilter

            If ID_he > 0 Then SC &= " And ID_he=" & ID_he
            If ID_khoa > 0 Then SC &= " And ID_khoa=" & ID_khoa
            If Khoa_hoc > 0 Then SC &= " And Khoa_hoc=" & Khoa_hoc
            If ID_chuyen_nganh > 0 Then SC &= " And ID_chuyen_nganh=" & ID_chuyen_nganh

            dt.RowFilter = SC
            ' The grid follows this sort order, and edit and delete rely on it through
            ' CurrentRow.Index.
            dt.Sort = "Ten_he, Ten_khoa, Chuyen_nganh, Nien_khoa, Ten_lop"
            grdViewLop.DataSource = dt
            ' Shows the number of rows left after filtering, converted implicitly to text.
            labSo_lop.Text = dt.Count
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try 'Excel
            ' Only a grid with no data source is caught here; an empty DataView still goes on to
            ' the export call.
            If grdViewLop.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim obj As New ExportToExcel
            ' Exports the grid as displayed, using Times New Roman at size 12.
            obj.ExportFromDataGridViewToExcel(grdViewLop, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

End Class
