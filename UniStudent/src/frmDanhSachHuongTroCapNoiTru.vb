' The form keeps the per-term list of students who receive a boarding allowance. The left grid
' shows students of the selected classes who are not yet on the list for the chosen term and year,
' and the right grid shows those who are. cmdSeach_Click drives every reload: it fills
' mdtDanhSachHuongTroCapNoiTru through LoadDanhSachHuongTroCapNoiTru, then loads mdtSinhVien, then
' has LoadDanhSach_SinhVien take the listed students out of a copy of it. btnAdd1_Click validates
' the amount boxes with CheckInputData, computes each ticked student's payment, saves it through
' the BLL and moves the row across. btnReMove1_Click deletes ticked rows and searches again, and
' the remaining handlers copy a term's list forward, export it or print the right grid.
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Imports GarviLin.Entity.Entity
Imports GarviLin.UniLibrary

Public Class frmDanhSachHuongTroCapNoiTru
#Region "Khai báo các biến dùng trong form"
    ''' <summary>
    ''' Every student of the selected classes, reloaded by each search. LoadDanhSach_SinhVien
    ''' filters a copy of it, so this table keeps the students already on the list.
    ''' </summary>
    Private mdtSinhVien As DataTable
    ''' <summary>
    ''' Rows already on the list for the last searched term, year and classes. LoadDanhSach_SinhVien
    ''' reads it, so it must be filled before that function runs.
    ''' </summary>
    Private mdtDanhSachHuongTroCapNoiTru As DataTable
    ''' <summary>
    ''' Class id list copied from the selector on each search and handed to DanhSachSinhVien_BLL.
    ''' </summary>
    Private mID_lops As String
    ''' <summary>
    ''' Stays False until Load has finished, so the object combo's SelectedIndexChanged handler does
    ''' not start a search while the combos are still being filled.
    ''' </summary>
    Private mLoader As Boolean = False
    ''' <summary>
    ''' Set by each search: True when a class list exists but no single class is picked in the
    ''' selector's class combo.
    ''' </summary>
    Private mIn_nhieu As Boolean = False
#End Region
#Region "Thao tác trên giao diện form"
    ''' <summary>
    ''' Fills the whole form with a linear gradient from gBgColor1 to gBgColor2 at 90 degrees, so
    ''' the colours run from top to bottom. Using disposes the brush after each paint.
    ''' </summary>
    Private Sub frmDoiTuongTroCap_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim mRect As New Rectangle(0, 0, Me.Width, Me.Height)
        Using g As Drawing.Brush = New Drawing2D.LinearGradientBrush(mRect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(g, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    ''' <summary>
    ''' The order matters: the class selector and all combos are filled before mLoader turns True on
    ''' the last line. The object combo takes ID_dt_hb as its value and Ten_dt_hb as its text.
    ''' </summary>
    Private Sub frmDoiTuongTroCap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim objDanhmuc As New DanhMuc_BLL
        Dim dtDoiTuong As New DataTable
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()

        dtDoiTuong = objDanhmuc.DanhMuc_Load("SELECT * FROM svDoiTuongHocBong")
        FillCombo(cmbDoi_tuong_hb, dtDoiTuong.DefaultView, "ID_dt_hb", "Ten_dt_hb")
        SetUpDataGridView(grdDanhSachSinhVien)
        SetUpDataGridView(grdDanhSachHuongTroCapNoiTru)
        Fill_Combo()
        SetQuyenTruyCap(btnAdd1, btnAdd1, Nothing, btnReMove1)
        ThietLapHienThiBaoCao(cmdPrint, Nothing)
        mLoader = True
    End Sub

    ''' <summary>
    ''' A Delete key press on the form is handed to HandleCombo_Delkey along with the form itself.
    ''' </summary>
    Private Sub frmDoiTuongTroCap_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
#End Region
#Region "Các hàm chức năng"
    Private Sub Fill_Combo()
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
    End Sub

    ''' <summary>
    ''' Every check runs even after an earlier one fails, so all bad boxes get an error icon in one
    ''' pass. ctr keeps only the first failed control in checking order, and that control gets the
    ''' focus. The object choice, monthly amount, month count, course credits and term credits are
    ''' required. The two support amounts may be left empty or "0".
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim ctr As Control = Nothing
        Dim objHoso As New HoSo_BLL()

        ' Disposing the provider clears the icons left by the previous check before the new checks
        ' mark any box.
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()
        If cmbDoi_tuong_hb.SelectedIndex < 0 Then
            Call SetErrPro(cmbDoi_tuong_hb, ErrorProvider1, "Bạn phải chọn đối tượng!", ErrorIconAlignment.MiddleLeft)
            If ctr Is Nothing Then ctr = cmbDoi_tuong_hb
        End If
        If txtMuc_huong_tro_cap_thang.Text.Trim = "" Or txtMuc_huong_tro_cap_thang.Text.Trim = "0" Then
            Call SetErrPro(txtMuc_huong_tro_cap_thang, ErrorProvider1, "Bạn phải nhập số tiền hưởng hàng tháng!", ErrorIconAlignment.MiddleLeft)
            If ctr Is Nothing Then ctr = txtMuc_huong_tro_cap_thang
        End If
        ' This test runs only when the text is neither empty nor "0", so each box gets at most one
        ' of its two messages. For example, "" gets the required message and "abc" gets the
        ' must-be-a-number message.
        If txtMuc_huong_tro_cap_thang.Text.Trim <> "" And txtMuc_huong_tro_cap_thang.Text.Trim <> "0" AndAlso Not IsNumeric(txtMuc_huong_tro_cap_thang.Text.Trim) Then
            Call SetErrPro(txtMuc_huong_tro_cap_thang, ErrorProvider1, "Bạn phải nhập số tiền hưởng hàng tháng là số!", ErrorIconAlignment.MiddleLeft)
            If ctr Is Nothing Then ctr = txtMuc_huong_tro_cap_thang
        End If
        If txtTong_so_thang_huong.Text.Trim = "" Or txtTong_so_thang_huong.Text.Trim = "0" Then
            Call SetErrPro(txtTong_so_thang_huong, ErrorProvider1, "Bạn phải nhập tổng số tháng hưởng!", ErrorIconAlignment.MiddleLeft)
            If ctr Is Nothing Then ctr = txtTong_so_thang_huong
        End If
        If txtTong_so_thang_huong.Text.Trim <> "" And txtTong_so_thang_huong.Text.Trim <> "0" AndAlso Not IsNumeric(txtTong_so_thang_huong.Text.Trim) Then
            Call SetErrPro(txtTong_so_thang_huong, ErrorProvider1, "Bạn phải nhập tổng số tháng hưởng là số!", ErrorIconAlignment.MiddleLeft)
            If ctr Is Nothing Then ctr = txtTong_so_thang_huong
        End If
        If txtSo_tin_chi_khoa_hoc.Text.Trim = "" Or txtSo_tin_chi_khoa_hoc.Text.Trim = "0" Then
            Call SetErrPro(txtSo_tin_chi_khoa_hoc, ErrorProvider1, "Bạn phải nhập tổng tín chỉ khóa học!", ErrorIconAlignment.MiddleLeft)
            If ctr Is Nothing Then ctr = txtSo_tin_chi_khoa_hoc
        End If
        If txtSo_tin_chi_khoa_hoc.Text.Trim <> "" And txtSo_tin_chi_khoa_hoc.Text.Trim <> "0" AndAlso Not IsNumeric(txtSo_tin_chi_khoa_hoc.Text.Trim) Then
            Call SetErrPro(txtSo_tin_chi_khoa_hoc, ErrorProvider1, "Bạn phải nhập tổng tín chỉ khóa học là số!", ErrorIconAlignment.MiddleLeft)
            If ctr Is Nothing Then ctr = txtSo_tin_chi_khoa_hoc
        End If
        If txtSo_tin_chi_huong_trong_ky.Text.Trim = "" Or txtSo_tin_chi_huong_trong_ky.Text.Trim = "0" Then
            Call SetErrPro(txtSo_tin_chi_huong_trong_ky, ErrorProvider1, "Bạn phải nhập tổng tín chỉ hưởng trong kỳ!", ErrorIconAlignment.MiddleLeft)
            If ctr Is Nothing Then ctr = txtSo_tin_chi_huong_trong_ky
        End If
        If txtSo_tin_chi_huong_trong_ky.Text.Trim <> "" And txtSo_tin_chi_huong_trong_ky.Text.Trim <> "0" AndAlso Not IsNumeric(txtSo_tin_chi_huong_trong_ky.Text.Trim) Then
            Call SetErrPro(txtSo_tin_chi_huong_trong_ky, ErrorProvider1, "Bạn phải nhập tổng tín chỉ hưởng trong kỳ là số!", ErrorIconAlignment.MiddleLeft)
            If ctr Is Nothing Then ctr = txtSo_tin_chi_huong_trong_ky
        End If
        If txtSo_tin_chi_huong_trong_ky.Text.Trim = "" Or txtSo_tin_chi_huong_trong_ky.Text.Trim = "0" Then
            Call SetErrPro(txtSo_tin_chi_huong_trong_ky, ErrorProvider1, "Bạn phải nhập tổng tín chỉ hưởng trong kỳ!", ErrorIconAlignment.MiddleLeft)
            If ctr Is Nothing Then ctr = txtSo_tin_chi_huong_trong_ky
        End If
        If txtSo_tin_chi_huong_trong_ky.Text.Trim <> "" And txtSo_tin_chi_huong_trong_ky.Text.Trim <> "0" AndAlso Not IsNumeric(txtSo_tin_chi_huong_trong_ky.Text.Trim) Then
            Call SetErrPro(txtSo_tin_chi_huong_trong_ky, ErrorProvider1, "Bạn phải nhập tổng tín chỉ hưởng trong kỳ là số!", ErrorIconAlignment.MiddleLeft)
            If ctr Is Nothing Then ctr = txtSo_tin_chi_huong_trong_ky
        End If
        ' The support amounts are optional: empty or "0" passes, and any other text must be
        ' numeric.
        If txtHo_tro_do_dung_ca_nhan.Text.Trim <> "" And txtHo_tro_do_dung_ca_nhan.Text.Trim <> "0" AndAlso Not IsNumeric(txtHo_tro_do_dung_ca_nhan.Text.Trim) Then
            Call SetErrPro(txtHo_tro_do_dung_ca_nhan, ErrorProvider1, "Bạn phải nhập số tiền hỗ trợ đồ dùng là số!", ErrorIconAlignment.MiddleLeft)
            If ctr Is Nothing Then ctr = txtHo_tro_do_dung_ca_nhan
        End If
        If txtHo_tro_tien_di_lai.Text.Trim <> "" And txtHo_tro_tien_di_lai.Text.Trim <> "0" AndAlso Not IsNumeric(txtHo_tro_tien_di_lai.Text.Trim) Then
            Call SetErrPro(txtHo_tro_tien_di_lai, ErrorProvider1, "Bạn phải nhập số tiền hỗ trợ đi lại là số!", ErrorIconAlignment.MiddleLeft)
            If ctr Is Nothing Then ctr = txtHo_tro_tien_di_lai
        End If

        ' On any failure the user hears a beep and sees one summary message, and the function
        ' returns False, so btnAdd1_Click stops before touching a row.
        If ctr IsNot Nothing Then
            Beep()
            Call Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckInputData = False
            ctr.Focus()
        Else
            CheckInputData = True
        End If
    End Function

    ''' <summary>
    ''' Returns mdtSinhVien minus every student whose ID_sv is in mdtDanhSachHuongTroCapNoiTru, and
    ''' writes the remaining count into lblSo_sv. When the selector has no class list, it returns
    ''' mdtSinhVien itself, unfiltered, and leaves the label alone.
    ''' </summary>
    Private Function LoadDanhSach_SinhVien() As DataTable
        If HeKhoaKhoaLop1.ID_lop_list Is Nothing Then
            Return mdtSinhVien
        End If

        ' The copy has the same row order as mdtSinhVien, so index i names the same student in
        ' both tables. Delete here only marks rows, which keeps every index valid until
        ' AcceptChanges removes them.
        Dim NewRowMarkList = mdtSinhVien.Copy
        For i As Integer = mdtSinhVien.Rows.Count - 1 To 0 Step -1
            For j As Integer = mdtDanhSachHuongTroCapNoiTru.Rows.Count - 1 To 0 Step -1
                If mdtSinhVien.Rows(i).Item("ID_sv") = mdtDanhSachHuongTroCapNoiTru.Rows(j).Item("ID_SV") Then
                    NewRowMarkList.Rows(i).Delete()
                End If
            Next
        Next
        ' This is where marked rows go: for example, 40 students with 12 of them listed leave 28
        ' rows, and lblSo_sv shows 28.
        NewRowMarkList.AcceptChanges()

        lblSo_sv.Text = NewRowMarkList.Rows.Count
        Return NewRowMarkList
    End Function

    ''' <summary>
    ''' Reads the list for the term (the combo text as an integer), the year text and the selector's
    ''' class list. It keeps the result in mdtDanhSachHuongTroCapNoiTru for LoadDanhSach_SinhVien
    ''' and returns that same table.
    ''' </summary>
    Private Function LoadDanhSachHuongTroCapNoiTru() As DataTable
        Dim objDanhSachHuongTroCapNoiTru As New DanhSachHuongTroCapNoiTru_BLL()

        mdtDanhSachHuongTroCapNoiTru = objDanhSachHuongTroCapNoiTru.Load_DanhSachHuongTroCapNoiTru_List(CInt(cmbHoc_ky.Text), cmbNam_hoc.Text, HeKhoaKhoaLop1.ID_lop_list)
        Return mdtDanhSachHuongTroCapNoiTru
    End Function

    ''' <summary>
    ''' Sets Chon on every row the view shows. Rows hidden by the current RowFilter keep their old
    ''' tick, because a DataView enumerates only the rows that pass its filter.
    ''' </summary>
    Private Sub optAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll.CheckedChanged
        Dim DataView1 As New DataView
        DataView1 = grdDanhSachSinhVien.DataSource
        If DataView1 Is Nothing OrElse DataView1.Count = 0 Then
            Exit Sub
        End If
        Dim i As Integer
        ' Ends the grid's pending cell edit first, or Mono's grid would write its old value back over the row.
        grdDanhSachSinhVien.EndEdit()
        For i = 0 To DataView1.Count - 1 Step 1
            DataView1.Item(i)("Chon") = optAll.Checked
        Next
        ' Assigning the same view back makes the grid show the new ticks.
        grdDanhSachSinhVien.DataSource = DataView1
    End Sub

    ''' <summary>
    ''' Same as optAll_CheckedChanged, but for the right grid, whose ticks btnReMove1_Click reads.
    ''' </summary>
    Private Sub optAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll1.CheckedChanged
        Dim DataView1 As New DataView
        DataView1 = grdDanhSachHuongTroCapNoiTru.DataSource
        If DataView1 Is Nothing OrElse DataView1.Count = 0 Then
            Exit Sub
        End If
        Dim i As Integer
        ' As in optAll: the grid's pending cell edit is ended first.
        grdDanhSachHuongTroCapNoiTru.EndEdit()
        For i = 0 To DataView1.Count - 1 Step 1
            DataView1.Item(i)("Chon") = optAll1.Checked
        Next
        grdDanhSachHuongTroCapNoiTru.DataSource = DataView1
    End Sub

    ''' <summary>
    ''' After Load, picking an object searches again, which narrows the right grid to that object.
    ''' It then puts the object's Sotien_trocap into the monthly amount box as a default. The amount
    ''' is read from the combo's DataView at SelectedIndex, so it relies on the combo items keeping
    ''' the view's order.
    ''' </summary>
    Private Sub cmbDoi_tuong_hb_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDoi_tuong_hb.SelectedIndexChanged
        Try
            Dim focused As Boolean = sender.Focused
            If mLoader = True Then
                ' If the term or year is not chosen, the search only shows its message and
                ' returns, but the amount box is still filled below.
                cmdSeach_Click(sender, e)
                Dim DataView1 As DataView = DirectCast(cmbDoi_tuong_hb.DataSource, DataView)
                Dim Value As Integer = cmbDoi_tuong_hb.SelectedIndex
                If Value >= 0 Then txtMuc_huong_tro_cap_thang.Text = DataView1(Value)("Sotien_trocap").ToString()
            End If
            ' Mono's grid takes the focus when it is filtered: the combo picked from gets it back.
            If focused Then sender.Focus()
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' For each ticked student in the left table, this builds a right-table row from the typed
    ''' values, computes the amounts, marks the left row deleted and saves the record. The save is
    ''' an update when Check_DanhSachHuongTroCapNoiTru reports an existing record and an insert
    ''' otherwise. If any row throws, the loop ends there, records saved before it stay saved, and
    ''' the Catch only shows the message.
    ''' </summary>
    Private Sub btnAdd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd1.Click
        Try
            ' Commits a pending check-box edit so Chon holds what the user ticked.
            grdDanhSachSinhVien.EndEdit()
            Dim Check As Boolean = CheckInputData()
            If Check = False Then
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            Rem Sinh viên chưa được trợ cấp
            Dim NewRowChuaTroCap As New DataTable
            ' Works on the DataTable behind the grid's view, so the loop sees every row, including
            ' ticked rows that the current filter hides.
            NewRowChuaTroCap = grdDanhSachSinhVien.DataSource.Table
            If NewRowChuaTroCap.Rows.Count <= 0 Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            Rem Sinh vien đã được trợ cấp
            Dim mdtDaTroCap As New DataTable
            mdtDaTroCap = grdDanhSachHuongTroCapNoiTru.DataSource.Table
            Dim objDanhSachHuongTroCapNoiTru As New DanhSachHuongTroCapNoiTru_BLL()

            Dim objDanhSachHuongTroCapNoiTru_Entity As New DanhSachHuongTroCapNoiTru()

            ' Walks from the end so indexes stay valid even when Delete removes a row outright
            ' instead of marking it.
            For i As Integer = NewRowChuaTroCap.Rows.Count - 1 To 0 Step -1
                If NewRowChuaTroCap.Rows(i).Item("Chon") = True Then
                    ' Cancels the grid's edit and clears its current cell before the row under
                    ' that cell is deleted.
                    grdDanhSachSinhVien.CancelEdit() : grdDanhSachSinhVien.CurrentCell = Nothing   ' as on 215
                    Dim NewRow = mdtDaTroCap.NewRow
                    NewRow("ID_sv") = NewRowChuaTroCap.Rows(i).Item("ID_sv").ToString()
                    NewRow("Ma_sv") = NewRowChuaTroCap.Rows(i).Item("Ma_sv").ToString()
                    NewRow("Ho_ten") = NewRowChuaTroCap.Rows(i).Item("Ho_ten").ToString()
                    NewRow("Ngay_sinh") = NewRowChuaTroCap.Rows(i).Item("Ngay_sinh").ToString()
                    NewRow("Gioi_tinh") = NewRowChuaTroCap.Rows(i).Item("Gioi_tinh").ToString()

                    ' The object, term, year and amounts come from the form's controls, so every
                    ' student ticked in one click gets the same values.
                    NewRow("ID_doi_tuong_tro_cap") = cmbDoi_tuong_hb.SelectedValue
                    NewRow("Ten_dt_hb") = cmbDoi_tuong_hb.Text
                    NewRow("Hoc_ky") = cmbHoc_ky.Text
                    NewRow("Nam_hoc") = cmbNam_hoc.Text
                    NewRow("Muc_huong_tro_cap_thang") = CInt(txtMuc_huong_tro_cap_thang.Text)
                    NewRow("Tong_so_thang_huong") = CInt(txtTong_so_thang_huong.Text)
                    NewRow("So_tin_chi_huong_trong_ky") = CInt(txtSo_tin_chi_huong_trong_ky.Text)
                    NewRow("So_tin_chi_khoa_hoc") = CInt(txtSo_tin_chi_khoa_hoc.Text)
                    ' An empty box stores 0; otherwise the trimmed text is stored and the column
                    ' converts it.
                    NewRow("Ho_tro_do_dung_ca_nhan") = IIf(txtHo_tro_do_dung_ca_nhan.Text.Trim = "", 0, txtHo_tro_do_dung_ca_nhan.Text.Trim)
                    NewRow("Ho_tro_tien_di_lai") = IIf(txtHo_tro_tien_di_lai.Text.Trim = "", 0, txtHo_tro_tien_di_lai.Text.Trim)
                    NewRow("Ten_lop") = NewRowChuaTroCap.Rows(i).Item("Ten_lop")

                    ' Worked case: 500000 a month for 10 months gives 5000000. With 15 term
                    ' credits out of 120 course credits, the term share is 5000000*15/120 =
                    ' 625000. Adding supports of 100000 and 50000 gives 775000. The Integer
                    ' products throw OverflowException above 2147483647, and the Catch then
                    ' reports it.
                    Dim Tong_muc_huong_theo_khoa_hoc As Integer = Convert.ToInt32(Math.Round(CInt(txtMuc_huong_tro_cap_thang.Text) * CInt(txtTong_so_thang_huong.Text)))
                    ' "/" yields a Double, and Math.Round rounds halves to even before the value
                    ' is stored as Integer. For example, 1000*1/3 gives 333.
                    Dim So_tien_huong_theo_ky As Integer = Math.Round((Tong_muc_huong_theo_khoa_hoc * CInt(txtSo_tin_chi_huong_trong_ky.Text)) / CInt(txtSo_tin_chi_khoa_hoc.Text))
                    Dim Tong_tien_huong_trong_ky As Integer = So_tien_huong_theo_ky + CInt(IIf(txtHo_tro_do_dung_ca_nhan.Text.Trim = "", 0, txtHo_tro_do_dung_ca_nhan.Text.Trim)) + CInt(IIf(txtHo_tro_tien_di_lai.Text.Trim = "", 0, txtHo_tro_tien_di_lai.Text.Trim))

                    NewRow("Tong_muc_huong_theo_khoa_hoc") = Tong_muc_huong_theo_khoa_hoc
                    NewRow("So_tien_huong_theo_ky") = So_tien_huong_theo_ky
                    NewRow("Tong_tien_huong_trong_ky") = Tong_tien_huong_trong_ky
                    ' The new row joins the right table before the source row is marked deleted.
                    ' Both changes become final at AcceptChanges after the loop.
                    mdtDaTroCap.Rows.Add(NewRow)

                    NewRowChuaTroCap.Rows(i).Delete()

                    objDanhSachHuongTroCapNoiTru_Entity = New DanhSachHuongTroCapNoiTru()
                    ' ID_sv is set through the entity's DanhSachSinhVien base type.
                    DirectCast(objDanhSachHuongTroCapNoiTru_Entity, DanhSachSinhVien).ID_sv = CInt(NewRow("ID_sv"))
                    objDanhSachHuongTroCapNoiTru_Entity.Hoc_ky = CInt(NewRow("Hoc_ky"))
                    objDanhSachHuongTroCapNoiTru_Entity.Nam_hoc = CStr(NewRow("Nam_hoc"))
                    objDanhSachHuongTroCapNoiTru_Entity.ID_doi_tuong_tro_cap = CInt(NewRow("ID_doi_tuong_tro_cap"))
                    objDanhSachHuongTroCapNoiTru_Entity.Muc_huong_tro_cap_thang = CInt(NewRow("Muc_huong_tro_cap_thang"))
                    objDanhSachHuongTroCapNoiTru_Entity.Tong_so_thang_huong = CInt(NewRow("Tong_so_thang_huong"))
                    objDanhSachHuongTroCapNoiTru_Entity.So_tin_chi_huong_trong_ky = CDbl(NewRow("So_tin_chi_huong_trong_ky"))
                    objDanhSachHuongTroCapNoiTru_Entity.So_tin_chi_khoa_hoc = CDbl(NewRow("So_tin_chi_khoa_hoc"))
                    objDanhSachHuongTroCapNoiTru_Entity.Ho_tro_do_dung_ca_nhan = CInt(NewRow("Ho_tro_do_dung_ca_nhan"))
                    objDanhSachHuongTroCapNoiTru_Entity.Ho_tro_tien_di_lai = CInt(NewRow("Ho_tro_tien_di_lai"))
                    objDanhSachHuongTroCapNoiTru_Entity.Tong_muc_huong_theo_khoa_hoc = CInt(NewRow("Tong_muc_huong_theo_khoa_hoc"))
                    objDanhSachHuongTroCapNoiTru_Entity.So_tien_huong_theo_ky = CInt(NewRow("So_tien_huong_theo_ky"))
                    objDanhSachHuongTroCapNoiTru_Entity.Tong_tien_huong_trong_ky = CInt(NewRow("Tong_tien_huong_trong_ky"))
                    ' Because the record is updated when it already exists, adding a student who
                    ' is already stored for the term overwrites that record's amounts.
                    If objDanhSachHuongTroCapNoiTru.Check_DanhSachHuongTroCapNoiTru(objDanhSachHuongTroCapNoiTru_Entity) = True Then
                        objDanhSachHuongTroCapNoiTru.Update_DanhSachHuongTroCapNoiTru(objDanhSachHuongTroCapNoiTru_Entity)
                    Else
                        objDanhSachHuongTroCapNoiTru.Insert_DanhSachHuongTroCapNoiTru(objDanhSachHuongTroCapNoiTru_Entity)
                    End If
                End If
            Next

            ' AcceptChanges drops the deleted left rows and commits the added right rows. Each
            ' grid is rebound to its table's DefaultView, which still carries the RowFilter set by
            ' the search.
            NewRowChuaTroCap.AcceptChanges()
            mdtDaTroCap.AcceptChanges()
            grdDanhSachSinhVien.DataSource = NewRowChuaTroCap.DefaultView
            grdDanhSachHuongTroCapNoiTru.DataSource = mdtDaTroCap.DefaultView
            ' The labels count every row in each table, including rows the view's filter hides,
            ' whereas cmdSeach_Click counts only visible rows.
            lblSo_sv.Text = NewRowChuaTroCap.Rows.Count
            lblSo_sv_trocap.Text = mdtDaTroCap.Rows.Count
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, this deletes every ticked row in the right table, including rows hidden
    ''' by the filter. Each delete is called with student, term and year only. It counts the
    ''' deletions in X and searches again so both grids are rebuilt from the stored data.
    ''' </summary>
    Private Sub btnReMove1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReMove1.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            grdDanhSachHuongTroCapNoiTru.EndEdit()
            Dim X As Integer = 0
            ' Before any search the grid has no source, so DataView1 is Nothing and the Count test
            ' throws; the Catch reports that exception.
            Dim DataView1 As DataView = grdDanhSachHuongTroCapNoiTru.DataSource
            If DataView1.Count <= 0 Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If Thongbao("Chắc chắn bạn muốn xóa không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                For i As Integer = DataView1.Table.Rows.Count - 1 To 0 Step -1
                    If DataView1.Table.Rows(i).Item("Chon") = True Then
                        Dim objDanhSachHuongTroCapNoiTru As New DanhSachHuongTroCapNoiTru_BLL()
                        Dim objDanhSachHuongTroCapNoiTru_Entity As New DanhSachHuongTroCapNoiTru()
                        DirectCast(objDanhSachHuongTroCapNoiTru_Entity, DanhSachSinhVien).ID_sv = CInt(DataView1.Table.Rows(i).Item("ID_sv"))
                        objDanhSachHuongTroCapNoiTru_Entity.Hoc_ky = CInt(DataView1.Table.Rows(i).Item("Hoc_ky"))
                        objDanhSachHuongTroCapNoiTru_Entity.Nam_hoc = CStr(DataView1.Table.Rows(i).Item("Nam_hoc"))

                        objDanhSachHuongTroCapNoiTru.Delete_DanhSachHuongTroCapNoiTru(DirectCast(objDanhSachHuongTroCapNoiTru_Entity, DanhSachSinhVien).ID_sv, objDanhSachHuongTroCapNoiTru_Entity.Hoc_ky, objDanhSachHuongTroCapNoiTru_Entity.Nam_hoc)
                        X = X + 1
                    End If
                Next
                If X > 0 Then
                    Thongbao("Đã xóa " & X.ToString & " sinh viên thành công ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    ' Searching again puts the removed students back in the left grid.
                    Call cmdSeach_Click(sender, e)
                Else
                    Call Thongbao("Không có sinh viên nào được xóa, bạn hãy chọn sinh viên để xóa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdTong_hop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the right grid's current view, so only the rows its filter shows are printed. The
    ''' heading comes from the selector's Tieu_de.
    ''' </summary>
    Private Sub cmdTong_hop_mau2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim DataView1 As New DataView
            DataView1 = grdDanhSachHuongTroCapNoiTru.DataSource
            If DataView1 IsNot Nothing Then
                Me.Cursor = Cursors.WaitCursor
                Dim Title As String = "TỔNG HỢP SINH VIÊN TRỢ CẤP"
                Dim TieuDe As String = ""
                Dim TieuDePhu As String = " "
                TieuDe = HeKhoaKhoaLop1.Tieu_de
                Dim objReportView As New frmReportView
                Dim sTenFileBC As String = "DanhsachSinhVienTroCapTongHop"
                objReportView.ShowDialog(sTenFileBC, DataView1, Title, TieuDe, TieuDePhu, "", False)
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Needs both a term and a year, and does nothing when the selector has no class list. The
    ''' right grid is filtered by name or code and by object, while the left grid is filtered by
    ''' name or code only.
    ''' </summary>
    Private Sub cmdSeach_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSeach.Click
        If cmbHoc_ky.SelectedIndex < 0 Then
            Thongbao("Bạn phải chọn Học kỳ để liệt kê danh sách!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        ElseIf cmbNam_hoc.SelectedIndex < 0 Then
            Thongbao("Bạn phải chọn Năm học để liệt kê danh sách!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If

        If HeKhoaKhoaLop1.ID_lop_list IsNot Nothing Then
            mID_lops = HeKhoaKhoaLop1.ID_lop_list
            If HeKhoaKhoaLop1.cmbID_lop.SelectedIndex < 0 Then
                ' No class picked in the selector's class combo means the search covers the whole
                ' class list.
                mIn_nhieu = True
            Else
                mIn_nhieu = False
            End If
            Dim DataView1 As New DataView
            ' The list must load before the student table, because LoadDanhSach_SinhVien subtracts
            ' it.
            DataView1 = LoadDanhSachHuongTroCapNoiTru.DefaultView
            ' "1 = 1" lets each optional clause begin with And. Single quotes are doubled so a
            ' name such as O'Neil stays inside the Like literal.
            Dim S As String = "1 = 1"

            If txtHo_ten.Text <> "" Then
                S &= " And (Ho_ten Like '%" & txtHo_ten.Text.Trim.Replace("'", "''") & "%' OR Ma_sv Like '%" & txtHo_ten.Text.Trim.Replace("'", "''") & "%')"
            End If
            If cmbDoi_tuong_hb.SelectedIndex >= 0 Then
                S &= " And ID_doi_tuong_tro_cap = " & cmbDoi_tuong_hb.SelectedValue.ToString
            End If
            DataView1.RowFilter = S
            grdDanhSachHuongTroCapNoiTru.DataSource = DataView1
            ' Loads all students of the classes after the list, so the subtraction uses the list
            ' just read.
            Dim objDanhSachSinhVien As New DanhSachSinhVien_BLL(mID_lops, False)
            mdtSinhVien = objDanhSachSinhVien.Danh_sach_sinh_vien()

            Dim DataView As DataView = New DataView
            DataView = LoadDanhSach_SinhVien.DefaultView
            If txtHo_ten.Text <> "" Then
                With DataView
                    ' LoadDanhSach_SinhVien returns a fresh copy on this path, so the appended
                    ' filter starts from an empty RowFilter.
                    .RowFilter &= " 1 = 1 And (Ho_ten Like '%" & txtHo_ten.Text.Trim.Replace("'", "''") & "%' OR Ma_sv Like '%" & txtHo_ten.Text.Trim.Replace("'", "''") & "%')"
                End With
                grdDanhSachSinhVien.DataSource = DataView
            Else
                DataView.RowFilter = "1 = 1"
                grdDanhSachSinhVien.DataSource = DataView
            End If
            ' These counts come from the views, so they match what each grid shows after
            ' filtering.
            lblSo_sv_trocap.Text = DataView1.Count
            lblSo_sv.Text = DataView.Count
        End If
    End Sub

    ''' <summary>
    ''' Copies the current term's list to the following term through the BLL. Term 1 goes to term 2
    ''' of the same year. Any other term goes to term 1 of the next year: the first four characters
    ''' of the year text are read as n, and the new year is (n+1) &amp; "-" &amp; (n+2).
    ''' </summary>
    Private Sub cmdCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
        Try
            Dim objDanhSachHuongTroCapNoiTru As New DanhSachHuongTroCapNoiTru_BLL()
            Dim hoc_ky_moi As Integer
            Dim hoc_ky_cu = CInt(cmbHoc_ky.SelectedValue)
            Dim nam_hoc_hien_tai As String = cmbNam_hoc.Text
            Dim nam_hoc_moi As String
            Dim Str As String
            If hoc_ky_cu = 1 Then
                hoc_ky_moi = 2
                nam_hoc_moi = nam_hoc_hien_tai
            Else
                hoc_ky_moi = 1
                nam_hoc_moi = CStr(CInt(Mid(nam_hoc_hien_tai, 1, 4)) + 1) & "-" & CStr(CInt(Mid(nam_hoc_hien_tai, 1, 4)) + 2)
            End If

            ' The copy runs only after the user confirms. The log entry is written after the copy
            ' call returns.
            If Thongbao("Chắc chắn bạn muốn sao chép sang học kỳ " & hoc_ky_moi.ToString & " năm hoc " & nam_hoc_moi & " không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                objDanhSachHuongTroCapNoiTru.Coppy_DanhSachHuongTroCapNoiTru(hoc_ky_cu, nam_hoc_hien_tai, hoc_ky_moi, nam_hoc_moi)

                Str = "Sao chép danh sách hưởng trợ cấp nội trú từ kỳ " & hoc_ky_cu.ToString & " năm học " & nam_hoc_hien_tai & " sang học kỳ " & hoc_ky_moi.ToString & " năm học " & nam_hoc_moi
                SaveLog(LoaiSuKien.Them, Str)
                Thongbao("Đã sao chép danh sách hưởng trợ cấp nội trú từ kỳ " & hoc_ky_moi.ToString & " năm hoc " & nam_hoc_moi & " sau thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the right grid as currently shown, and only when a search has given it a source.
    ''' </summary>
    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            If grdDanhSachHuongTroCapNoiTru.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Dim objExportExcel As New ExportToExcel()
                objExportExcel.ExportFromDataGridViewToExcel(grdDanhSachHuongTroCapNoiTru, Nothing, 1, 1, "Times New Roman", 12)
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same report flow as the other print buttons; only the report file name differs.
    ''' </summary>
    Private Sub cmdPrint_DanhSachTheoLop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DanhSachTheoLop.Click
        Try
            Dim DataView1 As New DataView
            DataView1 = grdDanhSachHuongTroCapNoiTru.DataSource
            If DataView1 IsNot Nothing Then
                Me.Cursor = Cursors.WaitCursor
                Dim Title As String = "DANH SÁCH SINH VIÊN TRỢ CẤP"
                Dim TieuDe As String = ""
                Dim TieuDePhu As String = " "
                TieuDe = HeKhoaKhoaLop1.Tieu_de
                Dim objReportView As New frmReportView
                Dim sTenFileBC As String = "DanhsachSinhVienHuongTroCapNoiTru"
                objReportView.ShowDialog(sTenFileBC, DataView1, Title, TieuDe, TieuDePhu, "", False)
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same as cmdPrint_DanhSachTheoLop_Click, with the summary report file.
    ''' </summary>
    Private Sub cmdPrint_DanhSachTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DanhSachTongHop.Click
        Try
            Dim DataView1 As New DataView
            DataView1 = grdDanhSachHuongTroCapNoiTru.DataSource
            If DataView1 IsNot Nothing Then
                Me.Cursor = Cursors.WaitCursor
                Dim Title As String = "DANH SÁCH SINH VIÊN TRỢ CẤP"
                Dim TieuDe As String = ""
                Dim TieuDePhu As String = " "
                TieuDe = HeKhoaKhoaLop1.Tieu_de
                Dim objReportView As New frmReportView
                Dim sTenFileBC As String = "DanhsachSinhVienHuongTroCapNoiTruTongHop"
                objReportView.ShowDialog(sTenFileBC, DataView1, Title, TieuDe, TieuDePhu, "", False)
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub txtHo_ten_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHo_ten.Leave
        Try
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region


End Class
