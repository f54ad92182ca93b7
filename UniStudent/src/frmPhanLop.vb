' Filters student records, lets the user move picked students into a second "chosen" grid and
' assigns them in turn to the classes ticked in a class grid, saving each assignment through
' DanhSach_BLL. Rows travel between grid pairs: grdViewDanhSach and grdViewDanhSachChon hold
' students, while grdHoSo and grdHoSoSx hold sort fields whose order feeds the assignment. The
' four combos cmbHe, cmbKhoa, cmbKhoaHoc and cmbCN build one row filter over the shared class view
' dvDSLop. Loader keeps combo handlers idle until Load ends. strFill carries search conditions
' from one search to the next. mLock marks a list loaded from existing classes, which cmdDelete
' then refuses to delete from.
Imports GarviLin.Catalogue.Mdl
Imports GarviLin.UniLibrary.Classes.mdlFramework

Public Class frmPhanLop

    ''' <summary>
    ''' Stays False while Load fills the combos, so every SelectedIndexChanged handler that checks
    ''' it exits early. It becomes True only as the last step of Load.
    ''' </summary>
    Private Loader As Boolean = False                     'nhận biết load xong form
    Dim dv As DataView                                    'Dùng chung to Chon all&unall
    ''' <summary>
    ''' Set once in Load. The four class-filter handlers change only its RowFilter, and cmdProcess
    ''' and cmdSeach1 read its ticks through it. Loops over this view therefore see only the rows
    ''' the current filter leaves visible.
    ''' </summary>
    Dim dvDSLop As DataView                               'Nguồn cho danh sách lớp vào cmb
    ''' <summary>
    ''' Starts as "1=1" so every " And ..." clause appended in cmdSearch joins onto a valid
    ''' expression. It grows on every search, whether or not chkOld is ticked, and is reset only
    ''' when chkOld is cleared.
    ''' </summary>
    Dim strFill As String = "1=1"                         'Chuỗi tìm khi bỏ chọn Cũ
    ''' <summary>
    ''' Set True by cmdSeach1, which lists students already placed in classes, and back to False by
    ''' cmdSearch. cmdDelete refuses to run while it is True.
    ''' </summary>
    Dim mLock As Boolean = False                          'Lock dữ liệu vào vùng control trong from

    Private Sub frmPhanLop_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The Delete key is handed to HandleCombo_Delkey together with the whole form.
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub
    Private Sub frmPhanLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 degrees runs the gradient vertically, from gBgColor1 at the top edge to
        ' gBgColor2 at the bottom.
        Dim linear As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(linear, 0, 0, Me.Width, Me.Height)
        ' The brush holds a GDI+ resource, so it is released after each paint instead of waiting
        ' for finalisation.
        linear.Dispose()
    End Sub

    Private Sub frmPhanLop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Fill data vào các control
        Call Fill_Combo()
        'Set format DataGrid
        Call mdlCommon.SetUpDataGridView(Me.grdDsLopChon)
        Call mdlCommon.SetUpDataGridView(Me.grdHoSo)
        Call mdlCommon.SetUpDataGridView(Me.grdHoSoSx)
        Call mdlCommon.SetUpDataGridView(Me.grdViewDanhSach)
        Call mdlCommon.SetUpDataGridView(Me.grdViewDanhSachChon)
        ' The four tick-box columns get ChonCell as their cell template after the grids are
        ' formatted. Cells created from then on use that type.
        DataGridViewCheckBoxColumn2.CellTemplate = New ChonCell
        DataGridViewCheckBoxColumn3.CellTemplate = New ChonCell
        DataGridViewCheckBoxColumn1.CellTemplate = New ChonCell
        DataGridViewCheckBoxColumn4.CellTemplate = New ChonCell

        Dim objPhanLop As New GarviLin.BLL.Business.PhanLop_BLL
        'Fill vào tìm kiếm
        If gLang_tran Then          'Tiếng anh
            Call mdlCommon.FillCombo(cmbF1, objPhanLop.TableHoSoTimKiemEn)
            ' grdHoSo lists the fields a student list can be ordered by. Rows moved from it into
            ' grdHoSoSx by btnAdd give the sort order that cmdProcess uses.
            grdHoSo.DataSource = objPhanLop.TableHoSoSapXepEn().DefaultView
        Else                        'Tiếng việt
            Call mdlCommon.FillCombo(cmbF1, objPhanLop.TableHoSoTimKiem)
            grdHoSo.DataSource = objPhanLop.TableHoSoSapXep().DefaultView
        End If

        'Fill vào DS lop
        Dim objPL As New GarviLin.BLL.Business.Lop_BLL(gobjUser.dsID_lop_sql)
        ' Every class filter and the cleanup in cmdProcess act on this view, so it must not be
        ' replaced elsewhere, or the grid and the filters would point at different views.
        dvDSLop = objPL.Danh_sach_lop_dang_hoc.DefaultView
        grdDsLopChon.DataSource = dvDSLop

        'Set quyen truy cap
        Call SetQuyenTruyCap(cmdProcess, cmdAdd, Nothing, cmdDelete)

        ' Set last, so the combo handlers run only once all grids and combos are bound.
        Loader = True
    End Sub

    ''' <summary>
    ''' Validates the input, asks PhanLop_BLL for students matching one field, operator and value,
    ''' and binds the result to grdViewDanhSach. When chkOld is ticked, the accumulated strFill
    ''' conditions also filter the new result.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            'Tìm kiếm dữ liệu hồ sơ theo nhiều điều kiện
            If CheckInputData() = False Then Exit Sub
            mLock = False 'Mở khóa danh sách

            'Xu ly du lieu truyen ve
            Dim isDangKyHoc As Boolean = False
            Dim Field As String
            ' SelectedValue is Nothing when no search field is picked. Field is then an empty
            ' string.
            If cmbF1.SelectedValue Is Nothing Then
                Field = ""
            Else
                Field = cmbF1.SelectedValue
            End If
            Dim Values As Object
            ' Gender and Dang_ky_hoc are picked from drop-down lists that cmbF1's handler fills,
            ' so their key is passed. Every other field passes the text typed into cmbValue.
            If cmbF1.SelectedValue = "ID_gioi_tinh" Then
                Values = cmbValue.SelectedValue
            ElseIf cmbF1.SelectedValue = "Dang_ky_hoc" Then
                Values = cmbValue.SelectedValue
                isDangKyHoc = True
            Else
                Values = cmbValue.Text
            End If

            Dim objPhanLop As GarviLin.BLL.Business.PhanLop_BLL
            objPhanLop = New GarviLin.BLL.Business.PhanLop_BLL(Field, cmbOpera.Text, Values, gobjUser.UserID, isDangKyHoc)

            Dim dv As New DataView
            dv = objPhanLop.DanhSachSinhVienLoc()

            ' Example: Field Ho_ten, operator like, value An turns strFill "1=1" into "1=1 And
            ' Ho_ten like '%An%'".
            If cmbOpera.Text = "like" Then
                If Values = "" Then Values = "1=1"
                If cmbValue.DropDownStyle = ComboBoxStyle.DropDownList Then strFill += " And " & Field & " " & cmbOpera.Text & " '%" & Values & "%'" Else strFill += " And " & Field & " " & cmbOpera.Text & " '%" & Values & "%'"
            ElseIf cmbOpera.Text <> "" Then
                If Values = "" Then Values = "1=1"
                If cmbValue.DropDownStyle = ComboBoxStyle.DropDownList Then strFill += " And " & Field & cmbOpera.Text & Values Else strFill += " And " & Field & cmbOpera.Text & " '" & Values & "'"
            End If
            ' Because strFill already holds this search's condition plus every earlier one since
            ' chkOld was last cleared, ticking chkOld narrows the new result by all of them.
            If chkOld.Checked = True Then dv.RowFilter = strFill
            ' Deleting must be allowed here because btnAdd1 deletes moved rows from this view's
            ' table.
            dv.AllowDelete = True
            dv.AllowNew = True
            dv.AllowEdit = True
            grdViewDanhSach.DataSource = dv

            ' The count shown is taken after any strFill filter has been applied.
            Me.lblSo_sv.Text = dv.Count
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Orders the chosen students by the grdHoSoSx fields, deals them out across the ticked
    ''' classes, inserts one DanhSach record per student, then empties the chosen list, unticks the
    ''' classes and writes a log entry.
    ''' </summary>
    Private Sub cmdProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProcess.Click
        Try
            'Phân sinh viên vào danh sách của lớp được chọn
            If grdViewDanhSachChon.DataSource Is Nothing Then Exit Sub
            cmbValue.Focus()

            Dim dvLop As DataView = CType(grdDsLopChon.DataSource, DataView)
            ' Under Mono the current row stays in an open row edit, whose tick the copy below leaves out.
            BindingContext(dvLop).EndCurrentEdit()
            Dim intChonLop As Byte = 0
            ' This pass looks only at the rows visible through the class grid's current filter.
            For i As Integer = 0 To dvLop.Count - 1
                If dvLop.Item(i)("Chon") Then
                    intChonLop = 1
                    Exit For
                End If
            Next
            If intChonLop = 0 Then
                Call mdlMsg.Thongbao("Bạn phải chọn ít nhất một lớp trên danh sách để phân !", _
                    MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            'Lấy dữ liệu sắp xếp

            Dim i2 As Integer
            Dim Chon As String = ""
            Dim dvSapXep As New DataView
            dvSapXep = CType(grdHoSoSx.DataSource, DataView)
            If Not dvSapXep Is Nothing Then
                For i2 = 0 To dvSapXep.Count - 1
                    If Chon.Trim <> "" Then
                        Chon &= "," & dvSapXep(i2)("FieldID")
                    Else
                        Chon = dvSapXep(i2)("FieldID")
                    End If
                Next
            End If

            Dim dt As New DataTable
            ' The assignment works on a copy of the chosen table. The grid is rebound to the
            ' result at the end.
            dt = CType(grdViewDanhSachChon.DataSource.Table.copy, DataTable)
            If dt.Rows.Count < 0 Then Exit Sub

            Dim objPhanLop As New GarviLin.BLL.Business.PhanLop_BLL
            Dim dv As New DataView
            dv = objPhanLop.DanhSachSV_SapXep(dt.DefaultView, Chon)

            ' Copies the whole class table, so this filter covers every row, including ones the
            ' class combos hide. The earlier check covered visible rows only.
            Dim dtLop As DataTable = CType(grdDsLopChon.DataSource.Table.copy, DataTable)
            Dim dvLop2 As DataView = dtLop.DefaultView
            dvLop2.RowFilter = "chon=true"

            If dvLop2.Count = 0 Then
                Call mdlMsg.Thongbao("Bạn phải chọn lớp trên danh sách lớp !", _
                      MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' Round-robin dealing: each pass of the outer loop hands consecutive students to the
            ' ticked classes in order, then skips i ahead by the class count. With 5 students and
            ' classes A and B, rows 0, 2 and 4 get A and rows 1 and 3 get B. At i=4, the index for
            ' B would be 5, so the inner loop exits.
            For i As Integer = 0 To dv.Count - 1
                For i1 As Integer = 0 To dvLop2.Count - 1
                    If dvLop2(i1).Item("Chon") = True Then
                        If i + i1 > dv.Count - 1 Then Exit For
                        ' A null class ID is stored as 0 and a null class name as an empty string.
                        dv(i + i1).Item("ID_LOP") = IIf(IsDBNull(dvLop2(i1)("ID_LOP")), 0, dvLop2(i1)("ID_LOP"))
                        dv(i + i1).Item("Ten_lop") = IIf(IsDBNull(dvLop2(i1)("Ten_lop")), "", dvLop2(i1)("Ten_lop"))
                    End If
                Next
                ' With one ticked class no skip is needed, and every student gets that class.
                If dvLop2.Count > 1 Then i = i + dvLop2.Count - 1
            Next
            grdViewDanhSachChon.DataSource = dv                     'Day du lieu vao danh sach da chon

            ' One entity object is refilled and reused for every insert. If an insert throws, rows
            ' already inserted stay saved, and the Catch reports the error before the list is
            ' emptied.
            Dim oDanhSach As New GarviLin.Entity.Entity.DanhSach     'Ghi danh sach xuong du lieu
            Dim oDanhSachBLL As New GarviLin.BLL.Business.DanhSach_BLL
            Dim strLog As String = "Phân lớp cho sinh viên bao gồm các lớp sau: "
            For i As Integer = dv.Count - 1 To 0 Step -1
                oDanhSach.ID_sv = dv(i)("ID_sv")
                oDanhSach.ID_lop = IIf(IsDBNull(dv(i)("ID_LOP")), 0, dv(i)("ID_LOP"))
                oDanhSach.Active = True
                oDanhSachBLL.Insert_DanhSach(oDanhSach)
            Next
            ' After saving, the temporary chosen list is emptied so the same students cannot be
            ' saved twice from the screen.
            ' Mono's grid keeps its current cell on the cleared rows, and the next Phân lớp fails on it.
            grdViewDanhSachChon.CurrentCell = Nothing
            ' Empties the table behind dv, so the same students cannot be inserted again by a
            ' second click.
            dv.Table.Clear()                                        'Xoa ds tam
            grdViewDanhSachChon.DataSource = dv                     'Day du lieu vao danh sach da chon
            lblSo_sv_chon.Text = 0

            ' Unticks the classes visible through dvDSLop and adds each to the log text, for
            ' example "10A1 ID_lop=5; ".
            For i As Integer = 0 To dvDSLop.Count - 1
                If dvDSLop.Item(i)("Chon") Then
                    dvDSLop.Item(i)("Chon") = False
                    strLog &= dvDSLop.Item(i)("Ten_lop").ToString & " ID_lop=" & dvDSLop.Item(i)("ID_lop").ToString & "; "
                End If
            Next
            grdDsLopChon.DataSource = dvDSLop
            ' The whole run is logged once, as a Them event.
            Call mdlCommon.SaveLog(LoaiSuKien.Them, strLog)
            Call mdlMsg.Thongbao("Đã cập nhật thành công danh sách sinh viên !", _
                   MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Deletes every ticked student in grdViewDanhSach, both through HoSo_BLL and from the grid,
    ''' and logs the IDs removed. Only the ADMIN user may do this, and only on a list that came from
    ''' cmdSearch.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try

            'Xoa danh sach sinh vien tren DS ao
            If mLock = True Then
                Call mdlMsg.Thongbao("Danh sách đã phân lớp bạn không thể xóa danh sách khỏi phần mềm !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The user name is upper-cased first, so any letter case of admin passes.
            If gobjUser.UserName.ToUpper <> "ADMIN" Then
                Call mdlMsg.Thongbao("Chỉ có admin mới có quyền xóa danh sách này khỏi phần mềm !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            ' The box ticked last is still in the grid's editor when the toolbar button is clicked: its edit ends first.
            grdViewDanhSach.EndEdit()
            Dim dv As New DataView
            dv = grdViewDanhSach.DataSource
            Dim Hoso As New GarviLin.BLL.Business.HoSo_BLL
            If dv.Count < 0 Then Exit Sub
            ' The loop walks from the last view row to the first. Deleting a row drops it from the
            ' view and shifts the rows after it, so going backwards keeps the indices not yet
            ' visited valid.
            Dim I As Integer = dv.Count - 1
            Dim strlog As String = "Xóa sinh viên gồm những sinh viên sau: "
            Do While I >= 0
                If dv.Item(I)("Chon") Then
                    ' The record is removed from storage before the local row is marked deleted.
                    ' If Delete_HoSo throws, that row stays listed and the loop stops.
                    Call Hoso.Delete_HoSo(dv.Item(I)("ID_sv"))
                    strlog &= dv.Item(I)("ID_sv").ToString & "; "
                    dv.Item(I).Delete()
                End If
                I -= 1
            Loop
            grdViewDanhSach.DataSource = dv
            ' The log lists every deleted ID_sv, for example "...: 12; 15; ".
            Call mdlCommon.SaveLog(LoaiSuKien.Xoa, strlog)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim frmPL As New frmLop
        frmPL.ShowDialog()

    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        'Dong form hien tai
        Me.Close()
    End Sub

    'Thuc hien chon tat ca
    Private Sub optAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll1.CheckedChanged
        Try
            Dim dv As New DataView
            dv = grdViewDanhSach.DataSource
            ' With nothing bound, dv is Nothing and dv.Count raises. The Catch turns that into a
            ' message.
            If dv.Count <= 0 Then Exit Sub
            ' Mono's grid keeps an edit open on the current row; once Chọn >> takes that row away, the next search fails.
            grdViewDanhSach.EndEdit()
            For i As Integer = 0 To dv.Count - 1
                dv.Item(i).Item("Chon") = optAll1.Checked
            Next
            grdViewDanhSach.DataSource = dv
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Same as optAll1, but for the chosen list in grdViewDanhSachChon.
    ''' </summary>
    Private Sub optAll2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll2.CheckedChanged
        Try
            Dim dv As New DataView
            dv = grdViewDanhSachChon.DataSource
            If dv.Count <= 0 Then Exit Sub
            ' Mono's grid would write the tick its current cell held when its edit began back over the new one.
            grdViewDanhSachChon.EndEdit()
            For i As Integer = 0 To dv.Count - 1
                dv.Item(i).Item("Chon") = optAll2.Checked
            Next
            grdViewDanhSachChon.DataSource = dv
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' Moves every ticked student from the search list into the chosen list. The chosen list's
    ''' table is built on first use as an empty clone with the same columns.
    ''' </summary>
    Private Sub btnAdd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd1.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim dv As New DataView
            dv = grdViewDanhSach.DataSource
            If dv.Count <= 0 Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            Dim dv1 As New DataView

            dv1.AllowNew = True
            dv1.AllowDelete = True
            dv1 = grdViewDanhSachChon.DataSource
            If dv1 Is Nothing Then
                ' Cloning gives the chosen table the same columns as the search result, so
                ' ItemArray copies line up column for column.
                Dim dt As DataTable = dv.Table.Clone
                dv1 = dt.DefaultView
            End If

            ' Walks Table.Rows backwards and skips rows already marked Deleted, because reading a
            ' field of a deleted row throws.
            For i As Integer = dv.Table.Rows.Count - 1 To 0 Step -1
                If dv.Table.Rows(i).RowState <> DataRowState.Deleted AndAlso dv.Table.Rows(i).Item("Chon") = 1 Then
                    Dim Dr As DataRow
                    Dr = dv1.Table.NewRow
                    ' The values are copied into a new row of the other table. A DataRow cannot
                    ' belong to two tables.
                    Dr.ItemArray = dv.Table.Rows(i).ItemArray
                    dv1.Table.Rows.Add(Dr)
                    ' Under Mono a cursor on a row taken out stays behind in the grid (as on 244), and a row going from
                    ' above the cursor puts it on a tick box left, editing a wrong tick: that edit is dropped, the cursor let go.
                    grdViewDanhSach.CancelEdit() : grdViewDanhSach.CurrentCell = Nothing
                    dv.Table.Rows(i).Delete()
                End If
            Next
            ' AcceptChanges turns added rows into Unchanged rows and physically removes the
            ' Deleted ones. Both tables then hold only live rows, which the index loops in the
            ' other move handlers rely on.
            dv1.Table.AcceptChanges()
            dv.Table.AcceptChanges()
            grdViewDanhSachChon.DataSource = dv1
            Me.Cursor = Cursors.Default
            ' Both counters are refreshed from the views after the move.
            Me.lblSo_sv.Text = dv.Count
            Me.lblSo_sv_chon.Text = dv1.Count
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True when ID_sv is present in the table behind dv, or when dv is Nothing. If the
    ''' lookup throws, the message is shown and the function falls through to Boolean's default,
    ''' False.
    ''' </summary>
    Public Function Check_SV(ByVal dv As DataView, ByVal ID_sv As Long) As Boolean 'Kiểm tra xem có sv ko
        Dim vitri As Integer = -1
        Try
            If dv Is Nothing Then
                Return True
            End If

            ' Đầu tiên phải sắp xếp dữ liệu theo cột cần tìm trước
            dv.Table.DefaultView.Sort = "ID_SV"

            ' Thực hiện tìm kiếm trên cột đó
            vitri = dv.Table.DefaultView.Find(ID_sv)

            ' Find returns the row index in the sorted view, or -1 when no row matches.
            If vitri >= 0 Then                          'Nếu tìm thấy rồi
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function

    ''' <summary>
    ''' Moves ticked rows out of the chosen list. A student already in the search list is simply
    ''' dropped from the chosen list. Otherwise the row goes back with its tick and class cleared.
    ''' If the search grid is unbound, Check_SV returns True and the rows are only dropped.
    ''' </summary>
    Private Sub btnReMove1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReMove1.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim dv As DataView = grdViewDanhSach.DataSource    'Tiep nhan danh sach
            Dim dv1 As DataView = grdViewDanhSachChon.DataSource   'Tiep nhan danh sach da chon
            Dim i As Integer = dv1.Table.Rows.Count - 1
            Dim Dr As DataRow
            Do While i >= 0
                If Not dv1.Table.Rows(i).RowState = DataRowState.Deleted Then       'Ko duoc xoa roi
                    If dv1.Table.Rows(i).Item("Chon") = 1 Then                      'Va duoc chon
                        grdViewDanhSachChon.CancelEdit() : grdViewDanhSachChon.CurrentCell = Nothing
                        If Check_SV(dv, dv1.Table.Rows(i).Item("ID_SV")) Then       'Ma co sinh vien tron dsp thi xoa
                            dv1.Table.Rows(i).Delete()
                        Else                                                       'Neu chưa có thì chuyển sinh viên qua DSP cũ
                            ' Clears the class assigned earlier, so a student returned to the
                            ' search list carries no stale ID_lop or Ten_lop. Both columns must
                            ' accept DBNull.
                            dv1.Table.Rows(i).Item("Chon") = 0
                            dv1.Table.Rows(i).Item("ID_lop") = System.DBNull.Value
                            dv1.Table.Rows(i).Item("Ten_lop") = System.DBNull.Value
                            Dr = dv.Table.NewRow
                            Dr.ItemArray = dv1.Table.Rows(i).ItemArray
                            dv.Table.Rows.Add(Dr)
                            dv1.Table.Rows(i).Delete()
                        End If
                    End If
                End If
                i -= 1
            Loop
            ' Commits both tables so the deleted rows are gone and the counts below match what the
            ' grids show.
            dv1.Table.AcceptChanges()
            dv.Table.AcceptChanges()
            Me.Cursor = Cursors.Default
            Me.lblSo_sv.Text = dv.Count
            Me.lblSo_sv_chon.Text = dv1.Count
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Moves ticked sort fields from grdHoSo into grdHoSoSx, appending them in their current order.
    ''' The first pass copies and the second pass deletes.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            Dim dv As New DataView
            dv = grdHoSo.DataSource
            If dv.Count <= 0 Then Exit Sub
            Dim dv1 As New DataView
            dv1.AllowNew = True
            dv1.AllowDelete = True
            dv1 = grdHoSoSx.DataSource
            If dv1 Is Nothing Then
                Dim dt As DataTable = dv.Table.Clone
                dv1 = dt.DefaultView
            End If

            Dim Dr As DataRow
            For i As Integer = 0 To dv.Table.Rows.Count - 1
                If dv.Table.Rows(i).Item("Chon") = 1 Then
                    Dr = dv1.Table.NewRow
                    Dr.ItemArray = dv.Table.Rows(i).ItemArray
                    ' Moved rows arrive unticked, so a second click does not move them back.
                    Dr.Item("Chon") = 0
                    dv1.Table.Rows.Add(Dr)
                End If
            Next

            ' The bound comes from the view while the index goes into Table.Rows. This relies on
            ' AcceptChanges after every move keeping the two aligned.
            For i As Integer = dv.Count - 1 To 0 Step -1
                If dv.Table.Rows(i).Item("Chon") = 1 Then
                    grdHoSo.CancelEdit() : grdHoSo.CurrentCell = Nothing
                    dv.Table.Rows(i).Delete()
                End If
            Next
            dv1.Table.AcceptChanges()
            dv.Table.AcceptChanges()
            grdHoSoSx.DataSource = dv1
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of btnAdd: moves ticked rows of grdHoSoSx back to grdHoSo, unticked, then removes
    ''' them from the sort list.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Try
            Dim i As Integer
            Dim dv As New DataView
            dv = grdHoSoSx.DataSource
            If dv.Count <= 0 Then Exit Sub
            Dim dv1 As New DataView
            dv1.AllowNew = True
            dv1.AllowDelete = True
            dv1 = grdHoSo.DataSource
            If dv1 Is Nothing Then
                Dim dt As DataTable = dv.Table.Clone
                dv1 = dt.DefaultView
            End If

            i = 0
            Dim Dr As DataRow
            For I1 As Integer = 0 To dv.Table.Rows.Count - 1
                If dv.Table.Rows(I1).Item("Chon") = 1 Then
                    Dr = dv1.Table.NewRow
                    Dr.ItemArray = dv.Table.Rows(I1).ItemArray
                    Dr.Item("Chon") = 0
                    dv1.Table.Rows.Add(Dr)
                    i = i + 1
                End If
            Next

            For I1 As Integer = dv.Count - 1 To 0 Step -1
                If dv.Table.Rows(I1).Item("Chon") = 1 Then grdHoSoSx.CancelEdit() : grdHoSoSx.CurrentCell = Nothing : dv.Table.Rows(I1).Delete()
            Next
            dv1.Table.AcceptChanges()
            dv.Table.AcceptChanges()
            grdHoSo.DataSource = dv1
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Chooses which operators cmbOpera offers for the picked field, and whether cmbValue is a
    ''' free-text box or a drop-down list. cmdSearch reads that DropDownStyle to decide whether the
    ''' value is quoted in strFill.
    ''' </summary>
    Private Sub cmbF1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbF1.SelectedIndexChanged
        If Loader = False Then Exit Sub
        Try
            Dim dv As New DataView
            Dim objPhanLop As New GarviLin.BLL.Business.PhanLop_BLL
            If cmbF1.SelectedValue = "Ho_ten" Or cmbF1.SelectedValue = "He_nhap_hoc" Or _
                   cmbF1.SelectedValue = "Nganh_tuyen_sinh" Or cmbF1.SelectedValue = "Ten_huyen" Or _
                   cmbF1.SelectedValue = "Lop" Or cmbF1.SelectedValue = "SBD" Or _
                   cmbF1.SelectedValue = "Nganh_nhap_hoc" Or cmbF1.SelectedValue = "Chuyen_nganh_nhap_hoc" Or _
                   cmbF1.SelectedValue = "Ho_ten" Or cmbF1.SelectedValue = "He_nhap_hoc" Or _
                   cmbF1.SelectedValue = "Nganh_tuyen_sinh" Or cmbF1.SelectedValue = "Lop" Or _
                   cmbF1.SelectedValue = "SBD" Or cmbF1.SelectedValue = "Nganh_nhap_hoc" Or _
                   cmbF1.SelectedValue = "Chuyen_nganh_nhap_hoc" Or _
                   cmbF1.SelectedValue = "Chuyen_nganh_dang_ky" Or cmbF1.SelectedValue = "Don_vi" Then
                ' Text-like fields offer only operators with ID 1 or 7 and take typed text.
                dv = objPhanLop.TableOperator
                dv.RowFilter = "ID=1 or ID=7"
                cmbValue.DropDownStyle = ComboBoxStyle.Simple
            ElseIf cmbF1.SelectedValue = "Dang_ky_hoc" Then
                ' Dang_ky_hoc and gender offer only operator 1 and a fixed list of choices from
                ' PhanLop_BLL.
                dv = objPhanLop.TableOperator
                dv.RowFilter = "ID=1"
                Call mdlCommon.FillCombo(cmbValue, objPhanLop.TableNhapHoc)
                cmbValue.DropDownStyle = ComboBoxStyle.DropDownList
            ElseIf cmbF1.SelectedValue = "ID_gioi_tinh" Then
                dv = objPhanLop.TableOperator
                dv.RowFilter = "ID=1"
                Call mdlCommon.FillCombo(cmbValue, objPhanLop.TableGioiTinh)
                cmbValue.DropDownStyle = ComboBoxStyle.DropDownList
            Else
                ' Every other field offers all operators except IDs 7 and 2.
                dv = objPhanLop.TableOperator
                dv.RowFilter = "ID<>7 And ID<>2"
                cmbValue.DropDownStyle = ComboBoxStyle.Simple
            End If
            Call mdlCommon.FillCombo(cmbOpera, dv)

        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Refills the faculty and course-year combos for the chosen training system, then filters the
    ''' class grid by all four class combos.
    ''' </summary>
    Private Sub cmbHe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHe.SelectedIndexChanged
        If Loader = False Then Exit Sub

        'Fill data vào combobox khoa và lớp
        Try
            Dim focused As Boolean = sender.Focused
            ' Mono's grid keeps its current cell and tick edit through a filter and empties itself once a filter
            ' leaves no row: the cell is let go first, here and in the three class filters below.
            grdDsLopChon.CurrentCell = Nothing

            Dim objDM As GarviLin.BLL.Business.DanhMuc_BLL               'Danh mục   

            Dim objPL As New GarviLin.BLL.Business.Lop_BLL(gobjUser.dsID_lop_sql)
            Dim dv1 As DataView
            Dim dv2 As DataView
            Dim strFilter As String = "1=1"
            'Fill vào khoa
            dv1 = objPL.Khoa.DefaultView
            ' A value of 0 or less lists the faculties of every system. A positive value asks
            ' Lop_BLL for that system's faculties only.
            If cmbHe.SelectedValue > 0 Then dv1 = objPL.Khoa(cmbHe.SelectedValue).DefaultView
            dv1.RowFilter = strFilter
            Call mdlCommon.FillCombo(cmbKhoa, dv1)

            'Load lop theo khoa_hoc, he dao tao, khoa
            strFilter = "1=1"
            objDM = New GarviLin.BLL.Business.DanhMuc_BLL
            ' The query selects Khoa_hoc twice, so the result has two columns holding the same
            ' value.
            dv2 = objDM.LoadDanhMuc("Select distinct Khoa_hoc,Khoa_hoc from svLop").DefaultView
            Call mdlCommon.FillCombo(cmbKhoaHoc, dv2)

            ' Each combo adds a clause only when its value is above 0. Example: system 2 and
            ' faculty 5 give "1=1 and ID_he=2 and ID_khoa=5".
            If cmbHe.SelectedValue > 0 Then strFilter += " and ID_he=" & cmbHe.SelectedValue
            If cmbKhoa.SelectedValue > 0 Then strFilter += " and ID_khoa=" & cmbKhoa.SelectedValue
            If cmbKhoaHoc.SelectedValue > 0 Then strFilter += " and Khoa_hoc=" & cmbKhoaHoc.SelectedValue

            If cmbCN.SelectedValue > 0 Then strFilter += " and ID_chuyen_nganh=" & cmbCN.SelectedValue

            dvDSLop.RowFilter = strFilter
            grdDsLopChon.DataSource = dvDSLop

            dv1.RowFilter = strFilter
            Call mdlCommon.FillCombo(cmbKhoa, dv1)

            dvDSLop.RowFilter = strFilter
            grdDsLopChon.DataSource = dvDSLop
            ' Mono's grid takes the focus when it is filtered: the combo picked from gets it back, here and below.
            If focused Then sender.Focus()

        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Clears every class tick in the whole table, visible or not, so ticks hidden by the new
    ''' filter cannot reach cmdProcess. Then it refills the specialisation combo and refilters the
    ''' class grid.
    ''' </summary>
    Private Sub cmbKhoa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbKhoa.SelectedIndexChanged
        If Loader = False Then Exit Sub
        Try
            Dim focused As Boolean = sender.Focused
            grdDsLopChon.CurrentCell = Nothing
            ' Iterates Table.Rows rather than the filtered view, so hidden rows are unticked too.
            For Each dr As DataRow In dvDSLop.Table.Rows
                dr.Item("Chon") = False
            Next

            Dim objPL As New GarviLin.BLL.Business.Lop_BLL(gobjUser.dsID_lop_sql)
            Dim strFilter As String = "1=1"
            If cmbHe.SelectedValue > 0 Then strFilter += " and ID_he=" & cmbHe.SelectedValue
            If cmbKhoa.SelectedValue > 0 Then strFilter += " and ID_khoa=" & cmbKhoa.SelectedValue
            If cmbKhoaHoc.SelectedValue > 0 Then strFilter += " and Khoa_hoc=" & cmbKhoaHoc.SelectedValue

            'Chuyên nghành đào tạo
            Dim dv As DataView
            ' The specialisation list is filtered by system, faculty and course year before the
            ' specialisation clause is added to the class filter.
            dv = objPL.Chuyen_nganh_dao_tao_phan_lop.DefaultView
            dv.RowFilter = strFilter
            Call mdlCommon.FillCombo(cmbCN, dv)

            If cmbKhoaHoc.SelectedValue > 0 Then strFilter += " and Khoa_hoc=" & cmbKhoaHoc.SelectedValue
            If cmbCN.SelectedValue > 0 Then strFilter += " and ID_chuyen_nganh=" & cmbCN.SelectedValue
            dvDSLop.RowFilter = strFilter
            grdDsLopChon.DataSource = dvDSLop
            If focused Then sender.Focus()

        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as cmbKhoa: untick all classes, refill the specialisation combo for the current
    ''' system, faculty and year, then refilter the class grid.
    ''' </summary>
    Private Sub cmbKhoaHoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbKhoaHoc.SelectedIndexChanged
        If Loader = False Then Exit Sub
        Try
            Dim focused As Boolean = sender.Focused
            grdDsLopChon.CurrentCell = Nothing
            For Each dr As DataRow In dvDSLop.Table.Rows
                dr.Item("Chon") = False
            Next
            Dim strFilter As String = "1=1"

            Dim objPL As New GarviLin.BLL.Business.Lop_BLL(gobjUser.dsID_lop_sql)
            If cmbHe.SelectedValue > 0 Then strFilter += " and ID_he=" & cmbHe.SelectedValue
            If cmbKhoa.SelectedValue > 0 Then strFilter += " and ID_khoa=" & cmbKhoa.SelectedValue
            If cmbKhoaHoc.SelectedValue > 0 Then strFilter += " and Khoa_hoc=" & cmbKhoaHoc.SelectedValue

            'Chuyên nghành đào tạo
            Dim dv As DataView
            dv = objPL.Chuyen_nganh_dao_tao_phan_lop.DefaultView
            dv.RowFilter = strFilter
            Call mdlCommon.FillCombo(cmbCN, dv)


            If cmbCN.SelectedValue > 0 Then strFilter += " and ID_chuyen_nganh=" & cmbCN.SelectedValue
            dvDSLop.RowFilter = strFilter
            grdDsLopChon.DataSource = dvDSLop
            If focused Then sender.Focus()

        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' A change of specialisation only unticks every class and refilters the class grid. No other
    ''' combo is refilled.
    ''' </summary>
    Private Sub cmbCN_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCN.SelectedIndexChanged
        If Loader = False Then Exit Sub
        Try
            Dim focused As Boolean = sender.Focused
            grdDsLopChon.CurrentCell = Nothing
            For Each dr As DataRow In dvDSLop.Table.Rows
                dr.Item("Chon") = False
            Next
            Dim strFilter As String = "1=1"


            If cmbHe.SelectedValue > 0 Then strFilter += " and ID_he=" & cmbHe.SelectedValue
            If cmbKhoa.SelectedValue > 0 Then strFilter += " and ID_khoa=" & cmbKhoa.SelectedValue
            If cmbKhoaHoc.SelectedValue > 0 Then strFilter += " and Khoa_hoc=" & cmbKhoaHoc.SelectedValue
            If cmbCN.SelectedValue > 0 Then strFilter += " and ID_chuyen_nganh=" & cmbCN.SelectedValue

            dvDSLop.RowFilter = strFilter
            grdDsLopChon.DataSource = dvDSLop
            If focused Then sender.Focus()

        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the search input only when a field is picked. The ElseIf chain reports at most one
    ''' problem: a missing operator, then a missing value, then a non-numeric value for Tong_diem.
    ''' The first bad control gets the focus, and False stops cmdSearch.
    ''' </summary>
    Public Function CheckInputData() As Boolean
        Dim ctl As Windows.Forms.Control = Nothing
        ' The ErrPro from the previous check is disposed before new marks are set.
        If ErrPro Is Nothing = False Then ErrPro.Dispose()
        If cmbF1.Text <> "" Then
            If cmbOpera.SelectedValue Is Nothing Then
                Call mdlCommon.SetErrPro(cmbOpera, ErrPro, "Bạn hãy nhập điều kiện tìm kiếm !", ErrorIconAlignment.MiddleLeft)
                If ctl Is Nothing Then ctl = Me.cmbOpera
            ElseIf cmbValue.Text.ToString = "" Then
                Call mdlCommon.SetErrPro(cmbValue, ErrPro, "Bạn hãy nhập Giá trị tìm kiếm !", ErrorIconAlignment.MiddleLeft)
                If ctl Is Nothing Then ctl = Me.cmbValue
            ElseIf cmbF1.SelectedValue = "Tong_diem" And Not IsNumeric(Me.cmbValue.Text) Then
                Call mdlCommon.SetErrPro(cmbValue, ErrPro, "Bạn hãy nhập Giá trị tìm kiếm là dạng số nguyên !", ErrorIconAlignment.MiddleLeft)
                If ctl Is Nothing Then ctl = Me.cmbValue
            End If
        End If
        If ctl Is Nothing = False Then
            Beep()
            Call mdlMsg.Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ctl.Focus()
            Return False
        End If
        Return True
    End Function

    'Fill cac du lieu vao combo
    Private Sub Fill_Combo()
        Try

            Dim objLOP As New GarviLin.BLL.Business.Lop_BLL(gobjUser.dsID_lop_sql)
            Dim dtTable As New DataTable
            dtTable = objLOP.He_dao_tao
            Call mdlCommon.FillCombo(Me.cmbHe, dtTable)
            Exit Sub
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Clearing the box resets strFill, so the next search starts from its conditions alone.
    ''' Ticking it leaves strFill as it is.
    ''' </summary>
    Private Sub chkOld_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOld.CheckedChanged
        Try
            If chkOld.Checked = False Then strFill = "1=1"
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the students already placed in classes, selected by the class combos and by any ticked
    ''' classes, and locks the list against cmdDelete.
    ''' </summary>
    Private Sub cmdSeach1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSeach1.Click
        'Tìm kiếm dữ liệu sinh viên trên các lớp
        mLock = True 'Khóa danh sách
        cmbValue.Focus()
        ' The ID_lop query built here is handed to DanhSachSinhVien_BLL as text. CLng forces each
        ' combo value into a number before it is joined.
        Dim strQuery As String = "Select ID_lop from svLop where 1=1"
        If cmbHe.SelectedValue > 0 Then strQuery &= " And ID_he=" & CLng(cmbHe.SelectedValue)
        If cmbKhoa.SelectedValue > 0 Then strQuery &= " And ID_khoa=" & CLng(cmbKhoa.SelectedValue)
        If cmbKhoaHoc.SelectedValue > 0 Then strQuery &= " And Khoa_hoc=" & CLng(cmbKhoaHoc.SelectedValue)
        If cmbCN.SelectedValue > 0 Then strQuery &= " And ID_chuyen_nganh=" & CLng(cmbCN.SelectedValue)

        'Lấy danh sách lớp đưa vào điều kiện 
        Dim dvLop As DataView
        ' This is dvDSLop, so only classes visible through the current filter are read.
        dvLop = grdDsLopChon.DataSource
        Dim Lop As String = ""
        ' Ticked classes are OR'd together. With system 1 and classes 3 and 8 ticked, the query
        ' ends "And ID_he=1 and ( ID_lop =3 or ID_lop =8)". With no tick, every class matching the
        ' combos is included.
        For i As Integer = 0 To dvLop.Count - 1
            If dvLop.Item(i)("Chon") = True Then
                If Lop <> "" Then
                    Lop &= " or " & "ID_lop =" & CLng(dvLop.Item(i)("ID_lop"))
                Else
                    Lop &= " ID_lop =" & CLng(dvLop.Item(i)("ID_lop"))
                End If
            End If
        Next
        If Lop <> "" Then strQuery &= " and (" & Lop & ")"
        'Lay danh sach sinh vien trong cac lop da loc  
        Dim DSSV As New GarviLin.BLL.Business.DanhSachSinhVien_BLL(strQuery, False)
        Dim dt As DataTable
        dt = DSSV.Danh_sach_sinh_vien_Phan_lop
        grdViewDanhSach.DataSource = dt.DefaultView
        lblSo_sv.Text = dt.DefaultView.Count

        'Bo chon 
        For i As Integer = 0 To dvLop.Count - 1
            dvLop.Item(i)("Chon") = False
        Next

    End Sub

End Class
