' Shows the students of the classes picked in a class tree, with counts by gender, a name filter,
' a sort order and a display mode, and runs actions and printouts on the ticked rows. Picking a
' node or a mode calls trvLop_Select, which reloads the grid through one of two loaders, stores
' the mode's row filter in mLoc_hien_thi and reapplies the sort. The name filter and the print
' handlers then work on the DataView bound to the grid. Dialogs that add, remove, move or import
' students call trvLop_Select again when they close. A system parameter, read once when the form
' loads, decides whether the standard loader or the custom-field loader is used.
Imports GarviLin.UniLibrary
Imports GarviLin.BLL.Business
Imports GarviLin.MarkCore.Business
Imports GarviLin.Entity.Entity
Public Class frmDanhSachLop
    ''' <summary>
    ''' Set only at the end of the Load handler. Load sets the display-mode box's index, which
    ''' raises its change event, and this flag keeps that event from loading a list before the tree,
    ''' grid and parameters are ready.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' Holds the system parameter read in Load. Only "1" selects the custom-field loader and the
    ''' display-field panel; any other value disables that panel and uses the standard loader.
    ''' </summary>
    Private Hien_thi_truong_thong_tin_tuy_bien As String = "0"

    'Quy chế của hệ đào tạo
    Dim mQuy_che As Integer = 25

    'Dùng để in nhiều lớp
    Dim mIn_nhieu As Boolean = False
    ''' <summary>
    ''' The display mode's filter the list was loaded with; the name filter is added to it.
    ''' </summary>
    Private mLoc_hien_thi As String = ""
#Region "SetFormat Colums"

    ''' <summary>
    ''' Search helper for the custom-field loader. Load sets its language, and the grid is formatted
    ''' from it with screen code 201.
    ''' </summary>
    Private clsSearch As New TimKiemNangCao_BLL
    ''' <summary>
    ''' Recreated on every standard load, which also uses it to count the genders.
    ''' </summary>
    Private objDanhSach As DanhSachSinhVien_BLL
    Public mID_he As Integer = 0
    Public mID_dt As String = "0"
    ''' <summary>
    ''' mID_he, mID_dt and mID_lops are copied from the tree at each load; mID_lops is a
    ''' comma-separated list of class ids.
    ''' </summary>
    Public mID_lops As String = ""
    ''' <summary>
    ''' Report header settings for code "P1" and the current user. The certificate printouts take
    ''' the school name from its first entry, when there is one.
    ''' </summary>
    Private obj As New BaoCaoTieuDe_BLL("P1", gobjUser.UserID)

    ''' <summary>
    ''' Makes extra buttons and grid columns visible according to the code of the unit using the
    ''' program; units not listed keep the designer's settings. The delete button is also shown for
    ''' the user named ADMIN, whatever the unit.
    ''' </summary>
    Private Sub TuyBienTheoDonViSuDung()
        Dim Ma_dv As String = gDon_vi_su_dung
        Select Case Ma_dv
            Case "ZALRELIO", "WELMEDEX"
                cmdUpdateToThucHanh.Visible = True
                grdDanhSachSinhVien.Columns("Ten_to").Visible = True
            Case "PELVILIO"
                cmdDel.Visible = True
            Case "TORNEDOR"
                grdDanhSachSinhVien.Columns("Tu_van_tuyen_sinh").Visible = True
            Case Else

        End Select
        If gobjUser.UserName.ToUpper = "ADMIN" Then
            cmdDel.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Loads one student's information for the certificate printouts and makes sure the table has
    ''' an "Anh" byte-array column. For one unit code with a non-empty URL_file_anh parameter, the
    ''' photo is downloaded and stored as bytes in the first row; a parameter P and student code M
    ''' give the address P + M + ".jpg". Any exception, a failed download included, is shown in a
    ''' message and the function returns Nothing, which the callers skip.
    ''' </summary>
    Private Function ThongTinSinhVien(ByVal ID_sv As Integer) As DataTable
        Try
            Dim clsSv_info As New ThongTinSinhVien_BLL
            Dim dtThongTinSinhVien As DataTable = clsSv_info.Load_ThongTinSinhVien(ID_sv)

            ' The column is added whether or not a photo is fetched, so the table always has it,
            ' empty unless the download below fills it.
            If Not dtThongTinSinhVien.Columns.Contains("Anh") Then
                dtThongTinSinhVien.Columns.Add("Anh", GetType(Byte()))
            End If

            If dtThongTinSinhVien.Rows.Count > 0 And gDon_vi_su_dung = "BELVITIX" Then
                Dim cls As New ThamSoHeThong_BLL
                Dim url As String = cls.Doc_tham_so("URL_file_anh")
                If url <> "" Then
                    Dim web As New Net.WebClient
                    Dim link As String = url & dtThongTinSinhVien.Rows(0)("Ma_sv").ToString & ".jpg"
                    ' DownloadData blocks until the whole file has arrived. The image is decoded
                    ' from memory and then turned back into bytes by ImageConverter.
                    Dim img As Bitmap = Bitmap.FromStream(New IO.MemoryStream(web.DownloadData(link)))
                    Dim converter As New ImageConverter
                    dtThongTinSinhVien.Rows(0)("Anh") = CType(converter.ConvertTo(img, GetType(Byte())), Byte())
                End If
            End If

            Return dtThongTinSinhVien


        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''' <summary>
    ''' For one unit code and display-mode index 3, fetches the tuition debt summary for the
    ''' selected classes and writes each debtor's Thieu_thua into So_tien_no on the grid's matching
    ''' row. It then shows only the rows with debt and counts them by gender.
    ''' </summary>
    Private Sub Load_danh_sach_no_hoc_phi()
        Dim dstb As DataView
        If gDon_vi_su_dung = "PELVILIO" Then
            If cmbHien_thi.SelectedIndex = 3 Then
                Dim cls As New GarviLin.BLL.Business.BienLaiThu_BLL
                Dim dt As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)
                dstb = cls.TongHop_No_HocPhi_KinhPhiDT_ToanKhoa(mID_lops, 1, 0, CDate("1/1/1990"), CDate("1/1/9999")).DefaultView
                If Not dt.Table.Columns.Contains("No_hoc_phi") Then
                    dt.Table.Columns.Add("So_tien_no", GetType(Double))
                End If
                ' Only amounts above 1 are copied. Students with smaller amounts keep an empty
                ' So_tien_no and so fall outside the "So_tien_no>0" filter below.
                dstb.RowFilter = "Thieu_thua>1"
                For i As Integer = 0 To dstb.Count - 1
                    ' Each pass narrows the grid's own view to one ID_sv to reach that row; the
                    ' filters set after the loop replace this one.
                    dt.RowFilter = "ID_sv=" & dstb(i)("ID_sv").ToString
                    If dt.Count > 0 Then
                        dt(0)("So_tien_no") = dstb(i)("Thieu_thua")
                    End If
                Next
                dt.Table.AcceptChanges()
                dt.RowFilter = "So_tien_no>0 AND Gioi_tinh='Nam'"
                txtNam.Text = dt.Count
                dt.RowFilter = "So_tien_no>0 AND Gioi_tinh='Nữ'"
                txtNu.Text = dt.Count
                dt.RowFilter = "So_tien_no>0"
                ' Stored so that the name filter builds on the debt filter.
                mLoc_hien_thi = dt.RowFilter
                txtSo_sv.Text = dt.Count
                grdDanhSachSinhVien.DataSource = dt
            End If
        End If
    End Sub
    ''' <summary>
    ''' Standard loader. It reads the class, system and training ids from the tree, loads the list
    ''' for the display mode and binds it. Index 0 keeps students not graduated, 1 loads the stopped
    ''' list and shows the old-class column, 2 keeps rows with ID_xu_ly = 11, and any other index
    ''' keeps graduated rows.
    ''' </summary>
    Private Sub Load_danh_sach_sinh_vien()


        mID_lops = trvLop.ID_lop_list
        mID_he = trvLop.ID_he
        mID_dt = trvLop.ID_dt_list


        ' A comma means several classes: "3,7" sets mIn_nhieu True and "3" sets it False. The
        ' print handlers then choose the report code for several classes.
        If mID_lops.Contains(",") Then
            mIn_nhieu = True
        Else
            mIn_nhieu = False
        End If


        objDanhSach = New DanhSachSinhVien_BLL

        Dim dtb As DataView
        If cmbHien_thi.SelectedIndex = 0 Then
            grdDanhSachSinhVien.Columns("Ten_lop_cu").Visible = False
            dtb = objDanhSach.Load_DanhSachSinhVien_List(mID_lops, False).DefaultView
            dtb.RowFilter = "Da_tot_nghiep = 0"
        ElseIf cmbHien_thi.SelectedIndex = 1 Then
            grdDanhSachSinhVien.Columns("Ten_lop_cu").Visible = True
            dtb = objDanhSach.Danh_sach_sinh_vien_ngung_thoi_hoc(mID_lops).DefaultView
        ElseIf cmbHien_thi.SelectedIndex = 2 Then

            grdDanhSachSinhVien.Columns("Ten_lop_cu").Visible = False
            dtb = objDanhSach.Load_DanhSachSinhVien_List(mID_lops, False).DefaultView
            dtb.RowFilter = "ID_xu_ly = 11"
        Else
            grdDanhSachSinhVien.Columns("Ten_lop_cu").Visible = False
            dtb = objDanhSach.Load_DanhSachSinhVien_List(mID_lops, False).DefaultView
            dtb.RowFilter = "Da_tot_nghiep > 0"
        End If


        ' The gender counts are taken on the view after its filter is set, so they match the rows
        ' shown.
        Dim so_sv_nam, so_sv_nu As Integer
        so_sv_nam = objDanhSach.So_sv_nam(dtb)
        so_sv_nu = objDanhSach.So_sv_nu(dtb)

        ' mLoc_hien_thi keeps the mode's filter so that txtHo_ten_TextChanged can add the name
        ' condition to it instead of replacing it. Index 1 sets no filter, which leaves it empty.
        mLoc_hien_thi = dtb.RowFilter
        grdDanhSachSinhVien.DataSource = dtb
        txtSo_sv.Text = dtb.Count
        txtNam.Text = so_sv_nam
        txtNu.Text = so_sv_nu
    End Sub
    ''' <summary>
    ''' Custom-field loader, used when the parameter is "1". The grid is reformatted from the search
    ''' helper, then the list for the mode is loaded. The same view is filtered three times: to
    ''' count men, to count women, and to leave the mode's filter in place.
    ''' </summary>
    Private Sub Load_danh_sach_sinh_vien_tuy_bien()

        mID_lops = trvLop.ID_lop_list
        mID_he = trvLop.ID_he
        mID_dt = trvLop.ID_dt_list


        If mID_lops.Contains(",") Then
            mIn_nhieu = True
        Else
            mIn_nhieu = False
        End If


        Dim dtb As DataView
        Dim so_sv_nam, so_sv_nu As Integer
        Call mdlCommon.FormatGridView(clsSearch, 201, grdDanhSachSinhVien, True)
        If cmbHien_thi.SelectedIndex = 0 Then
            dtb = clsSearch.DanhSachSinhVienTimKiem(mID_lops)
            ' Suppose 30 rows have Dang_hoc=1, 12 of them "Nam" and 17 "Nữ". The counts shown are
            ' then 12 and 17, and the total is 30 once the last filter is set, since the total
            ' includes the row of neither gender.
            dtb.RowFilter = "Dang_hoc=1 AND Gioi_tinh='Nam'"
            so_sv_nam = dtb.Count
            dtb.RowFilter = "Dang_hoc=1 AND Gioi_tinh='Nữ'"
            so_sv_nu = dtb.Count
            dtb.RowFilter = "Dang_hoc=1"
        ElseIf cmbHien_thi.SelectedIndex = 1 Or cmbHien_thi.SelectedIndex = 2 Then
            dtb = clsSearch.DanhSachSinhVienThoiHocTimKiem(mID_lops)
            dtb.RowFilter = "Dang_hoc=0 AND Gioi_tinh='Nam'"
            so_sv_nam = dtb.Count
            dtb.RowFilter = "Dang_hoc=0 AND Gioi_tinh='Nữ'"
            so_sv_nu = dtb.Count
            dtb.RowFilter = "Dang_hoc=0"

        Else
            dtb = clsSearch.DanhSachSinhVienTimKiem(mID_lops)
            dtb.RowFilter = "Dang_hoc=0 AND Gioi_tinh='Nam'"
            so_sv_nam = dtb.Count
            dtb.RowFilter = "Dang_hoc=0 AND Gioi_tinh='Nữ'"
            so_sv_nu = dtb.Count
            dtb.RowFilter = "Dang_hoc=0"
        End If


        mLoc_hien_thi = dtb.RowFilter
        grdDanhSachSinhVien.DataSource = dtb
        txtSo_sv.Text = dtb.Count
        txtNam.Text = so_sv_nam
        txtNu.Text = so_sv_nu
    End Sub

#End Region
#Region "Form Event Handling"

#Region "Standard Handling"
    ''' <summary>
    ''' Order matters here. The tree, grids, permissions and report button are set up first. Setting
    ''' cmbOrder fires its handler on an unbound grid, which leaves the grid unbound. cmbHien_thi is
    ''' set while Loader is still False, so no list is loaded yet. The parameter is read before the
    ''' unit-specific visibility and the custom-field setup.
    ''' </summary>
    Private Sub frmDanhSachLop_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        trvLop.Load_TreeView()
        Call mdlCommon.SetUpDataGridView(grdDanhSachSinhVien)
        Call mdlCommon.SetQuyenTruyCap(Nothing, cmdAdd, cmdRemove, cmdDel)

        Call mdlCommon.SetUpDataGridView(DataGridView2)
        Call mdlCommon.SetUpDataGridView(DataGridView1)

        Call mdlCommon.ThietLapHienThiBaoCao(cmdPrint, Nothing)

        cmbOrder.SelectedIndex = 1
        cmbHien_thi.SelectedIndex = 0
        Dim ClsThamSoHeThong As New ThamSoHeThong_BLL
        Hien_thi_truong_thong_tin_tuy_bien = ClsThamSoHeThong.Doc_tham_so("Hien_thi_truong_thong_tin_tuy_bien")
        TuyBienTheoDonViSuDung()
        If Hien_thi_truong_thong_tin_tuy_bien = "1" Then
            clsSearch.gLang_tran = gLang_tran
            ' Loads the display-field panel for screen code 201, the same code the grid is
            ' formatted with.
            TruongHienThi.Load_Truong_HienThi(201, "201")
            Call mdlCommon.FormatGridView(clsSearch, 201, grdDanhSachSinhVien, True)
        Else
            uiPanelTruongHienThi.Enabled = False
        End If

        Loader = True

    End Sub
    Private Sub DownLoad_PictureServer(ByVal Ma_sv As String)

    End Sub
    ''' <summary>
    ''' Raised when a tree node is picked. It is also called by the mode box and after the dialogs
    ''' that change class membership. Nothing happens unless a class list exists and Khoa_hoc is
    ''' above 0. After loading, the sort handler is called directly, because a freshly bound view
    ''' has no sort.
    ''' </summary>
    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_
        If Not trvLop.ID_lop_list Is Nothing AndAlso trvLop.Khoa_hoc > 0 Then
            If Hien_thi_truong_thong_tin_tuy_bien = "1" Then
                Load_danh_sach_sinh_vien_tuy_bien()
            Else
                Load_danh_sach_sinh_vien()
            End If

            Dim dtBLL As New QuyCheDaoTao
            ' Refreshes the training rules for the selected node's system.
            mQuy_che = dtBLL.Load_QuyChe(trvLop.ID_he)

            Call cmbOrder_SelectedIndexChanged(Nothing, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Fills the whole form with a vertical gradient from gBgColor1 to gBgColor2. A new brush is
    ''' created on each paint and disposed after it.
    ''' </summary>
    Private Sub frmDanhSachLop_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        Dim rect As System.Drawing.Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        Dim myBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0!)
        e.Graphics.FillRectangle(myBrush, 0, 0, Me.Width, Me.Height)
        myBrush.Dispose()
    End Sub
#End Region
    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Sets Chon on every row the view shows; rows hidden by the name or mode filter keep their
    ''' tick. An empty view exits at once, and a grid with no view bound raises an exception that is
    ''' shown as a message.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim Dtb As DataView
            Dtb = CType(grdDanhSachSinhVien.DataSource, DataView)
            If Dtb.Count <= 0 Then
                Exit Sub
            End If

            ' Ends the grid's pending cell edit first and the current row's edit after, or Mono's grid
            ' would write its old value back over the row, or keep the new one unsaved.
            grdDanhSachSinhVien.EndEdit()
            For i As Integer = 0 To Dtb.Count - 1
                Dtb.Item(i)("Chon") = chkAll.Checked
            Next
            grdDanhSachSinhVien.BindingContext(Dtb).EndCurrentEdit()

            grdDanhSachSinhVien.DataSource = Dtb
            grdDanhSachSinhVien.ClearSelection()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the filter on every keystroke from the mode's filter plus the typed text, which
    ''' must match part of Ho_ten or the whole of SoQD_tuyen_sinh. For example, the mode filter
    ''' "Da_tot_nghiep = 0" with the text Lan gives "1=1 AND Da_tot_nghiep = 0 AND (Ho_ten like
    ''' '%Lan%' OR SoQD_tuyen_sinh='Lan')". Clearing the box leaves only the mode's filter.
    ''' </summary>
    Private Sub txtHo_ten_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHo_ten.TextChanged
        Try
            Dim dtb As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)
            ' A base of "1=1" lets every later condition be appended with " AND ", after the
            ' display mode's filter.
            Dim sFilter As String = "1=1" & If(mLoc_hien_thi = "", "", " AND " & mLoc_hien_thi)


            If txtHo_ten.Text <> "" Then
                ' Doubling single quotes keeps the text inside the filter's string literal, so a'b
                ' becomes a''b.
                Dim sTu_khoa As String = txtHo_ten.Text.Replace("'", "''")
                sFilter &= " AND (Ho_ten like '%" & sTu_khoa & "%' OR SoQD_tuyen_sinh='" & sTu_khoa & "')"
            End If

            ' Mono's grid keeps the current cell of a row the filter hides, and fails on the next load;
            ' letting it go takes the focus, which the name box gets back below.
            grdDanhSachSinhVien.CurrentCell = Nothing
            dtb.RowFilter = sFilter

            Dim Nam As Integer = 0
            Dim Nu As Integer = 0

            ' The counts are taken on a copy of the table, so filtering for them leaves the bound
            ' view alone. The total shown is men plus women, so rows with any other Gioi_tinh are
            ' not in it.
            Dim temp As DataTable = (grdDanhSachSinhVien.DataSource.table).copy
            temp.DefaultView.RowFilter = sFilter & " and Gioi_tinh= 'Nam'"
            Nam = temp.DefaultView.Count
            temp.DefaultView.RowFilter = sFilter & " and Gioi_tinh= 'Nữ'"
            Nu = temp.DefaultView.Count

            ' Index 2 has no case here. The view keeps the class-then-name sort that the order box
            ' set, because changing RowFilter does not change Sort.
            Select Case cmbOrder.SelectedIndex
                Case 0
                    dtb.Sort = "Ma_sv"
                Case 1
                    dtb.Sort = "Hoten_order"
            End Select
            grdDanhSachSinhVien.DataSource = dtb
            txtHo_ten.Focus()
            txtSo_sv.Text = Nam + Nu
            txtNam.Text = Nam
            txtNu.Text = Nu

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Sorts the bound view by student code, by Hoten_order, or by class and then Hoten_order. With
    ''' no view bound, nothing is sorted and the grid is bound to Nothing.
    ''' </summary>
    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Try
            Dim dtb As DataView
            dtb = CType(grdDanhSachSinhVien.DataSource, DataView)
            If Not dtb Is Nothing Then

                Select Case cmbOrder.SelectedIndex
                    Case 0
                        dtb.Sort = "Ma_sv"
                    Case 1
                        dtb.Sort = "Hoten_order"
                    Case 2
                        dtb.Sort = "Ten_lop, Hoten_order"
                End Select
            End If
            grdDanhSachSinhVien.DataSource = dtb

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmbHien_thi_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbHien_thi.SelectedIndexChanged
        Try
            ' Ignores the index set during Load. After that, a mode change reloads the list for
            ' the selected node.
            If Loader Then
                trvLop_Select()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Builds the card-making list for the selected classes and user in the helper grid
    ''' DataGridView1 and exports it to Excel. The export has the fixed heading in B1:F1 and the
    ''' tree's title in B2:F2, with data starting at row 4, column 1. Only the main grid's binding
    ''' is checked; its rows are not used.
    ''' </summary>
    Private Sub cmdLam_the_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLam_the.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If grdDanhSachSinhVien.DataSource IsNot Nothing Then
                Dim objBLL As New DanhSachSinhVien_BLL
                Dim Dtb As DataTable = objBLL.DanhSachSinhVien_LamThe(trvLop.ID_lop_list, gobjUser)
                DataGridView1.DataSource = Dtb
                'Export to excel
                Dim ExcelUtl As New GarviLin.UniLibrary.ExportToExcel
                Dim temp As New Collections.ArrayList
                Dim xtitle As New Xls_title("B1", "F1", "DANH SÁCH THÔNG TIN LÀM THẺ SINH VIÊN ", New Font("Arial", 14, FontStyle.Regular), Color.Black)
                temp.Add(xtitle)
                Dim xtitle1 As New Xls_title("B2", "F2", trvLop.Tieu_de.ToUpper, New Font("Arial", 14, FontStyle.Regular), Color.Black)
                temp.Add(xtitle1)
                ExcelUtl.ExportFromDataGridViewToExcel(DataGridView1, temp, 4, 1, "Times New Roman", 12)
            Else
                Thongbao("Chưa có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Same export path as cmdLam_the_Click, with the admission-approval list and DataGridView2,
    ''' and without the wait cursor.
    ''' </summary>
    Private Sub cmdDuyet_tuyen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDuyet_tuyen.Click
        Try
            If grdDanhSachSinhVien.DataSource IsNot Nothing Then
                Dim objBLL As New DanhSachSinhVien_BLL
                Dim Dtb As DataTable = objBLL.DanhSachSinhVien_DuyetTuyen(trvLop.ID_lop_list)
                DataGridView2.DataSource = Dtb
                'Export to excel
                Dim ExcelUtl As New GarviLin.UniLibrary.ExportToExcel
                Dim temp As New Collections.ArrayList
                Dim xtitle As New Xls_title("B1", "F1", "DANH SÁCH SINH VIÊN DUYỆT TUYỂN ", New Font("Arial", 14, FontStyle.Regular), Color.Black)
                temp.Add(xtitle)
                Dim xtitle1 As New Xls_title("B2", "F2", trvLop.Tieu_de.ToUpper, New Font("Arial", 14, FontStyle.Regular), Color.Black)
                temp.Add(xtitle1)
                ExcelUtl.ExportFromDataGridViewToExcel(DataGridView2, temp, 4, 1, "Times New Roman", 12)
            Else
                Thongbao("Chưa có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#Region "Data Handling"
    ''' <summary>
    ''' Collects the ID_sv and Ma_sv of the ticked rows the view shows. For ADMIN at one unit code,
    ''' those rows are deleted from svDanhSach at once and the deletion is logged; every other user
    ''' goes through the removal dialog. The list is reloaded in both cases.
    ''' </summary>
    Private Sub cmdDel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDel.Click
        Try
            ' Taking focus off the grid before Chon is read lets a tick still being edited in a
            ' cell reach its row.
            txtNu.Focus()
            Dim Dtb As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)
            If Dtb.Table.Rows.Count <= 0 Then Exit Sub

            Dim khoa_hoc_lop As Integer = trvLop.Khoa_hoc
            Dim ID_he As Integer = trvLop.ID_he
            Dim danh_sach As String = ""
            Dim Danh_sach_ma_sv As String = ""
            For i As Integer = 0 To Dtb.Count - 1
                If Dtb(i)("Chon") = True Then
                    danh_sach &= Dtb(i)("ID_sv").ToString & ","
                    Danh_sach_ma_sv &= Dtb(i)("Ma_sv").ToString & "; "
                End If
            Next
            ' Ticks on ids 12 and 15 give "12,15,"; dropping the last character leaves "12,15" for
            ' the IN list or the dialog. The codes keep their "; " separators for the log text.
            If danh_sach.Length > 0 Then

                If gobjUser.UserName.ToUpper = "ADMIN" AndAlso gDon_vi_su_dung = "CALVORA" Then
                    danh_sach = danh_sach.Substring(0, danh_sach.Length - 1)
                    Dim clsDanhMuc As New DanhMuc_BLL
                    Dim strQuery As String = "DELETE svDanhSach where ID_sv in (" & danh_sach & ")"
                    Call clsDanhMuc.Execute(strQuery)
                    SaveLog(mdlEnumNConst.LoaiSuKien.Xoa, "Xóa sinh viên khỏi lớp, bao gồm những sinh viên sau: " & Danh_sach_ma_sv)
                    trvLop_Select()
                Else
                    danh_sach = danh_sach.Substring(0, danh_sach.Length - 1)
                    Dim frm As New frmDanhSachLopXoaSinhVien(khoa_hoc_lop, danh_sach, ID_he, Danh_sach_ma_sv)
                    frm.ShowDialog()
                    trvLop_Select()
                End If
            Else
                Thongbao("Bạn hãy chọn sinh viên để xóa khỏi lớp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the add dialog with the node's system, faculty, course and major. The class list is
    ''' passed only when Khoa_hoc is above 0; otherwise "0" is passed. The list is reloaded only
    ''' when the dialog sets flag.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim ID_lop As String = "0"
        If trvLop.Khoa_hoc > 0 Then ID_lop = trvLop.ID_lop_list
        Dim frm As New frmDanhsachLopThemSinhVien(trvLop.ID_he, trvLop.ID_khoa, trvLop.Khoa_hoc, trvLop.ID_chuyen_nganh, ID_lop)
        frm.ShowDialog()
        If frm.flag Then
            trvLop_Select()
        End If
    End Sub

    ''' <summary>
    ''' Passes the ID_sv of every row the view shows, in view order, together with the current grid
    ''' row's index, so the profile form gets the visible list and the current student's position in
    ''' it. A grid with no current row raises an exception, which is shown as a message.
    ''' </summary>
    Private Sub cmdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdView.Click
        Try
            Dim dtb As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)
            ' A non-zero row count converts to True; an empty table skips the form.
            If dtb.Table.Rows.Count Then
                Dim obj As New ArrayList
                For i As Integer = 0 To dtb.Count - 1
                    obj.Add(dtb(i)("ID_sv"))
                Next

                Dim Pos As Integer = grdDanhSachSinhVien.CurrentRow.Index
                Dim ID_lops As String = trvLop.ID_lop_list
                Dim frm As New frmHoSoSinhVien(obj, Pos, ID_lops)
                frm.mID_lops = trvLop.ID_lop_list
                frm.mID_dt = trvLop.ID_dt_list
                frm.mID_he = trvLop.ID_he
                frm.MdiParent = frmMain
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.Show()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Saves each visible row's Ten_to through HoSo_BLL, one call per row, and then reports
    ''' success. An exception from any call leaves the loop, and the message is not shown.
    ''' </summary>
    Private Sub cmdUpdateToThucHanh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdUpdateToThucHanh.Click
        Dim dt As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)
        If dt Is Nothing Then Exit Sub
        Dim cls As New HoSo_BLL
        For i As Integer = 0 To dt.Count - 1
            cls.CapNhatToThucHanh(dt(i)("ID_sv"), dt(i)("Ten_to").ToString)
        Next
        Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
    End Sub
    ''' <summary>
    ''' Gives the SMS dialog a copy of the grid's table with the same row filter, so it sees the
    ''' rows shown without sharing the grid's view. The sort is not carried over.
    ''' </summary>
    Private Sub cmdSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSMS.Click
        Try
            Dim frm As New GarviLin.UniLibrary.frmSendSMS
            Dim dt As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)
            frm.Tieu_de_mac_dinh = "Phòng QLSV thông báo"
            frm.Noi_dung_mac_dinh = ""
            frm.UserName = gobjUser.UserName
            If Not dt Is Nothing Then
                Dim dt1 As DataTable = dt.Table.Copy
                dt1.DefaultView.RowFilter = dt.RowFilter
                frm.ShowDialog(dt1.DefaultView)
            Else
                Thongbao("Không có sinh viên nào để gửi tin nhắn !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Collects the ticked, visible rows the same way as cmdDel_Click and hands them to the
    ''' class-move dialog, with the course, the system id and the log text. The log text starts with
    ''' a fixed heading followed by each code and "; ". The list is reloaded whatever the dialog
    ''' did.
    ''' </summary>
    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        txtNu.Focus()
        Dim Dtb As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)
        If Dtb Is Nothing OrElse Dtb.Table.Rows.Count <= 0 Then Exit Sub
        Dim khoa_hoc_lop As Integer = 0

        khoa_hoc_lop = trvLop.Khoa_hoc
        Dim ID_he As Integer = trvLop.ID_he
        Dim danh_sach As String = ""
        Dim noi_dung As String = "Chuyển lớp gồm những sinh viên sau: "
        For i As Integer = 0 To Dtb.Count - 1
            If Dtb(i)("Chon") = True Then
                danh_sach &= Dtb(i)("ID_sv").ToString & ","
                noi_dung &= Dtb(i)("Ma_sv").ToString & "; "
            End If
        Next
        If danh_sach.Length > 0 Then

            danh_sach = danh_sach.Substring(0, danh_sach.Length - 1)
            Dim frm As New frmDanhSachLopChuyenLop(khoa_hoc_lop, danh_sach, ID_he, noi_dung)
            frm.ShowDialog()
            trvLop_Select()
        Else
            Thongbao("Bạn hãy chọn sinh viên chuyển lớp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

#End Region

#Region "Reporting"
    ''' <summary>
    ''' Exports the main grid as shown, with no title rows, starting at row 1, column 1.
    ''' </summary>
    Private Sub cmdExcel_ds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel_ds.Click
        Try
            If grdDanhSachSinhVien.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim xcls As New GarviLin.UniLibrary.ExportToExcel
            xcls.ExportFromDataGridViewToExcel(grdDanhSachSinhVien, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' The list printouts that follow use the same steps and differ only in report code and
    ''' heading. An empty view returns at once. The whole table goes to the report, rows hidden by
    ''' the filter included, and mIn_nhieu switches to the code for several classes. On error, the
    ''' cursor is reset before the message is shown.
    ''' </summary>
    Private Sub cmdPrint_DanhSach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DSNoiSinh.Click
        Try
            Dim Dtb As New DataView
            Dtb = CType(grdDanhSachSinhVien.DataSource, DataView)
            If Dtb.Count = 0 Then Exit Sub
            Cursor = Cursors.WaitCursor
            Dim sTieuDe As String = "DANH SÁCH SINH VIÊN"
            Dim sTieuDe2 As String = ""
            Dim sTieuDe_Full As String = " "
            sTieuDe2 = trvLop.Tieu_de
            sTieuDe_Full = trvLop.Tieu_de_full
            Dim frm As New frmReportView
            Dim report_code As String = "Danhsachsinhviennoisinh"
            If mIn_nhieu Then
                report_code = "DanhsachsinhviennoisinhNhieuLop"
            End If
            frm.ShowDialog(report_code, Dtb.Table, sTieuDe, sTieuDe2, sTieuDe_Full, "", chkPrint.Checked)
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as cmdPrint_DanhSach_Click, with its own pair of report codes.
    ''' </summary>
    Private Sub cmdPrint_DSSoBD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DSSoBD.Click
        Try
            Dim Dtb As New DataView
            Dtb = CType(grdDanhSachSinhVien.DataSource, DataView)
            If Dtb.Count = 0 Then Exit Sub
            Cursor = Cursors.WaitCursor
            Dim sTieuDe As String = "DANH SÁCH SINH VIÊN"
            Dim sTieuDe2 As String = ""
            Dim sTieuDe_Full As String = " "
            sTieuDe2 = trvLop.Tieu_de
            sTieuDe_Full = trvLop.Tieu_de_full
            Dim frm As New frmReportView
            Dim report_code As String = "DanhsachSinhVienSBD"
            If mIn_nhieu Then
                report_code = "DanhsachsinhvienSBDNhieuLop"
            End If
            frm.ShowDialog(report_code, Dtb.Table, sTieuDe, sTieuDe2, sTieuDe_Full, "", chkPrint.Checked)
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Same steps as cmdPrint_DanhSach_Click, with its own pair of report codes.
    ''' </summary>
    Private Sub cmdPrint_DSSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DSSV.Click
        Try
            Dim Dtb As New DataView
            Dtb = CType(grdDanhSachSinhVien.DataSource, DataView)
            If Dtb.Count = 0 Then Exit Sub
            Cursor = Cursors.WaitCursor
            Dim sTieuDe As String = "DANH SÁCH SINH VIÊN"
            Dim sTieuDe2 As String = ""
            Dim sTieuDe_Full As String = " "
            sTieuDe2 = trvLop.Tieu_de
            sTieuDe_Full = trvLop.Tieu_de_full
            Dim frm As New frmReportView
            Dim report_code As String = "DanhSachSinhVien"
            If mIn_nhieu Then
                report_code = "DanhSachSinhVienNhieuLop"
            End If
            frm.ShowDialog(report_code, Dtb.Table, sTieuDe, sTieuDe2, sTieuDe_Full, "", chkPrint.Checked)
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as cmdPrint_DanhSach_Click, with its own pair of report codes.
    ''' </summary>
    Private Sub cmdPrint_DSTongDiem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DSTongDiem.Click
        Try
            Dim Dtb As New DataView
            Dtb = CType(grdDanhSachSinhVien.DataSource, DataView)
            If Dtb.Count = 0 Then Exit Sub
            Cursor = Cursors.WaitCursor
            Dim sTieuDe As String = "DANH SÁCH SINH VIÊN"
            Dim sTieuDe2 As String = ""
            Dim sTieuDe_Full As String = " "
            sTieuDe2 = trvLop.Tieu_de
            sTieuDe_Full = trvLop.Tieu_de_full
            Dim frm As New frmReportView
            Dim report_code As String = "DanhsachSinhVienTongDiem"
            If mIn_nhieu Then
                report_code = "DanhsachSinhVienTongDiemNhieuLop"
            End If
            frm.ShowDialog(report_code, Dtb.Table, sTieuDe, sTieuDe2, sTieuDe_Full, "", chkPrint.Checked)
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Prints report GiayXacNhanVayVon, one dialog per ticked student. The heading is the
    ''' upper-cased school name from the first report header followed by " XÁC NHẬN", or stays empty
    ''' when there are no headers. The two ShowDialog branches differ only in passing chkPrint's
    ''' state.
    ''' </summary>
    Private Sub cmdPrint_GiayXacNhanVayVon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrint_GiayXacNhanVayVon.Click
        Try
            ' Focusing a label takes focus off the grid before Chon is read.
            lblTong_so.Focus()
            If grdDanhSachSinhVien.DataSource Is Nothing Then Exit Sub

            Dim dt As DataTable = CType(grdDanhSachSinhVien.DataSource, DataView).Table
            Dim tieu_de As String = ""

            ' Walks the whole table, including rows hidden by the filter, and opens one report
            ' dialog for each ticked student whose information loaded (a failure is shown instead).
            For i As Integer = 0 To dt.Rows.Count - 1
                If dt.Rows(i)("Chon") = True Then
                    Dim ttsv As DataTable = ThongTinSinhVien(dt.Rows(i)("ID_sv"))
                    If ttsv Is Nothing Then Continue For
                    If obj.Count > 0 Then
                        tieu_de = obj.BaoCaoTieuDe(0).Tieu_de_Ten_truong.ToUpper & " XÁC NHẬN"
                    End If
                    Dim frm As New frmReportView
                    If chkPrint.Checked Then
                        frm.ShowDialog("GiayXacNhanVayVon", ttsv, "", tieu_de, "", "", True)
                    Else
                        frm.ShowDialog("GiayXacNhanVayVon", ttsv, "", tieu_de, "", "", False)
                    End If
                End If
            Next

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try


    End Sub

    ''' <summary>
    ''' Same steps as cmdPrint_GiayXacNhanVayVon_Click, with report GiayChungNhanSinhVienLamVeXe. It
    ''' also walks every table row, hidden ones included.
    ''' </summary>
    Private Sub cmdPrint_ve_xe_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrint_ve_xe.Click
        Try
            lblTong_so.Focus()
            If grdDanhSachSinhVien.DataSource Is Nothing Then Exit Sub
            Dim dt As DataTable = CType(grdDanhSachSinhVien.DataSource, DataView).Table
            Dim tieu_de As String = ""

            For i As Integer = 0 To dt.Rows.Count - 1
                If dt.Rows(i)("Chon") = True Then
                    Dim ttsv As DataTable = ThongTinSinhVien(dt.Rows(i)("ID_sv"))
                    If ttsv Is Nothing Then Continue For
                    If obj.Count > 0 Then
                        tieu_de = obj.BaoCaoTieuDe(0).Tieu_de_Ten_truong.ToUpper & " XÁC NHẬN"
                    End If
                    Dim frm As New frmReportView
                    If chkPrint.Checked Then
                        frm.ShowDialog("GiayChungNhanSinhVienLamVeXe", ttsv, "", tieu_de, "", "", True)
                    Else
                        frm.ShowDialog("GiayChungNhanSinhVienLamVeXe", ttsv, "", tieu_de, "", "", False)
                    End If
                End If
            Next

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try


    End Sub
    ''' <summary>
    ''' Import needs exactly one class. A list with a comma, or a non-positive id, gets the warning.
    ''' The list reloads only when the dialog reports Import.
    ''' </summary>
    Private Sub cmdImportExcel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdImportExcel.Click
        Try

            If Not trvLop.ID_lop_list.Contains(",") AndAlso CInt(trvLop.ID_lop_list) > 0 Then

                Dim frm As New frmDanhSachLopImportExcel
                frm.ShowDialog(CInt(trvLop.ID_lop_list), trvLop.Tieu_de_full)
                If frm.Import Then
                    Me.trvLop_Select()
                End If
            Else
                Thongbao("Bạn phải chọn đến từng lớp để nhập khẩu sinh viên vào lớp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' There are two paths. For one unit code, a copy of the whole table gets a Co_gia_tri_den
    ''' column and goes to the card list report. For every other unit, a copy keeping only the
    ''' ticked rows opens the card form as an MDI child, without waiting for it.
    ''' </summary>
    Private Sub cmdPrintThe_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrintThe.Click
        Try
            If gDon_vi_su_dung = "BELVITIX" Then
                Dim Dtb As New DataView
                Dtb = CType(grdDanhSachSinhVien.DataSource, DataView)
                If Dtb.Count = 0 Then Exit Sub
                Cursor = Cursors.WaitCursor
                Dim sTieuDe As String = "DANH SÁCH SINH VIÊN"
                Dim sTieuDe2 As String = ""
                Dim sTieuDe_Full As String = " "
                sTieuDe2 = trvLop.Tieu_de
                sTieuDe_Full = trvLop.Tieu_de_full
                Dim frm As New frmReportView
                Dim report_code As String = "DanhSachSinhVienLamThe"
                If mIn_nhieu Then
                    report_code = "DanhSachSinhVienLamThe"
                End If
                Dim dtTam As DataTable = Dtb.Table.Copy
                If Not dtTam.Columns.Contains("Co_gia_tri_den") Then
                    dtTam.Columns.Add("Co_gia_tri_den", GetType(Date))
                End If
                If dtTam.Columns.Contains("Ngay_nhap_hoc") Then
                    For i As Integer = 0 To dtTam.Rows.Count - 1
                        If Not IsDBNull(dtTam.Rows(i)("Ngay_nhap_hoc")) Then
                            ' AddYears keeps the day and month and adds four to the year. A null
                            ' entry date leaves Co_gia_tri_den null.
                            dtTam.Rows(i)("Co_gia_tri_den") = CDate(dtTam.Rows(i)("Ngay_nhap_hoc")).AddYears(4)
                        End If
                    Next
                End If
                ' Every row is left Unchanged before the copy goes to the report.
                dtTam.AcceptChanges()
                frm.ShowDialog(report_code, dtTam, sTieuDe, sTieuDe2, sTieuDe_Full, "", chkPrint.Checked)
                Cursor = Cursors.Default
            Else
                lblNam.Focus()
                ' Under Mono the current row stays in an open row edit, whose tick a table copy leaves out.
                BindingContext(grdDanhSachSinhVien.DataSource).EndCurrentEdit()
                Dim dt As DataTable = grdDanhSachSinhVien.DataSource.table.Copy

                ' Walking from the end keeps the indices of rows not yet visited valid, even where
                ' Delete removes a row at once. The rows marked deleted are dropped by
                ' AcceptChanges below. A False Chon equals 0 in this comparison.
                For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                    If dt.Rows(i)("Chon") = 0 Then
                        dt.Rows(i).Delete()
                    End If
                Next
                dt.AcceptChanges()

                Dim frm As New frmInTheSinhVien(dt)
                frm.MdiParent = frmMain
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.Show()
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as cmdPrint_DanhSach_Click, with the heading for the dossier list.
    ''' </summary>
    Private Sub cmdPrint_DSNhanHoSo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DSNhanHoSo.Click
        Try
            Dim Dtb As New DataView
            Dtb = CType(grdDanhSachSinhVien.DataSource, DataView)
            If Dtb.Count = 0 Then Exit Sub
            Cursor = Cursors.WaitCursor
            Dim sTieuDe As String = "DANH SÁCH SINH VIÊN NHẬN HỒ SƠ"
            Dim sTieuDe2 As String = ""
            Dim sTieuDe_Full As String = " "
            sTieuDe2 = trvLop.Tieu_de
            sTieuDe_Full = trvLop.Tieu_de_full
            Dim frm As New frmReportView
            Dim report_code As String = "DanhSachSinhVienNhanHoSo"
            If mIn_nhieu Then
                report_code = "DanhSachSinhVienNhanHoSo"
            End If
            frm.ShowDialog(report_code, Dtb.Table, sTieuDe, sTieuDe2, sTieuDe_Full, "", chkPrint.Checked)
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the register report from the grid's own table. It loads whole-course totals for the
    ''' tree's class object and the conduct summary for the listed classes. Then, for each student,
    ''' it looks up TBCHT10 and Xep_loai by ID_sv and joins Ten_huyen and Ten_tinh into
    ''' Noi_sinh_day_du. The three columns are added to the grid's table, not to a copy, so they
    ''' stay there after the report.
    ''' </summary>
    Private Sub cmdPrint_DSSo_dang_ba_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DSSo_dang_ba.Click
        Try
            Dim Dtb As DataView
            Dtb = CType(grdDanhSachSinhVien.DataSource, DataView)
            If Dtb.Count = 0 Then Exit Sub
            ' Mono's binding keeps the list's current row in edit: the edit is ended first, or that student's conduct
            ' grade, worked out on the grid's table below, would print empty.
            grdDanhSachSinhVien.BindingContext(Dtb).EndCurrentEdit()
            Dim dtb_sv_semed As DataTable = Dtb.Table
            Dim DiemTong_obtb As DataTable = New DataTable
            ' clsDiemCoreTongHop and clsRL are form fields, replaced here and also by the
            ' graduation-dossier handler.
            clsDiemCoreTongHop = New DiemTongHop(trvLop.ID_he, gobjUser.UserName)
            DiemTong_obtb = clsDiemCoreTongHop.Load_DiemTongHopToanKhoa(trvLop.objLop, 0, False, False, False, False)
            clsRL = New DiemRenLuyen_BLL(trvLop.ID_lop_list, 0, "", True)
            Dim Xep_loai_rl_obtb As DataTable = New DataTable

            Dim dtb_sv_rl As DataTable = clsRL.TongHop_DiemRenLuyenKhoa(dtb_sv_semed, trvLop.ID_he, Xep_loai_rl_obtb, False)

            For Each r As DataRow In dtb_sv_semed.Rows
                ' The column checks run on every row but add columns only on the first pass.
                If Not dtb_sv_semed.Columns.Contains("Noi_sinh_day_du") Then
                    dtb_sv_semed.Columns.Add("Noi_sinh_day_du")
                End If
                If Not dtb_sv_semed.Columns.Contains("Xep_loai") Then
                    dtb_sv_semed.Columns.Add("Xep_loai")
                End If
                If Not dtb_sv_semed.Columns.Contains("TBCHT10") Then
                    dtb_sv_semed.Columns.Add("TBCHT10")
                End If

                ' Each student filters the totals table to its own ID_sv. No match leaves TBCHT10
                ' empty; a match copies the value as text.
                DiemTong_obtb.DefaultView.RowFilter = "ID_sv=" & r("ID_sv")
                If DiemTong_obtb.DefaultView.Count > 0 Then

                    r("TBCHT10") = DiemTong_obtb.DefaultView(0)("TBCHT10").ToString

                End If

                ' The conduct grade is found the same way in the summary built from this same
                ' table; no match leaves Xep_loai empty.
                dtb_sv_rl.DefaultView.RowFilter = "ID_sv=" & r("ID_sv")
                If dtb_sv_rl.DefaultView.Count > 0 Then
                    r("Xep_loai") = dtb_sv_rl.DefaultView(0)("Xep_loai").ToString
                End If


                r("Noi_sinh_day_du") = r("Ten_huyen") & " " & r("Ten_tinh")
            Next

            Dim frm As New frmReportView
            frm.ShowDialog("SoDangBa", dtb_sv_semed, "SỔ ĐĂNG BẠ", trvLop.Tieu_de.ToUpper, "", "", False)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Helpers used by the graduation-dossier and register handlers. Each handler creates the ones
    ''' it uses before reading them.
    ''' </summary>
    Private clsRL As DiemRenLuyen_BLL
    Private clsKT As KhenThuong_BLL
    Private clsKL As KyLuat_BLL
    Private clsDiemCore As New DiemSinhVien
    Private clsDiemCoreTongHop As New DiemTongHop
    Private mdtSv As DataTable
    ''' <summary>
    ''' For each ticked, visible row, builds the student's score object from its ID_he, ID_sv and
    ''' ID_dt and calls LoadHocTap_RenLuyen with the whole-course scores and summary grades. The
    ''' class-level student table and the conduct, reward and discipline helpers are built once
    ''' before the loop and shared by every student.
    ''' </summary>
    Private Sub cmdPrint_hs_tn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DSHoSoTotNghiep.Click
        txtHo_ten.Focus()
        Dim dt As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)
        If dt Is Nothing Then Exit Sub
        Dim cls As New HoSo_BLL
        Dim cls_sv As New DanhSachSinhVien_BLL(mID_lops, False)
        mdtSv = cls_sv.Danh_sach_sinh_vien_bang_diem(mID_lops, 0)
        clsRL = New DiemRenLuyen_BLL(mID_lops, 0, "", True)
        clsKT = New KhenThuong_BLL
        clsKL = New KyLuat_BLL(mID_lops, True)
        Dim frm As New frmReportView
        For i As Integer = 0 To dt.Count - 1
            If dt(i)("Chon") Then
                Dim dtHoctap, dtRenluyen, dtKyluat As New DataTable
                ' A new DiemSinhVien is created per student, so the DiemTongKet and QuyChe values
                ' passed below come from that student's own load.
                clsDiemCore = New DiemSinhVien(dt(i)("ID_he"), dt(i)("ID_sv"), dt(i)("ID_dt"))
                Dim dtDiem As DataTable = clsDiemCore.Load_BangDiemToanKhoa.Table
                cls.LoadHocTap_RenLuyen(dt(i)("ID_sv"), dt(i)("Ma_sv"), mdtSv, mID_he, mID_dt, clsRL, clsKT, clsKL, _
                                         dtHoctap, dtRenluyen, dtKyluat, dtDiem, clsDiemCore.DiemTongKet.TBCHT4, clsDiemCore.DiemTongKet.TBCHT10, clsDiemCore.DiemTongKet.TBCHT4_tich_luy, clsDiemCore.DiemTongKet.Xep_loai10, clsDiemCore.DiemTongKet.Xep_loai4, clsDiemCore.QuyChe.TBCHT_lam_tron)

            End If
        Next
    End Sub
    ''' <summary>
    ''' Prints the front of student cards. The filtered view itself goes to the report, unlike the
    ''' list printouts, which pass the whole table. The view's filter is replaced rather than
    ''' extended, so ticked rows hidden by the name filter are printed too. The earlier filter is
    ''' set back even when nothing is ticked.
    ''' </summary>
    Private Sub cmdPrint_InTheSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_InTheSV_Mattruoc.Click
        Try
            Label7.Focus()
            Dim Dtb As New DataView
            Dtb = CType(grdDanhSachSinhVien.DataSource, DataView)
            ' Only ticked rows are printed. The filter that was in place before is then set back.
            ' Under Mono the grid's edit and the current row's stay open: the filter would drop their tick or empty the grid.
            grdDanhSachSinhVien.EndEdit()
            BindingContext(Dtb).EndCurrentEdit()
            Dim sLoc As String = Dtb.RowFilter
            Dtb.RowFilter = "Chon=True"
            If Dtb.Count = 0 Then
                Dtb.RowFilter = sLoc
                Exit Sub
            End If
            Cursor = Cursors.WaitCursor
            Dim frm As New frmReportView
            Dim report_code As String = "TheSinhVien"
            frm.ShowDialog(report_code, Dtb, "", "", "", "", chkPrint.Checked)
            Cursor = Cursors.Default
            ' Mono's grid opens an edit on the first ticked row, which would tick the row put there next.
            grdDanhSachSinhVien.EndEdit()
            Dtb.RowFilter = sLoc
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as cmdPrint_InTheSV_Click, with report TheSinhVienMatSau.
    ''' </summary>
    Private Sub cmdPrint_InTheSV_MatSau_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint_InTheSV_MatSau.Click
        Try
            Label7.Focus()
            Dim Dtb As New DataView
            Dtb = CType(grdDanhSachSinhVien.DataSource, DataView)
            ' Only ticked rows are printed. The filter that was in place before is then set back.
            ' Under Mono the grid's edit and the current row's stay open: the filter would drop their tick or empty the grid.
            grdDanhSachSinhVien.EndEdit()
            BindingContext(Dtb).EndCurrentEdit()
            Dim sLoc As String = Dtb.RowFilter
            Dtb.RowFilter = "Chon=True"
            If Dtb.Count = 0 Then
                Dtb.RowFilter = sLoc
                Exit Sub
            End If
            Cursor = Cursors.WaitCursor
            Dim frm As New frmReportView
            Dim report_code As String = "TheSinhVienMatSau"
            frm.ShowDialog(report_code, Dtb, "", "", "", "", chkPrint.Checked)
            Cursor = Cursors.Default
            ' Mono's grid opens an edit on the first ticked row, which would tick the row put there next.
            grdDanhSachSinhVien.EndEdit()
            Dtb.RowFilter = sLoc
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub


    ''' <summary>
    ''' Same steps as cmdPrint_GiayXacNhanVayVon_Click, with report GiayXacNhanSinhVien, walking
    ''' every table row.
    ''' </summary>
    Private Sub cmdPrint_GiayChungNhanSinhVien_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint_GiayChungNhanSinhVien.Click
        Try
            lblTong_so.Focus()
            If grdDanhSachSinhVien.DataSource Is Nothing Then Exit Sub
            Dim dt As DataTable = CType(grdDanhSachSinhVien.DataSource, DataView).Table
            Dim tieu_de As String = ""
            For i As Integer = 0 To dt.Rows.Count - 1
                If dt.Rows(i)("Chon") = True Then
                    Dim ttsv As DataTable = ThongTinSinhVien(dt.Rows(i)("ID_sv"))
                    If ttsv Is Nothing Then Continue For
                    If obj.Count > 0 Then
                        tieu_de = obj.BaoCaoTieuDe(0).Tieu_de_Ten_truong.ToUpper & " XÁC NHẬN"
                    End If
                    Dim frm As New frmReportView
                    If chkPrint.Checked Then
                        frm.ShowDialog("GiayXacNhanSinhVien", ttsv, "", tieu_de, "", "", True)
                    Else
                        frm.ShowDialog("GiayXacNhanSinhVien", ttsv, "", tieu_de, "", "", False)
                    End If
                End If
            Next

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#End Region

End Class
