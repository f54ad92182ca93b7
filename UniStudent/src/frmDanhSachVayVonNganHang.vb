' Lists students with bank-loan records for the classes picked in the tree, filtered by the chosen
' semester and school year, and lets the user add, edit, delete, print or export them. Picking a
' tree node stores the class list in mID_lops. Load_SinhVien_VayVon then builds the business
' object from that list and the two combo boxes, and the grid is bound to the returned view. Every
' toolbar action that changes data reloads the grid through the same function afterwards. The
' loader flag keeps the combo handlers from reloading until the form has finished loading.
Imports GarviLin.BLL.Business
Imports GarviLin.BLL
Imports GarviLin.UniLibrary
Imports GarviLin.Client
Imports GarviLin.BLL.Common
Public Class frmDanhSachVayVonNganHang

#Region "Khai bao bien"
    ''' <summary>
    ''' Holds "0" until a tree node is chosen, so adding or changing filters before that queries
    ''' with "0".
    ''' </summary>
    Dim mID_lops As String = "0"
    ''' <summary>
    ''' Set only at the end of Load, because filling the combos can raise SelectedIndexChanged
    ''' before the grid and tree are ready.
    ''' </summary>
    Dim loader As Boolean = False
#End Region

#Region "LoadForm"
    Private Sub frmKhenThuongList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
        trvLop.Load_TreeView()
        SetUpDataGridView(grdDanhSachSinhVien)
        SetQuyenTruyCap(Nothing, cmdAdd, cmdEdit, cmdDelete)
        loader = True
    End Sub

#End Region

#Region "Methods"
    Private Sub frmKhenThuongList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' At 90 degrees the gradient runs top to bottom, from gBgColor1 to gBgColor2; Using
        ' disposes the brush after each paint.
        Using brush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub
#End Region

#Region "TreeView"
    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_
        ' When the tree reports no class list, the grid keeps whatever it showed before.
        If trvLop.ID_lop_list IsNot Nothing Then
            mID_lops = trvLop.ID_lop_list
            Dim objData As DataView = Load_SinhVien_VayVon()
            ' Stops the grid from adding or removing rows itself, so changes go through the
            ' toolbar.
            objData.AllowDelete = False
            objData.AllowNew = False
            grdDanhSachSinhVien.DataSource = objData
        End If
    End Sub
#End Region

#Region "Load DataTable"
    Private Function Load_SinhVien_VayVon() As DataView
        Try
            Dim objData As New DataView
            ' CInt on the semester value throws if nothing is selected; the exception is rethrown
            ' to the caller, whose catch shows it.
            Dim objVayVonBll As New VayVonNganHang_BLL(mID_lops, CInt(cmbHoc_ky.SelectedValue), cmbNam_hoc.Text)
            objData = objVayVonBll.Load_DanhSachSinhVienVayVon().DefaultView
            Return objData
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

#Region "Toolbar"

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            ' A new record passes id 0, semester 0, an empty year and False; editing passes True
            ' with the record id and the current filters.
            Dim frm As New frmVayVonNganHang(mID_lops, 0, 0, "", False)
            frm.ShowDialog()
            ' Reloads once the dialog closes, whatever the user did in it.
            grdDanhSachSinhVien.DataSource = Load_SinhVien_VayVon()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            Dim objData As New DataView
            ' Expects the grid to be bound to a DataView; if it is unbound, the Count check fails
            ' and the catch shows the message.
            objData = grdDanhSachSinhVien.DataSource
            If objData.Count <= 0 Then Exit Sub
            ' Reads ID_vay_von from the view row under the grid's current row.
            Dim maVayVon As Integer = CInt(objData(grdDanhSachSinhVien.CurrentRow.Index)("ID_vay_von"))
            Dim frm As New frmVayVonNganHang(mID_lops, maVayVon, CInt(cmbHoc_ky.SelectedValue), cmbNam_hoc.Text, True)
            frm.ShowDialog()
            grdDanhSachSinhVien.DataSource = Load_SinhVien_VayVon()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            Dim objData As New DataView
            Dim blnChangeSomething As Boolean = False
            objData = grdDanhSachSinhVien.DataSource
            If objData.Count <= 0 Then Exit Sub

            Dim objVayVonBll As New VayVonNganHang_BLL
            ' The confirmation is asked only once, at the first checked row. For example, with
            ' rows 1 and 3 checked, one prompt covers both deletions and one success message
            ' follows; if no row is checked, nothing happens.
            For i As Integer = 0 To objData.Count - 1
                If CBool(objData(i)("Chon")) Then
                    If Not blnChangeSomething Then
                        If Thongbao("Bạn có muốn xóa thông tin sinh viên vay vốn ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then
                            Exit Sub
                        End If
                    End If
                    ' Each row is deleted by its own call. If one fails, earlier rows stay deleted
                    ' and the catch skips the reload.
                    objVayVonBll.Delete_SinhVienVayVonNganHang(CInt(objData(i)("ID_vay_von")))
                    blnChangeSomething = True
                End If
            Next

            If blnChangeSomething Then
                Thongbao("Bạn đã xóa thông tin vay vốn ngân hàng thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                grdDanhSachSinhVien.DataSource = Load_SinhVien_VayVon()
                blnChangeSomething = False
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPrintDanhSach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintDanhSach.Click
        Try
            ' The underlying table goes to the report.
            Dim objData As DataTable = grdDanhSachSinhVien.DataSource.Table

            If objData Is Nothing Then Exit Sub
            Cursor = Cursors.WaitCursor
            Dim strThongTinLop As String = ""
            ' Builds the report subtitle from the tree title, the semester value and the year
            ' text.
            strThongTinLop = trvLop.Tieu_de & ", Học kỳ: " & cmbHoc_ky.SelectedValue & ", Năm học: " & cmbNam_hoc.Text
            Dim frmView As New frmReportView
            frmView.ShowDialog("RpDanhSachSinhVienVayVon", objData, "", strThongTinLop, "", "", False)
            Cursor = Cursors.Default
        Catch ex As Exception
            ' Restores the cursor on failure too.
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try

            If grdDanhSachSinhVien.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim objExportToExcel As New ExportToExcel()
            ' Exports the grid control itself, so the export follows the columns as the grid shows
            ' them.
            objExportToExcel.ExportFromDataGridViewToExcel(grdDanhSachSinhVien, Nothing, 1, 1, "Times New Roman", 12)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#End Region

#Region "Học kỳ, Năm học thay đổi"
    ''' <summary>
    ''' One handler serves both combos, so changing either the semester or the year reloads with
    ''' both current values.
    ''' </summary>
    Private Sub cmbHoc_ky_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        Try
            If loader = False Then Exit Sub
            Dim objData As DataView = Load_SinhVien_VayVon()
            grdDanhSachSinhVien.DataSource = objData
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

End Class
