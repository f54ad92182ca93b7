' A Windows form that builds, edits and stores faculty-wide lists of students considered for
' individual titles (danh hiệu). The selector HeKhoaKhoaLop1 puts the class id list and
' training-system id into form fields. cmdProcess_Click then loads the student table. From that
' table it fills grdDanhSachSinhVien with candidates, which the business layer builds from
' discipline, conduct and grade data, and fills grdDanhSachXet with the already-stored list. Users
' tick Chon and move rows between the two grids: adding writes the whole right-hand list by
' insert-or-update, and removing deletes stored records at once. The value of
' QC.ThangDiem_XetHocBong picks the 10-point or 4-point sort, columns and report.
Imports System.Windows.Forms.MessageBox
Imports GarviLin.BLL.Business

Public Class frmXetDanhHieuThiDuaCaNhanToanKhoa
    ' --- Nhung bien nay du lieu dung chung cac ham ---
    Dim mdtDSSV As DataTable
    ''' <summary>
    ''' Set True only as the last step of the Load handler; while it is False, cmdProcess_Click
    ''' refreshes mdtDSSV and then leaves without touching the grids.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Class id list from the latest selection that had a non-null list. Every business object here
    ''' that takes a class list receives this value, and it stays empty until such a selection
    ''' happens.
    ''' </summary>
    Dim dsID_lop As String = ""
    Dim QC As New GarviLin.BLL.Business.QuyCheDaoTao
    ''' <summary>
    ''' Term number stored as Hoc_ky when saving in term mode, and passed as the term to the list
    ''' loaders and to the delete call.
    ''' </summary>
    Dim mHoc_ky As Integer = 0 'chua xet
    ''' <summary>
    ''' Academic year written into every saved record and passed to the list loaders and the delete
    ''' call.
    ''' </summary>
    Dim mNam_hoc As String = ""
    ''' <summary>
    ''' Training-system id copied from the selector in trvLop_Select; passed to the conduct-score
    ''' summary and to the stored-list loader.
    ''' </summary>
    Dim mID_he As Integer = 0
    ''' <summary>
    ''' Passed unchanged to TongHop_DiemRenLuyenKhoa together with the student table.
    ''' </summary>
    Dim dtNam As DataTable
    Dim Ky As Boolean = False
    ''' <summary>
    ''' The selector is filled and both grids are prepared before Loader is set. A cmdProcess click
    ''' therefore only loads grids once the form is fully set up.
    ''' </summary>
    Private Sub frmDanhHieuThiDuaCaNhanToanKhoa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        SetUpDataGridView(grdDanhSachSinhVien)
        SetUpDataGridView(grdDanhSachXet)
        SetQuyenTruyCap(cmdSave)
        Loader = True
    End Sub

    ''' <summary>
    ''' Repaints the whole form with a vertical gradient on every paint. At the 90-degree angle,
    ''' gBgColor1 is at the top and gBgColor2 at the bottom.
    ''' </summary>
    Private Sub frmDanhHieuThiDuaCaNhan_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim myBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush( _
            New Rectangle(0, 0, Me.Width, Me.Height), _
            gBgColor1, _
            gBgColor2, _
            90.0F) ' Set up the colors for gradiant fill.
        e.Graphics.FillRectangle(myBrush, 0, 0, Me.Width, Me.Height)
        ' The brush holds GDI+ resources, so it is disposed right after the fill. A new one is
        ' built each time because the rectangle follows the current form size.
        myBrush.Dispose()
    End Sub
    ''' <summary>
    ''' On Delete, the key first goes to the selector's own handler and then to HandleCombo_Delkey
    ''' with this form.
    ''' </summary>
    Private Sub frmDanhHieuThiDuaTapThe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Delete Then HeKhoaKhoaLop1.HeKhoaKhoaLop_KeyDown(sender, e)
        If e.KeyCode = Keys.Delete Then Call HandleCombo_Delkey(Me)
    End Sub
    ''' <summary>
    ''' Runs on the selector's selection event and only copies values; nothing reloads until
    ''' cmdProcess is clicked. When ID_lop_list is Nothing, both dsID_lop and mID_he keep their
    ''' previous values.
    ''' </summary>
    Private Sub trvLop_Select() Handles HeKhoaKhoaLop1.HeKhoaKhoaChuyenNganhLop_Selected_
        Try
            If HeKhoaKhoaLop1.ID_lop_list IsNot Nothing Then
                dsID_lop = HeKhoaKhoaLop1.ID_lop_list
                mID_he = HeKhoaKhoaLop1.ID_he
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the candidate list for dsID_lop from discipline records, a faculty-wide conduct-score
    ''' summary and a combined grade table. DanhSach_XetDanhHieu_Lite merges the three, and the
    ''' result is the view shown in grdDanhSachSinhVien. mdtDSSV must already be loaded. Exceptions
    ''' are rethrown to the caller, cmdProcess_Click.
    ''' </summary>
    Private Function LoadDS_SinhVien() As DataView
        Try
            ' --- Lay danh sach sinh vien ----
            Dim clsSvBLL As New GarviLin.BLL.Business.KyLuat_BLL(dsID_lop)
            ' Discipline data for the same class list; it is handed to the list builder below.
            Dim dtKyLuat As DataTable = clsSvBLL.Load_KyLuat
            Dim dtRenLuyen As DataTable
            '-- vi la lay cho ca kho ky tim 
            Dim mThangDiem As Integer = 0
            ' Scale setting. 0 selects the TBCHT10 sort below; any other value selects TBCHT4.
            mThangDiem = QC.ThangDiem_XetHocBong
            Dim cls As New GarviLin.BLL.Business.DiemRenLuyen_BLL(dsID_lop, 0, "", True)
            ' The conduct totals use the student table loaded in cmdProcess_Click, along with
            ' mID_he, dtNam and Ky.
            dtRenLuyen = cls.TongHop_DiemRenLuyenKhoa(mdtDSSV, mID_he, dtNam, Ky)
            ' Unlike mID_he, which holds the last selection event's value, these two are read from
            ' the selector at call time.
            Dim ID_dt As String = HeKhoaKhoaLop1.ID_dt_list
            Dim ID_he As Integer = HeKhoaKhoaLop1.ID_he
            ' Combined grades for the selector's class object on the chosen scale; the three False
            ' flags are passed as they are.
            Dim dtDiem As DataTable = clsDiemCore.Load_DiemTongHopToanKhoa(HeKhoaKhoaLop1.objLop, mThangDiem, False, False, False)
            Dim clsBLL As New GarviLin.BLL.Business.DanhHieuThiDuaCaNhan_BLL(dsID_lop, ID_he, Xet_theo_nam, Xet_toan_khoa)
            ' The builder also receives the period (mHoc_ky, mNam_hoc), the scale and both mode
            ' fields. Its result is a view, so the sort below only orders the display and does not
            ' reorder the table.
            Dim MyView As DataView = clsBLL.DanhSach_XetDanhHieu_Lite(ID_dt, dtDiem, dtKyLuat, dtRenLuyen, mHoc_ky, mNam_hoc, mThangDiem, Xet_theo_nam, Xet_toan_khoa)
            ' Title order first, then average, then conduct total, each descending. Example on the
            ' 10-point scale: with equal Danh_hieu_order, TBCHT10 8.2 comes before 7.9. If TBCHT10
            ' also ties, the larger Tong_diem_rl comes first.
            If mThangDiem = 0 Then
                MyView.Sort = "Danh_hieu_order DESC,TBCHT10 DESC,Tong_diem_rl DESC"
            Else
                MyView.Sort = "Danh_hieu_order DESC,TBCHT4 DESC,Tong_diem_rl DESC"
            End If
            Return MyView
        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Loads the students already stored for mHoc_ky and mNam_hoc, using the student table and both
    ''' mode fields. The sort key here is TBCHT10 regardless of the scale setting.
    ''' </summary>
    Private Function LoadDS_SinhVien_DaXet() As DataView
        Try
            Dim clsBLL As New GarviLin.BLL.Business.DanhHieuThiDuaCaNhan_BLL(dsID_lop, mID_he, Xet_theo_nam, Xet_toan_khoa)
            Dim dtData As DataTable = clsBLL.DanhSach_DaXet(mdtDSSV, mHoc_ky, mNam_hoc, Xet_theo_nam, Xet_toan_khoa)
            ' DefaultView is the table's own view, so rows removed or added through it change
            ' dtData itself, which the move buttons rely on.
            Dim myView As DataView = dtData.DefaultView
            myView.Sort = "Danh_hieu_order DESC,TBCHT10 DESC,Tong_diem_rl DESC"
            Return myView
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Writes every row of the right-hand grid, ticked or not, as an insert or update keyed on
    ''' student, term and year. One entity object is reused for all rows. Each pass sets every field
    ''' before the write, so no value carries over from the previous row.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            '--- Tien hanh luu danh sach xet vao csdl -----
            Dim cls As New GarviLin.BLL.Business.DanhHieuThiDuaCaNhan_BLL
            Dim clsEntity As New GarviLin.Entity.Entity.DanhHieuThiDuaCaNhan
            Dim MyView As DataView = grdDanhSachXet.DataSource
            For i As Integer = 0 To MyView.Count - 1
                ' If any row throws, the rows before it are already written when the catch shows
                ' the error, and the success message is skipped.
                clsEntity.DRL = MyView(i)("DiemRLQD")
                ' With Xet_theo_nam at 0 the record is stored year-wide with Hoc_ky 0; any other
                ' value stores mHoc_ky. The existence check below uses this same Hoc_ky.
                If Xet_theo_nam = 0 Then
                    clsEntity.Hoc_ky = 0
                Else
                    clsEntity.Hoc_ky = mHoc_ky
                End If
                clsEntity.ID_danh_hieu = MyView(i)("ID_danh_hieu")
                clsEntity.ID_sv = MyView(i)("ID_sv")
                clsEntity.Nam_hoc = mNam_hoc
                clsEntity.TBCHT10 = MyView(i)("TBCHT10")
                clsEntity.TBCHT4 = MyView(i)("TBCHT4")
                clsEntity.TBCMR = MyView(i)("TBCMR")
                ' CheckExist looks up the triple (ID_sv, Hoc_ky, Nam_hoc). Whether the row is
                ' updated or inserted depends only on that lookup.
                If cls.CheckExist_svDanhHieuThiDuaCaNhan(clsEntity.ID_sv, clsEntity.Hoc_ky, clsEntity.Nam_hoc) Then
                    cls.Update_DanhHieuThiDuaCaNhan(clsEntity)
                Else
                    cls.Insert_DanhHieuThiDuaCaNhan(clsEntity)
                End If
            Next i
            Thongbao("Đã cập nhật thành công danh sách sinh viên xét danh hiệu thi đua!", MsgBoxStyle.Information, "Thông báo")
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
    ''' <summary>
    ''' Prints the right-hand grid's view in its current order through frmReportView. The layout
    ''' follows the scale: ThangDiem_XetHocBong 0 uses the 10-point report and any other value the
    ''' 4-point one.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            Dim mThangDiem As Integer = 0
            mThangDiem = QC.ThangDiem_XetHocBong
            Dim myView As DataView = grdDanhSachXet.DataSource
            ' An empty list prints nothing; this exit comes before the wait cursor is set, so no
            ' cursor change is needed.
            If myView.Count = 0 Then Exit Sub
            Cursor = Cursors.WaitCursor
            Dim Tieu_de As String = ""
            ' The selector's title is upper-cased and passed to the report.
            Tieu_de = HeKhoaKhoaLop1.Tieu_de.ToUpper
            Dim Report As New frmReportView
            If mThangDiem = 0 Then
                Report.ShowDialog("XetThiDuaCaNhanThangDiem10", myView, "", Tieu_de, "", "", False)
            Else
                Report.ShowDialog("XetThiDuaCaNhanThangDiem4", myView, "", Tieu_de, "", "", False)
            End If
            Cursor = Cursors.Default
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        Finally
            ' Finally restores the cursor even when ShowDialog throws. The reset inside the Try
            ' only covers the normal path.
            Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub cmdExportExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' Only guards against a grid that was never filled; an empty bound view passes this
            ' check.
            If grdDanhSachXet.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo")
                Exit Sub
            End If
            Dim ExportExcel As New GarviLin.UniLibrary.ExportToExcel
            ExportExcel.ExportFromDataGridViewToExcel(grdDanhSachXet, Nothing, 1, 1, "Times New Roman", 12, "")
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Sets Chon on every row visible in the candidate view to match optAll. Only the view is
    ''' walked, so rows hidden by a filter keep their value. An unbound or empty grid is left alone.
    ''' </summary>
    Private Sub optAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll.CheckedChanged
        Try
            Dim MyView As New DataView
            MyView = grdDanhSachSinhVien.DataSource
            If MyView Is Nothing OrElse MyView.Count <= 0 Then
                Exit Sub
            End If
            For i As Integer = 0 To MyView.Count - 1
                ' The value goes into the underlying DataRow, which is where btnAdd1_Click reads
                ' Chon.
                MyView(i)("Chon") = optAll.Checked
            Next i
        Catch ex As Exception
            ' The exception text is replaced here by a fixed message.
            Thongbao("Có lỗi bạn hãy liên hệ nhà cung cấp !", MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
    ''' <summary>
    ''' Does the same for the right-hand grid. It also runs when chkTinh_ca_diem_hoc_lai changes,
    ''' and then still sets Chon from optAll1's state.
    ''' </summary>
    Private Sub optAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll1.CheckedChanged, chkTinh_ca_diem_hoc_lai.CheckedChanged
        Try
            Dim MyView As New DataView
            MyView = grdDanhSachXet.DataSource
            If MyView Is Nothing OrElse MyView.Count <= 0 Then
                Exit Sub
            End If
            For i As Integer = 0 To MyView.Count - 1
                MyView(i)("Chon") = optAll1.Checked
            Next i
        Catch ex As Exception
            Thongbao("Có lỗi bạn hãy liên hệ nhà cung cấp !", MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
    ''' <summary>
    ''' Moves ticked candidates into the right-hand list, then saves the whole right-hand list to
    ''' the database. EndEdit first commits a checkbox that is still being edited; without it, the
    ''' last click on Chon may not be in the row yet.
    ''' </summary>
    Private Sub btnAdd1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd1.Click
        Try
            Me.grdDanhSachSinhVien.EndEdit()
            Dim cls As New GarviLin.BLL.Business.DanhHieuThiDuaCaNhan_BLL
            Dim Myview1 As New DataView
            Dim Myview2 As New DataView
            Myview1 = grdDanhSachSinhVien.DataSource
            Myview2 = grdDanhSachXet.DataSource
            If Not Myview1.Count > 0 Then Exit Sub
            ' Walks backwards because Row.Delete removes the row from the view at once. Going
            ' forward would shift later rows down and skip one. Example with rows 0 to 2 ticked:
            ' deleting 2, then 1, then 0 keeps each remaining index valid.
            For i As Integer = Myview1.Count - 1 To 0 Step -1
                If Myview1(i)("Chon") Then
                    Dim NewRow As DataRow
                    ' The new row takes the right-hand table's schema, so every column copied
                    ' below must exist in both tables. Chon starts False, so moved rows arrive
                    ' unticked.
                    NewRow = Myview2.Table.NewRow
                    NewRow("Chon") = False
                    NewRow("ID_sv") = Myview1(i)("ID_sv")
                    NewRow("Ma_sv") = Myview1(i)("Ma_sv")
                    NewRow("Ho_ten") = Myview1(i)("Ho_ten")
                    NewRow("Ho") = Myview1(i)("Ho")
                    NewRow("Ten") = Myview1(i)("Ten")
                    NewRow("Ten_lop") = Myview1(i)("Ten_lop")
                    NewRow("Ngay_sinh") = Myview1(i)("Ngay_sinh")
                    NewRow("DiemRLQD") = Myview1(i)("DiemRLQD")
                    NewRow("ID_danh_hieu") = Myview1(i)("ID_danh_hieu")
                    NewRow("Ma_danh_hieu") = Myview1(i)("Ma_danh_hieu")
                    NewRow("Danh_hieu") = Myview1(i)("Danh_hieu")
                    NewRow("TBCHT10") = Myview1(i)("TBCHT10")
                    NewRow("TBCHT4") = Myview1(i)("TBCHT4")
                    NewRow("Tong_diem_rl") = Myview1(i)("Tong_diem_rl")
                    NewRow("Xep_loai10") = Myview1(i)("Xep_loai10")
                    NewRow("Xep_loai4") = Myview1(i)("Xep_loai4")
                    NewRow("Xep_loai_rl") = Myview1(i)("Xep_loai_rl")
                    NewRow("TBCMR") = Myview1(i)("TBCMR")
                    ' All values are copied above, before this Delete, because a deleted row's
                    ' current values can no longer be read. Delete only marks the row;
                    ' AcceptChanges removes it after the loop.
                    Myview1(i).Row.Delete()
                    Myview2.Table.Rows.Add(NewRow)
                End If
            Next i
            ' AcceptChanges drops the deleted rows and marks the added ones Unchanged, so both
            ' tables hold only current rows afterwards.
            Myview1.Table.AcceptChanges()
            Myview2.Table.AcceptChanges()
            grdDanhSachSinhVien.DataSource = Myview1
            grdDanhSachXet.DataSource = Myview2
            Dim mThangDiem As Integer = 0
            ' The term choice here comes from QC.Xet_theo_nam, held in the variable mThangDiem: 0
            ' stores Hoc_ky 0, otherwise mHoc_ky. cmdSave_Click makes the same choice from the
            ' form field Xet_theo_nam.
            mThangDiem = QC.Xet_theo_nam
            Dim clsEntity As New GarviLin.Entity.Entity.DanhHieuThiDuaCaNhan
            ' Writes every row of the right-hand list, not only the ones just moved, with the same
            ' insert-or-update on (ID_sv, Hoc_ky, Nam_hoc) as cmdSave_Click.
            For i As Integer = 0 To Myview2.Count - 1
                clsEntity.DRL = Myview2(i)("DiemRLQD")
                If mThangDiem = 0 Then
                    clsEntity.Hoc_ky = 0
                Else
                    clsEntity.Hoc_ky = mHoc_ky
                End If
                clsEntity.ID_danh_hieu = Myview2(i)("ID_danh_hieu")
                clsEntity.ID_sv = Myview2(i)("ID_sv")
                clsEntity.Nam_hoc = mNam_hoc
                clsEntity.TBCHT10 = Myview2(i)("TBCHT10")
                clsEntity.TBCHT4 = Myview2(i)("TBCHT4")
                clsEntity.TBCMR = Myview2(i)("TBCMR")
                If cls.CheckExist_svDanhHieuThiDuaCaNhan(clsEntity.ID_sv, clsEntity.Hoc_ky, clsEntity.Nam_hoc) Then
                    cls.Update_DanhHieuThiDuaCaNhan(clsEntity)
                Else
                    cls.Insert_DanhHieuThiDuaCaNhan(clsEntity)
                End If
            Next i

            ' Counts are read after AcceptChanges, so they show the rows left in each list.
            txtSo_sv.Text = Myview1.Count
            txtSo_sv1.Text = Myview2.Count
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
    ''' <summary>
    ''' Moves ticked rows from the right-hand list back to the candidates and deletes each student's
    ''' stored record as it goes. Deletes happen one by one inside the loop. If one throws, the
    ''' records already deleted stay deleted, and the grids keep their marked rows until the next
    ''' reload.
    ''' </summary>
    Private Sub btnReMove1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReMove1.Click
        Try
            Me.grdDanhSachXet.EndEdit()
            Dim cls As New GarviLin.BLL.Business.DanhHieuThiDuaCaNhan_BLL
            Dim Myview1 As New DataView
            Dim Myview2 As New DataView
            Myview1 = grdDanhSachXet.DataSource
            Myview2 = grdDanhSachSinhVien.DataSource
            If Not Myview1.Count > 0 Then Exit Sub
            ' Backwards for the same reason as in btnAdd1_Click: each Delete shrinks the view
            ' immediately.
            For i As Integer = Myview1.Count - 1 To 0 Step -1
                If Myview1(i)("Chon") Then
                    Dim NewRow As DataRow
                    NewRow = Myview2.Table.NewRow
                    NewRow("Chon") = False
                    NewRow("ID_sv") = Myview1(i)("ID_sv")
                    NewRow("Ma_sv") = Myview1(i)("Ma_sv")
                    NewRow("Ho_ten") = Myview1(i)("Ho_ten")
                    NewRow("Ho") = Myview1(i)("Ho")
                    NewRow("Ten") = Myview1(i)("Ten")
                    NewRow("Ten_lop") = Myview1(i)("Ten_lop")
                    NewRow("Ngay_sinh") = Myview1(i)("Ngay_sinh")
                    NewRow("DiemRLQD") = Myview1(i)("DiemRLQD")
                    NewRow("ID_danh_hieu") = Myview1(i)("ID_danh_hieu")
                    NewRow("Ma_danh_hieu") = Myview1(i)("Ma_danh_hieu")
                    NewRow("Danh_hieu") = Myview1(i)("Danh_hieu")
                    NewRow("TBCHT10") = Myview1(i)("TBCHT10")
                    NewRow("TBCHT4") = Myview1(i)("TBCHT4")
                    NewRow("Tong_diem_rl") = Myview1(i)("Tong_diem_rl")
                    NewRow("Xep_loai10") = Myview1(i)("Xep_loai10")
                    NewRow("Xep_loai4") = Myview1(i)("Xep_loai4")
                    NewRow("Xep_loai_rl") = Myview1(i)("Xep_loai_rl")
                    NewRow("TBCMR") = Myview1(i)("TBCMR")

                    ' The key is (ID_sv, mHoc_ky, mNam_hoc), read from the row before the Delete
                    ' below.
                    cls.Delete_DanhHieuThiDuaCaNhan(Myview1(i)("ID_sv"), mHoc_ky, mNam_hoc)

                    Myview1(i).Row.Delete()
                    Myview2.Table.Rows.Add(NewRow)
                End If
            Next i
            Myview1.Table.AcceptChanges()
            Myview2.Table.AcceptChanges()
            ' Here Myview2 is the candidate list and Myview1 the right-hand list, so the counts
            ' swap relative to btnAdd1_Click's variable names.
            txtSo_sv.Text = Myview2.Count
            txtSo_sv1.Text = Myview1.Count

            Thongbao("Bạn đã xóa thành công danh hiệu thi đua cá nhân !", MsgBoxStyle.Information, "Thông báo")
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    ''' <summary>
    ''' Although declared between methods, this field initializer runs when the form is created,
    ''' before any handler. LoadDS_SinhVien uses it for the combined grade table.
    ''' </summary>
    Dim clsDiemCore As New GarviLin.MarkCore.Business.DiemTongHop

    ''' <summary>
    ''' Main load. It checks that a training system is chosen, reloads mdtDSSV for dsID_lop, then
    ''' fills both grids. The student table must be loaded before LoadDS_SinhVien and
    ''' LoadDS_SinhVien_DaXet, which both pass it on. There is no Try here, so exceptions rethrown
    ''' by those loaders propagate out of this handler.
    ''' </summary>
    Private Sub cmdProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProcess.Click
        ' A negative SelectedIndex means no training system is selected in the combo.
        If HeKhoaKhoaLop1.cmbID_he.SelectedIndex < 0 Then
            Thongbao("Bạn phải chọn đến hệ đào tạo", MsgBoxStyle.Information, "Thông báo")
            Exit Sub
        End If
        Dim mThangDiem As Integer = 0
        mThangDiem = QC.ThangDiem_XetHocBong
        Dim Load As New GarviLin.BLL.Business.DanhSachSinhVien_BLL(dsID_lop, False)
        mdtDSSV = Load.Danh_sach_sinh_vien
        ' Before Load has finished, only mdtDSSV is refreshed and the grids stay as they are.
        If Not Loader Then Exit Sub
        Dim MyView As DataView = LoadDS_SinhVien()
        ' The candidate grid is bound first and its columns rebuilt afterwards. The right-hand
        ' grid below is formatted first and bound afterwards. Either way, the rebuilt columns
        ' attach to view columns by DataPropertyName.
        grdDanhSachSinhVien.DataSource = MyView
        If mThangDiem = 0 Then
            FormatDataView_DanhSachSinhVien_ThangDiem10()
        Else
            FormatDataView_DanhSachSinhVien_ThangDiem4()
        End If
        txtSo_sv.Text = MyView.Count
        Dim MyView1 As DataView = LoadDS_SinhVien_DaXet()
        If mThangDiem = 0 Then
            FormatDataView_DanhSachXet_ThangDiem10()
        Else
            FormatDataView_DanhSachXet_ThangDiem4()
        End If
        grdDanhSachXet.DataSource = MyView1
        txtSo_sv1.Text = MyView1.Count
    End Sub
    ''' <summary>
    ''' Copies the ticked rows of the right-hand list into a new table and opens frmKhenThuong
    ''' modally with that table and dsID_lop. Clone copies only the schema, so the dialog works on
    ''' copies, and changes to them do not reach this grid's table. With nothing ticked, the dialog
    ''' still opens with an empty table.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            Dim myview As DataView = grdDanhSachXet.DataSource
            If myview Is Nothing Then Exit Sub
            If myview.Count = 0 Then Exit Sub
            Dim tb As New DataTable
            tb = myview.Table.Clone
            For i As Integer = 0 To myview.Count - 1
                If myview(i)("Chon") Then
                    Dim r As DataRow
                    r = tb.NewRow
                    ' ItemArray copies values in column order, which lines up because tb was
                    ' cloned from the same table.
                    r.ItemArray = myview(i).Row.ItemArray
                    tb.Rows.Add(r)
                End If
            Next
            Dim frm As New frmKhenThuong(dsID_lop, 0)
            ' mdtSv is assigned before ShowDialog so the table is in place when the modal dialog
            ' starts.
            frm.mdtSv = tb
            frm.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
#Region " Cac format chung "
    ''' <summary>
    ''' Rebuilds the candidate grid's columns for the 10-point scale. It shows a Chon checkbox,
    ''' identity columns, both averages, Xep_loai10, the conduct total and rank, and the title. Chon
    ''' is the only column left editable; every other column is ReadOnly. Each DataPropertyName must
    ''' match a column in the view from LoadDS_SinhVien.
    ''' </summary>
    Private Sub FormatDataView_DanhSachSinhVien_ThangDiem10()
        Try
            grdDanhSachSinhVien.Columns.Clear()
            ' TrueValue and FalseValue map the tick to Boolean True and False. The select-all
            ' handlers write those values and the move buttons test them.
            Dim Chon As New DataGridViewCheckBoxColumn
            With Chon
                .Name = "Chon"
                .DataPropertyName = "Chon"
                .HeaderText = "Chọn"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .TrueValue = True
                .FalseValue = False
            End With
            grdDanhSachSinhVien.Columns.Add(Chon)
            Dim Ma_sv As New DataGridViewTextBoxColumn
            With Ma_sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(Ma_sv)
            Dim Ho_ten As New DataGridViewTextBoxColumn
            With Ho_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 180
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(Ho_ten)
            Dim Ngay_sinh As New DataGridViewTextBoxColumn
            With Ngay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 80
                ' Shows the birth date as two-digit day, two-digit month and four-digit year,
                ' separated by slashes.
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(Ngay_sinh)

            Dim Ten_lop As New DataGridViewTextBoxColumn
            With Ten_lop
                .Name = "Ten_lop"
                .DataPropertyName = "Ten_lop"
                .HeaderText = "Tên lớp"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(Ten_lop)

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
                .HeaderText = "TBCHT"
                .Width = 70
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(TBCHT10)

            Dim Xep_loai10 As New DataGridViewTextBoxColumn
            With Xep_loai10
                .Name = "Xep_loai10"
                .DataPropertyName = "Xep_loai10"
                .HeaderText = "Xếp loại HT"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(Xep_loai10)

            Dim Tong_diem_rl As New DataGridViewTextBoxColumn
            With Tong_diem_rl
                .Name = "Tong_diem_rl"
                .DataPropertyName = "Tong_diem_rl"
                .HeaderText = "Tổng điểm RL"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(Tong_diem_rl)

            Dim Xep_loai_rl As New DataGridViewTextBoxColumn
            With Xep_loai_rl
                .Name = "Xep_loai_rl"
                .DataPropertyName = "Xep_loai_rl"
                .HeaderText = "Xếp loại RL"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(Xep_loai_rl)

            Dim Danh_hieu As New DataGridViewTextBoxColumn
            With Danh_hieu
                .Name = "Danh_hieu"
                .DataPropertyName = "Danh_hieu"
                .HeaderText = "Danh hiệu"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(Danh_hieu)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
    ''' <summary>
    ''' The candidate-grid layout for the 4-point scale, with Xep_loai4 as the rank column instead
    ''' of Xep_loai10. The birth-date column here sets no Format, so it uses the cell's default
    ''' formatting.
    ''' </summary>
    Private Sub FormatDataView_DanhSachSinhVien_ThangDiem4()
        Try
            grdDanhSachSinhVien.Columns.Clear()
            Dim Chon As New DataGridViewCheckBoxColumn
            With Chon
                .Name = "Chon"
                .DataPropertyName = "Chon"
                .HeaderText = "Chọn"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .TrueValue = True
                .FalseValue = False
            End With
            grdDanhSachSinhVien.Columns.Add(Chon)
            Dim Ma_sv As New DataGridViewTextBoxColumn
            With Ma_sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(Ma_sv)
            Dim Ho_ten As New DataGridViewTextBoxColumn
            With Ho_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 180
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(Ho_ten)
            Dim Ngay_sinh As New DataGridViewTextBoxColumn
            With Ngay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(Ngay_sinh)

            Dim Ten_lop As New DataGridViewTextBoxColumn
            With Ten_lop
                .Name = "Ten_lop"
                .DataPropertyName = "Ten_lop"
                .HeaderText = "Tên lớp"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(Ten_lop)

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

            Dim Tong_diem_rl As New DataGridViewTextBoxColumn
            With Tong_diem_rl
                .Name = "Tong_diem_rl"
                .DataPropertyName = "Tong_diem_rl"
                .HeaderText = "Tổng điểm RL"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(Tong_diem_rl)

            Dim Xep_loai_rl As New DataGridViewTextBoxColumn
            With Xep_loai_rl
                .Name = "Xep_loai_rl"
                .DataPropertyName = "Xep_loai_rl"
                .HeaderText = "Xếp loại RL"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(Xep_loai_rl)

            Dim Danh_hieu As New DataGridViewTextBoxColumn
            With Danh_hieu
                .Name = "Danh_hieu"
                .DataPropertyName = "Danh_hieu"
                .HeaderText = "Danh hiệu"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(Danh_hieu)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the right-hand grid's columns for the 10-point scale, with the same set as the
    ''' candidate grid. Save, print and the move buttons read the bound view rather than these
    ''' columns. The Excel export takes the grid itself.
    ''' </summary>
    Private Sub FormatDataView_DanhSachXet_ThangDiem10()
        Try
            grdDanhSachXet.Columns.Clear()
            Dim Chon As New DataGridViewCheckBoxColumn
            With Chon
                .Name = "Chon"
                .DataPropertyName = "Chon"
                .HeaderText = "Chọn"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .TrueValue = True
                .FalseValue = False
            End With
            grdDanhSachXet.Columns.Add(Chon)
            Dim Ma_sv As New DataGridViewTextBoxColumn
            With Ma_sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(Ma_sv)
            Dim Ho_ten As New DataGridViewTextBoxColumn
            With Ho_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 180
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(Ho_ten)
            Dim Ngay_sinh As New DataGridViewTextBoxColumn
            With Ngay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 80
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(Ngay_sinh)

            Dim Ten_lop As New DataGridViewTextBoxColumn
            With Ten_lop
                .Name = "Ten_lop"
                .DataPropertyName = "Ten_lop"
                .HeaderText = "Tên lớp"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(Ten_lop)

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

            Dim Xep_loai10 As New DataGridViewTextBoxColumn
            With Xep_loai10
                .Name = "Xep_loai10"
                .DataPropertyName = "Xep_loai10"
                .HeaderText = "Xếp loại HT"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(Xep_loai10)

            Dim Tong_diem_rl As New DataGridViewTextBoxColumn
            With Tong_diem_rl
                .Name = "Tong_diem_rl"
                .DataPropertyName = "Tong_diem_rl"
                .HeaderText = "Tổng điểm RL"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(Tong_diem_rl)

            Dim Xep_loai_rl As New DataGridViewTextBoxColumn
            With Xep_loai_rl
                .Name = "Xep_loai_rl"
                .DataPropertyName = "Xep_loai_rl"
                .HeaderText = "Xếp loại RL"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(Xep_loai_rl)

            Dim Danh_hieu As New DataGridViewTextBoxColumn
            With Danh_hieu
                .Name = "Danh_hieu"
                .DataPropertyName = "Danh_hieu"
                .HeaderText = "Danh hiệu"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(Danh_hieu)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
    ''' <summary>
    ''' The right-hand grid for the 4-point scale. It uses Xep_loai4 as the rank column, and its two
    ''' average columns are 60 wide instead of 70.
    ''' </summary>
    Private Sub FormatDataView_DanhSachXet_ThangDiem4()
        Try
            grdDanhSachXet.Columns.Clear()
            Dim Chon As New DataGridViewCheckBoxColumn
            With Chon
                .Name = "Chon"
                .DataPropertyName = "Chon"
                .HeaderText = "Chọn"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .TrueValue = True
                .FalseValue = False
            End With
            grdDanhSachXet.Columns.Add(Chon)
            Dim Ma_sv As New DataGridViewTextBoxColumn
            With Ma_sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(Ma_sv)
            Dim Ho_ten As New DataGridViewTextBoxColumn
            With Ho_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 180
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(Ho_ten)
            Dim Ngay_sinh As New DataGridViewTextBoxColumn
            With Ngay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 80
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(Ngay_sinh)

            Dim Ten_lop As New DataGridViewTextBoxColumn
            With Ten_lop
                .Name = "Ten_lop"
                .DataPropertyName = "Ten_lop"
                .HeaderText = "Tên lớp"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(Ten_lop)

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

            Dim Tong_diem_rl As New DataGridViewTextBoxColumn
            With Tong_diem_rl
                .Name = "Tong_diem_rl"
                .DataPropertyName = "Tong_diem_rl"
                .HeaderText = "Tổng điểm RL"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(Tong_diem_rl)

            Dim Xep_loai_rl As New DataGridViewTextBoxColumn
            With Xep_loai_rl
                .Name = "Xep_loai_rl"
                .DataPropertyName = "Xep_loai_rl"
                .HeaderText = "Xếp loại RL"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(Xep_loai_rl)

            Dim Danh_hieu As New DataGridViewTextBoxColumn
            With Danh_hieu
                .Name = "Danh_hieu"
                .DataPropertyName = "Danh_hieu"
                .HeaderText = "Danh hiệu"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachXet.Columns.Add(Danh_hieu)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Form-level Delete handling. Unlike the earlier KeyDown method, it does not pass the key to
    ''' the selector.
    ''' </summary>
    Private Sub frmDanhHieuThiDuaCaNhan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then Call HandleCombo_Delkey(Me)
    End Sub

    ''' <summary>
    ''' Handling DataError with an empty body stops DataGridView from showing its default error
    ''' dialog. Formatting or parsing errors in candidate cells are therefore dropped without
    ''' notice.
    ''' </summary>
    Private Sub grdDanhSachSinhVien_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdDanhSachSinhVien.DataError

    End Sub

    '--- Khai bao bien de dung chung cho cac dang xet danh hieu thi dua cad nhan ---
    Dim Xet_toan_khoa As Boolean = True
    ''' <summary>
    ''' 0 means year-wide, so cmdSave_Click stores Hoc_ky 0. This field and Xet_toan_khoa go to the
    ''' constructor and list method in both LoadDS_SinhVien and LoadDS_SinhVien_DaXet.
    ''' </summary>
    Dim Xet_theo_nam As Integer = 0
End Class
