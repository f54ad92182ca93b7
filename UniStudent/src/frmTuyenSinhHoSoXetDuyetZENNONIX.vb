' Lists the admission applications of a chosen intake year in a grid, so that staff can narrow
' them by programme, unit and review status, mark them, and record a decision on the marked ones.
' The year combo, the search button and every action reload the year's rows through
' HoSoTuyenSinh_BLL. The grid's DataSource is then the table's DefaultView. Fillter_Data
' re-applies the combo conditions as a RowFilter on that same view. The approve, delete, print and
' tick-all handlers all cast the grid's DataSource back to that DataView, so they act only on the
' rows the current filter lets through.
Imports System.Windows.Forms
Imports GarviLin.Machine.Functions
Imports GarviLin.Catalogue
Imports GarviLin.Machine
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports GarviLin.BLL.Business
Imports System.Data
Imports System.Data.SqlClient
Imports GarviLin.UniLibrary
Imports System.Math

Public Class frmTuyenSinhHoSoXetDuyetZENNONIX
    ''' <summary>
    ''' Shared, so every instance of this form reads the same flag; while it is False the search and
    ''' filter handlers do nothing, which keeps the combo events raised during loading from querying
    ''' the database.
    ''' </summary>
    Public Shared is_loaded As Boolean = False
    Dim mdtXetTuyenSinh As DataTable
    Dim mIn_nhieu As Boolean = False

#Region "Phím tắt - phìm chức năng"
    Private Sub frmTuyenSinhHoSoXetDuyet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
#End Region

#Region "Khởi tạo form"
    ''' <summary>
    ''' The flag is raised only after the combos are filled, so setting the year in LoadCombos does
    ''' not trigger a search; the grid stays empty until a year change or a click on the search
    ''' button.
    ''' </summary>
    Private Sub frmTuyenSinhHoSoList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            is_loaded = False
            SetUpDataGridView(grdDanhSachThiSinh)
            LoadCombos()
            is_loaded = True
        Catch ex As System.Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub LoadCombos()
        Dim dbDanhMuc As New DanhMuc_BLL
        Dim dtTable As New DataTable

        ' The programme list comes from Lop_BLL scoped by the user's class list, so cmbID_he
        ' offers only what that user may see.
        Dim dbLop As New Lop_BLL(gobjUser.dsID_lop_sql)
        dtTable = dbLop.He_dao_tao
        FillCombo(cmbID_he, dtTable)
        ' -----------------------------------------------------------------------------
        Dim dbHosoTT As New HoSoTuyenSinh_BLL
        Dim dtTable1 As New DataTable
        dtTable1 = dbHosoTT.GET_LIST_YEAR
        FillCombo(cmbNam_tuyen_sinh, dtTable1)

        ' Preselects the current year from the list returned by GET_LIST_YEAR; cmdSeach_Click is
        ' not run yet because is_loaded is still False.
        cmbNam_tuyen_sinh.SelectedValue = DateTime.Now.Year
        '---------------------------------------------------------------------------------------------------
        dtTable = dbDanhMuc.DanhMuc_Load("SELECT DISTINCT Don_vi, Don_vi AS Ten_Don_vi FROM svHoSoTuyenSinh")
        FillCombo(cmbDonVi, dtTable)
        '---------------------------------------------------------------------------------------------------
    End Sub
    Private Sub frmTuyenSinhHoSoList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As System.Drawing.Rectangle
        Dim brush As System.Drawing.Drawing2D.LinearGradientBrush
        Try
            rect = New Rectangle(0, 0, Me.Width, Me.Height)
            ' An angle of 90 degrees runs the gradient vertically, from gBgColor1 at the top to
            ' gBgColor2 at the bottom, across the form's whole current size; the brush is disposed
            ' on each paint.
            brush = New LinearGradientBrush(rect, gBgColor1, gBgColor2, 90)
            e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
            brush.Dispose()
        Catch ex As System.Exception
            Thongbao(ex.Message)
        End Try
    End Sub
#End Region

#Region "Xử lý button - lọc dữ liệu"
    Private Sub cmbNam_tuyen_sinh_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNam_tuyen_sinh.SelectedValueChanged
        ' Focused is read late-bound from the Object sender, so this relies on Option Strict being
        ' off.
        Dim focused As Boolean = sender.Focused
        cmdSeach_Click(Nothing, Nothing)
        If focused Then sender.Focus()
    End Sub
    ''' <summary>
    ''' Also called directly with Nothing for sender and e after each action; Fillter_Data then sees
    ''' a sender that is not a Control and restores no focus.
    ''' </summary>
    Private Sub cmdSeach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSeach.Click
        Try
            If is_loaded = True Then
                If cmbNam_tuyen_sinh.Text <> "" Then
                    ' --------------------------------------------------
                    Dim objHoSoTS As New HoSoTuyenSinh_BLL
                    ' A fresh table replaces the view the grid held, so any earlier RowFilter or
                    ' Sort is gone until Fillter_Data runs on the next line.
                    grdDanhSachThiSinh.DataSource = objHoSoTS.Load_HoSoTuyenSinh_List_SOLSAVAN(cmbNam_tuyen_sinh.SelectedValue).DefaultView
                    ' ----------------------------------------------
                    Fillter_Data(sender, e)
                Else
                    Thongbao("Bạn hãy chọn năm tuyển sinh để lọc !")
                    Exit Sub
                End If
            End If
        Catch ex As System.Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmdImportHoSo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportHoSo.Click
        Try
            ' And evaluates both sides; an unselected combo gives a Nothing SelectedValue, which
            ' late-bound compares as zero and so fails the test.
            If cmbNam_tuyen_sinh.SelectedValue > 0 And cmbID_he.SelectedValue > 0 Then
                Dim objImportHS As New frmTuyenSinhImportZENNONIX
                objImportHS.ShowDialog(cmbNam_tuyen_sinh.SelectedValue, cmbID_he.SelectedValue)
                ' The list is reloaded only when the import dialog reports through its Import
                ' property that it brought data in.
                If objImportHS.Import = True Then cmdSeach_Click(Nothing, Nothing)
            Else
                Thongbao("Bạn hãy chọn năm tuyển sinh và hệ để nhập khẩu dữ liệu học viên !")
            End If
        Catch ex As System.Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub Fillter_Data(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged, cmbDonVi.SelectedIndexChanged, cmbTrang_thai_xet.SelectedIndexChanged
        Try
            Dim focused As Boolean = TypeOf sender Is Control AndAlso sender.Focused
            If is_loaded = True Then
                If grdDanhSachThiSinh.DataSource Is Nothing = False Then
                    ' Starting from "1=1" lets each condition be appended with " AND " whether or
                    ' not one came before. For example, with programme 3, unit K'A and status
                    ' index 1, the filter is "1=1 AND id_he_nhap_hoc=3 AND Don_vi='K''A' AND
                    ' Trung_tuyen=1".
                    Dim mstrFilter As String = "1=1"
                    Dim mdtbTable As DataView = CType(grdDanhSachThiSinh.DataSource, DataView)

                    If cmbID_he.SelectedValue > 0 Then mstrFilter &= " AND id_he_nhap_hoc=" & cmbID_he.SelectedValue.ToString
                    ' The single quote is doubled because the DataView expression syntax uses
                    ' quotes to delimit strings.
                    If cmbDonVi.Text <> "" Then mstrFilter &= " AND Don_vi='" & cmbDonVi.Text.Replace("'", "''") & "'"
                    ' The combo's index is used directly as the Trung_tuyen code, so item i must
                    ' stand for code i, which the approve buttons write as 0 (not eligible), 1
                    ' (eligible) and 2 (referred to the council).
                    If cmbTrang_thai_xet.SelectedIndex >= 0 Then mstrFilter &= " AND Trung_tuyen=" & cmbTrang_thai_xet.SelectedIndex.ToString

                    ' Clears the current cell before the filter changes which rows exist.
                    grdDanhSachThiSinh.CurrentCell = Nothing
                    mdtbTable.RowFilter = mstrFilter
                    lblSo_ho_so.Text = CStr(mdtbTable.Count)
                    ' Mono's grid takes the focus when it is filtered: the combo picked from gets it back, here and in the year's.
                    If focused Then sender.Focus()
                End If
            End If
        Catch ex As System.Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub chkCheckAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCheckAll.CheckedChanged
        Try
            ' Only rows visible under the current filter are ticked or unticked. Ticks on hidden
            ' rows stay as they were. With no data loaded, the cast yields Nothing, Count throws,
            ' and the catch shows the message.
            Dim mdtCheck As DataView = CType(grdDanhSachThiSinh.DataSource, DataView)
            Dim mCount As Integer

            For mCount = 0 To mdtCheck.Count - 1
                mdtCheck(mCount)("Chon") = chkCheckAll.Checked
            Next
        Catch ex As System.Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmdPheDuyetHSDuDK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPheDuyetHSDuDK.Click
        Try
            ' A ticked box is still in the grid's editor when a toolbar button is clicked.
            grdDanhSachThiSinh.EndEdit()
            Dim dbTS As New HoSoTuyenSinh_BLL
            Dim mdtVView As DataView = CType(grdDanhSachThiSinh.DataSource, DataView)
            Dim mSoluong As Integer = 0

            ' Only ticked rows that pass the current filter are sent, one BLL call each, with
            ' status code 1. An exception stops the loop, keeping the calls already made, and
            ' skips the reload below.
            For i As Integer = 0 To mdtVView.Count - 1
                If CBool(mdtVView(i)("Chon")) = True Then
                    dbTS.Update_Approved_HoSoTuyenSinh(CInt(mdtVView(i)("ID_ho_so")), 1, 1)
                    mSoluong += 1
                End If
            Next

            If mSoluong > 0 Then Thongbao("Đã phê duyệt " & mSoluong.ToString & " thí sinh đủ điều kiện thành công !") Else Thongbao("Bạn hãy chọn thí sinh để phê duyệt !")
            cmdSeach_Click(Nothing, Nothing)
        Catch ex As System.Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmdPheDuyetHSKhongDuDK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPheDuyetHSKhongDuDK.Click
        Try
            ' A ticked box is still in the grid's editor when a toolbar button is clicked.
            grdDanhSachThiSinh.EndEdit()
            Dim dbTS As New HoSoTuyenSinh_BLL
            Dim mdtVView As DataView = CType(grdDanhSachThiSinh.DataSource, DataView)
            Dim mSoluong As Integer = 0

            ' The same loop as the eligible approval, but writing status code 0 for each ticked
            ' visible row.
            For i As Integer = 0 To mdtVView.Count - 1
                If CBool(mdtVView(i)("Chon")) = True Then
                    dbTS.Update_Approved_HoSoTuyenSinh(CInt(mdtVView(i)("ID_ho_so")), 0, 1)
                    mSoluong += 1
                End If
            Next

            If mSoluong > 0 Then Thongbao("Đã phê duyệt " & mSoluong.ToString & " thí sinh không đủ điều kiện thành công !") Else Thongbao("Bạn hãy chọn thí sinh để phê duyệt !")
            cmdSeach_Click(Nothing, Nothing)
        Catch ex As System.Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmdPheDuyetHSXinHoiDong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPheDuyetHSXinHoiDong.Click
        Try
            ' A ticked box is still in the grid's editor when a toolbar button is clicked.
            grdDanhSachThiSinh.EndEdit()
            Dim dbTS As New HoSoTuyenSinh_BLL
            Dim mdtVView As DataView = CType(grdDanhSachThiSinh.DataSource, DataView)
            Dim mSoluong As Integer = 0

            ' The same loop again, writing status code 2, referral to the council, for each ticked
            ' visible row.
            For i As Integer = 0 To mdtVView.Count - 1
                If CBool(mdtVView(i)("Chon")) = True Then
                    dbTS.Update_Approved_HoSoTuyenSinh(CInt(mdtVView(i)("ID_ho_so")), 2, 1)
                    mSoluong += 1
                End If
            Next

            If mSoluong > 0 Then Thongbao("Đã phê duyệt " & mSoluong.ToString & " thí sinh xin ý kiến hội đồng thành công !") Else Thongbao("Bạn hãy chọn thí sinh để phê duyệt !")
            cmdSeach_Click(Nothing, Nothing)
        Catch ex As System.Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmdDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDel.Click
        Try
            ' A ticked box is still in the grid's editor when a toolbar button is clicked.
            grdDanhSachThiSinh.EndEdit()
            ' Critical plus YesNo shows a warning icon with Yes and No buttons; only Yes deletes.
            If Thongbao("Chắc chắn bạn muốn xóa thí sinh không ?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim dbTS As New HoSoTuyenSinh_BLL
                Dim mdtVView As DataView = CType(grdDanhSachThiSinh.DataSource, DataView)
                Dim mSoluong As Integer = 0

                For i As Integer = 0 To mdtVView.Count - 1
                    If CBool(mdtVView(i)("Chon")) = True Then
                        dbTS.Delete_HoSoTuyenSinh(CInt(mdtVView(i)("ID_ho_so")))
                        mSoluong += 1
                    End If
                Next

                If mSoluong > 0 Then Thongbao("Đã xóa " & mSoluong.ToString & " thí sinh thành công !") Else Thongbao("Bạn hãy chọn thí sinh để xóa !")
            End If
            ' Runs whether or not the deletion was confirmed, so answering No still reloads the
            ' list.
            cmdSeach_Click(Nothing, Nothing)
        Catch ex As System.Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmdChuyenDuLieuTrungTuyen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChuyenDuLieuTrungTuyen.Click
        Try
            Dim dbHS As New HoSoTuyenSinh_BLL

            ' Index 1 is the eligible status, so the transfer is offered only while the list is
            ' filtered to eligible applications.
            If cmbTrang_thai_xet.SelectedIndex = 1 Then
                If Thongbao("Chắc chắn bạn muốn chuyển toàn bộ hồ sơ trúng tuyến sang nhập học không?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = MsgBoxResult.Yes Then
                    If cmbNam_tuyen_sinh.Text <> "" Then
                        ' Only the year's text is passed, so the transfer takes in the whole year
                        ' whatever rows are ticked or filtered in the grid.
                        dbHS.Transfer_HoSoTuyenSinh_ZENNONIX(cmbNam_tuyen_sinh.Text)
                        Thongbao("Đã chuyển dữ liệu thành công !")
                    Else
                        Thongbao("Bạn phải chọn năm học ở tab Xét duyệt hố sơ để chuyển dữ liệu !")
                        cmbNam_tuyen_sinh.Focus()
                    End If
                End If
            Else
                Thongbao("Bạn phải chọn trạng thái đủ điều kiện để chuyển dữ liệu !")
            End If
        Catch ex As System.Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmdPrint_HSTuyenSinh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_HSTuyenSinh.Click
        Try
            Dim mdtbTable As New DataView
            mdtbTable = CType(grdDanhSachThiSinh.DataSource, DataView)
            ' The sort is applied to the grid's own view, so the grid stays sorted by admitted
            ' major after the report closes.
            mdtbTable.Sort = "Nganh_Trung_Tuyen ASC"
            ' An empty filtered view returns before the wait cursor is set, so no cursor is left
            ' to restore.
            If mdtbTable.Count = 0 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor

            Dim mTieuDe As String = "DANH SÁCH HỒ SƠ TRÚNG TUYỂN "
            Dim mReportName As String = ""
            Dim mDieukien As String = ""
            Dim mThongDiep As String = ""
            Dim objReview As New frmReportView
            Dim mFileRPT As String = "DanhSachHoSoTrungTuyenChiTiet"
            ' The report receives the live view, so it prints exactly the rows and order the grid
            ' shows under the current filter.
            objReview.ShowDialog(mFileRPT, mdtbTable, mTieuDe, mDieukien, mThongDiep, "", False)

            Me.Cursor = Cursors.Default
        Catch ex As System.Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmdPrint_TongHopHoSo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_TongHopHoSo.Click
        Try
            Dim mdtbTable As DataView
            Dim mdtbVView As New DataView
            mdtbTable = CType(grdDanhSachThiSinh.DataSource, DataView)
            mdtbTable.Sort = "Nganh_Trung_Tuyen ASC"
            ' Trung_tuyen uses status code 1 (eligible), so this filter reads "Trung_tuyen = 1 OR
            ' Trung_tuyen_nv2 = True". It replaces the combo filter on the grid's own view, so
            ' after printing the grid shows these rows and lblSo_ho_so keeps the old count.
            grdDanhSachThiSinh.CurrentCell = Nothing
            mdtbTable.RowFilter = " Trung_tuyen = 1 OR Trung_tuyen_nv2 = " & True.ToString
            ' When nothing matches, it returns with the replaced filter still on the grid, now
            ' showing no rows.
            If mdtbTable.Count = 0 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor

            Dim mTieuDe As String = "TỔNG HỢP HỒ SƠ TRÚNG TUYỂN NĂM " & cmbNam_tuyen_sinh.Text
            Dim mReportName As String = ""
            Dim mDieukien As String = ""
            Dim mThongDiep As String = ""
            Dim objReview As New frmReportView
            Dim mFileRPT As String = "DanhSachHoSoTrungTuyenTongHop"
            objReview.ShowDialog(mFileRPT, mdtbTable, mTieuDe, mDieukien, mThongDiep, "", False)

            Me.Cursor = Cursors.Default
        Catch ex As System.Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' Only a missing data source is reported here; a filter that hides every row still
            ' goes on to the export call.
            If grdDanhSachThiSinh.DataSource Is Nothing = True Then
                Thongbao("Không có dữ liệu !")
                Exit Sub
            End If
            Dim mClass As New ExportToExcel
            mClass.ExportFromDataGridViewToExcel(grdDanhSachThiSinh, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As System.Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#End Region
End Class
