' Lets the user build a candidate list of students for the classes picked in HeKhoaKhoaLop1, move
' chosen students between a candidate grid (grdDanhSachSinhVien) and a considered grid
' (grdDanhSachXet), and write the considered rows through DanhHieuThiDuaCaNhan_BLL. Picking a
' class node stores the class id list and ID_he in fields. cmdProcess then fetches the student
' table into mdtDSSV, builds the candidate view from discipline, training-point and combined-mark
' tables, and loads the stored list. It picks the 10-point or 4-point column layout from
' QC.ThangDiem_XetHocBong. The Chon checkbox column drives the move, remove and commendation
' actions, while the print and Excel buttons read grdDanhSachXet as it stands.
Option Explicit On

Imports GarviLin.BLL.Business
Imports GarviLin.MarkCore.Business
Imports GarviLin.Entity
Imports System.Data.SqlClient
Imports GarviLin.UniLibrary.Common

Public Class frmDanhHieuThiDuaCaNhanToanKhoa
    ''' <summary>
    ''' Student table for the selected classes, filled by cmdProcess and passed to both list
    ''' builders. It must be loaded before LoadDS_SinhVien or LoadDS_SinhVien_DaXet runs, because
    ''' both hand it to the BLL.
    ''' </summary>
    Private mdtDSSV As DataTable
    ''' <summary>
    ''' Becomes True only as the last step of the Load handler. cmdProcess still fetches mdtDSSV
    ''' while this is False, but then returns before binding either grid.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' Comma-free text list of class ids from the last class selection, passed to every BLL
    ''' constructor that takes a class list. It stays at its initial value until trvLop_Select sees
    ''' a non-null ID_lop_list.
    ''' </summary>
    Private dsID_lop As String = ""
    ''' <summary>
    ''' ThangDiem_XetHocBong is read in several places: 0 selects the 10-point layouts, report and
    ''' sort; any other value selects the 4-point ones. btnAdd1 also reads Xet_theo_nam from here.
    ''' </summary>
    Dim QC As New QuyCheDaoTao
    ''' <summary>
    ''' mHoc_ky and mNam_hoc are written into every saved record, and they form the key btnReMove1
    ''' deletes by. When the Xet_theo_nam flag in use is 0, saved records get Hoc_ky 0 instead of
    ''' mHoc_ky.
    ''' </summary>
    Private mHoc_ky As Integer = 0
    Private mNam_hoc As String = ""
    ''' <summary>
    ''' Training-system id from the last class selection, passed to the considered-list builder and
    ''' the training-point totals.
    ''' </summary>
    Private mID_he As Integer = 0
    ''' <summary>
    ''' dtNam and Ky are passed unchanged to TongHop_DiemRenLuyenKhoa in LoadDS_SinhVien.
    ''' </summary>
    Private dtNam As DataTable
    Private Ky As Boolean = False
    ''' <summary>
    ''' Xet_toan_khoa and Xet_theo_nam go to the DanhHieuThiDuaCaNhan_BLL constructor and list
    ''' methods. cmdSave also uses Xet_theo_nam to decide whether Hoc_ky is 0.
    ''' </summary>
    Private Xet_toan_khoa As Boolean = True
    Private Xet_theo_nam As Integer = 0

    ''' <summary>
    ''' Combined-mark loader that LoadDS_SinhVien uses for faculty-wide marks on the chosen scale.
    ''' </summary>
    Private clsDiemCore As DiemTongHop = New DiemTongHop
    ''' <summary>
    ''' Order matters: the selector and both grids are set up, and cmdSave is put under
    ''' SetQuyenTruyCap, before Loader is raised. cmdProcess can only fill grids after that point.
    ''' </summary>
    Private Sub frmDanhHieuThiDuaCaNhanToanKhoa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        SetUpDataGridView(grdDanhSachSinhVien)
        SetUpDataGridView(grdDanhSachXet)
        SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
        Loader = True
    End Sub
    ''' <summary>
    ''' Fills the whole form with a gradient from gBgColor1 to gBgColor2 at 90 degrees, so the
    ''' colour changes from top to bottom. A new brush is made on each repaint, so it is disposed
    ''' straight after the fill.
    ''' </summary>
    Private Sub frmDanhHieuThiDuaCaNhan_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim b1 As Brush
        Dim r1 As New Rectangle(0, 0, Me.Width, Me.Height)
        b1 = New System.Drawing.Drawing2D.LinearGradientBrush(r1, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(b1, 0, 0, Me.Width, Me.Height)
        b1.Dispose()
    End Sub
    ''' <summary>
    ''' On Delete, the selector handles the key first, then HandleCombo_Delkey clears the form's
    ''' combos. Other keys are ignored.
    ''' </summary>
    Private Sub frmDanhHieuThiDuaTapThe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Delete Then HeKhoaKhoaLop1.HeKhoaKhoaLop_KeyDown(sender, e)
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub
    ''' <summary>
    ''' Runs when a class node is chosen. A null ID_lop_list leaves the earlier dsID_lop and mID_he
    ''' untouched, so the next cmdProcess still uses the previous selection. Errors are shown in a
    ''' message box and not passed on.
    ''' </summary>
    Private Sub trvLop_Select() Handles HeKhoaKhoaLop1.HeKhoaKhoaChuyenNganhLop_Selected_
        Try
            If Not HeKhoaKhoaLop1.ID_lop_list Is Nothing Then
                dsID_lop = HeKhoaKhoaLop1.ID_lop_list
                mID_he = HeKhoaKhoaLop1.ID_he
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the candidate view by gathering discipline records for dsID_lop, training-point
    ''' totals from mdtDSSV, and combined marks for the selected class object.
    ''' DanhSach_XetDanhHieu_Lite merges these with the term, year and scale into one view. mdtDSSV
    ''' must already be loaded. Any failure is rethrown to cmdProcess.
    ''' </summary>
    Private Function LoadDS_SinhVien() As DataView
        Try
            Dim KL_BLL As New KyLuat_BLL(dsID_lop)
            Dim dtKyLuat As DataTable = KL_BLL.Load_KyLuat()

            Dim iXep_loai As Integer = 0

            ' Totals are computed from the student table and the mID_he, dtNam and Ky fields, so
            ' they reflect the last class selection and fetch.
            Dim DRL_BLL As New DiemRenLuyen_BLL(dsID_lop, 0, "", True)
            Dim dtDRL As DataTable = DRL_BLL.TongHop_DiemRenLuyenKhoa(mdtDSSV, mID_he, dtNam, Ky)
            '
            Dim sID_dt_list As String
            Dim iID_he As Integer
            sID_dt_list = HeKhoaKhoaLop1.ID_dt_list

            iID_he = HeKhoaKhoaLop1.ID_he
            Dim dtDiemHocTap As DataTable
            ' One scale value feeds the mark loader, the list builder and the sort key below, so
            ' all three agree on which averages count.
            iXep_loai = QC.ThangDiem_XetHocBong
            ' Faculty-wide marks for HeKhoaKhoaLop1.objLop on scale iXep_loai. The four Boolean
            ' arguments are passed as False.
            dtDiemHocTap = clsDiemCore.Load_DiemTongHopToanKhoa(HeKhoaKhoaLop1.objLop, iXep_loai, False, False, False, False)
            Dim clsDanhHieuThiDua_BLL As New DanhHieuThiDuaCaNhan_BLL(dsID_lop, iID_he, Xet_theo_nam, Xet_toan_khoa)
            Dim dv As DataView = clsDanhHieuThiDua_BLL.DanhSach_XetDanhHieu_Lite(HeKhoaKhoaLop1.ID_he, dtDiemHocTap, dtKyLuat, dtDRL, mHoc_ky, mNam_hoc, iXep_loai, Xet_theo_nam, Xet_toan_khoa)
            ' Example: with iXep_loai 0, two students with equal Danh_hieu_order and TBCHT10
            ' values of 8.2 and 7.9 list 8.2 first. If TBCHT10 also ties, the larger Tong_diem_rl
            ' comes first.
            If iXep_loai = 0 Then
                dv.Sort = "Danh_hieu_order DESC,TBCHT10 DESC,Tong_diem_rl DESC"
            Else
                dv.Sort = "Danh_hieu_order DESC,TBCHT4 DESC,Tong_diem_rl DESC"
            End If
            Return dv
        Catch ex As Exception
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' Reads the stored records for the students in mdtDSSV at mHoc_ky and mNam_hoc. The view is
    ''' always sorted by TBCHT10 after Danh_hieu_order, whichever scale is in use, unlike the
    ''' candidate list. Failures are rethrown to cmdProcess.
    ''' </summary>
    Private Function LoadDS_SinhVien_DaXet() As DataView
        Try
            Dim clsDanhHieuThiDua_BLL As New DanhHieuThiDuaCaNhan_BLL(dsID_lop, mID_he, Xet_theo_nam, Xet_toan_khoa)
            Dim dv As DataView = clsDanhHieuThiDua_BLL.DanhSach_DaXet(mdtDSSV, mHoc_ky, mNam_hoc, Xet_theo_nam, Xet_toan_khoa).DefaultView
            dv.Sort = "Danh_hieu_order DESC,TBCHT10 DESC,Tong_diem_rl DESC"
            Return dv
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Writes every row in grdDanhSachXet's view, not only ticked ones. For each row, the existence
    ''' check on ID_sv, Hoc_ky and Nam_hoc decides between update and insert.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim clsDanhHieuThiDuaCaNhan_BLL As New DanhHieuThiDuaCaNhan_BLL

            Dim dv As DataView = CType(grdDanhSachXet.DataSource, DataView)
            ' One entity serves every row. Each property set below is reassigned on each pass, so
            ' no value from an earlier row carries over.
            Dim objDHTD As New Entity.DanhHieuThiDuaCaNhan
            For i As Integer = 0 To dv.Count - 1
                ' A DBNull in any converted column throws here. The catch shows the message, rows
                ' already written stay written, and the rest are skipped.
                objDHTD.DRL = CType(dv.Item(i)("DiemRLQD"), Double)
                ' Example: with Xet_theo_nam 0, a row is stored with Hoc_ky 0 even if mHoc_ky is
                ' 2, so the record covers the whole year.
                If Xet_theo_nam = 0 Then
                    objDHTD.Hoc_ky = 0
                Else
                    objDHTD.Hoc_ky = mHoc_ky
                End If

                objDHTD.ID_danh_hieu = CInt(dv.Item(i)("ID_danh_hieu"))
                objDHTD.ID_sv = CInt(dv.Item(i)("ID_sv"))
                objDHTD.Nam_hoc = mNam_hoc
                objDHTD.TBCHT10 = CDbl(dv.Item(i)("TBCHT10"))
                objDHTD.TBCHT4 = CDbl(dv.Item(i)("TBCHT4"))
                objDHTD.TBCMR = CDbl(dv.Item(i)("TBCMR"))
                ' The key is checked before each write, so a student whose key already exists is
                ' updated rather than added a second time.
                If clsDanhHieuThiDuaCaNhan_BLL.CheckExist_svDanhHieuThiDuaCaNhan(objDHTD.ID_sv, objDHTD.Hoc_ky, objDHTD.Nam_hoc) Then
                    clsDanhHieuThiDuaCaNhan_BLL.Update_DanhHieuThiDuaCaNhan(objDHTD)
                Else
                    clsDanhHieuThiDuaCaNhan_BLL.Insert_DanhHieuThiDuaCaNhan(objDHTD)
                End If
            Next
            ' The success message appears only if every row was written without an exception.
            Thongbao("Đã cập nhật thành công danh sách sinh viên xét danh hiệu thi đua!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Sends the considered view to frmReportView, picking the report name by scale. An empty view
    ''' returns before the cursor is changed, and both the normal and error paths restore the
    ''' default cursor.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            Dim Xep_loai As Integer = QC.ThangDiem_XetHocBong
            Dim dv As DataView = CType(grdDanhSachXet.DataSource, DataView)
            If dv.Count = 0 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            Dim sTieu_de As String = ""
            sTieu_de = HeKhoaKhoaLop1.Tieu_de.ToUpper
            Dim frm As New frmReportView

            ' The same rule as the sort: 0 selects the 10-point report, and any other value
            ' selects the 4-point one.
            If Xep_loai = 0 Then
                frm.ShowDialog("XetThiDuaCaNhanThangDiem10", dv, "", sTieu_de, "", "", False)
            Else
                frm.ShowDialog("XetThiDuaCaNhanThangDiem4", dv, "", sTieu_de, "", "", False)
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Exports grdDanhSachXet as displayed, with its current columns and row order, using the font
    ''' given. If the grid has no data source, only a notice is shown.
    ''' </summary>
    Private Sub cmdExportExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            If grdDanhSachXet.DataSource Is Nothing Then Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter) : Exit Sub
            Dim cls As New GarviLin.UniLibrary.ExportToExcel
            cls.ExportFromDataGridViewToExcel(Me.grdDanhSachXet, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Sets Chon on every row visible in the candidate view to optAll's state. An empty view
    ''' returns without touching the grid.
    ''' </summary>
    Private Sub optAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll.CheckedChanged
        Try
            Dim dv As New DataView
            dv = CType(grdDanhSachSinhVien.DataSource, DataView)
            If dv.Count <= 0 Then Exit Sub
            ' Ends the grid's pending cell edit first, or Mono's grid would write its old value back over the row.
            grdDanhSachSinhVien.EndEdit()
            ' Writing through the DataView changes the underlying DataTable rows, so the grid
            ' refreshes without being rebound.
            For i As Integer = 0 To dv.Count - 1
                dv(i)("Chon") = optAll.Checked
            Next
        Catch ex As Exception
            Thongbao("Có lỗi bạn hãy liên hệ nhà cung cấp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Also fires when chkTinh_ca_diem_hoc_lai changes. In that case every row is set to optAll1's
    ''' current state, not to the other box's state.
    ''' </summary>
    Private Sub optAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll1.CheckedChanged, chkTinh_ca_diem_hoc_lai.CheckedChanged
        Try
            Dim dv As New DataView
            dv = CType(grdDanhSachXet.DataSource, DataView)
            If dv.Count <= 0 Then Exit Sub
            ' As in optAll: the grid's pending cell edit is ended first.
            grdDanhSachXet.EndEdit()
            For i As Integer = 0 To dv.Count - 1
                dv(i)("Chon") = optAll1.Checked
            Next
        Catch ex As Exception
            Thongbao("Có lỗi bạn hãy liên hệ nhà cung cấp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Moves ticked rows from the candidate grid into the considered grid, arriving unticked. It
    ''' then saves the whole considered list, not only the moved rows, and updates both count boxes.
    ''' </summary>
    Private Sub btnAdd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd1.Click
        Try
            grdDanhSachSinhVien.EndEdit()
            ' Under Mono a current cell on a row moved out stays behind in the emptied grid (as on 244).
            grdDanhSachSinhVien.CurrentCell = Nothing
            Dim clsDanhHieuThiDuaCaNhan_BLL As New DanhHieuThiDuaCaNhan_BLL
            Dim dv As New DataView
            Dim dv1 As New DataView
            dv = CType(grdDanhSachSinhVien.DataSource, DataView)
            dv1 = CType(grdDanhSachXet.DataSource, DataView)
            If dv.Count <= 0 Then Exit Sub
            ' Runs backwards because deleting a row drops it from the view and shifts later
            ' indexes. Example: with rows 0 and 2 ticked out of 3, i=2 is removed, i=1 is skipped
            ' and i=0 is removed. Going forwards would skip the row after each deletion.
            For i As Integer = dv.Count - 1 To 0 Step -1
                If CBool(dv.Item(i)("Chon")) = True Then
                    Dim dr As DataRow
                    ' The row is made from the considered table so it has that table's schema.
                    ' Every column the grids use is copied across, and Chon starts False so moved
                    ' rows are not re-moved by accident.
                    dr = dv1.Table.NewRow
                    dr("Chon") = False
                    dr("ID_sv") = dv.Item(i)("ID_sv")
                    dr("Ma_sv") = dv.Item(i)("Ma_sv")
                    dr("Ho_ten") = dv.Item(i)("Ho_ten")
                    dr("Ho") = dv.Item(i)("Ho")
                    dr("Ten") = dv.Item(i)("Ten")
                    dr("Ten_lop") = dv.Item(i)("Ten_lop")
                    dr("Ngay_sinh") = dv.Item(i)("Ngay_sinh")
                    dr("DiemRLQD") = dv.Item(i)("DiemRLQD")
                    dr("ID_danh_hieu") = dv.Item(i)("ID_danh_hieu")
                    dr("Ma_danh_hieu") = dv.Item(i)("Ma_danh_hieu")
                    dr("Danh_hieu") = dv.Item(i)("Danh_hieu")
                    dr("TBCHT10") = dv.Item(i)("TBCHT10")
                    dr("TBCHT4") = dv.Item(i)("TBCHT4")
                    dr("Tong_diem_rl") = dv.Item(i)("Tong_diem_rl")
                    dr("Xep_loai10") = dv.Item(i)("Xep_loai10")
                    dr("Xep_loai4") = dv.Item(i)("Xep_loai4")
                    dr("Xep_loai_rl") = dv.Item(i)("Xep_loai_rl")
                    dr("TBCMR") = dv.Item(i)("TBCMR")
                    ' Deleting an unchanged row only marks it Deleted, which hides it from the
                    ' view. AcceptChanges below removes it for good.
                    dv.Item(i).Row.Delete()
                    dv1.Table.Rows.Add(dr)
                End If
            Next
            ' Drops the deleted rows and marks the added rows unchanged, so neither table keeps
            ' pending edits into the next move.
            dv.Table.AcceptChanges()
            dv1.Table.AcceptChanges()
            ' Reassigns the same views so each grid picks up its new set of rows.
            grdDanhSachSinhVien.DataSource = dv
            grdDanhSachXet.DataSource = dv1
            Dim iXet_theo_nam As Integer = 0
            ' This save takes Xet_theo_nam from QC, whereas cmdSave uses the form field, so the
            ' two paths can store different Hoc_ky values.
            iXet_theo_nam = QC.Xet_theo_nam
            Dim objDHTD As New Entity.DanhHieuThiDuaCaNhan
            ' Every row in the considered list is written again, including rows moved earlier.
            ' Each row is updated or inserted by the same ID_sv, Hoc_ky and Nam_hoc key used in
            ' cmdSave.
            For i As Integer = 0 To dv1.Count - 1
                objDHTD.DRL = CType(dv1.Item(i)("DiemRLQD"), Double)
                If iXet_theo_nam = 0 Then
                    objDHTD.Hoc_ky = 0
                Else
                    objDHTD.Hoc_ky = mHoc_ky
                End If

                objDHTD.ID_danh_hieu = CInt(dv1.Item(i)("ID_danh_hieu"))
                objDHTD.ID_sv = CInt(dv1.Item(i)("ID_sv"))
                objDHTD.Nam_hoc = mNam_hoc
                objDHTD.TBCHT10 = CDbl(dv1.Item(i)("TBCHT10"))
                objDHTD.TBCHT4 = CDbl(dv1.Item(i)("TBCHT4"))
                objDHTD.TBCMR = CDbl(dv1.Item(i)("TBCMR"))
                If clsDanhHieuThiDuaCaNhan_BLL.CheckExist_svDanhHieuThiDuaCaNhan(objDHTD.ID_sv, objDHTD.Hoc_ky, objDHTD.Nam_hoc) Then
                    clsDanhHieuThiDuaCaNhan_BLL.Update_DanhHieuThiDuaCaNhan(objDHTD)
                Else
                    clsDanhHieuThiDuaCaNhan_BLL.Insert_DanhHieuThiDuaCaNhan(objDHTD)
                End If
            Next
            ' The counts are read after AcceptChanges, so they match the rows now shown in each
            ' grid.
            txtSo_sv.Text = CStr(dv.Count)
            txtSo_sv1.Text = CStr(dv1.Count)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' The reverse of btnAdd1: each ticked considered row has its stored record deleted, then moves
    ''' back to the candidate grid unticked. Rows are walked backwards for the same index-shift
    ''' reason.
    ''' </summary>
    Private Sub btnReMove1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReMove1.Click
        Try
            grdDanhSachXet.EndEdit()
            grdDanhSachXet.CurrentCell = Nothing
            Dim clsDanhHieuThiDuaCaNhan_BLL As New DanhHieuThiDuaCaNhan_BLL
            Dim dv As New DataView
            Dim dv1 As New DataView
            dv = CType(grdDanhSachXet.DataSource, DataView)
            dv1 = CType(grdDanhSachSinhVien.DataSource, DataView)
            If dv.Count <= 0 Then Exit Sub
            For i As Integer = dv.Count - 1 To 0 Step -1
                If CBool(dv.Item(i)("Chon")) = True Then
                    Dim dr As DataRow
                    dr = dv1.Table.NewRow
                    dr("Chon") = False
                    dr("ID_sv") = dv.Item(i)("ID_sv")
                    dr("Ma_sv") = dv.Item(i)("Ma_sv")
                    dr("Ho_ten") = dv.Item(i)("Ho_ten")
                    dr("Ho") = dv.Item(i)("Ho")
                    dr("Ten") = dv.Item(i)("Ten")
                    dr("Ten_lop") = dv.Item(i)("Ten_lop")
                    dr("Ngay_sinh") = dv.Item(i)("Ngay_sinh")
                    dr("DiemRLQD") = dv.Item(i)("DiemRLQD")
                    dr("ID_danh_hieu") = dv.Item(i)("ID_danh_hieu")
                    dr("Ma_danh_hieu") = dv.Item(i)("Ma_danh_hieu")
                    dr("Danh_hieu") = dv.Item(i)("Danh_hieu")
                    dr("TBCHT10") = dv.Item(i)("TBCHT10")
                    dr("TBCHT4") = dv.Item(i)("TBCHT4")
                    dr("Tong_diem_rl") = dv.Item(i)("Tong_diem_rl")
                    dr("Xep_loai10") = dv.Item(i)("Xep_loai10")
                    dr("Xep_loai4") = dv.Item(i)("Xep_loai4")
                    dr("Xep_loai_rl") = dv.Item(i)("Xep_loai_rl")
                    dr("TBCMR") = dv.Item(i)("TBCMR")
                    ' Deletion uses mHoc_ky as the term, row by row. If one call fails, earlier
                    ' rows are already deleted and moved, the rest stay put, and the success
                    ' message is skipped.
                    clsDanhHieuThiDuaCaNhan_BLL.Delete_DanhHieuThiDuaCaNhan(CInt(dv.Item(i)("ID_sv")), mHoc_ky, mNam_hoc)
                    dv.Item(i).Row.Delete()
                    dv1.Table.Rows.Add(dr)
                End If
            Next
            dv.Table.AcceptChanges()
            dv1.Table.AcceptChanges()
            ' Here dv is the considered view and dv1 the candidate view, so the text boxes are
            ' swapped relative to the local names.
            txtSo_sv.Text = CStr(dv1.Count)
            txtSo_sv1.Text = CStr(dv.Count)
            Thongbao("Bạn đã xóa thành công danh hiệu thi đua cá nhân !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Requires a training system chosen in the selector. It fetches mdtDSSV first, because both
    ''' list builders read it. The candidate view is bound before its columns are rebuilt, while the
    ''' considered grid gets its columns first and its data second.
    ''' </summary>
    Private Sub cmdProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProcess.Click
        If HeKhoaKhoaLop1.cmbID_he.SelectedIndex >= 0 Then
            Dim iXep_loai As Integer = 0
            iXep_loai = QC.ThangDiem_XetHocBong
            ' The student table is fetched for dsID_lop with the second argument False, before the
            ' Loader check.
            Dim clsSv As New DanhSachSinhVien_BLL(dsID_lop, False)
            mdtDSSV = clsSv.Danh_sach_sinh_vien()
            ' Stops here if the Load handler has not finished, leaving both grids as they were.
            If Not Loader Then Exit Sub
            Dim dvSinhVien As DataView = LoadDS_SinhVien()
            grdDanhSachSinhVien.DataSource = dvSinhVien
            If iXep_loai = 0 Then
                FormatDataView_DanhSachSinhVien_ThangDiem10()
            Else
                FormatDataView_DanhSachSinhVien_ThangDiem4()
            End If
            ' The count is taken from the bound view, so it matches the rows the candidate grid
            ' shows.
            txtSo_sv.Text = CStr(dvSinhVien.Count)
            Dim dv As DataView = LoadDS_SinhVien_DaXet()
            If iXep_loai = 0 Then
                FormatDataView_DanhSachXet_ThangDiem10()
            Else
                FormatDataView_DanhSachXet_ThangDiem4()
            End If
            grdDanhSachXet.DataSource = dv
            txtSo_sv1.Text = CStr(dv.Count)
        Else
            Thongbao("Bạn phải chọn đến hệ đào tạo", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub
    ''' <summary>
    ''' Collects the ticked rows of the considered grid into a new table and opens frmKhenThuong
    ''' with it as mdtSv. A missing or empty view returns with nothing shown.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            ' A ticked box is still in the grid's editor when a toolbar button is clicked.
            grdDanhSachXet.EndEdit()
            Dim dv As DataView = CType(grdDanhSachXet.DataSource, DataView)
            If dv Is Nothing Then Exit Sub
            If dv.Count = 0 Then Exit Sub
            Dim dt As New DataTable
            Dim row As DataRow
            ' Clone copies the columns and constraints but no rows, so the new table starts empty
            ' with a matching schema.
            dt = dv.Table.Clone()
            For i As Integer = 0 To dv.Count - 1
                If CBool(dv(i)("Chon")) = True Then
                    row = dt.NewRow()
                    ' The values are copied into a fresh row because a DataRow can belong to only
                    ' one table. The considered grid's rows are left where they are.
                    row.ItemArray = dv.Item(i).Row.ItemArray
                    dt.Rows.Add(row)
                End If
            Next
            ' The dialog gets the current class list and the arguments 0 and False as they stand.
            ' It is shown modally, so this form waits until it closes.
            Dim frm As New frmKhenThuong(dsID_lop, 0, False)
            frm.mdtSv = dt
            frm.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the candidate grid's columns for the 10-point scale. Only the Chon checkbox can be
    ''' edited; every other column is read-only, so users can tick rows but not change marks. The
    ''' grading column shown is Xep_loai10.
    ''' </summary>
    Private Sub FormatDataView_DanhSachSinhVien_ThangDiem10()
        Try
            ScrollToFirstColumn(grdDanhSachSinhVien)
            ' Under Mono a current cell left in edit (EditOnEnter) makes clearing a bound grid's columns fail.
            grdDanhSachSinhVien.CurrentCell = Nothing
            grdDanhSachSinhVien.Columns.Clear()
            Dim cCheck As New DataGridViewCheckBoxColumn
            With cCheck
                .Name = "Chon"
                .DataPropertyName = "Chon"
                .HeaderText = "Chọn"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' An empty NullValue shows a blank cell when the row holds DBNull.
                .DefaultCellStyle.NullValue = ""
                ' True and False match the Boolean values that optAll writes and CBool reads in
                ' the move handlers.
                .TrueValue = True
                .FalseValue = False
            End With
            grdDanhSachSinhVien.Columns.Add(cCheck)
            '------------------------------------------------------------------------------
            Dim c1 As New DataGridViewTextBoxColumn
            With c1
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(c1)

            Dim c2 As New DataGridViewTextBoxColumn
            With c2
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 180
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(c2)

            Dim c3 As New DataGridViewTextBoxColumn
            With c3
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 80
                ' Formats date values as day/month/year, so 5 March 2001 shows as 05/03/2001.
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(c3)

            Dim c4 As New DataGridViewTextBoxColumn
            With c4
                .Name = "Ten_lop"
                .DataPropertyName = "Ten_lop"
                .HeaderText = "Tên lớp"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' This column sets no NullValue, so it keeps the grid's default null display.
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(c4)

            Dim TBCHT4 As New DataGridViewTextBoxColumn
            With TBCHT4
                .Name = "TBCHT4"
                .DataPropertyName = "TBCHT4"
                .HeaderText = "TBCHT4"
                .Width = 70
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(TBCHT4)

            Dim TBCHT10 As New DataGridViewTextBoxColumn
            With TBCHT10
                .Name = "TBCHT10"
                .DataPropertyName = "TBCHT10"
                ' In the 10-point layout this average is headed just TBCHT.
                .HeaderText = "TBCHT"
                .Width = 70
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(TBCHT10)

            Dim Xep_loai101 As New DataGridViewTextBoxColumn
            With Xep_loai101
                .Name = "Xep_loai10"
                .DataPropertyName = "Xep_loai10"
                .HeaderText = "Xếp loại HT"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(Xep_loai101)

            Dim c5 As New DataGridViewTextBoxColumn
            With c5
                .Name = "Tong_diem_rl"
                .DataPropertyName = "Tong_diem_rl"
                .HeaderText = "Tổng điểm RL"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(c5)

            Dim c6 As New DataGridViewTextBoxColumn
            With c6
                .Name = "Xep_loai_rl"
                .DataPropertyName = "Xep_loai_rl"
                .HeaderText = "Xếp loại RL"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(c6)

            Dim c7 As New DataGridViewTextBoxColumn
            With c7
                .Name = "Danh_hieu"
                .DataPropertyName = "Danh_hieu"
                .HeaderText = "Danh hiệu"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(c7)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Same candidate layout as the 10-point version, except it shows Xep_loai4 in place of
    ''' Xep_loai10 and labels the TBCHT10 column in full.
    ''' </summary>
    Private Sub FormatDataView_DanhSachSinhVien_ThangDiem4()
        Try
            ScrollToFirstColumn(grdDanhSachSinhVien)
            ' Under Mono a current cell left in edit (EditOnEnter) makes clearing a bound grid's columns fail.
            grdDanhSachSinhVien.CurrentCell = Nothing
            grdDanhSachSinhVien.Columns.Clear()
            Dim cCheck As New DataGridViewCheckBoxColumn
            With cCheck
                .Name = "Chon"
                .DataPropertyName = "Chon"
                .HeaderText = "Chọn"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .TrueValue = True
                .FalseValue = False
            End With
            grdDanhSachSinhVien.Columns.Add(cCheck)
            '------------------------------------------------------------------------------
            Dim c1 As New DataGridViewTextBoxColumn
            With c1
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(c1)

            Dim c2 As New DataGridViewTextBoxColumn
            With c2
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 180
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(c2)

            Dim c3 As New DataGridViewTextBoxColumn
            With c3
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(c3)

            Dim c4 As New DataGridViewTextBoxColumn
            With c4
                .Name = "Ten_lop"
                .DataPropertyName = "Ten_lop"
                .HeaderText = "Tên lớp"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(c4)

            Dim TBCHT4 As New DataGridViewTextBoxColumn
            With TBCHT4
                .Name = "TBCHT4"
                .DataPropertyName = "TBCHT4"
                .HeaderText = "TBCHT4"
                .Width = 70
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(TBCHT4)

            Dim TBCHT10 As New DataGridViewTextBoxColumn
            With TBCHT10
                .Name = "TBCHT10"
                .DataPropertyName = "TBCHT10"
                .HeaderText = "TBCHT10"
                .Width = 70
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(TBCHT10)

            ' The 4-point grading column takes the slot where the 10-point layout shows
            ' Xep_loai10.
            Dim Xep_loai4 As New DataGridViewTextBoxColumn
            With Xep_loai4
                .Name = "Xep_loai4"
                .DataPropertyName = "Xep_loai4"
                .HeaderText = "Xếp loại HT"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(Xep_loai4)

            Dim c5 As New DataGridViewTextBoxColumn
            With c5
                .Name = "Tong_diem_rl"
                .DataPropertyName = "Tong_diem_rl"
                .HeaderText = "Tổng điểm RL"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(c5)

            Dim c6 As New DataGridViewTextBoxColumn
            With c6
                .Name = "Xep_loai_rl"
                .DataPropertyName = "Xep_loai_rl"
                .HeaderText = "Xếp loại RL"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(c6)

            Dim c7 As New DataGridViewTextBoxColumn
            With c7
                .Name = "Danh_hieu"
                .DataPropertyName = "Danh_hieu"
                .HeaderText = "Danh hiệu"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(c7)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the considered grid's columns for the 10-point scale. Its column names match those
    ''' that btnAdd1 and btnReMove1 copy, and only Chon is editable.
    ''' </summary>
    Private Sub FormatDataView_DanhSachXet_ThangDiem10()
        Try
            ScrollToFirstColumn(grdDanhSachXet)
            ' Under Mono a current cell left in edit (EditOnEnter) makes clearing a bound grid's columns fail.
            grdDanhSachXet.CurrentCell = Nothing
            grdDanhSachXet.Columns.Clear()
            Dim cCheck As New DataGridViewCheckBoxColumn
            With cCheck
                .Name = "Chon"
                .DataPropertyName = "Chon"
                .HeaderText = "Chọn"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .TrueValue = True
                .FalseValue = False
            End With
            grdDanhSachXet.Columns.Add(cCheck)
            '------------------------------------------------------------------------------
            Dim c1 As New DataGridViewTextBoxColumn
            With c1
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(c1)

            Dim c2 As New DataGridViewTextBoxColumn
            With c2
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 180
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(c2)

            Dim c3 As New DataGridViewTextBoxColumn
            With c3
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 80
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(c3)

            Dim c4 As New DataGridViewTextBoxColumn
            With c4
                .Name = "Ten_lop"
                .DataPropertyName = "Ten_lop"
                .HeaderText = "Tên lớp"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(c4)

            Dim TBCHT4 As New DataGridViewTextBoxColumn
            With TBCHT4
                .Name = "TBCHT4"
                .DataPropertyName = "TBCHT4"
                .HeaderText = "TBCHT4"
                .Width = 70
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(TBCHT4)

            Dim TBCHT10 As New DataGridViewTextBoxColumn
            With TBCHT10
                .Name = "TBCHT10"
                .DataPropertyName = "TBCHT10"
                .HeaderText = "TBCHT10"
                .Width = 70
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(TBCHT10)

            Dim Xep_loai101 As New DataGridViewTextBoxColumn
            With Xep_loai101
                .Name = "Xep_loai10"
                .DataPropertyName = "Xep_loai10"
                .HeaderText = "Xếp loại HT"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(Xep_loai101)

            Dim c5 As New DataGridViewTextBoxColumn
            With c5
                .Name = "Tong_diem_rl"
                .DataPropertyName = "Tong_diem_rl"
                .HeaderText = "Tổng điểm RL"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(c5)

            Dim c6 As New DataGridViewTextBoxColumn
            With c6
                .Name = "Xep_loai_rl"
                .DataPropertyName = "Xep_loai_rl"
                .HeaderText = "Xếp loại RL"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(c6)

            Dim c7 As New DataGridViewTextBoxColumn
            With c7
                .Name = "Danh_hieu"
                .DataPropertyName = "Danh_hieu"
                .HeaderText = "Danh hiệu"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(c7)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Considered-grid layout for the 4-point scale: Xep_loai4 replaces Xep_loai10, and both
    ''' average columns are narrowed to 60.
    ''' </summary>
    Private Sub FormatDataView_DanhSachXet_ThangDiem4()
        Try
            ScrollToFirstColumn(grdDanhSachXet)
            ' Under Mono a current cell left in edit (EditOnEnter) makes clearing a bound grid's columns fail.
            grdDanhSachXet.CurrentCell = Nothing
            grdDanhSachXet.Columns.Clear()
            Dim cCheck As New DataGridViewCheckBoxColumn
            With cCheck
                .Name = "Chon"
                .DataPropertyName = "Chon"
                .HeaderText = "Chọn"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .TrueValue = True
                .FalseValue = False
            End With
            grdDanhSachXet.Columns.Add(cCheck)
            '------------------------------------------------------------------------------
            Dim c1 As New DataGridViewTextBoxColumn
            With c1
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(c1)

            Dim c2 As New DataGridViewTextBoxColumn
            With c2
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 180
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(c2)

            Dim c3 As New DataGridViewTextBoxColumn
            With c3
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 80
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(c3)

            Dim c4 As New DataGridViewTextBoxColumn
            With c4
                .Name = "Ten_lop"
                .DataPropertyName = "Ten_lop"
                .HeaderText = "Tên lớp"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(c4)

            Dim TBCHT4 As New DataGridViewTextBoxColumn
            With TBCHT4
                .Name = "TBCHT4"
                .DataPropertyName = "TBCHT4"
                .HeaderText = "TBCHT4"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(TBCHT4)

            Dim TBCHT10 As New DataGridViewTextBoxColumn
            With TBCHT10
                .Name = "TBCHT10"
                .DataPropertyName = "TBCHT10"
                .HeaderText = "TBCHT10"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(TBCHT10)

            Dim Xep_loai4 As New DataGridViewTextBoxColumn
            With Xep_loai4
                .Name = "Xep_loai4"
                .DataPropertyName = "Xep_loai4"
                .HeaderText = "Xếp loại HT"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(Xep_loai4)

            Dim c5 As New DataGridViewTextBoxColumn
            With c5
                .Name = "Tong_diem_rl"
                .DataPropertyName = "Tong_diem_rl"
                .HeaderText = "Tổng điểm RL"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(c5)

            Dim c6 As New DataGridViewTextBoxColumn
            With c6
                .Name = "Xep_loai_rl"
                .DataPropertyName = "Xep_loai_rl"
                .HeaderText = "Xếp loại RL"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(c6)

            Dim c7 As New DataGridViewTextBoxColumn
            With c7
                .Name = "Danh_hieu"
                .DataPropertyName = "Danh_hieu"
                .HeaderText = "Danh hiệu"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(c7)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Delete clears the form's combos through HandleCombo_Delkey. Other keys pass through
    ''' unchanged.
    ''' </summary>
    Private Sub frmDanhHieuThiDuaCaNhan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub
    ''' <summary>
    ''' Handling DataError with an empty body stops the grid's default error dialog. Cell values
    ''' that fail to format or parse are skipped without any notice.
    ''' </summary>
    Private Sub grdDanhSachSinhVien_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdDanhSachSinhVien.DataError

    End Sub

End Class
