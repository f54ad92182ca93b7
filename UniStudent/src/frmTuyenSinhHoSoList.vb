' Lists admission records for one chosen year in a grid and narrows them in memory with a DataView
' row filter built from the combos, text boxes and check boxes. The year combo or the search
' button loads that year's records through the business layer, binds them to the grid and then
' reapplies the current filter, so the filter controls only act on data already loaded. The shared
' is_loaded flag stays False while the form sets up its combos, which keeps the change events
' fired during that setup from searching or filtering. Buttons open the add, edit and import
' dialogs, delete ticked records, print reports from the filtered view and export the grid.
' Another button builds a per-record summary of submitted documents for one training system.
Imports GarviLin
Imports GarviLin.UniLibrary

Public Class frmTuyenSinhHoSoList
    Private mIn_nhieu As Boolean = False

    ''' <summary>
    ''' Shared by every instance of the form. Load clears it before the combos are filled and sets
    ''' it only after setup succeeds, so if setup throws, search and filtering stay off for that
    ''' form.
    ''' </summary>
    Public Shared is_loaded As Boolean = False

    ''' <summary>
    ''' Shows extra grid columns for specific deployments, chosen by the gDon_vi_su_dung code. Any
    ''' other code leaves column visibility as the grid setup left it.
    ''' </summary>
    Private Sub TuyBienTheoDonViSuDung()
        Select Case gDon_vi_su_dung
            Case "CDCNVHBG"
                grdDanhSachThiSinh.Columns("Dia_chi_tt").Visible = True
                grdDanhSachThiSinh.Columns("Dan_toc").Visible = True
                grdDanhSachThiSinh.Columns("Ho_ten_cha").Visible = True
                grdDanhSachThiSinh.Columns("So_dien_thoai_bo").Visible = True
                grdDanhSachThiSinh.Columns("Ho_ten_me").Visible = True
                grdDanhSachThiSinh.Columns("So_dien_thoai_me").Visible = True
            Case "CDKTCNVNHQ"
                grdDanhSachThiSinh.Columns("Dia_chi_tt1").Visible = True
                grdDanhSachThiSinh.Columns("Ten_xa_tt").Visible = True
                grdDanhSachThiSinh.Columns("Ten_huyen_tt").Visible = True
                grdDanhSachThiSinh.Columns("Ten_tinh_tt").Visible = True
                grdDanhSachThiSinh.Columns("Nop_le_phi").Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Fills the filter combos. Training systems come from the class business object scoped by the
    ''' user's dsID_lop_sql, and years come from the admission business object. Sources, faculties
    ''' and majors come from DanhMuc_Load, given a table, an id column and a name column. Both major
    ''' combos are filled from svNganh: Fillter_Data matches the first against Id_nganh_nhap_hoc and
    ''' the second against Id_nganh_nhap_hoc2.
    ''' </summary>
    Private Sub LoadCombos()
        Dim config As New BLL.Business.DanhMuc_BLL
        Dim dtTmp As New DataTable
        dtTmp = New BLL.Business.Lop_BLL(gobjUser.dsID_lop_sql).He_dao_tao
        FillCombo(cmbID_he, dtTmp)

        'Năm tuyển sinh
        Dim objBLLHoSoTuyenSinh As New BLL.Business.HoSoTuyenSinh_BLL
        Dim dtYear As DataTable
        dtYear = New DataTable
        dtYear = objBLLHoSoTuyenSinh.GET_LIST_YEAR()
        FillCombo(cmbNam_tuyen_sinh, dtYear)


        dtTmp = config.DanhMuc_Load("svNguonTuyenSinh", "ID_nguon_tuyen_sinh", "Nguon_tuyen_sinh")
        FillCombo(cmbNguon_tuyen_sinh, dtTmp)

        dtTmp = config.DanhMuc_Load("svKhoa", "ID_khoa", "Ten_khoa")
        FillCombo(cmbID_khoa, dtTmp)

        dtTmp = config.DanhMuc_Load("svNganh", "ID_nganh", "Ten_nganh")
        FillCombo(cmbID_chuyen_nganh, dtTmp)

        dtTmp = config.DanhMuc_Load("svNganh", "ID_nganh", "Ten_nganh")
        FillCombo(cmbID_chuyen_nganh1, dtTmp)
    End Sub

    ''' <summary>
    ''' Resets the combo and text filters when there is no data to filter or no year is chosen. The
    ''' advising and note boxes and both check boxes keep their state.
    ''' </summary>
    Private Sub Clear_selected_item()
        cmbID_he.SelectedItem = Nothing
        cmbID_khoa.SelectedItem = Nothing
        cmbNguon_tuyen_sinh.SelectedItem = Nothing
        cmbID_chuyen_nganh.SelectedItem = Nothing
        cmbID_chuyen_nganh1.SelectedItem = Nothing
        txtHo_ten.Text = ""
        txtMa_ho_so.Text = ""
        txtNguoi_tiep_nhan.Text = ""
    End Sub

    ''' <summary>
    ''' Rebuilds the whole row filter from every filter control on each change, applies it to the
    ''' grid's DataView and shows the matching count. It is also called with Nothing arguments after
    ''' a search, to reapply the current filters to the freshly bound view.
    ''' </summary>
    Private Sub Fillter_Data(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged, cmbID_khoa.SelectedIndexChanged, cmbID_chuyen_nganh.SelectedIndexChanged, cmbID_chuyen_nganh1.SelectedIndexChanged, cmbNguon_tuyen_sinh.SelectedIndexChanged, txtHo_ten.TextChanged, txtMa_ho_so.TextChanged, txtNguoi_tiep_nhan.TextChanged, txtTu_van_tuyen_sinh.TextChanged, txtGhi_chu_tuyen_sinh.TextChanged, chkHienThiGhiChu.CheckedChanged, chkRut_ho_so.CheckedChanged
        Try
            ' AndAlso keeps the late-bound Focused read away from a Nothing sender, as when this
            ' is called from cmdSeach_Click.
            Dim focused As Boolean = TypeOf sender Is Control AndAlso sender.Focused
            If is_loaded = True Then
                Dim dv As DataView
                Dim rowFilter As String

                dv = CType(grdDanhSachThiSinh.DataSource, DataView)
                ' Before the first search the grid has no view, so the inputs are cleared instead
                ' of filtered.
                If dv Is Nothing Then
                    Clear_selected_item()
                    Exit Sub
                End If

                ' Starting with an always-true term lets each condition be appended with a leading
                ' AND. Example: system 2 and name O'Ha, with no other input, give 1=1  AND
                ' id_he_nhap_hoc =2 AND Ho_ten like '%O''Ha%'  AND Rut_ho_so = 'False'.
                rowFilter = "1=1 "
                ' A selected value of 0 or less adds no condition, so an unpicked combo does not
                ' narrow the list.
                If cmbID_he.SelectedValue > 0 Then
                    rowFilter += " AND id_he_nhap_hoc =" & cmbID_he.SelectedValue
                End If
                If cmbID_khoa.SelectedValue > 0 Then
                    rowFilter += " AND Id_khoa_nhap_hoc =" & cmbID_khoa.SelectedValue
                End If
                If cmbID_chuyen_nganh.SelectedValue > 0 Then
                    rowFilter += " AND Id_nganh_nhap_hoc =" & cmbID_chuyen_nganh.SelectedValue
                End If
                If cmbID_chuyen_nganh1.SelectedValue > 0 Then
                    rowFilter += " AND Id_nganh_nhap_hoc2 =" & cmbID_chuyen_nganh1.SelectedValue
                End If
                If txtHo_ten.Text <> "" Then
                    ' Single quotes are doubled so that a name containing an apostrophe stays a
                    ' valid filter literal.
                    rowFilter += " AND Ho_ten like '%" & txtHo_ten.Text.Replace("'", "''") & "%' "
                End If
                ' Val reads the leading number of the text: 12ab gives 12, while abc gives 0 and
                ' adds no condition.
                If Val(txtMa_ho_so.Text) > 0 Then
                    rowFilter += " AND Ma_ho_so =" & Val(txtMa_ho_so.Text)
                End If
                If cmbNguon_tuyen_sinh.SelectedValue > 0 Then
                    rowFilter += " AND Id_nguon_tuyen_sinh =" & cmbNguon_tuyen_sinh.SelectedValue
                End If
                If txtNguoi_tiep_nhan.Text.Trim <> "" Then
                    rowFilter += " AND Nguoi_tiep_nhan like '%" & txtNguoi_tiep_nhan.Text.Trim.Replace("'", "''") & "%' "
                End If
                If txtTu_van_tuyen_sinh.Text.Trim <> "" Then
                    rowFilter += " AND Tu_van_tuyen_sinh like '%" & txtTu_van_tuyen_sinh.Text.Trim.Replace("'", "''") & "%' "
                End If
                ' The show-notes box wins over the note text. When it is checked, every row with a
                ' non-empty note is kept and the typed note is ignored.
                If chkHienThiGhiChu.Checked = True Then
                    rowFilter += " AND Ghi_chu_tuyen_sinh <>''"
                ElseIf txtGhi_chu_tuyen_sinh.Text.Trim <> "" Then
                    rowFilter += " AND Ghi_chu_tuyen_sinh like '%" & txtGhi_chu_tuyen_sinh.Text.Trim.Replace("'", "''") & "%' "
                End If

                ' This condition is always added, so the list shows either only withdrawn records
                ' or only records not withdrawn, never both.
                If chkRut_ho_so.Checked = True Then
                    rowFilter += " AND Rut_ho_so = 'True'"
                Else
                    rowFilter += " AND Rut_ho_so = 'False'"
                End If

                grdDanhSachThiSinh.CurrentCell = Nothing
                dv.RowFilter = rowFilter
                lblSo_ho_so.Text = dv.Count.ToString
                ' Mono's grid takes the focus when its current row moves: the box typed in or combo picked from gets it back.
                If focused Then sender.Focus()

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Clears is_loaded first so that events fired while the grid and combos are set up are
    ''' ignored. It is set again only when setup finishes without an exception.
    ''' </summary>
    Private Sub frmTuyenSinhHoSoList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            is_loaded = False
            SetUpDataGridView(grdDanhSachThiSinh)
            LoadCombos()
            TuyBienTheoDonViSuDung()
            is_loaded = True

        Catch ex As Exception

            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub frmTuyenSinhHoSoList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)

        End If
    End Sub

    ''' <summary>
    ''' Paints the form background as a gradient from gBgColor1 to gBgColor2 at a 90 degree angle,
    ''' top to bottom, across the full form size.
    ''' </summary>
    Private Sub frmTuyenSinhHoSoList_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
            Dim brush As System.Drawing.Brush
            brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
            brush.Dispose()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' Loads the selected year's records as the table's default view, rebinds the grid to it, then
    ''' reapplies the current filters through Fillter_Data. Nothing happens while is_loaded is
    ''' False. With no year text, the user is told to pick one and the filters are cleared.
    ''' </summary>
    Private Sub cmdSeach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSeach.Click
        Try
            If is_loaded Then
                If cmbNam_tuyen_sinh.Text <> "" Then
                    Dim bll As New BLL.Business.HoSoTuyenSinh_BLL
                    Dim dt As New DataView


                    dt = bll.Load_HoSoTuyenSinh_List(cmbNam_tuyen_sinh.SelectedValue).DefaultView

                    SetUpDataGridView(grdDanhSachThiSinh)


                    grdDanhSachThiSinh.DataSource = dt

                    Fillter_Data(Nothing, Nothing)
                Else
                    Thongbao("Bạn cần phải  chọn năm tuyển sinh trước!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

                    Clear_selected_item()
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' Picking a year runs the search directly. The combo's focus is noted first and restored
    ''' afterwards, since rebinding the grid can move it.
    ''' </summary>
    Private Sub cmbNam_tuyen_sinh_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNam_tuyen_sinh.SelectedValueChanged
        Try

            Dim focused As Boolean = sender.Focused
            cmdSeach_Click(Nothing, Nothing)

            If focused Then sender.Focus()

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the first cell of every grid row to the check state; the grid holds only the rows that
    ''' pass the current filter.
    ''' </summary>
    Private Sub optCheckAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCheckAll.CheckedChanged
        Try
            If optCheckAll.Checked Then
                For i = 0 To grdDanhSachThiSinh.Rows.Count - 1
                    grdDanhSachThiSinh.Item(0, i).Value = True
                Next
            Else
                For i = 0 To grdDanhSachThiSinh.Rows.Count - 1
                    grdDanhSachThiSinh.Item(0, i).Value = False
                Next
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The edit flag is cleared through the class name before the dialog is shown; cmdView_Click
    ''' sets the same member to True.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click

        Try
            Dim newfrm As New frmTuyenSinhHoSoAdd

            frmTuyenSinhHoSoAdd.is_edit = False
            newfrm.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the current record by narrowing the grid's view to its ID. That view and the ID are
    ''' handed to the add form through class-level members, with is_edit True.
    ''' </summary>
    Private Sub cmdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdView.Click
        Try
            If grdDanhSachThiSinh.CurrentRow IsNot Nothing Then
                ' The grid is bound to this view, so grid row index i is also view position i, and
                ' dv(i) is the record under the cursor.
                Dim i As Integer = grdDanhSachThiSinh.CurrentRow.Index
                Dim dv As DataView

                dv = CType(grdDanhSachThiSinh.DataSource, DataView)
                grdDanhSachThiSinh.CurrentCell = Nothing
                ' After this filter the view holds just that record, so dv(0) is the same row and
                ' the form receives a one-row view. Example: a current row with ID_ho_so 57 gives
                ' the filter ID_ho_so =57.
                dv.RowFilter = "ID_ho_so =" & dv(i)("ID_ho_so")
                frmTuyenSinhHoSoAdd.ID_ho_so = dv(0)("ID_ho_so")
                frmTuyenSinhHoSoAdd.Ho_so = dv

                frmTuyenSinhHoSoAdd.is_edit = True

                Using newfrm As New frmTuyenSinhHoSoAdd

                    newfrm.ShowDialog()
                End Using

                ' Searching again binds a fresh view and reapplies the form's filters. This
                ' replaces the one-record filter set above and shows any changes made in the
                ' dialog.
                cmdSeach_Click(Nothing, Nothing)
            Else
                Thongbao("Chưa có hồ sơ nào được chọn!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every ticked record of the filtered view through the business layer after a yes/no
    ''' prompt, then reports how many were deleted. The list is always reloaded afterwards, even
    ''' when the user answers No.
    ''' </summary>
    Private Sub cmdDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDel.Click
        Try

            ' Ending the edit commits a checkbox ticked just before the click, so its Chon value
            ' is seen in the view.
            grdDanhSachThiSinh.EndEdit()
            Dim isExistCheckTrue As Boolean = False
            Dim objBLL As New BLL.Business.HoSoTuyenSinh_BLL
            Dim SoLuong As Integer = 0
            Dim dv As DataView

            dv = CType(grdDanhSachThiSinh.DataSource, DataView)


            If Thongbao("Bạn có muốn xóa các hồ sơ đã chọn khỏi danh sách không?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then


                ' Only rows in the filtered view are walked, so a record hidden by the current
                ' filter is not deleted even if it was ticked earlier.
                For i As Integer = 0 To dv.Count - 1

                    If CType(dv(i).Item("Chon"), Boolean) = True Then
                        objBLL.Delete_HoSoTuyenSinh(dv(i).Item("ID_ho_so"))
                        SoLuong = SoLuong + 1
                    End If

                Next

                If SoLuong > 0 Then
                    Thongbao("Đã xóa thành công " & SoLuong.ToString & " hồ sơ", MsgBoxStyle.Information, "Thao tác thành công", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn phải chọn hồ sơ để xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If

            End If

            cmdSeach_Click(Nothing, Nothing)


        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDanhMaHS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDanhMaHS.Click
        Try

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a table of the records in the filtered view with one GT_ column per document type of
    ''' the selected training system, and marks X where a record has submitted that document. The
    ''' table and the list of types then go to a summary report shown in the report viewer.
    ''' </summary>
    Private Sub cmdTongHopGiayTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTongHopGiayTo.Click
        ' A missing selected value and an empty combo text both stop the summary, since document
        ' types and submissions are looked up by the selected system.
        If cmbID_he.SelectedValue Is Nothing Then
            Thongbao("Bạn phải chọn hệ để tổng hợp nộp giấy tờ theo hệ !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            cmbID_he.Focus()
            Exit Sub
        End If
        If cmbID_he.Text = "" Then
            Thongbao("Bạn phải chọn hệ để tổng hợp nộp giấy tờ theo hệ !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            cmbID_he.Focus()
            Exit Sub
        End If

        Dim dt_view As DataView
        dt_view = CType(grdDanhSachThiSinh.DataSource, DataView)
        Dim dt_temp As DataTable
        ' The copy holds every row of the underlying table, not only the filtered ones.
        dt_temp = grdDanhSachThiSinh.DataSource.Table.Copy
        Dim i As Integer
        ' Rows whose ID_ho_so is not in the filtered view are deleted. The loop runs backwards so
        ' a removed row cannot shift rows not yet visited. AcceptChanges then drops rows still
        ' marked deleted, so later loops see only the kept rows.
        For i = dt_temp.Rows.Count - 1 To 0 Step -1
            Dim isExit As Boolean = False

            For j As Integer = 0 To dt_view.Count - 1
                If dt_temp.Rows(i)("ID_ho_so") = dt_view(j)("ID_ho_so") Then
                    isExit = True
                End If
            Next
            If isExit = False Then
                dt_temp.Rows(i).Delete()
            End If

        Next
        dt_temp.AcceptChanges()

        Dim objDanhMuc_BLL As New BLL.Business.DanhMuc_BLL
        Dim str_comand As String
        ' Document types of the selected system, in STT order. Each type's ID_giay_to names one
        ' added column: GT_ followed by the id.
        str_comand = "Select * from svLoaiGiayTo where ID_he=" & cmbID_he.SelectedValue & " Order by STT"
        Dim dt_giay_to As DataTable
        dt_giay_to = objDanhMuc_BLL.DanhMuc_Load(str_comand)

        Dim dt_GiayToDaNop As DataTable
        Dim dt_loaigiayto As DataTable
        ' A separate copy is filtered by group in the loop below, while dt_giay_to is read by row
        ' index.
        dt_loaigiayto = dt_giay_to.Copy


        For i = 0 To dt_giay_to.Rows.Count - 1
            ' A column is added only when absent, because adding a duplicate column name throws.
            ' New columns are text and start null for every row.
            If dt_temp.Columns.Contains("GT_" & dt_giay_to.Rows(i)("ID_giay_to").ToString) = False Then
                dt_temp.Columns.Add("GT_" & dt_giay_to.Rows(i)("ID_giay_to").ToString)
            End If

        Next
        ' Fetches submissions joined to their records for the chosen year text and system,
        ' covering every record of that year and system; they are matched to each record below.
        str_comand = "select * from svHoSoNopTuyenSinh inner join svHoSoTuyenSinh " & _
                     "ON svHoSoNopTuyenSinh.Id_ho_so = svHoSoTuyenSinh.Id_ho_so where Nam_tuyen_sinh = " & cmbNam_tuyen_sinh.Text.Trim & " And ID_he_nhap_hoc = " & cmbID_he.SelectedValue.ToString

        dt_GiayToDaNop = objDanhMuc_BLL.DanhMuc_Load(str_comand)

        For i = 0 To dt_temp.Rows.Count - 1


            ' Narrows the submissions to the current record. Each submitted type that has a column
            ' gets X; types without a column are skipped.
            dt_GiayToDaNop.DefaultView.RowFilter = "ID_ho_so=" & dt_temp.Rows(i)("ID_ho_so")


            If dt_GiayToDaNop.DefaultView.Count > 0 Then
                For j = 0 To dt_GiayToDaNop.DefaultView.Count - 1

                    If dt_temp.Columns.Contains("GT_" & dt_GiayToDaNop.DefaultView(j)("ID_giay_to").ToString) Then
                        dt_temp.Rows(i)("GT_" & dt_GiayToDaNop.DefaultView(j)("ID_giay_to").ToString) = "X"

                    End If

                Next
            End If

            ' A required type with no qualifying submission gets an empty string instead of
            ' staying null. When the type's Nhom group has two or more types, an X on any of them
            ' counts. Example: types 5 and 6 share a group and 5 is required. A record with X
            ' under GT_6 leaves GT_5 untouched; one with neither gets an empty string under GT_5.
            For k = 0 To dt_giay_to.Rows.Count - 1
                If dt_giay_to.Rows(k)("Bat_buoc") = True Then
                    Dim isExit As Boolean = False
                    dt_loaigiayto.DefaultView.RowFilter = "Nhom=" & dt_giay_to.Rows(k)("Nhom")
                    If dt_loaigiayto.DefaultView.Count >= 2 Then
                        For j = 0 To dt_loaigiayto.DefaultView.Count - 1
                            ' Every type in the group has a GT_ column, because dt_loaigiayto
                            ' copies the same list the columns were made from.
                            If dt_temp.Rows(i)("GT_" & dt_loaigiayto.DefaultView(j)("ID_giay_to").ToString).ToString.ToUpper = "X" Then
                                isExit = True

                            End If


                        Next
                        If isExit = False Then
                            dt_temp.Rows(i)("GT_" & dt_giay_to.Rows(k)("ID_giay_to").ToString) = ""
                        End If

                    Else
                        If dt_temp.Rows(i)("GT_" & dt_giay_to.Rows(k)("ID_giay_to").ToString).ToString.ToUpper <> "X" Then
                            dt_temp.Rows(i)("GT_" & dt_giay_to.Rows(k)("ID_giay_to").ToString) = ""
                        End If

                    End If
                End If
            Next
        Next

        Dim DefaultPaperKind As System.Drawing.Printing.PaperKind
        Dim DefaultPageOrientation As C1.C1Report.OrientationEnum
        DefaultPaperKind = Drawing.Printing.PaperKind.A4
        DefaultPageOrientation = C1.C1Report.OrientationEnum.Landscape


        Dim Report As New C1.C1Report.C1Report
        Dim Report_name As String
        Dim sTitle As String = "TỔNG HỢP SINH VIÊN NỘP HỒ SƠ HỆ " & cmbID_he.Text.ToString.ToUpper
        Dim sSubTitle = "NĂM HỌC " & cmbNam_tuyen_sinh.Text.Trim

        Report_name = "TongHopNopGiayToTuyenSinh"
        Dim frm As New frmReportView
        ' The report object is filled from the kept rows and the type list, then shown by the
        ' viewer together with the same data view.
        mdlBaoCaoTongHop.TaoBaoCao_ThongKe_NopGiayTo_NEW(Report, Report_name, dt_temp.DefaultView, dt_giay_to, sTitle, sSubTitle, "", "", True)

        frm.mReportName = Report_name
        frm.mdtData = dt_temp.DefaultView
        frm.ShowDialog(Report)


    End Sub

    Private Sub cmdImportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportExcel.Click
        Try

            Dim frmImportHoSoTuyenSinhExcel As New frmTuyenSinhHoSoImport

            frmImportHoSoTuyenSinhExcel.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the detailed candidate list from the grid's current filtered view, titled with the
    ''' selected year.
    ''' </summary>
    Private Sub cmdPrint_HSTuyenSinh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_HSTuyenSinh.Click
        Try

            Dim dv As New DataView
            ' Before any search, the grid has no source. The message is shown instead of reading a
            ' grid with no source.
            If grdDanhSachThiSinh.DataSource Is Nothing OrElse CType(grdDanhSachThiSinh.DataSource, DataView).Count = 0 Then
                Thongbao("Bảng chưa có dữ liệu để xuất! Bạn cần chọn năm tuyển sinh để lấy dữ liệu!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

            Else
                dv = CType(grdDanhSachThiSinh.DataSource, DataView)
                If dv.Count = 0 Then
                    Exit Sub
                Else
                    ' The wait cursor is also reset in the Catch, so a failed report does not
                    ' leave it on.
                    Cursor = Cursors.WaitCursor

                    Dim sTitle = "DANH SÁCH THÍ SINH ĐĂNG KÝ XÉT DUYỆT NĂM " & cmbNam_tuyen_sinh.SelectedValue.ToString
                    Dim sSubTitle = ""
                    Dim sFooter As String = " "
                    Dim frm As New frmReportView

                    Dim rpt_name As String = "DanhSachThiSinhDangKyChiTiet"

                    frm.ShowDialog(rpt_name, dv, sTitle, sSubTitle, sFooter, "", False)

                    Cursor = Cursors.Default
                End If
            End If

        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Works like the detailed print, from the same filtered view, but uses the summary report and
    ''' title.
    ''' </summary>
    Private Sub cmdPrint_TongHopHoSo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_TongHopHoSo.Click
        Try

            Dim dv As New DataView
            If grdDanhSachThiSinh.DataSource Is Nothing OrElse CType(grdDanhSachThiSinh.DataSource, DataView).Count = 0 Then
                Thongbao("Bảng chưa có dữ liệu để xuất! Bạn cần chọn năm tuyển sinh để lấy dữ liệu!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

            Else
                dv = CType(grdDanhSachThiSinh.DataSource, DataView)
                If dv.Count = 0 Then
                    Exit Sub
                Else
                    Cursor = Cursors.WaitCursor

                    Dim sTitle = "TỔNG HỢP HỒ SƠ TUYỂN SINH NĂM " & cmbNam_tuyen_sinh.SelectedValue.ToString
                    Dim sSubTitle = ""
                    Dim sFooter As String = ""
                    Dim frm As New frmReportView

                    Dim rpt_name As String = "DanhSachThiSinhDangKyTongHop"


                    frm.ShowDialog(rpt_name, dv, sTitle, sSubTitle, sFooter, "", False)

                    Cursor = Cursors.Default
                End If
            End If

        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' Only checks that a search has bound data; the grid itself is then handed to
            ' ExportToExcel.
            If grdDanhSachThiSinh.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim Export As New ExportToExcel
            Export.ExportFromDataGridViewToExcel(grdDanhSachThiSinh, Nothing, 1, 1, "Times New Roman", 12)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()

    End Sub



End Class
