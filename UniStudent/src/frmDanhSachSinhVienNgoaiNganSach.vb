' Lets the user move students of the classes picked in HeKhoaKhoaLop1 between two lists, split by
' the Ngoai_ngan_sach column: the left grid shows rows with 0 and the right grid rows with 1.
' cmdSeach fetches the list through a DanhSachSinhVien_BLL kept in mclsDSSV. btnAdd and btnDel run
' after it, writing each ticked "Chon" row back through that same object as 1 or 0, then
' refetching and rebuilding both grids. The name and code boxes narrow only the left grid by
' rewriting its view's RowFilter, while print and Excel export both read the right grid.
Imports System.Drawing.Drawing2D
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Imports GarviLin.BLL
Imports GarviLin.UniLibrary
Imports GarviLin.Client



Public Class frmDanhSachSinhVienNgoaiNganSach
    ''' <summary>
    ''' Class ID list taken from HeKhoaKhoaLop1 on each search; it may hold several IDs separated by
    ''' commas, and stays "0" until a search has run.
    ''' </summary>
    Dim dsID_lop As String = "0"
    ''' <summary>
    ''' Created anew on each search and reused by btnAdd and btnDel. Before any search both grids
    ''' are empty, so their CurrentRow check exits before this field is touched.
    ''' </summary>
    Dim mclsDSSV As DanhSachSinhVien_BLL
    ''' <summary>
    ''' True when the last searched ID list held a comma, i.e. more than one class; for example
    ''' "12,15" gives True and "12" gives False.
    ''' </summary>
    Dim mIn_nhieu As Boolean = False
    Private Sub frmDanhSachSinhVienNgoaiNganSach_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        Call SetUpDataGridView(grdViewDanhSach)
        Call SetUpDataGridView(grdViewSinhVienDaChon)
        Call SetQuyenTruyCap(Nothing, btnAdd, Nothing, btnDel)
    End Sub

    Private Sub frmDanhSachSinhVienNgoaiNganSach_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Dim r As New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 makes the gradient run top to bottom, from gBgColor1 to gBgColor2. A new
        ' brush is built on every paint, so it is disposed right after filling.
        Dim b As Brush = New LinearGradientBrush(r, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub
    Private Sub optAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optAll.CheckedChanged
        Dim mdv_SV_chua_vao_Ns As DataView = CType(Me.grdViewDanhSach.DataSource, DataView)

        If Not mdv_SV_chua_vao_Ns Is Nothing Then

            ' Ends the grid's pending cell edit first, or Mono's grid would write its old value back over the row.
            grdViewDanhSach.EndEdit()
            ' Count is taken after the RowFilter, so only rows the name or code filter leaves
            ' visible get ticked or unticked; hidden rows keep their "Chon" value.
            For i As Integer = 0 To mdv_SV_chua_vao_Ns.Count - 1

                mdv_SV_chua_vao_Ns(i)("Chon") = optAll.Checked
            Next

        End If

    End Sub

    Private Sub optAll1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optAll1.CheckedChanged
        Dim mdv_SV_chua_vao_Ns As DataView = CType(Me.grdViewSinhVienDaChon.DataSource, DataView)

        If Not mdv_SV_chua_vao_Ns Is Nothing Then

            ' As in optAll: the grid's pending cell edit is ended first.
            grdViewSinhVienDaChon.EndEdit()
            ' The right grid has its own copied table, so ticking here never changes the "Chon"
            ' values in the left grid.
            For i As Integer = 0 To mdv_SV_chua_vao_Ns.Count - 1

                mdv_SV_chua_vao_Ns(i)("Chon") = optAll1.Checked
            Next
            grdViewSinhVienDaChon.DataSource = mdv_SV_chua_vao_Ns

        End If
    End Sub

    ''' <summary>
    ''' Loads the same two lists as cmdSeach, but leaves lblSo_sv1 and mIn_nhieu unchanged.
    ''' </summary>
    Private Sub trvLop_Select()
        Try

            If HeKhoaKhoaLop1.ID_lop_list IsNot Nothing Then
                dsID_lop = HeKhoaKhoaLop1.ID_lop_list
                mclsDSSV = New DanhSachSinhVien_BLL(dsID_lop, False)


                Dim mdtb As DataTable = mclsDSSV.Danh_sach_sinh_vien()

                ' The left grid binds the table's DefaultView itself, and the text box handlers
                ' later overwrite this same RowFilter. They must keep the "Ngoai_ngan_sach=0"
                ' part, or students already in the right list would show on the left too.
                mdtb.DefaultView.RowFilter = "Ngoai_ngan_sach=0"

                grdViewDanhSach.DataSource = mdtb.DefaultView
                ' A copy gives the right grid a separate DefaultView and separate rows. Filtering
                ' or ticking one grid then leaves the other alone, whereas two filters on a single
                ' DefaultView would overwrite each other.
                Dim mdtb2 As DataTable = mdtb.Copy
                mdtb2.DefaultView.RowFilter = "1=1"
                mdtb2.DefaultView.RowFilter = "Ngoai_ngan_sach=1"

                grdViewSinhVienDaChon.DataSource = mdtb2.DefaultView
                ' Count is the number of rows with Ngoai_ngan_sach=1 and is turned into label text
                ' by implicit conversion.
                labSoSv_thu.Text = mdtb2.DefaultView.Count

            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            ' Commits a checkbox still being edited, so its "Chon" value is in the DataView before
            ' the loop reads it.
            grdViewDanhSach.EndEdit()
            If grdViewDanhSach.CurrentRow Is Nothing Then
                Exit Sub
            End If


            Dim mdv_SV_chua_vao_Ns As DataView = CType(Me.grdViewDanhSach.DataSource, DataView)
            Dim mdv_da_them As DataView = CType(Me.grdViewSinhVienDaChon.DataSource, DataView)
            For i As Integer = 0 To mdv_SV_chua_vao_Ns.Count - 1
                ' "Chon" can be DBNull, whose ToString is "", so such rows are skipped. AndAlso
                ' stops before the value is converted to Boolean; a row holding True is sent,
                ' while DBNull or False is not.
                If Not mdv_SV_chua_vao_Ns(i)("Chon").ToString = "" AndAlso mdv_SV_chua_vao_Ns(i)("Chon") Then
                    ' Each ticked student is written separately with the value 1, which moves it
                    ' to the right list on the refetch below.
                    mclsDSSV.UpdateNgoaiNganSachArr(mdv_SV_chua_vao_Ns(i)("ID_SV"), 1)

                End If
            Next

            ' Both grids are rebuilt from a fresh fetch rather than by moving rows locally. Any
            ' text typed in the name or code boxes is not reapplied, so the left grid shows every
            ' row with Ngoai_ngan_sach=0 again.
            Dim mdtb As DataTable = mclsDSSV.Danh_sach_sinh_vien()
            mdtb.DefaultView.RowFilter = "Ngoai_ngan_sach=0"
            grdViewDanhSach.DataSource = mdtb.DefaultView
            lblSo_sv1.Text = mdtb.DefaultView.Count
            Dim mdtb2 As DataTable = mdtb.Copy
            mdtb2.DefaultView.RowFilter = "1=1"
            mdtb2.DefaultView.RowFilter = "Ngoai_ngan_sach=1"

            grdViewSinhVienDaChon.DataSource = mdtb2.DefaultView
            labSoSv_thu.Text = mdtb2.DefaultView.Count
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        Try
            grdViewSinhVienDaChon.EndEdit()
            If grdViewSinhVienDaChon.CurrentRow Is Nothing Then
                Exit Sub
            End If


            Dim mdv_SV_chua_vao_Ns As DataView = CType(Me.grdViewDanhSach.DataSource, DataView)
            Dim mdv_da_them As DataView = CType(Me.grdViewSinhVienDaChon.DataSource, DataView)
            ' Mirror of btnAdd, reading the right grid's view and writing 0, which returns each
            ' ticked student to the left list after the refetch.
            For i As Integer = 0 To mdv_da_them.Count - 1
                If Not mdv_da_them(i)("Chon").ToString = "" AndAlso mdv_da_them(i)("Chon") Then
                    mclsDSSV.UpdateNgoaiNganSachArr(mdv_da_them(i)("ID_SV"), 0)


                End If
            Next


            Dim mdtb As DataTable = mclsDSSV.Danh_sach_sinh_vien()
            mdtb.DefaultView.RowFilter = "Ngoai_ngan_sach=0"
            grdViewDanhSach.DataSource = mdtb.DefaultView
            lblSo_sv1.Text = mdtb.DefaultView.Count

            Dim mdtb2 As DataTable = mdtb.Copy
            mdtb2.DefaultView.RowFilter = "1=1"
            mdtb2.DefaultView.RowFilter = "Ngoai_ngan_sach=1"

            grdViewSinhVienDaChon.DataSource = mdtb2.DefaultView
            labSoSv_thu.Text = mdtb2.DefaultView.Count
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If grdViewSinhVienDaChon.DataSource IsNot Nothing Then
                Dim clsEx As New ExportToExcel
                Dim str_header As String = ""
                ' Exports the right grid as shown, that is, only the students marked 1.
                clsEx.ExportFromDataGridViewToExcel(grdViewSinhVienDaChon, Nothing, 1, 1, "Times New Roman", 12)

            Else
                mdlMsg.Thongbao("Chưa có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        ' Reached after the Try block whether or not an exception was caught, so the cursor always
        ' returns to normal.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            ' If the right grid has never been bound, this view is Nothing and reading Count
            ' throws; the Catch below then shows the message.
            Dim mdv_DSSV As DataView = CType(Me.grdViewSinhVienDaChon.DataSource, DataView)
            Dim mdtb_bao_cao As New DataTable
            Dim str_Report As String = "DanhSachSinhVienNgoaiNganSach"
            If mdv_DSSV.Count > 0 Then
                mdtb_bao_cao.Columns.Add("Ma_sv", GetType(System.String))
                mdtb_bao_cao.Columns.Add("Ho_ten", GetType(System.String))
                mdtb_bao_cao.Columns.Add("Ngay_sinh", GetType(System.DateTime))
                mdtb_bao_cao.Columns.Add("Ten_lop", GetType(System.String))
                ' Columns added without a type default to String. They carry the report headings,
                ' copied into every row so the report can read them from its data.
                mdtb_bao_cao.Columns.Add("Tieu_de_ten_bo")
                mdtb_bao_cao.Columns.Add("Tieu_de_Ten_truong")
                mdtb_bao_cao.Columns.Add("Tieu_de2")
                Dim mBaoCao_Tieu_De As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
                Dim str_Tieu_De As String = ""
                ' A non-empty heading is uppercased; an empty one is passed through unchanged.
                If HeKhoaKhoaLop1.Tieu_de <> "" Then
                    str_Tieu_De = HeKhoaKhoaLop1.Tieu_de.ToUpper
                Else
                    str_Tieu_De = HeKhoaKhoaLop1.Tieu_de

                End If
                For i As Integer = 0 To mdv_DSSV.Count - 1
                    Dim mdrow As DataRow = mdtb_bao_cao.NewRow
                    mdrow("Tieu_de2") = str_Tieu_De
                    ' Only the first heading entry from BaoCaoTieuDe_BLL is used; with none, both
                    ' heading columns are set to empty strings.
                    If mBaoCao_Tieu_De.Count > 0 Then
                        mdrow("Tieu_de_ten_bo") = mBaoCao_Tieu_De.BaoCaoTieuDe(0).Tieu_de_ten_bo.ToString
                        mdrow("Tieu_de_Ten_truong") = mBaoCao_Tieu_De.BaoCaoTieuDe(0).Tieu_de_Ten_truong.ToString

                    Else
                        mdrow("Tieu_de_ten_bo") = ""
                        mdrow("Tieu_de_Ten_truong") = ""
                    End If

                    mdrow("Ma_sv") = mdv_DSSV(i)("Ma_sv")
                    mdrow("Ho_ten") = mdv_DSSV(i)("Ho_ten")
                    mdrow("Ngay_sinh") = mdv_DSSV(i)("Ngay_sinh")
                    mdrow("Ten_lop") = mdv_DSSV(i)("Ten_lop")
                    mdtb_bao_cao.Rows.Add(mdrow)
                Next
                ' SelectedIndex below 0 means no single class is chosen in the combo, so the
                ' multi-class report layout is used instead; with a class chosen the default name
                ' stays.
                If HeKhoaKhoaLop1.cmbID_lop.SelectedIndex < 0 Then
                    str_Report = "DanhSachSinhVienNgoaiNganSachNhieuLop"

                End If
                Dim mRptView As New frmReportView
                mRptView.ShowDialog(str_Report, mdtb_bao_cao, "", str_Tieu_De, "", "", False)
            End If


        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnLoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            Dim mdv_DS_SV As DataView = CType(Me.grdViewDanhSach.DataSource, DataView)

            If mdv_DS_SV Is Nothing Then
                Exit Sub
            End If


            ' Starts from the left grid's base filter so the filter text boxes never show students
            ' marked 1. For example, a name of "An" and an empty code give "Ngoai_ngan_sach=0 AND
            ' Ho_ten like '%An%'".
            Dim str_loc As String = "Ngoai_ngan_sach=0"


            If Me.txtHo_ten.Text.Trim <> "" Then
                ' Single quotes are doubled so a name such as O'Neil stays one literal inside the
                ' filter expression instead of ending it early.
                str_loc += " AND Ho_ten like '%" & txtHo_ten.Text.Trim.Replace("'", "''") & "%'"


            End If
            If Me.txtMa_sv.Text <> "" Then
                str_loc += " AND Ma_sv like '%" & txtMa_sv.Text.Trim.Replace("'", "''") & "%'"


            End If


            mdv_DS_SV.RowFilter = str_loc
            Me.grdViewDanhSach.DataSource = mdv_DS_SV

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on each keystroke. The filter is rebuilt from both boxes, so typing a name keeps any
    ''' code already entered, and the reverse.
    ''' </summary>
    Private Sub txtHo_ten_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHo_ten.TextChanged
        Try

            Dim mdv_DS_SV As DataView = CType(Me.grdViewDanhSach.DataSource, DataView)

            If mdv_DS_SV Is Nothing Then
                Exit Sub
            End If


            Dim str_loc As String = "Ngoai_ngan_sach=0"


            If Me.txtHo_ten.Text.Trim <> "" Then
                str_loc += " AND Ho_ten like '%" & txtHo_ten.Text.Trim.Replace("'", "''") & "%'"


            End If
            If Me.txtMa_sv.Text <> "" Then
                str_loc += " AND Ma_sv like '%" & txtMa_sv.Text.Trim.Replace("'", "''") & "%'"


            End If


            ' Mono's grid keeps the cell of a row the filter hides, and takes the focus: the box being typed in gets it back.
            Me.grdViewDanhSach.CurrentCell = Nothing
            mdv_DS_SV.RowFilter = str_loc
            Me.grdViewDanhSach.DataSource = mdv_DS_SV
            txtHo_ten.Focus()

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmDanhSachSinhVienNgoaiNganSach_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' The Delete key is handed to HandleCombo_Delkey with the whole form.
            Call HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub cmdSeach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSeach.Click
        Try

            If HeKhoaKhoaLop1.ID_lop_list IsNot Nothing Then
                dsID_lop = HeKhoaKhoaLop1.ID_lop_list
                ' A comma means the list holds more than one class, which is what mIn_nhieu
                ' records.
                If dsID_lop.Contains(",") Then
                    mIn_nhieu = True
                Else
                    mIn_nhieu = False
                End If
                mclsDSSV = New DanhSachSinhVien_BLL(dsID_lop, False)


                Dim mdtb As DataTable = mclsDSSV.Danh_sach_sinh_vien()
                mdtb.DefaultView.RowFilter = "Ngoai_ngan_sach=0"

                grdViewDanhSach.DataSource = mdtb.DefaultView
                ' lblSo_sv1 counts the left list and labSoSv_thu the right list, each after its
                ' own filter. If ID_lop_list is Nothing, both grids keep their earlier data.
                lblSo_sv1.Text = mdtb.DefaultView.Count
                Dim mdtb2 As DataTable = mdtb.Copy
                mdtb2.DefaultView.RowFilter = "1=1"
                mdtb2.DefaultView.RowFilter = "Ngoai_ngan_sach=1"

                grdViewSinhVienDaChon.DataSource = mdtb2.DefaultView
                labSoSv_thu.Text = mdtb2.DefaultView.Count

            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    ''' <summary>
    ''' Same filter as txtHo_ten_TextChanged; both handlers must build it the same way, since either
    ''' one replaces the whole RowFilter.
    ''' </summary>
    Private Sub txtMa_sv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMa_sv.TextChanged
        Try

            Dim mdv_DS_SV As DataView = CType(Me.grdViewDanhSach.DataSource, DataView)

            If mdv_DS_SV Is Nothing Then
                Exit Sub
            End If


            Dim str_loc As String = "Ngoai_ngan_sach=0"


            If Me.txtHo_ten.Text.Trim <> "" Then
                str_loc += " AND Ho_ten like '%" & txtHo_ten.Text.Trim.Replace("'", "''") & "%'"


            End If
            If Me.txtMa_sv.Text <> "" Then
                str_loc += " AND Ma_sv like '%" & txtMa_sv.Text.Trim.Replace("'", "''") & "%'"


            End If


            ' Clears the current cell for the same reason given in txtHo_ten_TextChanged.
            Me.grdViewDanhSach.CurrentCell = Nothing
            mdv_DS_SV.RowFilter = str_loc
            Me.grdViewDanhSach.DataSource = mdv_DS_SV
            ' Focus goes back to the code box, so typing can continue after the grid is
            ' refiltered.
            txtMa_sv.Focus()

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
