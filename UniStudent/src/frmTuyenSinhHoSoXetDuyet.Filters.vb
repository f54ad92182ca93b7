' Filters the admission-review grids and prepares the combo boxes and toolbar around them.
' LoadCombos fills the review tab's selectors, and LoadCombos_print fills the print tab's
' selectors, whose names end in 1. Changes to those selectors run Fillter_Data or
' Fillter_Data_print, which build DataView RowFilter expressions and apply them to the views the
' grids are already bound to. Both handlers exit until the shared is_loaded flag is True, so the
' combos can be filled without filtering. Fillter_Data also copies values from the first matching
' row of mdtXetTuyenSinh back into its own selectors, which can raise its change events again.
Imports GarviLin.BLL.Business
Imports GarviLin.MarkCore
Imports GarviLin.Catalogue
Imports GarviLin.Client
Imports C1.C1Report
Imports Janus.Windows.GridEX
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Rebar
Partial Public Class frmTuyenSinhHoSoXetDuyet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Being Shared, the flag is one value for every instance of the form. While it is False both
    ''' filter handlers return at once, so it has to be set only after the combos and grids are
    ''' bound.
    ''' </summary>
    Public Shared is_loaded As Boolean = False
    ''' <summary>
    ''' Hides controls according to gDon_vi_su_dung; any value other than the two listed leaves
    ''' every control as it is.
    ''' </summary>
    Private Sub TuyBienTheoDonViSuDung()
        Select Case gDon_vi_su_dung
            Case "LANNEREN"
                cmdPrint_QS.Visible = False
                cmdPrint_DS1.Visible = False
                cmdPrint_DS2.Visible = False
            Case "MELVOZA"
                lblCheckDiem.Visible = False
                lblCheckNganh.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' Fills the review tab's training-system, admission-year and major combos; the major combo
    ''' receives the svNganh list keyed by ID_nganh.
    ''' </summary>
    Private Sub LoadCombos()

        Dim objDanhMuc_BLL As New DanhMuc_BLL
        Dim dtCombo As New DataTable


        dtCombo = (New Lop_BLL(gobjUser.dsID_lop_sql)).He_dao_tao
        FillCombo(cmbID_he, dtCombo)


        Dim objHoSo As New HoSoTuyenSinh_BLL
        Dim dtLoadns As New DataTable

        dtLoadns = objHoSo.GET_LIST_YEAR()

        FillCombo(cmbNam_tuyen_sinh, dtLoadns)

        dtCombo = objDanhMuc_BLL.DanhMuc_Load("svNguonTuyenSinh", "ID_nguon_tuyen_sinh", "Nguon_tuyen_sinh")

        dtCombo = objDanhMuc_BLL.DanhMuc_Load("svNganh", "ID_nganh", "Ten_nganh")

        FillCombo(cmbID_chuyen_nganh, dtCombo)


    End Sub
    ''' <summary>
    ''' Does the same loading as LoadCombos, but into the print tab's combos.
    ''' </summary>
    Private Sub LoadCombos_print()

        Dim objDanhMuc_BLL As New DanhMuc_BLL
        Dim dtCombo As New DataTable


        dtCombo = (New Lop_BLL(gobjUser.dsID_lop_sql)).He_dao_tao
        FillCombo(cmbID_he1, dtCombo)


        Dim objHoSo As New HoSoTuyenSinh_BLL
        Dim dtLoadns As New DataTable
        dtLoadns = objHoSo.GET_LIST_YEAR
        FillCombo(cmbNam_tuyen_sinh1, dtLoadns)

        dtCombo = objDanhMuc_BLL.DanhMuc_Load("svNguonTuyenSinh", "ID_nguon_tuyen_sinh", "Nguon_tuyen_sinh")

        dtCombo = objDanhMuc_BLL.DanhMuc_Load("svNganh", "ID_nganh", "Ten_nganh")

        FillCombo(cmbID_chuyen_nganh1, dtCombo)

    End Sub
    ''' <summary>
    ''' Resets the review-tab inputs when the candidate grid has no DataView to filter.
    ''' </summary>
    Private Sub Clear_selected_item()
        cmbID_he.SelectedItem = Nothing
        cmbID_chuyen_nganh.SelectedItem = Nothing
        txtTong_diem.Text = ""
    End Sub
    Private Sub Clear_selected_print()
        cmbID_he1.SelectedItem = Nothing
        cmbID_chuyen_nganh1.SelectedItem = Nothing

    End Sub
    Private Sub Fillter_Data(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_chuyen_nganh.SelectedIndexChanged, cmbID_he.SelectedIndexChanged, chkNV2.CheckedChanged
        Try
            ' Read before any work, because filtering the grids can move focus; it decides at the
            ' end whether focus goes back to the sender.
            Dim focused As Boolean = TypeOf sender Is Control AndAlso sender.Focused
            If is_loaded = False Then Exit Sub

            Dim grdData As DataView
            Dim grdDanhSachTrungTuyenData As DataView
            Dim filterData As String

            ' Starting from a condition that is always true lets each later condition be appended
            ' with And, without checking whether one came before it.
            filterData = "1 = 1"
            If cmbNam_tuyen_sinh.SelectedIndex >= 0 Then
                filterData = filterData & " And Nam_tuyen_sinh = " & cmbNam_tuyen_sinh.SelectedValue.ToString

            End If
            If cmbID_he.SelectedIndex >= 0 Then
                filterData = filterData & " And ID_he = " & cmbID_he.SelectedValue.ToString

            End If

            If cmbID_chuyen_nganh.SelectedIndex >= 0 Then
                filterData = filterData & "AND ID_chuyen_nganh =" & cmbID_chuyen_nganh.SelectedValue.ToString
            End If

            Dim dataview As DataView
            ' Filtering the DefaultView of a copy leaves any view bound directly to
            ' mdtXetTuyenSinh unaffected by this RowFilter.
            dataview = mdtXetTuyenSinh.Copy.DefaultView
            dataview.RowFilter = filterData

            'check dataview exist and value
            If (dataview.Count > 0) Then
                ' Only the first matching row is used, and an empty ID keeps the current
                ' selection. Setting SelectedValue can raise SelectedIndexChanged and run this
                ' handler again.
                If (dataview.Item(0)("ID_he").ToString() <> "") Then
                    Me.cmbID_he.SelectedValue = dataview.Item(0)("ID_he")
                End If
                If (dataview.Item(0)("ID_chuyen_nganh").ToString() <> "") Then
                    Me.cmbID_chuyen_nganh.SelectedValue = dataview.Item(0)("ID_chuyen_nganh")
                End If
                Me.cmbPhuong_an_xet.Text = dataview.Item(0)("Hinh_thuc_xet_tuyen").ToString()
                ' The row's score becomes the minimum-score condition that is applied to the grids
                ' below.
                txtTong_diem.Text = dataview.Item(0)("Tong_diem").ToString()
            Else
                ' DBNull.Value.ToString() is an empty string, which is not numeric, so the score
                ' filter is skipped.
                txtTong_diem.Text = DBNull.Value.ToString()
            End If
            'grid view data

            grdData = grdDanhSachThiSinh.DataSource
            grdDanhSachTrungTuyenData = grdDanhSachTrungTuyen.DataSource

            ' Without a bound view there is nothing to filter, so the selectors are reset instead.
            If grdData Is Nothing Then
                Clear_selected_item()
                Exit Sub
            End If


            Dim strRowFilter As String = "1=1"

            ' An ID of zero or less adds no condition, so both the training-system and major
            ' conditions are optional.
            If cmbID_he.SelectedValue > 0 Then
                strRowFilter += "AND id_he_nhap_hoc =" & cmbID_he.SelectedValue
            End If
            'loc theo diem
            If IsNumeric(txtTong_diem.Text) AndAlso CDbl(txtTong_diem.Text) > 0 Then
                ' Str always writes a period as the decimal separator, so a score of 15.5 becomes
                ' 15.5 whatever the current culture is; a score of zero or a non-numeric one adds
                ' no condition.
                strRowFilter += "AND Tong_diem >=" & Str(CDbl(txtTong_diem.Text))
            End If

            'loc theo nganh hoc nguyen vong 2
            grdDanhSachThiSinh.CurrentCell = Nothing
            ' Clearing the current cells first means neither grid keeps a current row that the new
            ' filter may hide.
            grdDanhSachTrungTuyen.CurrentCell = Nothing
            ' When checked, the major is matched against the second choice and the admitted list
            ' shows only Trung_tuyen_nv2 rows; otherwise the first choice and Trung_tuyen are
            ' used.
            If chkNV2.Checked = True Then
                If cmbID_chuyen_nganh.SelectedValue > 0 Then
                    strRowFilter += " AND Id_nganh_nhap_hoc2 =" & cmbID_chuyen_nganh.SelectedValue
                End If
                ' tren danh sach dat tuyen
                grdDanhSachTrungTuyenData.RowFilter = strRowFilter & " AND Trung_tuyen_nv2 = " & True.ToString
            Else
                If cmbID_chuyen_nganh.SelectedValue > 0 Then
                    strRowFilter += "AND Id_nganh_nhap_hoc =" & cmbID_chuyen_nganh.SelectedValue
                End If
                ' tren danh sach dat tuyen
                grdDanhSachTrungTuyenData.RowFilter = strRowFilter & " AND Trung_tuyen = " & True.ToString
            End If

            'tren danh sach ho so tuyen sinh
            grdData.RowFilter = strRowFilter & " AND  Trung_tuyen = " & False.ToString
            ' The same view object is assigned back to the grid, and the counts below report how
            ' many rows the new filter leaves.
            grdDanhSachThiSinh.DataSource = grdData
            lblSo_ho_so.Text = grdData.Count.ToString

            grdDanhSachTrungTuyen.DataSource = grdDanhSachTrungTuyenData

            lblSo_ho_so_trung_tuyen.Text = grdDanhSachTrungTuyenData.Count.ToString

            ' Mono's grids take the focus when they are filtered: the combo picked from gets it back, here and below.
            If focused Then sender.Focus()
        Catch Ex As Exception
            ' Any error is only shown as a message, so grids whose filter was not yet reassigned
            ' keep their previous rows.
            Thongbao(Ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Filters the admission-notice grid on the print tab, using that tab's own combos and the same
    ''' is_loaded gate.
    ''' </summary>
    Private Sub Fillter_Data_print(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_he1.SelectedIndexChanged, cmbID_chuyen_nganh1.SelectedIndexChanged
        Try
            Dim focused As Boolean = TypeOf sender Is Control AndAlso sender.Focused
            If is_loaded = False Then Exit Sub


            Dim grdData As DataView
            Dim filterData As String

            grdData = grdViewGiayBaoNhaohoc.DataSource

            If grdData Is Nothing Then
                Clear_selected_print()

                Exit Sub
            End If


            filterData = "1=1"


            If cmbID_he1.SelectedValue > 0 Then
                filterData += "AND id_he_nhap_hoc =" & cmbID_he1.SelectedValue

            End If

            ' On this tab the major is matched against the admitted major, ID_Nganh_Trung_Tuyen,
            ' rather than against a chosen major.
            If cmbID_chuyen_nganh1.SelectedValue > 0 Then
                filterData += "AND ID_Nganh_Trung_Tuyen =" & cmbID_chuyen_nganh1.SelectedValue

            End If

            grdViewGiayBaoNhaohoc.CurrentCell = Nothing
            ' Keeps records admitted on either choice; True.ToString yields True, which the
            ' expression parser reads as a boolean literal.
            grdData.RowFilter = filterData & " AND  (Trung_tuyen = " & True.ToString & " OR Trung_tuyen_nv2 = " & True.ToString & ")"

            grdViewGiayBaoNhaohoc.DataSource = grdData

            lblSo_ho_so_nhap_hoc.Text = grdData.Count.ToString
            If focused Then sender.Focus()
        Catch Ex As Exception
            Thongbao(Ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)


        End Try
    End Sub

    ''' <summary>
    ''' The notice button is shown only on the tab at index 1, and the general print button on every
    ''' other tab; the envelope button is hidden in both cases.
    ''' </summary>
    Private Sub set_printer()
        If Me.TabControl1.SelectedIndex = 1 Then
            Me.cmdInGiayBao.Visible = True
            Me.cmdInPhongBiThu.Visible = False
            Me.cmdPrint.Visible = False
        Else
            Me.cmdInGiayBao.Visible = False
            Me.cmdInPhongBiThu.Visible = False
            Me.cmdPrint.Visible = True

        End If
        ' Mono leaves the items that come back from the overflow where the overflow drew them
        ' (over the first buttons); a second layout puts them in their places.
        Me.ToolStrip1.PerformLayout()
    End Sub
    ''' <summary>
    ''' Applies a fixed look and behaviour to a grid. With AutoGenerateColumns off, binding adds no
    ''' columns, so the grid's columns must already be defined. AutoResizeColumns runs once, sizing
    ''' columns to the contents at the time of the call.
    ''' </summary>
    Public Sub SetUpDataGridView(ByVal myDataGridView As DataGridView)
        With myDataGridView
            'Tạo kiểu định dạng cho cột
            .AutoGenerateColumns = False
            .AutoResizeColumns()
            .ColumnHeadersDefaultCellStyle.BackColor = Color.PowderBlue
            .RowHeadersDefaultCellStyle.BackColor = Color.PowderBlue
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.Brown
            .ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)
            ' With EditOnEnter, a cell enters edit mode as soon as it becomes current, with no
            ' extra keystroke or click.
            .EditMode = DataGridViewEditMode.EditOnEnter
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .GridColor = Color.SandyBrown
            .SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            .MultiSelect = False
        End With
    End Sub
End Class
