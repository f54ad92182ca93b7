' Lets the user enter, save, delete, lock and print each student's conduct mark for the classes
' picked in the class tree, for one term, school year and criterion chosen in combo boxes. Picking
' a tree node or changing any combo rebuilds a DiemRenLuyen_BLL for those classes, term and year.
' Row_filter then loads the marks into a DataView bound to the grid, and KhoaDuLieu shows a lock
' icon on each locked row and makes its mark read-only. Row_filter also sets Diem_tru, Hoc_tap and
' Diem_toi_da from the chosen criterion, and these drive the grid layout, mark checking and how
' Save writes each row. The Fail flag links the grid's error and edit events to Save and
' KhoaDuLieu: a mistyped mark clears it, and both stay idle until a later edit sets it again.
Imports GarviLin.Catalogue
Imports C1.Win.C1FlexGrid
Imports GarviLin.UniLibrary
Public Class frmDiemRenLuyen
    ''' <summary>
    ''' Class ID list taken from the tree. It stays "0" until the first valid selection, and every
    ''' DiemRenLuyen_BLL and the student list loader receive it.
    ''' </summary>
    Dim mID_lops As String = "0"
    Dim dsID_dt As String = "0"
    ''' <summary>
    ''' Filled in Load_diem_ht with the student list of the chosen classes.
    ''' </summary>
    Dim mdtDanhSachSinhVien As New DataTable
    ''' <summary>
    ''' Rebuilt from mID_lops and the term and year texts whenever the classes, term or year may
    ''' have changed. Loading, saving, locking and unlocking all go through the latest instance.
    ''' </summary>
    Dim cls As GarviLin.BLL.Business.DiemRenLuyen_BLL
    ''' <summary>
    ''' Stays False until Load has filled the combos and the tree. While it is False, the shared
    ''' combo handler returns at once, so filling the combos during Load starts no loading before
    ''' any class is chosen.
    ''' </summary>
    Dim loader As Boolean = False
    ''' <summary>
    ''' Upper limit for a typed mark, checked in CellEndEdit and passed to the Excel import form.
    ''' For the unit named in Fill_combo it is fixed at 10; for other units Row_filter reloads it
    ''' for each criterion.
    ''' </summary>
    Dim Diem_toi_da As Integer = 0
    ''' <summary>
    ''' Fixed value passed to the filtering load in Row_filter and to the Excel import form.
    ''' </summary>
    Dim ID_cap_rl As Integer = 7
    ''' <summary>
    ''' Criterion rows loaded just before printing and handed to the report builder.
    ''' </summary>
    Dim dtTieuchi As New DataTable
    ''' <summary>
    ''' Read from the chosen criterion's Diem_tru column. When True, Save stores a positive mark as
    ''' its negative: 5 typed gives -5 saved, and -5 typed stays -5.
    ''' </summary>
    Dim Diem_tru As Boolean = False
    ''' <summary>
    ''' Read from the chosen criterion's Hoc_tap column. When True, the grid gets the extra columns
    ''' from FormatDataView_HT, Row_filter adds them through Load_diem_ht, and Save takes its first
    ''' branch, which reads Diem_cong.
    ''' </summary>
    Dim Hoc_tap As Boolean = False
    ''' <summary>
    ''' True means no mistyped mark is waiting. DataError sets it False after a non-numeric entry.
    ''' CellEndEdit, ControlRemoved and DataError's empty-cell case set it back to True. While it is
    ''' False, cmdSave_Click and KhoaDuLieu both return without doing anything.
    ''' </summary>
    Dim Fail As Boolean = True
    ''' <summary>
    ''' Fill_combo runs first so the criterion combo has items. loader is set last, so the
    ''' SelectedIndexChanged events raised while the combos fill are ignored. The grid stays
    ''' disabled until Row_filter enables it on the first load with a criterion.
    ''' </summary>
    Private Sub frmDiemRenLuyen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Fill_combo()
        '--
        trvLop.Load_TreeView()
        mdlCommon.SetUpDataGridView(grdDanhSachSinhVien)
        grdDanhSachSinhVien.Enabled = False
        mdlCommon.SetQuyenTruyCap(cmdSave, cmdKhoa_diem, cmdMoKhoa, Nothing)
        mdlCommon.ThietLapHienThiBaoCao(cmdPrint, Nothing)
        loader = True
    End Sub
    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_
        ' Acts only when the tree reports a class list and a positive ID_he, ID_khoa and Khoa_hoc.
        ' Any other selection leaves the grid as it was.
        If (trvLop.ID_lop_list IsNot Nothing) And (trvLop.ID_he > 0) And (trvLop.ID_khoa > 0) And (trvLop.Khoa_hoc > 0) Then
            ' For the ZENNONIX unit the subject list depends on the chosen training programs, so
            ' it is reloaded for each class selection.
            If gDon_vi_su_dung = "ZENNONIX" Then
                Add_MonHoc()
            End If
            mID_lops = trvLop.ID_lop_list
            ' The BLL is rebuilt before loading because it holds the class list, term and year
            ' that the load queries use.
            cls = New GarviLin.BLL.Business.DiemRenLuyen_BLL(mID_lops, cmbHoc_ky.Text, cmbNam_hoc.Text, False)
            Dim dvDiemRL As DataView = Load_DiemRL()
            ' The view can edit only existing rows. The grid can neither add nor remove students,
            ' so there is exactly one row per loaded student.
            dvDiemRL.AllowDelete = False
            dvDiemRL.AllowEdit = True
            dvDiemRL.AllowNew = False
            grdDanhSachSinhVien.DataSource = dvDiemRL
            ' KhoaDuLieu sets this to True when any row is locked.
            Dim Lock As Boolean = False
            KhoaDuLieu(Lock)
        End If
    End Sub
    Private Sub frmDiemRenLuyen_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _
        MyBase.Paint

        ' Fills the whole form with a vertical gradient from gBgColor1 to gBgColor2 on each paint.
        ' The brush is disposed straight after use.
        Dim mRect As New Rectangle(0, 0, Me.Width, Me.Height)

        Dim mBrush As Drawing.Brush

        mBrush = New _
            Drawing2D.LinearGradientBrush(mRect, gBgColor1, gBgColor2, 90)

        e.Graphics.FillRectangle(mBrush, 0, 0, Me.Width, Me.Height)
        mBrush.Dispose()
    End Sub
    Private Sub grdDanhSachSinhVien_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) _
        Handles grdDanhSachSinhVien.DataError
        ' Raised when the grid cannot turn the typed text into the Diem column's type.
        Try
            ' Mono's grid also commits a mark cell left empty and cannot read "" as a number: as on .NET, it is no mark and no mistake.
            If grdDanhSachSinhVien.CurrentCell.EditedFormattedValue.ToString = "" Then
                grdDanhSachSinhVien.CancelEdit()
                grdDanhSachSinhVien.CurrentCell.Value = DBNull.Value
                Fail = True
                Exit Sub
            End If
            ' Any other bad text counts as a real mistake. After the message the cell is reset to
            ' 0 and Fail is cleared, so Save and KhoaDuLieu are blocked until the next CellEndEdit
            ' or ControlRemoved sets Fail again.
            mdlMsg.Thongbao("Bạn phải nhập điểm rèn luyện là chữ số !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            grdDanhSachSinhVien.Rows(grdDanhSachSinhVien.CurrentRow.Index).Cells("Diem").Value = 0
            Fail = False
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub cmbID_loai_rl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_loai_rl.SelectedIndexChanged, _
    cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged, cmbOrder.SelectedIndexChanged
        ' The same handler serves the criterion, term, year and sort combos. The delete, lock,
        ' unlock and import handlers also call it directly, with e possibly Nothing, to reload the
        ' grid.
        If Not loader Then Exit Sub
        ' Rebuilt here because the term or year may be the combo that just changed.
        cls = New GarviLin.BLL.Business.DiemRenLuyen_BLL(mID_lops, cmbHoc_ky.Text, cmbNam_hoc.Text, False)
        ' Row_filter must run before the layout choice below, because it is what refreshes
        ' Hoc_tap, Diem_tru and Diem_toi_da for the new criterion.
        Dim viewz As DataView = Row_filter()
        If Not viewz Is Nothing Then
            ' Index 0 sorts by student code, index 1 by the Hoten_order column. Any other index
            ' leaves the view's order unchanged.
            Select Case cmbOrder.SelectedIndex
                Case 0
                    viewz.Sort = "Ma_sv"
                Case 1
                    viewz.Sort = "Hoten_order"
            End Select
        End If

        ' The columns are rebuilt after binding, and KhoaDuLieu runs last. It looks up the Locked,
        ' imgLock and Diem cells by name, so those columns must already exist.
        grdDanhSachSinhVien.DataSource = viewz
        If Hoc_tap Then
            FormatDataView_HT()
        Else
            FormatDataView()
        End If
        Dim Lock As Boolean = False
        KhoaDuLieu(Lock)
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' EndEdit commits any open cell first, which raises CellEndEdit or DataError and so
            ' updates Fail. Moving focus to the label takes the edit box away before Fail is read.
            grdDanhSachSinhVien.EndEdit()
            lblDiem.Focus()
            If Not Fail Then Exit Sub
            Dim dataView As New DataView()
            dataView = CType(grdDanhSachSinhVien.DataSource, DataView)
            If dataView Is Nothing Then
                mdlMsg.Thongbao(" Không có dữ liệu để lưu ! ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Term, year and criterion must all be chosen. CheckInputData marks the missing ones
            ' and stops the save.
            If Not CheckInputData() Then Exit Sub

            ' Collects the student code of every modified row for the log entry. Unmodified rows
            ' are still written below but are not logged.
            Dim logtext As String = "Nhập điểm rèn luyện học kỳ " & cmbHoc_ky.SelectedValue.ToString & " năm học " & cmbNam_hoc.Text & " gồm những sinh viên sau: "
            ' Walks the bound view, so only rows visible through its filter are written, in their
            ' sorted order. In every branch an ID_diem_rl of 0 means the student has no stored
            ' record yet.
            For i As Integer = 0 To dataView.Count - 1

                ' Path for criteria that carry Hoc_tap. Here Diem_cong decides whether a new
                ' record is written and supplies its value, while Diem still decides deletion and
                ' is the value used when updating.
                If Hoc_tap Then
                    If dataView(i).Row.RowState = DataRowState.Modified Then
                        logtext &= dataView(i)("Ma_sv").ToString & "; "
                        ' No stored record and no Diem_cong value: nothing to write for this
                        ' student.
                        If dataView(i).Item("ID_diem_rl") = 0 And IsDBNull(dataView(i).Item("Diem_cong")) Then Continue For
                        ' A stored record whose Diem was cleared is deleted.
                        If dataView(i).Item("ID_diem_rl") <> 0 And IsDBNull(dataView(i).Item("Diem")) Then cls.Delete_DiemRenLuyen(dataView(i).Item("ID_diem_rl"))
                        ' A stored record with a Diem_cong value is rewritten from Diem, negated
                        ' when Diem_tru is set. CheckExist_svDiemRenLuyen then chooses between
                        ' update and insert.
                        If dataView(i).Item("ID_diem_rl") <> 0 And Not IsDBNull(dataView(i).Item("Diem_cong")) Then

                            Dim objrl As New GarviLin.Entity.Entity.DiemRenLuyen
                            objrl.Hoc_ky = CInt(cmbHoc_ky.Text)
                            objrl.Nam_hoc = cmbNam_hoc.Text.Trim
                            objrl.ID_sv = CInt(dataView(i).Item("ID_sv"))
                            objrl.ID_loai_rl = cmbID_loai_rl.SelectedValue
                            If Diem_tru And dataView(i).Item("Diem") > 0 Then
                                objrl.Diem = (-1) * dataView(i).Item("Diem")
                            Else
                                objrl.Diem = (dataView(i).Item("Diem"))
                            End If
                            objrl.Ghi_chu = dataView(i).Item("Ghi_chu")
                            objrl.ID_diem_rl = CInt(dataView(i).Item("ID_diem_rl"))
                            Dim check_ As Boolean = cls.CheckExist_svDiemRenLuyen(objrl)
                            If check_ Then
                                cls.Update_DiemRenLuyen(objrl)
                            Else
                                cls.Insert_DiemRenLuyen(objrl)

                            End If

                        End If
                        ' A student with no stored record gets a new record with no ID. Its mark
                        ' comes from Diem_cong on this path.
                        If dataView(i).Item("ID_diem_rl") = 0 Then
                            Dim objrr As New GarviLin.Entity.Entity.DiemRenLuyen
                            objrr.Hoc_ky = CInt(cmbHoc_ky.Text)
                            objrr.Nam_hoc = cmbNam_hoc.Text.Trim
                            objrr.ID_sv = CInt(dataView(i).Item("ID_sv"))
                            objrr.ID_loai_rl = cmbID_loai_rl.SelectedValue
                            If Hoc_tap Then
                                objrr.Diem = dataView(i).Item("Diem_cong")
                            Else
                                objrr.Diem = (dataView(i).Item("Diem"))
                            End If
                            objrr.Ghi_chu = dataView(i).Item("Ghi_chu")
                            cls.Insert_DiemRenLuyen(objrr)
                        End If
                    Else
                        ' Unmodified rows go through the same steps as modified ones, so each row
                        ' with a stored mark is written again on every save, but none of them is
                        ' added to the log text.
                        If dataView(i).Item("ID_diem_rl") = 0 And IsDBNull(dataView(i).Item("Diem_cong")) Then Continue For
                        If dataView(i).Item("ID_diem_rl") <> 0 And IsDBNull(dataView(i).Item("Diem")) Then cls.Delete_DiemRenLuyen(dataView(i).Item("ID_diem_rl"))

                        If dataView(i).Item("ID_diem_rl") <> 0 And Not IsDBNull(dataView(i).Item("Diem")) Then

                            Dim objrr As New GarviLin.Entity.Entity.DiemRenLuyen
                            objrr.Hoc_ky = CInt(cmbHoc_ky.Text)
                            objrr.Nam_hoc = cmbNam_hoc.Text.Trim
                            objrr.ID_sv = CInt(dataView(i).Item("ID_sv"))
                            objrr.ID_loai_rl = cmbID_loai_rl.SelectedValue
                            If Diem_tru And dataView(i).Item("Diem") > 0 Then
                                objrr.Diem = (-1) * dataView(i).Item("Diem")
                            Else
                                objrr.Diem = (dataView(i).Item("Diem"))
                            End If

                            objrr.Ghi_chu = dataView(i).Item("Ghi_chu")
                            objrr.ID_diem_rl = CInt(dataView(i).Item("ID_diem_rl"))
                            Dim check_ As Boolean = cls.CheckExist_svDiemRenLuyen(objrr)

                            If check_ Then
                                cls.Update_DiemRenLuyen(objrr)
                            Else
                                cls.Insert_DiemRenLuyen(objrr)

                            End If
                        End If
                        If dataView(i).Item("ID_diem_rl") = 0 Then
                            Dim objrr As New GarviLin.Entity.Entity.DiemRenLuyen
                            objrr.Hoc_ky = CInt(cmbHoc_ky.Text)
                            objrr.Nam_hoc = cmbNam_hoc.Text.Trim
                            objrr.ID_sv = CInt(dataView(i).Item("ID_sv"))
                            objrr.ID_loai_rl = cmbID_loai_rl.SelectedValue
                            If Hoc_tap Then
                                objrr.Diem = dataView(i).Item("Diem_cong")
                            Else
                                objrr.Diem = (dataView(i).Item("Diem"))
                            End If
                            objrr.Ghi_chu = dataView(i).Item("Ghi_chu")
                            cls.Insert_DiemRenLuyen(objrr)
                        End If
                    End If

                Else


                    ' Path for ordinary criteria, where Diem alone decides what happens to each
                    ' row.
                    If dataView(i).Row.RowState = DataRowState.Modified Then
                        logtext &= dataView(i)("Ma_sv").ToString & "; "
                        ' No stored record and an empty mark: skipped, so an untouched row with no
                        ' mark creates nothing.
                        If dataView(i).Item("ID_diem_rl") = 0 And IsDBNull(dataView(i).Item("Diem")) Then Continue For
                        ' Clearing the mark of a stored record deletes that record from the store.
                        If dataView(i).Item("ID_diem_rl") <> 0 And IsDBNull(dataView(i).Item("Diem")) Then cls.Delete_DiemRenLuyen(dataView(i).Item("ID_diem_rl"))
                        ' Stored record with a mark: the entity keeps its ID_diem_rl, and
                        ' CheckExist_svDiemRenLuyen chooses between updating it and inserting it.
                        ' With Diem_tru set, a typed 4 is sent as -4.
                        If dataView(i).Item("ID_diem_rl") <> 0 And Not IsDBNull(dataView(i).Item("Diem")) Then

                            Dim objrl As New GarviLin.Entity.Entity.DiemRenLuyen
                            objrl.Hoc_ky = CInt(cmbHoc_ky.Text)
                            objrl.Nam_hoc = cmbNam_hoc.Text.Trim
                            objrl.ID_sv = CInt(dataView(i).Item("ID_sv"))
                            objrl.ID_loai_rl = cmbID_loai_rl.SelectedValue
                            If Diem_tru And dataView(i).Item("Diem") > 0 Then
                                objrl.Diem = (-1) * dataView(i).Item("Diem")
                            Else
                                objrl.Diem = (dataView(i).Item("Diem"))
                            End If

                            objrl.Ghi_chu = dataView(i).Item("Ghi_chu")
                            objrl.ID_diem_rl = CInt(dataView(i).Item("ID_diem_rl"))
                            Dim check_ As Boolean = cls.CheckExist_svDiemRenLuyen(objrl)
                            If check_ Then
                                cls.Update_DiemRenLuyen(objrl)
                            Else
                                cls.Insert_DiemRenLuyen(objrl)

                            End If

                        End If
                        ' New record for a student whose mark was typed for the first time. The
                        ' skip check above guarantees Diem is not null here.
                        If dataView(i).Item("ID_diem_rl") = 0 Then
                            Dim objrl As New GarviLin.Entity.Entity.DiemRenLuyen
                            objrl.Hoc_ky = CInt(cmbHoc_ky.Text)
                            objrl.Nam_hoc = cmbNam_hoc.Text.Trim
                            objrl.ID_sv = CInt(dataView(i).Item("ID_sv"))
                            objrl.ID_loai_rl = cmbID_loai_rl.SelectedValue
                            If Diem_tru And dataView(i).Item("Diem") > 0 Then
                                objrl.Diem = (-1) * dataView(i).Item("Diem")
                            Else

                                objrl.Diem = dataView(i).Item("Diem")
                            End If
                            objrl.Ghi_chu = dataView(i).Item("Ghi_chu")
                            cls.Insert_DiemRenLuyen(objrl)

                        End If
                    Else
                        ' Unmodified rows follow the same rules without being logged. A stored
                        ' mark is rewritten unchanged, and a row with a mark but ID 0 is inserted.
                        If dataView(i).Item("ID_diem_rl") = 0 And IsDBNull(dataView(i).Item("Diem")) Then Continue For
                        If dataView(i).Item("ID_diem_rl") <> 0 And IsDBNull(dataView(i).Item("Diem")) Then cls.Delete_DiemRenLuyen(dataView(i).Item("ID_diem_rl"))

                        If dataView(i).Item("ID_diem_rl") <> 0 And Not IsDBNull(dataView(i).Item("Diem")) Then

                            Dim objrl As New GarviLin.Entity.Entity.DiemRenLuyen
                            objrl.Hoc_ky = CInt(cmbHoc_ky.Text)
                            objrl.Nam_hoc = cmbNam_hoc.Text.Trim
                            objrl.ID_sv = CInt(dataView(i).Item("ID_sv"))
                            objrl.ID_loai_rl = cmbID_loai_rl.SelectedValue
                            If Diem_tru And dataView(i).Item("Diem") > 0 Then
                                objrl.Diem = (-1) * dataView(i).Item("Diem")
                            Else
                                objrl.Diem = (dataView(i).Item("Diem"))
                            End If
                            objrl.Ghi_chu = dataView(i).Item("Ghi_chu")
                            objrl.ID_diem_rl = CInt(dataView(i).Item("ID_diem_rl"))
                            Dim check_ As Boolean = cls.CheckExist_svDiemRenLuyen(objrl)
                            If check_ Then
                                cls.Update_DiemRenLuyen(objrl)
                            Else
                                cls.Insert_DiemRenLuyen(objrl)

                            End If
                        End If
                        If dataView(i).Item("ID_diem_rl") = 0 Then
                            Dim objrl As New GarviLin.Entity.Entity.DiemRenLuyen
                            objrl.Hoc_ky = CInt(cmbHoc_ky.Text)
                            objrl.Nam_hoc = cmbNam_hoc.Text.Trim
                            objrl.ID_sv = CInt(dataView(i).Item("ID_sv"))
                            objrl.ID_loai_rl = cmbID_loai_rl.SelectedValue
                            If Hoc_tap Then
                                objrl.Diem = dataView(i).Item("Diem_cong")
                            Else
                                objrl.Diem = (dataView(i).Item("Diem"))
                            End If
                            objrl.Ghi_chu = dataView(i).Item("Ghi_chu")
                            cls.Insert_DiemRenLuyen(objrl)

                        End If
                    End If
                End If
            Next
            ' One log entry covers the whole save and lists the modified students gathered above.
            mdlCommon.SaveLog(LoaiSuKien.Them, logtext)
            mdlMsg.Thongbao("Đã cập nhập điểm rèn luyện ", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            ' A fresh BLL and a full reload make the grid show what is now stored, including
            ' records inserted in this pass.
            cls = New GarviLin.BLL.Business.DiemRenLuyen_BLL(mID_lops, cmbHoc_ky.Text, cmbNam_hoc.Text, False)
            Load_DiemRenLuyen()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Clears the marks of every student in the loaded table after one confirmation. Locked rows
    ''' and rows without a mark are left alone.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If Not CheckInputData() Then Exit Sub
            ' The delete goes through a new BLL made with no class, term or year, and only the
            ' record ID is passed to it.
            Dim clsDiem As New GarviLin.BLL.Business.DiemRenLuyen_BLL
            If mdlMsg.Thongbao("Chắc chắn bạn muốn xoá điểm của tất cả các sinh viên không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                ' The DataSource is read late-bound as a DataView to reach its table. When nothing
                ' is loaded, this fails and the catch below shows the error.
                Dim objtable As DataTable = grdDanhSachSinhVien.DataSource.Table
                Dim dataView As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)
                Dim deleted As Integer = 0
                Dim logtext As String = "Xóa điểm rèn luyện học kỳ " & cmbHoc_ky.SelectedValue.ToString & " năm học " & cmbNam_hoc.Text & " gồm những sinh viên sau: "
                ' Walks the underlying table rather than the view, so rows outside the view's
                ' filter are deleted too.
                For i As Integer = 0 To objtable.Rows.Count - 1
                    ' Only rows that have a mark and a Locked value of 0 are deleted. The local
                    ' mark is blanked at the same time, so the count and the log match what was
                    ' removed.
                    If objtable.Rows(i)("Diem").ToString <> "" And objtable.Rows(i)("Locked") = 0 Then
                        clsDiem.Delete_DiemRenLuyen(objtable.Rows(i)("ID_diem_rl"))
                        objtable.Rows(i)("Diem") = System.DBNull.Value
                        deleted += 1
                        logtext &= objtable.Rows(i)("Ma_sv").ToString & "; "
                    End If

                Next
                ' When rows were deleted, the shared combo handler reloads the grid from the store
                ' and redraws the lock icons. When none were, only a message is shown.
                If deleted > 0 Then

                    mdlCommon.SaveLog(LoaiSuKien.Xoa, logtext)
                    cmbID_loai_rl_SelectedIndexChanged(sender, Nothing)
                    mdlMsg.Thongbao("Đã xoá điểm thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    mdlMsg.Thongbao("Không có dữ liệu sinh viên nào được xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Sets the lock flag to 1 on each stored record in the loaded table. Rows whose ID_diem_rl
    ''' prints as empty are skipped.
    ''' </summary>
    Private Sub cmdKhoa_diem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKhoa_diem.Click
        Try
            Dim objtable As DataTable = grdDanhSachSinhVien.DataSource.Table
            If mdlMsg.Thongbao("Chắc chắn bạn muốn khóa điểm của lớp không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                For i As Integer = 0 To objtable.Rows.Count - 1
                    If objtable.Rows(i)("ID_diem_rl").ToString <> "" Then cls.Update_DiemLock(objtable.Rows(i)("ID_diem_rl"), 1)
                Next
                ' The reload lets KhoaDuLieu show the lock icon on each locked row and make its
                ' mark read-only.
                cmbID_loai_rl_SelectedIndexChanged(sender, e)
                mdlMsg.Thongbao("Đã khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Mirror of cmdKhoa_diem_Click: it writes 0 to the lock flag of each stored record and then
    ''' reloads the grid.
    ''' </summary>
    Private Sub cmdMoKhoa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoKhoa.Click
        Try
            Dim objtable As DataTable = grdDanhSachSinhVien.DataSource.Table
            If mdlMsg.Thongbao("Chắc chắn bạn muốn mở khóa điểm của lớp không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                For i As Integer = 0 To objtable.Rows.Count - 1
                    If objtable.Rows(i)("ID_diem_rl").ToString <> "" Then cls.Update_DiemLock(objtable.Rows(i)("ID_diem_rl"), 0)
                Next
                cmbID_loai_rl_SelectedIndexChanged(sender, e)
                mdlMsg.Thongbao("Đã mở khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    Private Sub cmdImportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportExcel.Click
        Try
            ' Needs a criterion, a term and a school year before opening the import form.
            If (cmbID_loai_rl.SelectedValue < 0) Or (cmbHoc_ky.SelectedValue < 0) Or (cmbNam_hoc.Text = "") Then
                mdlMsg.Thongbao("Bạn phải chọn đủ thông tin nhập điểm rèn luyện " & vbCrLf & _
                " (Loại rèn luyện,Học kỳ,Năm học) !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

                Exit Sub
            End If
            Dim objtable As DataTable = grdDanhSachSinhVien.DataSource.Table
            Dim mfrm As New frmDiemRenLuyen_Excel
            mfrm.Diem_rl = Diem_toi_da
            ' The import form gets the mark limit, the selection and the loaded table. The grid is
            ' reloaded after the dialog closes so it shows whatever was imported.
            mfrm.ShowDialog(cmbHoc_ky.SelectedValue, cmbNam_hoc.Text, ID_cap_rl, cmbID_loai_rl.SelectedValue, objtable)
            cmbID_loai_rl_SelectedIndexChanged(sender, Nothing)

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Prints the loaded marks for the chosen criterion. It needs rows in the view and a criterion
    ''' in the combo.
    ''' </summary>
    Private Sub cmdInDiemRenLuyen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInDiemRenLuyen.Click
        Try
            If grdDanhSachSinhVien.DataSource Is Nothing Then Exit Sub
            Dim dataView As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)
            If dataView.Count = 0 Then Exit Sub
            Dim ID_loai As Integer = -1
            If cmbID_loai_rl.Text.Trim <> "" Then
                ID_loai = cmbID_loai_rl.SelectedValue
            Else
                mdlMsg.Thongbao("Bạn phải chọn tiêu chí đáng giá", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            Dim strUnitName As String

            'Trường hợp 1: In báo cao kết quả nhập điểm rèn luyện 1 lớp
            Dim tieu_de As String = "NHẬP ĐIỂM RÈN LUYỆN"
            Dim hocky_namhoc As String = "HỌC KỲ: " & cmbHoc_ky.Text.Trim & " NĂM HỌC: " & cmbNam_hoc.Text.Trim
            Dim strClassName As String = ""
            Dim ReportID As String = ""
            strUnitName = trvLop.Tieu_de.ToUpper

            Dim clsDm As New GarviLin.BLL.Business.DanhMuc_BLL
            ' ID_loai is an Integer taken from the combo. Only the chosen criterion's row is
            ' passed to the report, and the final True argument sets up this report the other way
            ' from cmdNhapDiem_Click.
            dtTieuchi = clsDm.LoadDanhMuc("SELECT * FROM svLoaiRenLuyen WHERE ID_loai_rl = " & ID_loai)
            strClassName = "DiemRenLuyenNhap"

            mdlBaoCaoTongHop.TaoBaoCaoNhapDiemRenLuyen_HocKy(C1Report1, strClassName, dataView, dtTieuchi, _
                tieu_de, strUnitName, hocky_namhoc, "", True)

            Dim frm As New frmReportView()
            frm.mReportName = strClassName
            frm.ShowDialog(C1Report1)
            ' The wait cursor is reset on both the normal path and the error path.
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Prints the entry sheet from the loaded rows. Unlike cmdInDiemRenLuyen_Click it needs no
    ''' chosen criterion: it passes every criterion row and False to the same report builder.
    ''' </summary>
    Private Sub cmdNhapDiem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNhapDiem.Click
        Try
            If grdDanhSachSinhVien.DataSource Is Nothing Then Exit Sub
            Dim dataView As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)
            If dataView.Count = 0 Then Exit Sub
            Dim strUnitName As String
            Me.Cursor = Cursors.WaitCursor

            'Trường hợp 3 : In báo cao kết quả nhập bảng điểm để chấm
            Dim tieu_de As String = "NHẬP ĐIỂM RÈN LUYỆN"
            Dim hocky_namhoc As String = "HỌC KỲ: " & cmbHoc_ky.Text.Trim & " NĂM HỌC: " & cmbNam_hoc.Text.Trim
            Dim strClassName As String = ""
            Dim ReportID As String = ""
            strUnitName = trvLop.Tieu_de.ToUpper

            Dim clsDm As New GarviLin.BLL.Business.DanhMuc_BLL
            dtTieuchi = clsDm.LoadDanhMuc("SELECT * FROM svLoaiRenLuyen")
            ReportID = "DiemRenLuyenNhap"
            mdlBaoCaoTongHop.TaoBaoCaoNhapDiemRenLuyen_HocKy(C1Report1, ReportID, dataView, dtTieuchi, _
                tieu_de, strUnitName, hocky_namhoc, "", False)

            Dim frm As New frmReportView()
            frm.mReportName = ReportID
            frm.ShowDialog(C1Report1)
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Exports the grid as displayed, with its current columns and order, once some data source is
    ''' bound.
    ''' </summary>
    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        Try
            If grdDanhSachSinhVien.DataSource Is Nothing Then
                mdlMsg.Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim clsExport As New GarviLin.UniLibrary.ExportToExcel()
            clsExport.ExportFromDataGridViewToExcel(grdDanhSachSinhVien, Nothing, 1, 1, "Times New Roman", 12)

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Redraws the lock state of each grid row from its hidden Locked cell. While Fail is False it
    ''' does nothing, so a mistyped mark is not overwritten by the redraw.
    ''' </summary>
    Private Sub KhoaDuLieu(ByRef Lock_diem As Boolean)
        Try
            If Not Fail Then Exit Sub
            Lock_diem = False
            ' A row whose Locked value is 1 gets image 0 and a read-only mark. Every other row
            ' gets image 1. Lock_diem reports to the caller whether any row was locked.
            For i As Integer = 0 To grdDanhSachSinhVien.RowCount - 1
                If grdDanhSachSinhVien.Rows(i).Cells("Locked").Value = 1 Then
                    If Not Lock_diem Then
                        Lock_diem = True

                    End If
                    ' A new image cell is made for each row and put in place of the imgLock cell.
                    Dim dataGridViewImgCell As New DataGridViewImageCell
                    dataGridViewImgCell.Value = Me.ImageList.Images(0)
                    dataGridViewImgCell.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdDanhSachSinhVien.Rows(i).Cells("imgLock") = dataGridViewImgCell
                    ' Mono's grid puts a cell set by name in before the row's cells, moving them one column on:
                    ' the Diem cell is made read-only once the image cell is in.
                    grdDanhSachSinhVien.Rows(i).Cells("Diem").ReadOnly = True

                Else
                    Dim dataGridViewImgCell As New DataGridViewImageCell
                    dataGridViewImgCell.Value = Me.ImageList.Images(1)
                    dataGridViewImgCell.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdDanhSachSinhVien.Rows(i).Cells("imgLock") = dataGridViewImgCell
                End If
            Next
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the grid columns for ordinary criteria: lock icon, hidden Locked, student code,
    ''' name, birth date, mark, note. Only the mark and the note can be edited. Each column is named
    ''' after its data field, and KhoaDuLieu, CellEndEdit and DataError rely on the names Locked,
    ''' imgLock and Diem.
    ''' </summary>
    Private Sub FormatDataView()
        Try

            grdDanhSachSinhVien.Columns.Clear()
            Dim dataColImg As New DataGridViewImageColumn
            With dataColImg
                .Name = "imgLock"
                .DataPropertyName = "imgLock"
                .HeaderText = "TT"
                .Width = 30
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True

            End With
            grdDanhSachSinhVien.Columns.Add(dataColImg)
            ' Kept hidden but bound, so KhoaDuLieu can read each row's lock flag from the grid's
            ' own cells.
            Dim col1 As New DataGridViewTextBoxColumn
            With col1
                .Name = "Locked"
                .DataPropertyName = "Locked"
                .HeaderText = "Locked"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .Visible = False
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(col1)

            Dim colMa_sv As New DataGridViewTextBoxColumn
            With colMa_sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(colMa_sv)
            Dim colHo_ten As New DataGridViewTextBoxColumn
            With colHo_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 200
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With

            grdDanhSachSinhVien.Columns.Add(colHo_ten)
            Dim colNgay_sinh As New DataGridViewTextBoxColumn
            With colNgay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 90
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(colNgay_sinh)
            ' The only editable mark column. Its cells go through CellEndEdit and DataError, and a
            ' blank display stands for DBNull.
            Dim colDiem As New DataGridViewTextBoxColumn
            With colDiem
                .Name = "Diem"
                .DataPropertyName = "Diem"
                .HeaderText = "Điểm RL"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            grdDanhSachSinhVien.Columns.Add(colDiem)
            Dim colGhi_chu As New DataGridViewTextBoxColumn
            With colGhi_chu
                .Name = "Ghi_chu"
                .DataPropertyName = "Ghi_chu"
                .HeaderText = "Ghi chú"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            grdDanhSachSinhVien.Columns.Add(colGhi_chu)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Same layout as FormatDataView, plus read-only So_mon_thi_lai, TBCHT and Diem_cong columns
    ''' placed before the mark. The TT column is a text column here, and KhoaDuLieu puts image cells
    ''' into it by name.
    ''' </summary>
    Private Sub FormatDataView_HT()
        Try
            grdDanhSachSinhVien.Columns.Clear()

            Dim colImgLock As New DataGridViewTextBoxColumn
            With colImgLock
                .Name = "imgLock"
                .DataPropertyName = "imgLock"
                .HeaderText = "TT"
                .Width = 30
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True

            End With
            grdDanhSachSinhVien.Columns.Add(colImgLock)

            Dim col1 As New DataGridViewTextBoxColumn
            With col1
                .Name = "Locked"
                .DataPropertyName = "Locked"
                .HeaderText = "Locked"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .Visible = False
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(col1)

            Dim colMa_sv As New DataGridViewTextBoxColumn
            With colMa_sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(colMa_sv)
            Dim colHo_ten As New DataGridViewTextBoxColumn
            With colHo_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 200
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With

            grdDanhSachSinhVien.Columns.Add(colHo_ten)
            Dim colNgay_sinh As New DataGridViewTextBoxColumn
            With colNgay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 90
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(colNgay_sinh)
            Dim col_So_mon_thi_lai As New DataGridViewTextBoxColumn
            With col_So_mon_thi_lai
                .Name = "So_mon_thi_lai"
                .DataPropertyName = "So_mon_thi_lai"
                .HeaderText = "Thi lại"
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With

            grdDanhSachSinhVien.Columns.Add(col_So_mon_thi_lai)
            Dim col_TBCHT As New DataGridViewTextBoxColumn
            With col_TBCHT
                .Name = "TBCHT"
                .DataPropertyName = "TBCHT"
                .HeaderText = "TBCHT"
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(col_TBCHT)
            ' Read-only, so Diem_cong holds only what the load supplies. The Hoc_tap branch of
            ' Save reads it to decide on inserts and to take its value.
            Dim col_Diem_cong As New DataGridViewTextBoxColumn
            With col_Diem_cong
                .Name = "Diem_cong"
                .DataPropertyName = "Diem_cong"
                .HeaderText = "Điểm cộng"
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(col_Diem_cong)
            Dim colDiem As New DataGridViewTextBoxColumn
            With colDiem
                .Name = "Diem"
                .DataPropertyName = "Diem"
                .HeaderText = "Điểm RL"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""

            End With
            grdDanhSachSinhVien.Columns.Add(colDiem)

            Dim colGhi_chu As New DataGridViewTextBoxColumn
            With colGhi_chu
                .Name = "Ghi_chu"
                .DataPropertyName = "Ghi_chu"
                .HeaderText = "Ghi chú"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            grdDanhSachSinhVien.Columns.Add(colGhi_chu)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' With a criterion chosen, the marks come through Row_filter, which also refreshes the
    ''' criterion-driven fields. With none chosen, the unfiltered BLL load's DefaultView is used. In
    ''' both cases it sorts the same way as the combo handler.
    ''' </summary>
    Private Function Load_DiemRL() As DataView
        Try
            Dim viewz As New DataView
            If cmbID_loai_rl.Text.Trim <> "" Then
                viewz = Row_filter()
            Else
                viewz = cls.Load_DiemRenLuyen().DefaultView
            End If

            Select Case cmbOrder.SelectedIndex
                Case 0
                    viewz.Sort = "Ma_sv"
                Case 1
                    viewz.Sort = "Hoten_order"
            End Select
            Return viewz
        Catch ex As Exception
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' Binds freshly loaded marks and redraws the lock state. Save uses it, and any error is shown
    ''' in full text.
    ''' </summary>
    Private Sub Load_DiemRenLuyen()
        Try

            Dim viewz As DataView = Load_DiemRL()
            grdDanhSachSinhVien.DataSource = viewz
            Dim Lock As Boolean = False
            KhoaDuLieu(Lock)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.ToString, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the term and year lists. For the unit named in the check below, the criterion combo
    ''' lists subjects with a fixed limit of 10; other units get the svLoaiRenLuyen list.
    ''' </summary>
    Private Sub Fill_combo()
        mdlCommon.Add_Hocky(cmbHoc_ky)
        mdlCommon.Add_Namhoc(cmbNam_hoc)
        Dim clsdanhmuc As New GarviLin.BLL.Business.DanhMuc_BLL
        Dim dtview0 As New DataView
        ' The ZENNONIX unit enters marks by subject with a fixed maximum of 10. Other units pick a
        ' conduct criterion from svLoaiRenLuyen.
        If gDon_vi_su_dung = "ZENNONIX" Then
            lblTieu_chi.Text = "Môn học: "
            Diem_toi_da = 10
            ' The Integer 10 is turned into the text "10" for the label.
            lblDiem.Text = 10
            Add_MonHoc()
        Else
            dtview0 = clsdanhmuc.DanhMuc_Load("svLoaiRenLuyen", "ID_loai_rl", "Ten_Loai").DefaultView
            mdlCommon.FillCombo(cmbID_loai_rl, dtview0)

        End If
    End Sub
    ''' <summary>
    ''' Lists the subjects of the training programs behind the tree's chosen classes, filtered by
    ''' the user's ID_Bomon. Load calls it through Fill_combo before the tree is loaded, and
    ''' trvLop_Select calls it again on each valid selection.
    ''' </summary>
    Private Sub Add_MonHoc()
        Try
            ' This local cls hides the form field, so the form's DiemRenLuyen_BLL is not replaced
            ' here.
            Dim cls As New GarviLin.BLL.Business.ChuongTrinhDaoTao_BLL
            cls = New GarviLin.BLL.Business.ChuongTrinhDaoTao_BLL

            Dim dtMonHoc As DataTable = cls.Load_MonHocTrongCTDT(trvLop.ID_dt_list, gobjUser.ID_Bomon, 0)
            mdlCommon.FillCombo(cmbID_loai_rl, dtMonHoc)

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Checks term, year and criterion. Every missing one gets an error icon, focus goes to the
    ''' first missing one, and the result is True only when none is missing.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim ctrFocus As Control = Nothing
        If Not ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()
        If cmbHoc_ky.SelectedValue < 0 Then
            mdlCommon.SetErrPro(cmbHoc_ky, ErrorProvider1, "Bạn hãy chọn học kỳ !", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = cmbHoc_ky
        End If
        If cmbNam_hoc.SelectedValue < 0 Then
            mdlCommon.SetErrPro(cmbNam_hoc, ErrorProvider1, "Bạn hãy chọn năm học !", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = cmbNam_hoc
        End If
        If cmbID_loai_rl.Text.Trim = "" Then
            mdlCommon.SetErrPro(cmbID_loai_rl, ErrorProvider1, "Bạn hãy chọn tiêu chí đánh giá !", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = cmbID_loai_rl
        End If
        If ctrFocus Is Nothing Then
            Return True
        Else
            Beep()
            mdlMsg.Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ' The False result is returned through the function name. On success the Return above
            ' is taken instead.
            CheckInputData = False
            ctrFocus.Focus()
        End If

    End Function

    Private Sub grdDanhSachSinhVien_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDanhSachSinhVien.CellEndEdit
        Try
            ' Checks only the mark column. A non-numeric value is reset to 0 and leaves Fail as it
            ' was.
            If e.ColumnIndex = grdDanhSachSinhVien.Columns("Diem").Index Then
                If Not IsDBNull(grdDanhSachSinhVien.Rows(grdDanhSachSinhVien.CurrentRow.Index).Cells("Diem").Value) And _
                     Not IsNumeric(grdDanhSachSinhVien.Rows(grdDanhSachSinhVien.CurrentRow.Index).Cells("Diem").Value) Then
                    mdlMsg.Thongbao("Bạn phải nhập điểm rèn luyện là chữ số !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    grdDanhSachSinhVien.Rows(grdDanhSachSinhVien.CurrentRow.Index).Cells("Diem").Value = 0
                    Exit Sub
                ElseIf Not IsDBNull(grdDanhSachSinhVien.Rows(grdDanhSachSinhVien.CurrentRow.Index).Cells("Diem").Value) AndAlso
                CInt(grdDanhSachSinhVien.Rows(grdDanhSachSinhVien.CurrentRow.Index).Cells("Diem").Value) > Diem_toi_da Then
                    mdlMsg.Thongbao("Bạn phải nhập điểm rèn luyện nhỏ hơn " & Diem_toi_da & " !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    grdDanhSachSinhVien.Rows(grdDanhSachSinhVien.CurrentRow.Index).Cells("Diem").Value = 0
                    Exit Sub

                End If

            End If
            ' Reached after any accepted edit or an edit in another column. It clears a pending
            ' mistake so Save and KhoaDuLieu can run again.
            Fail = True
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    Private Sub grdDanhSachSinhVien_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles grdDanhSachSinhVien.ControlRemoved
        ' Mono's grid raises no CellEndEdit when Esc cancels an edit, it only takes the edit box away: as on .NET, the mark left (0 after a mistyped one) is no mistake.
        Fail = True
    End Sub
    ''' <summary>
    ''' Loads the marks for the chosen term, year and criterion and refreshes Diem_tru, Hoc_tap,
    ''' Diem_toi_da and the limit label. Callers rely on these fields being current once it returns.
    ''' </summary>
    Private Function Row_filter() As DataView
        Try
            Dim viewz As DataView
            Dim table As DataTable
            ' With no criterion chosen, ID_loai stays -1 and is used as is in the queries below.
            Dim ID_loai As Integer = -1
            If Not cmbID_loai_rl.Text.Trim = "" Then
                ID_loai = cmbID_loai_rl.SelectedValue
            End If
            Dim clsdm As New GarviLin.BLL.Business.DanhMuc_BLL
            Dim dt_loai As DataView = clsdm.DanhMuc_Load("SELECT Diem_tru,hoc_Tap from svLoaiRenLuyen WHERE ID_loai_RL =" & ID_loai.ToString).DefaultView
            ' When no criterion row matches, Diem_tru and Hoc_tap keep their previous values. An
            ' empty column value counts as 0, which is False.
            If dt_loai.Count > 0 Then
                Diem_tru = IIf(dt_loai(0)("Diem_tru").ToString = "", 0, dt_loai(0)("Diem_tru"))
                Hoc_tap = IIf(dt_loai(0)("Hoc_tap").ToString = "", 0, dt_loai(0)("Hoc_tap"))
            End If

            ' The full load gives a base table, and its DefaultView goes to the overload that
            ' narrows it by term, year, criterion and ID_cap_rl.
            table = cls.Load_DiemRenLuyen()
            viewz = table.DefaultView
            viewz = cls.Load_DiemRenLuyen(viewz, cmbHoc_ky.SelectedValue, cmbNam_hoc.Text, ID_loai, ID_cap_rl)
            ' For the ZENNONIX unit, Diem_toi_da stays at the fixed 10 set in Fill_combo. For
            ' other units it is the maximum stored for the chosen criterion.
            If Not gDon_vi_su_dung = "ZENNONIX" Then Diem_toi_da = cls.Load_DiemLoaiRenLuyen(ID_loai)
            lblDiem.Text = Diem_toi_da
            ' The grid is enabled only here, so it stays locked until a criterion-driven load has
            ' happened.
            grdDanhSachSinhVien.Enabled = True
            If Hoc_tap Then
                ' For Hoc_tap criteria the view is rebuilt on a copy that carries the extra
                ' columns FormatDataView_HT binds to.
                viewz = Load_diem_ht(viewz.Table).DefaultView

            End If

            Return viewz
        Catch ex As Exception
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' Returns a copy of the marks table with So_mon_thi_lai, TBCHT and Diem_cong added where
    ''' missing. As it goes, it also sets dsID_dt and reloads mdtDanhSachSinhVien for the chosen
    ''' classes.
    ''' </summary>
    Private Function Load_diem_ht(ByVal dtRen_luyen As DataTable) As DataTable
        Try


            ' Working on a copy leaves the table behind the original view unchanged.
            Dim data As DataTable = dtRen_luyen.Copy
            ' Columns added only by name are String columns, and each existing row starts with
            ' DBNull in them.
            If Not data.Columns.Contains("So_mon_thi_lai") Then data.Columns.Add("So_mon_thi_lai")
            If Not data.Columns.Contains("TBCHT") Then data.Columns.Add("TBCHT")
            If Not data.Columns.Contains("Diem_cong") Then data.Columns.Add("Diem_cong")
            Dim ID_dv As String = gobjUser.ID_dv
            Dim Hoc_ky As Integer = cmbHoc_ky.SelectedValue
            Dim Nam_hoc As String = cmbNam_hoc.Text
            Dim ID_he As Integer = trvLop.ID_he
            dsID_dt = trvLop.ID_dt_list
            Dim sv_cls As New GarviLin.BLL.Business.DanhSachSinhVien_BLL(mID_lops, False)
            mdtDanhSachSinhVien = sv_cls.Danh_sach_sinh_vien()
            Return data

        Catch ex As Exception
            Throw ex
        End Try

    End Function
End Class
