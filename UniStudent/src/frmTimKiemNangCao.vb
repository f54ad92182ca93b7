' Builds an advanced student search from up to four field conditions, runs it through
' TimKiemNangCao_BLL, and shows the result in grdViewKetQua. The same result view then feeds the
' student detail form, the SMS dialog, the reports and the Excel export. Load fills the group
' combos and the field lookup view dvFieldSearh before it sets Loader to True. The selection
' handlers exit until then, so filling combos during load does not trigger them. Picking a field
' reconfigures its operator and value combos through ChangeFields, and picking BETWEEN enables the
' second value box.
Imports GarviLin.BLL.Business

Public Class frmTimKiemNangCao
    ''' <summary>
    ''' Stays False until Load reaches its last step. The combo handlers check it so that selection
    ''' events raised while the combos are being filled do nothing.
    ''' </summary>
    Private Loader As Boolean = False
    Private mID_can_bo As Integer = 0
    Private mID_phong_ban_list As String = "0"
    Private mID_phong_ban As Integer = 0
    ''' <summary>
    ''' Holds every searchable field of the listed groups. cmbField_SelectedIndexChanged finds a
    ''' field's row here by ID to read its FieldType and its lookup table and column names.
    ''' </summary>
    Private dvFieldSearh As DataView
    ''' <summary>
    ''' cmdSearch replaces this with a new instance on each search. TruongHienThi_Select then
    ''' reformats the grid with whichever instance ran last.
    ''' </summary>
    Private clsSearch As New TimKiemNangCao_BLL

#Region "Form Event"

    Private Sub frmTimKiemDonGian_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The same comma-separated list of group codes is also passed to Load_Truong_HienThi
            ' and getFieldSeach. Changing it in one place only would put the display groups,
            ' display fields and searchable fields out of step.
            Dim dt As DataTable = clsSearch.getFieldGroup("201,202,203,204,205,206,207,208,209,210,211,212,213,214,215")
            ' A separate copy binds the second combo. Two combos bound to one table share a
            ' currency position, so selecting in one would move the other.
            Dim dt_search_group As DataTable = dt.Copy
            clsSearch.gLang_tran = gLang_tran
            ' English group names are used only when the language flag is on and the table
            ' actually has a GroupNameEn column. Otherwise FillCombo uses its default columns.
            If gLang_tran AndAlso dt.Columns.Contains("GroupNameEn") Then
                FillCombo(cmbID_hien_thi, dt, "FieldGroup", "GroupNameEn")
                FillCombo(cmbNhomTruongTimKiem, dt_search_group, "FieldGroup", "GroupNameEn")
            Else
                FillCombo(cmbID_hien_thi, dt)
                FillCombo(cmbNhomTruongTimKiem, dt_search_group)
            End If
            If cmbID_hien_thi.Items.Count >= 1 Then
                cmbID_hien_thi.SelectedIndex = 0
            End If

            cmbOperatorb1.SelectedIndex = 0
            cmbOperatorb2.SelectedIndex = 0
            cmbOperatorb3.SelectedIndex = 0

            ' Loader is still False here, so the SelectedIndexChanged handler exits early. The
            ' first group's fields are therefore loaded by this explicit call.
            If cmbNhomTruongTimKiem.Items.Count >= 1 Then
                cmbNhomTruongTimKiem.SelectedIndex = 0
                LoadFields_search(CInt(cmbNhomTruongTimKiem.SelectedValue))
            End If
            SetUpDataGridView(grdViewKetQua)
            HeKhoaKhoaLop1.Load_HeKhoaKhoa()


            ' Loads the display-field tree for the first display group. Later selections in that
            ' tree raise TruongHienThi_Select.
            TruongHienThi.Load_Truong_HienThi(CInt(cmbID_hien_thi.SelectedValue), "201,202,203,204,205,206,207,208,209,210,211,212,213,214,215")


            ' Covers all listed groups, not just the selected one. A field chosen from any group
            ' can therefore be found by ID.
            dvFieldSearh = clsSearch.getFieldSeach("201,202,203,204,205,206,207,208,209,210,211,212,213,214,215").DefaultView
            ' The statistics print button appears only when the unit setting equals this one
            ' value.
            If gDon_vi_su_dung = "WELMEDEX" Then
                Me.cmdPrint_ThongKe.Visible = True
            End If
            ' Set last. If any earlier step throws, Loader stays False and the selection handlers
            ' remain inert.
            Loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Paints a vertical gradient (90 degrees) from gBgColor1 to gBgColor2 over the whole form. The
    ''' brush is created and disposed on every paint.
    ''' </summary>
    Private Sub frmTimKiemDonGian_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim bgBrush As Brush
        Dim formRec As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        bgBrush = New System.Drawing.Drawing2D.LinearGradientBrush(formRec, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(bgBrush, 0, 0, Me.Width, Me.Height)
        bgBrush.Dispose()
    End Sub

    Private Sub frmTimKiemDonGian_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    ''' <summary>
    ''' Raised when a node in the display-field tree is selected. It reapplies the column layout to
    ''' the current results without rerunning the search.
    ''' </summary>
    Private Sub TruongHienThi_Select() Handles TruongHienThi.TreeNodeTruongHienThiSelected_
        Try
            ' Show hoặc ẩn các cột dữ liệu theo cấu hình truong_hiển thị
            FormatGridView(clsSearch, CStr(cmbID_hien_thi.SelectedValue), grdViewKetQua, False)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try


    End Sub

    Private Sub cmbNhomTruongTimKiem_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNhomTruongTimKiem.SelectedIndexChanged
        If Loader = False Then
            Exit Sub
        End If
        ' LoadFields_search refills only the field combos with no selection. Conditions already
        ' chosen therefore survive a change of group.
        LoadFields_search(cmbNhomTruongTimKiem.SelectedValue)
    End Sub
    Private Sub cmbID_hien_thi_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_hien_thi.SelectedIndexChanged
        Try
            If Loader = False Then
                Exit Sub
            End If

            ' Rebuilds the display-field tree for the newly chosen display group.
            TruongHienThi.Load_Truong_HienThi(CInt(cmbID_hien_thi.SelectedValue), "201,202,203,204,205,206,207,208,209,210,211,212,213,214,215")
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Shared by the four field combos. The sender's name decides which operator and value pair is
    ''' reconfigured.
    ''' </summary>
    Private Sub cmbField_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbField1.SelectedIndexChanged, cmbField2.SelectedIndexChanged, cmbField3.SelectedIndexChanged, cmbField4.SelectedIndexChanged
        Dim rec As Long, mFieldID As String, mFieldType As Byte, DTable As String, DFieldID As String, DFieldName As String
        If Loader = False Then
            Exit Sub
        End If
        ' Disposing the provider removes error icons left by a previous failed CheckInputData.
        If Not ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()

        Dim iFieldID As Long = 0
        ' SelectedValue is read late-bound. A combo with no selection converts to 0, and the check
        ' below then skips all work.
        iFieldID = sender.SelectedValue
        If iFieldID > 0 Then
            ' Rec_idx gives the row position in dvFieldSearh.Table, or -1 when the ID is absent.
            ' On -1 the operator and value combos are left as they were.
            rec = Rec_idx(iFieldID, "ID", dvFieldSearh.Table)
            If rec < 0 Then
                Exit Sub
            End If
            mFieldID = CStr(dvFieldSearh.Table.Rows(rec)("FieldID"))
            ' The field type decides in ChangeFields whether the value is picked from a lookup
            ' list (types 4 and 5) or typed freely.
            mFieldType = CByte(dvFieldSearh.Table.Rows(rec)("FieldType"))
            DTable = CStr(dvFieldSearh.Table.Rows(rec)("DTable"))
            DFieldID = CStr(dvFieldSearh.Table.Rows(rec)("DFieldID"))
            DFieldName = CStr(dvFieldSearh.Table.Rows(rec)("DFieldName"))

            ' Focus() is called late-bound and returns True only when the combo could take focus.
            ' Only then is the pair reconfigured.
            If sender.focus Then
                Dim cmbFields As ComboBox = sender
                ' The field ID as text. ChangeFields only checks whether it is blank.
                Dim cmb_value As String = cmbFields.SelectedValue
                If sender.Name = "cmbField1" Then ChangeFields(cmbOperator1, cmbValue1, cmb_value, mFieldType, DTable, DFieldID, DFieldName)
                If sender.Name = "cmbField2" Then ChangeFields(cmbOperator2, cmbValue2, cmb_value, mFieldType, DTable, DFieldID, DFieldName)
                If sender.Name = "cmbField3" Then ChangeFields(cmbOperator3, cmbValue3, cmb_value, mFieldType, DTable, DFieldID, DFieldName)
                If sender.Name = "cmbField4" Then ChangeFields(cmbOperator4, cmbValue4, cmb_value, mFieldType, DTable, DFieldID, DFieldName)
            End If

        End If
    End Sub

    Private Sub cmbOperator_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOperator4.SelectedIndexChanged, cmbOperator3.SelectedIndexChanged, cmbOperator2.SelectedIndexChanged, cmbOperator1.SelectedIndexChanged
        ' Each operator combo controls only the second value box with the same number.
        If sender.Name = "cmbOperator1" Then ChangeOperator(txtValue1, cmbOperator1.Text)
        If sender.Name = "cmbOperator2" Then ChangeOperator(txtValue2, cmbOperator2.Text)
        If sender.Name = "cmbOperator3" Then ChangeOperator(txtValue3, cmbOperator3.Text)
        If sender.Name = "cmbOperator4" Then ChangeOperator(txtValue4, cmbOperator4.Text)
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            Dim value1 As Object, value2 As Object, value3 As Object, value4 As Object

            ' On failure CheckInputData has already marked the bad controls, shown a message and
            ' moved focus.
            If CheckInputData() = False Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor

            ' A new instance is created so conditions added by an earlier search do not
            ' accumulate.
            clsSearch = New TimKiemNangCao_BLL
            clsSearch.gLang_tran = gLang_tran

            ' A condition is added only when its value combo has text, so a field chosen with a
            ' blank value is ignored. Lookup fields (DropDownList) pass the selected key, and
            ' free-text fields pass the typed text.
            If cmbValue1.Text.Trim <> "" Then
                If cmbValue1.DropDownStyle = ComboBoxStyle.DropDownList Then
                    value1 = cmbValue1.SelectedValue
                Else
                    value1 = cmbValue1.Text
                End If

                ' Arguments are the field ID, the operator's value, the connector combo's text,
                ' the value, and the second value from txtValue1, which is only enabled for
                ' BETWEEN.
                clsSearch.AddFieldSearch(CInt(cmbField1.SelectedValue), CStr(cmbOperator1.SelectedValue), cmbOperatorb3.Text, value1, txtValue1.Text)
            End If

            If cmbValue2.Text.Trim <> "" Then
                If cmbValue2.DropDownStyle = ComboBoxStyle.DropDownList Then
                    value2 = cmbValue2.SelectedValue
                Else
                    value2 = cmbValue2.Text
                End If
                clsSearch.AddFieldSearch(CInt(cmbField2.SelectedValue), CStr(cmbOperator2.SelectedValue), cmbOperatorb1.Text, value2, txtValue2.Text)
            End If

            If cmbValue3.Text.Trim <> "" Then
                '2.	Xác định giá trị của các đối tượng ComboBox
                If cmbValue3.DropDownStyle = ComboBoxStyle.DropDownList Then
                    value3 = cmbValue3.SelectedValue
                Else
                    value3 = cmbValue3.Text
                End If

                clsSearch.AddFieldSearch(CInt(cmbField3.SelectedValue), CStr(cmbOperator3.SelectedValue), cmbOperatorb2.Text, value3, txtValue3.Text)
            End If

            If cmbValue4.Text.Trim <> "" Then
                '2.	Xác định giá trị của các đối tượng ComboBox
                If cmbValue4.DropDownStyle = ComboBoxStyle.DropDownList Then
                    value4 = cmbValue4.SelectedValue
                Else
                    value4 = cmbValue4.Text
                End If

                clsSearch.AddFieldSearch(CInt(cmbField4.SelectedValue), CStr(cmbOperator4.SelectedValue), cmbOperatorb3.Text, value4, txtValue4.Text)
            End If

            '4.	Định dạng cột hiển thị trên lưới (dành cho tìm kiếm lần 2:Hiển thị theo đối tượng mới được lựa chọn)
            FormatGridView(clsSearch, CStr(cmbID_hien_thi.SelectedValue), grdViewKetQua, False)

            '5.	Bind dữ liệu tìm được vào lưới
            ' Goi ham Hien thi du lieu theo truong tim kiem
            grdViewKetQua.DataSource = clsSearch.KetQuaTimKiem(0, HeKhoaKhoaLop1.ID_lop_list, Me.chkBan_ghi_co_du_lieu.Checked)
            ' KetQuaTimKiem receives the class list from the class selector and the checkbox
            ' choice to keep only rows that have data. Count is read late-bound from the bound
            ' view, and a null result shows 0.
            If Not grdViewKetQua.DataSource Is Nothing Then
                lblSo_sv.Text = grdViewKetQua.DataSource.Count
            Else
                lblSo_sv.Text = CInt(0)
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' Restores the cursor on failure too, since the normal reset above is skipped when an
            ' exception occurs.
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the field selections so LoadFields_search can refill all four combos on the next
    ''' group change.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            cmbField1.SelectedIndex = -1
            cmbField1.SelectedIndex = -1
            cmbField2.SelectedIndex = -1
            cmbField3.SelectedIndex = -1
            cmbField4.SelectedIndex = -1
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try


    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Collects ID_sv from every row of the result view in view order. The detail form gets this
    ''' list and the clicked row's position so it can page through the results.
    ''' </summary>
    Private Sub cmdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdView.Click
        Try
            Dim dt As New DataView
            dt = grdViewKetQua.DataSource
            ' The data source is Nothing before any search, and then the handler does nothing.
            If dt Is Nothing Then Exit Sub
            Dim dsSinhVien As New ArrayList
            For i As Integer = 0 To dt.Count - 1
                dsSinhVien.Add(dt(i).Item("ID_sv"))
            Next

            Dim mID_lops As String = gobjUser.dsID_lop_sql
            ' The grid shows the bound view's rows in the view's order, so this grid index matches
            ' the position in dsSinhVien.
            Dim i_pos As Integer = grdViewKetQua.CurrentRow.Index
            Dim frm As New frmHoSoSinhVien(dsSinhVien, i_pos, mID_lops)
            frm.mID_lops = mID_lops
            frm.mID_dt = 0
            frm.mID_he = 0
            frm.MdiParent = frmMain
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.Show()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' The SMS dialog gets the current results with a default title and the logged-in user name.
    ''' </summary>
    Private Sub cmdSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSMS.Click
        Try
            Dim frm As New GarviLin.UniLibrary.frmSendSMS
            Dim dtV_dem As DataView = grdViewKetQua.DataSource
            frm.Tieu_de_mac_dinh = "Phòng QLSV thông báo"
            frm.Noi_dung_mac_dinh = ""
            frm.UserName = gobjUser.UserName

            If dtV_dem IsNot Nothing Then
                ' The dialog gets its own copy of the table with the grid's row filter reapplied.
                ' It sees the same filtered rows, but only the filter is carried over, not the
                ' view's sort.
                Dim dt As DataTable = dtV_dem.Table.Copy
                dt.DefaultView.RowFilter = dtV_dem.RowFilter
                frm.ShowDialog(dt.DefaultView)
            Else
                Thongbao("Không có sinh viên nào để gửi tin nhắn !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' One handler serves fifteen buttons. The button name maps to a report with a two-digit
    ''' number, for example cmdPrintDSMau7 becomes DanhSachSinhVienBieuMau07. A name not listed
    ''' leaves ReportName blank.
    ''' </summary>
    Private Sub cmdPrintDSMau1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintDSMau10.Click, cmdPrintDSMau1.Click, cmdPrintDSMau14.Click, cmdPrintDSMau13.Click, cmdPrintDSMau12.Click, cmdPrintDSMau11.Click, cmdPrintDSMau6.Click, cmdPrintDSMau5.Click, cmdPrintDSMau4.Click, cmdPrintDSMau9.Click, cmdPrintDSMau8.Click, cmdPrintDSMau7.Click, cmdPrintDSMau3.Click, cmdPrintDSMau2.Click, cmdPrintDSMau15.Click
        Try
            Dim dv_data As DataView = grdViewKetQua.DataSource
            Dim frm As frmReportView
            Dim Title As String = "DANH SÁCH SINH VIÊN", Title_ext1 As String = "", Title_ext2 As String = ""
            Dim ReportName As String = ""

            Select Case sender.Name
                Case "cmdPrintDSMau1"
                    ReportName = "DanhSachSinhVienBieuMau01"

                Case "cmdPrintDSMau2"
                    ReportName = "DanhSachSinhVienBieuMau02"
                Case "cmdPrintDSMau3"
                    ReportName = "DanhSachSinhVienBieuMau03"
                Case "cmdPrintDSMau4"
                    ReportName = "DanhSachSinhVienBieuMau04"
                Case "cmdPrintDSMau5"
                    ReportName = "DanhSachSinhVienBieuMau05"
                Case "cmdPrintDSMau6"
                    ReportName = "DanhSachSinhVienBieuMau06"
                Case "cmdPrintDSMau7"
                    ReportName = "DanhSachSinhVienBieuMau07"
                Case "cmdPrintDSMau8"
                    ReportName = "DanhSachSinhVienBieuMau08"
                Case "cmdPrintDSMau9"
                    ReportName = "DanhSachSinhVienBieuMau09"
                Case "cmdPrintDSMau10"
                    ReportName = "DanhSachSinhVienBieuMau10"
                Case "cmdPrintDSMau11"
                    ReportName = "DanhSachSinhVienBieuMau11"
                Case "cmdPrintDSMau12"
                    ReportName = "DanhSachSinhVienBieuMau12"
                Case "cmdPrintDSMau13"
                    ReportName = "DanhSachSinhVienBieuMau13"
                Case "cmdPrintDSMau14"
                    ReportName = "DanhSachSinhVienBieuMau14"
                Case "cmdPrintDSMau15"
                    ReportName = "DanhSachSinhVienBieuMau15"
            End Select
            frm = New frmReportView
            ' Passes the current result view unchanged, with a fixed title and empty extra titles.
            frm.ShowDialog(ReportName, dv_data, Title, Title_ext1, Title_ext2, "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try

            If grdViewKetQua.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim exportdata As New GarviLin.UniLibrary.ExportToExcel()
            ' Passes the grid control itself along with starting row and column 1 and a font name
            ' and size.
            exportdata.ExportFromDataGridViewToExcel(grdViewKetQua, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "Method form"

    ''' <summary>
    ''' Each of the four statistics buttons opens one fixed report on the current result view.
    ''' </summary>
    Private Sub cmdPrint_mau1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_mau1.Click
        Try
            Dim dv_data As DataView = grdViewKetQua.DataSource
            Dim frm As frmReportView
            Dim str_ext As String = ""
            frm = New frmReportView
            frm.ShowDialog("BaoCaoThongKeTheoTrinhDoHocVan", dv_data, "", str_ext, "", "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try


    End Sub
    Private Sub cmdPrint_mau2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_mau2.Click
        Try

            Dim dv_data As DataView = grdViewKetQua.DataSource
            Dim frm As frmReportView
            Dim str_ext As String = ""
            frm = New frmReportView
            frm.ShowDialog("BaoCaoThongKeTheoDiaChiThuongTru", dv_data, "", str_ext, "", "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try


    End Sub

    Private Sub cmdPrint_mau3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_mau3.Click
        Try
            Dim dv_data As DataView = grdViewKetQua.DataSource
            Dim frm As frmReportView
            Dim str_ext As String = ""
            frm = New frmReportView
            frm.ShowDialog("BaoCaoThongKeTheoSinhVienTotNghiep", dv_data, "", str_ext, "", "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPrint_mau4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_mau4.Click
        Try
            Dim dv_data As DataView = grdViewKetQua.DataSource
            Dim frm As frmReportView
            Dim str_ext As String = ""
            frm = New frmReportView
            frm.ShowDialog("BaoCaoThongKeTheoTruongPTTH", dv_data, "", str_ext, "", "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbID_hien_thi_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Clears the second value whenever the operator changes. It enables the box only for BETWEEN,
    ''' matched case-insensitively after trimming, so " between " also enables it.
    ''' </summary>
    Public Sub ChangeOperator(ByVal txtValue As TextBox, ByVal str As String)
        txtValue.Text = ""
        If str.ToUpper.Trim = "BETWEEN" Then
            txtValue.Enabled = True
        Else
            txtValue.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' With a non-blank field ID, this loads the operators for the field type and selects the
    ''' second item. getOperator must return at least two rows, or that line throws to the caller.
    ''' Types 4 and 5 fill the value combo from DanhMuc_Load as a DropDownList so a key is chosen.
    ''' Any other type makes it a Simple free-text box. A blank ID disables both combos.
    ''' </summary>
    Public Sub ChangeFields(ByVal cmbOperator As ComboBox, ByVal cmbValue As ComboBox, ByVal str As String, ByVal Kieu_truong As Byte, ByVal TableName As String, ByVal FieldID As String, ByVal FieldName As String)
        Try
            If str.Trim <> "" Then
                Dim clsSearch As New TimKiemNangCao_BLL
                cmbOperator.Enabled = True
                FillCombo(cmbOperator, clsSearch.getOperator(Kieu_truong))
                cmbOperator.SelectedIndex = 1

                cmbValue.Enabled = True
                cmbValue.DropDownWidth = 300
                ' Trường hợp cmbValue có liên kết với bảng danh mục
                If Kieu_truong = 4 Or Kieu_truong = 5 Then
                    Dim dt As New DataTable
                    Dim cls_danh_muc As New DanhMuc_BLL
                    dt = cls_danh_muc.DanhMuc_Load(TableName, FieldID, FieldName)

                    cmbValue.DropDownStyle = ComboBoxStyle.DropDownList
                    cmbValue.FlatStyle = FlatStyle.Flat
                    FillCombo(cmbValue, dt)
                Else
                    cmbValue.DropDownStyle = ComboBoxStyle.Simple
                    cmbValue.SelectedIndex = -1
                    cmbValue.Text = ""
                End If

            Else
                cmbOperator.Enabled = False
                cmbOperator.SelectedIndex = -1
                cmbOperator.SelectedIndex = -1

                cmbValue.Enabled = False
                cmbValue.SelectedIndex = -1
                cmbValue.SelectedIndex = -1
            End If
        Catch ex As Exception
            ' Errors go back to the caller.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Scans a copy of the table in order and skips deleted rows and nulls. It returns the first
    ''' position whose fField value equals fValue by late-bound comparison. For example, with an ID
    ''' column of 5, null, 12 and fValue 12, it returns 2. The copy keeps row order, so the position
    ''' is valid for fTable.
    ''' </summary>
    Public Function Rec_idx(ByVal fValue As Object, ByVal fField As String, ByVal fTable As DataTable) As Long
        Dim dtTe As DataTable = fTable.Copy
        For i As Integer = 0 To dtTe.Rows.Count - 1
            If dtTe.Rows(i).RowState = DataRowState.Deleted Then GoTo a1
            If IsDBNull(dtTe.Rows(i)(fField)) Then GoTo a1

            If dtTe.Rows(i)(fField) = fValue Then
                Return i
            End If
a1:
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Negative group values are ignored. Only field combos with no selection are refilled, each
    ''' from its own copy so the four combos keep separate positions.
    ''' </summary>
    Private Sub LoadFields_search(ByVal FieldGroup As Integer)

        If FieldGroup < 0 Then Exit Sub
        Dim clsSearch As New TimKiemNangCao_BLL
        Dim dt As New DataTable
        dt = clsSearch.getFieldSeach_Group(FieldGroup)
        If gLang_tran AndAlso dt.Columns.Contains("FieldNameEn") Then
            If cmbField1.SelectedIndex < 0 Then FillCombo(cmbField1, dt.Copy(), "ID", "FieldNameEn")
            If cmbField2.SelectedIndex < 0 Then FillCombo(cmbField2, dt.Copy(), "ID", "FieldNameEn")
            If cmbField3.SelectedIndex < 0 Then FillCombo(cmbField3, dt.Copy(), "ID", "FieldNameEn")
            If cmbField4.SelectedIndex < 0 Then FillCombo(cmbField4, dt.Copy(), "ID", "FieldNameEn")
        Else
            If cmbField1.SelectedIndex < 0 Then FillCombo(cmbField1, dt.Copy())
            If cmbField2.SelectedIndex < 0 Then FillCombo(cmbField2, dt.Copy())
            If cmbField3.SelectedIndex < 0 Then FillCombo(cmbField3, dt.Copy())
            If cmbField4.SelectedIndex < 0 Then FillCombo(cmbField4, dt.Copy())
        End If
    End Sub

    ''' <summary>
    ''' Checks every rule before reporting and remembers the first failing control to focus. It
    ''' needs a display group and at least one chosen field.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim mcontrol As Control = Nothing
        If Not ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()

        If cmbID_hien_thi.SelectedValue Is Nothing Then
            SetErrPro(cmbID_hien_thi, ErrorProvider1, "Bạn hãy chọn nhóm hiển thị !", ErrorIconAlignment.MiddleLeft)
            If mcontrol Is Nothing Then mcontrol = cmbID_hien_thi
        End If

        If cmbField1.SelectedValue Is Nothing And cmbField2.SelectedValue Is Nothing And cmbField3.SelectedValue Is Nothing And cmbField4.SelectedValue Is Nothing Then
            SetErrPro(cmbField1, ErrorProvider1, "Bạn hãy chọn ít nhất một điều kiện tìm kiếm !", ErrorIconAlignment.MiddleLeft)
            If mcontrol Is Nothing Then mcontrol = cmbField1
        End If

        If mcontrol IsNot Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckInputData = False
            mcontrol.Focus()
            Exit Function
        End If
        CheckInputData = True
    End Function
#End Region


End Class
