' Creates or edits one KhenThuong record (decision number and date, Hoc_ky, Nam_hoc, level, type,
' Hinh_thuc) together with the list of students attached to it. The constructor stores the class
' list, record ID and edit flag, which Load, Add and Save read later. Load fills the combos and,
' in edit mode, reads the record and its student rows through KhenThuong_BLL. Add and Delete
' change only the DataView bound to grdDanhSachSinhVien. Save validates the inputs, writes the
' record, rewrites the student links from that view and logs the change.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity

Public Class frmKhenThuong
    ''' <summary>
    ''' Stays 0 when creating a new record; Load and Save read it only in edit mode.
    ''' </summary>
    Private mID_khen_thuong As Integer = 0
    ''' <summary>
    ''' Passed to frmSearchSinhVien and DanhSachSinhVien_BLL so the student search and lookup work
    ''' on the same class list.
    ''' </summary>
    Private mID_lops As String
    Public mEdit As Boolean = False
    ''' <summary>
    ''' The caller may set this before the form loads; if it has any rows it becomes the grid's list
    ''' in both modes, and in edit mode it takes the place of the list loaded from the database.
    ''' </summary>
    Public mdtSv As DataTable

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal ID_lops As String, Optional ByVal ID_khen_thuong As Integer = 0, Optional ByVal Edit As Boolean = False)
        mEdit = Edit
        mID_lops = ID_lops
        mID_khen_thuong = ID_khen_thuong
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmKhenThuong_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must run before the SelectedValue assignments below so that the combos already have
        ' lists to match those values against.
        Fill_combo()
        Call SetUpDataGridView(grdDanhSachSinhVien)
        If mEdit = True Then
            Dim dvSv As New DataView
            Dim KhenThuong_BLL As New KhenThuong_BLL
            dvSv = KhenThuong_BLL.Load_KhenThuong_SinhVien_QuyetDinh(mID_khen_thuong).DefaultView
            Dim objKhenThuong_BLL As New Entity.KhenThuong
            objKhenThuong_BLL = KhenThuong_BLL.Load_KhenThuong(mID_khen_thuong)
            cmbHoc_ky.SelectedValue = objKhenThuong_BLL.Hoc_ky
            cmbNam_hoc.Text = objKhenThuong_BLL.Nam_hoc
            txtSo_QD.Text = objKhenThuong_BLL.So_QD
            ' Ticking the date box here means an edited record passes the date check in
            ' CheckInputData unless the user clears it.
            dtmNgay_QD.Checked = True
            dtmNgay_QD.Value = objKhenThuong_BLL.Ngay_QD
            cmbID_cap.SelectedValue = objKhenThuong_BLL.ID_cap
            cmbID_loai_kt.SelectedValue = objKhenThuong_BLL.ID_loai_kt
            txtHinh_thuc.Text = objKhenThuong_BLL.Hinh_thuc
            If Not IsNothing(mdtSv) AndAlso mdtSv.Rows.Count > 0 Then
                grdDanhSachSinhVien.DataSource = mdtSv.DefaultView
            Else
                grdDanhSachSinhVien.DataSource = dvSv
            End If

        Else
            ' In create mode with no preset rows the grid stays unbound, so the first Add supplies
            ' the view.
            If Not IsNothing(mdtSv) AndAlso mdtSv.Rows.Count > 0 Then
                grdDanhSachSinhVien.DataSource = mdtSv.DefaultView
            End If
        End If
        SetQuyenTruyCap(cmdSave, cmdAdd, , cmdDelete)
    End Sub
    'Add Paint
    Private Sub frmKhenThuong_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim r As New Rectangle(0, 0, Me.Width, Me.Height)
        ' The brush blends gBgColor1 into gBgColor2 at a 90 degree angle across the whole client
        ' area, and it is disposed after the fill because a new brush is made on every paint.
        Dim b As Brush = New Drawing2D.LinearGradientBrush(r, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()

    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim dtbHS_SV As DataView
        Dim dr As DataRowView
        Try
            ' Commits any pending cell edit before the row is looked up and removed.
            grdDanhSachSinhVien.EndEdit()
            dtbHS_SV = CType(grdDanhSachSinhVien.DataSource, DataView)
            If dtbHS_SV Is Nothing Then Exit Sub
            If grdDanhSachSinhVien.CurrentRow Is Nothing Then Exit Sub
            ' The grid row index is used as the position in the DataView, because the grid is
            ' bound to that same view.
            Dim idxCurrRow As Integer = grdDanhSachSinhVien.CurrentRow.Index
            dr = dtbHS_SV.Item(idxCurrRow)
            ' Marks the row as deleted (an added row is removed at once), so it drops out of the
            ' view's default row filter and out of Save's loop. Nothing reaches the database until
            ' Save runs.
            dr.Delete()
            grdDanhSachSinhVien.DataSource = dtbHS_SV

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim dvSinhVien As New DataView
        ' Gives Nothing while the grid is unbound, which replaces the empty DataView created
        ' above.
        dvSinhVien = CType(grdDanhSachSinhVien.DataSource, DataView)
        Dim dtbSinhVien As New DataTable
        Dim srcFrm As New frmSearchSinhVien
        srcFrm.mID_lops = mID_lops
        srcFrm.ShowDialog()
        ' A Tag of 1 means the search was confirmed, and pID_svs is a comma-separated ID list, so
        ' "12,15" becomes the array {"12","15"}.
        If srcFrm.Tag = 1 Then
            Dim pID_svs As String = srcFrm.pID_svs
            Dim ID_sv() As String = pID_svs.Split(",")
            Dim DanhSachSinhVien_BLL As New DanhSachSinhVien_BLL(mID_lops, False)
            dtbSinhVien = DanhSachSinhVien_BLL.Danh_sach_sinh_vien(ID_sv)
            If dvSinhVien Is Nothing Then
                dvSinhVien = dtbSinhVien.DefaultView
            Else
                ' Each result row is copied into the existing table one column at a time, so that
                ' table must have these columns. The same student may be added twice here.
                Dim newRow As DataRow
                For i As Integer = 0 To dtbSinhVien.Rows.Count - 1
                    newRow = dvSinhVien.Table.NewRow()
                    newRow("Chon") = dtbSinhVien.Rows(i)("Chon")
                    newRow("ID_SV") = dtbSinhVien.Rows(i)("ID_SV")
                    newRow("Ma_sv") = dtbSinhVien.Rows(i)("Ma_sv")
                    newRow("Ho_ten") = dtbSinhVien.Rows(i)("Ho_ten")
                    ' Ngay_sinh and ID_lop are copied only when their text is non-empty, so a
                    ' DBNull source value leaves the new cell at its default.
                    If dtbSinhVien.Rows(i)("Ngay_sinh").ToString <> "" Then
                        newRow("Ngay_sinh") = dtbSinhVien.Rows(i)("Ngay_sinh")
                    End If
                    newRow("Ten_lop") = dtbSinhVien.Rows(i)("Ten_lop")
                    If dtbSinhVien.Rows(i)("ID_lop").ToString <> "" Then
                        newRow("ID_lop") = dtbSinhVien.Rows(i)("ID_lop")
                    End If
                    dvSinhVien.Table.Rows.Add(newRow)
                Next
            End If
        End If
        ' Rebinding also happens after a cancelled search, and then it simply keeps the current
        ' view.
        grdDanhSachSinhVien.DataSource = dvSinhVien
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            grdDanhSachSinhVien.EndEdit()
            If Not CheckInputData() Then Exit Sub
            Dim KhenThuong_BLL As New KhenThuong_BLL
            Dim objKhenThuong As New Entity.KhenThuong
            Dim dvSv As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)
            Dim noidung As String = ""
            ' When no list is bound, Save writes nothing and shows no message.
            If dvSv Is Nothing Then Exit Sub
            objKhenThuong.So_QD = txtSo_QD.Text
            objKhenThuong.Ngay_QD = dtmNgay_QD.Value
            objKhenThuong.Hoc_ky = cmbHoc_ky.SelectedValue
            objKhenThuong.Nam_hoc = cmbNam_hoc.Text
            objKhenThuong.ID_loai_kt = cmbID_loai_kt.SelectedValue
            objKhenThuong.ID_cap = cmbID_cap.SelectedValue
            objKhenThuong.Hinh_thuc = txtHinh_thuc.Text
            If mEdit = True Then
                ' Edit mode updates the record, deletes all of its student links and then
                ' reinserts one link for each visible row, so rows removed with Delete are dropped
                ' and duplicate rows are inserted as they are.
                KhenThuong_BLL.Update_KhenThuong(objKhenThuong, mID_khen_thuong)
                KhenThuong_BLL.Delete_KhenThuongSinhVien(mID_khen_thuong)
                noidung = "Sửa quyết định khen thưởng Số QĐ " + objKhenThuong.So_QD.ToString + "; ID_khen_thuong=" + mID_khen_thuong.ToString + " gồm những SV sau: "
                For i As Integer = 0 To dvSv.Count - 1
                    KhenThuong_BLL.Insert_KhenThuongSinhVien(CType(dvSv.Item(i)("ID_sv"), Integer), mID_khen_thuong)
                    noidung += dvSv.Item(i)("Ma_sv").ToString + "; "
                Next
                SaveLog(LoaiSuKien.Sua, noidung)
            Else
                ' A new record is refused when its decision number already exists.
                If KhenThuong_BLL.CheckExist_svKhenThuong(objKhenThuong.So_QD) Then
                    Thongbao("Số quyết định này đã  tồn tại!")
                    txtSo_QD.Focus()
                    Exit Sub
                End If
                KhenThuong_BLL.Insert_KhenThuong(objKhenThuong)
                ' The new record's ID is taken as the highest ID after the insert. The existence
                ' check in the loop means a student listed twice is linked and logged only once.
                Dim ID As Integer = KhenThuong_BLL.GetMaxID_svKhenThuong()
                noidung = "Thêm quyết định khen thưởng Số QĐ " + objKhenThuong.So_QD.ToString + " gồm những SV sau: "
                For i As Integer = 0 To dvSv.Count - 1
                    If Not KhenThuong_BLL.CheckExist_svKhenThuongSinhVien(CType(dvSv.Item(i)("ID_sv"), Integer), ID) Then
                        KhenThuong_BLL.Insert_KhenThuongSinhVien(CType(dvSv.Item(i)("ID_sv"), Integer), ID)
                        noidung += dvSv.Item(i)("Ma_sv").ToString + "; "
                    End If
                Next
                SaveLog(LoaiSuKien.Them, noidung)
            End If
            Thongbao("Đã cập nhật quyết định khen thưởng thành công !", MsgBoxStyle.Information)
            Me.Close()
        Catch ex As Exception
            ' On any error the message is shown and the form stays open.
            Thongbao(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Function CheckInputData() As Boolean
        Dim ctr As Control = Nothing
        ' Disposing the provider clears the marks left by an earlier failed check before the
        ' checks run again.
        If Not ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()
        ' A SelectedValue below 0 is treated as no choice having been made.
        If cmbHoc_ky.SelectedValue < 0 Then
            SetErrPro(cmbHoc_ky, ErrorProvider1, "Bạn hãy chọn học kỳ !")
            If ctr Is Nothing Then ctr = cmbHoc_ky
        End If
        If cmbNam_hoc.SelectedValue < 0 Then
            SetErrPro(cmbNam_hoc, ErrorProvider1, "Bạn hãy chọn năm học !")
            If ctr Is Nothing Then ctr = cmbNam_hoc
        End If
        If cmbID_cap.SelectedValue < 0 Then
            SetErrPro(cmbID_cap, ErrorProvider1, "Bạn hãy chọn cấp khen thưởng !")
            If ctr Is Nothing Then ctr = cmbID_cap
        End If
        If cmbID_loai_kt.SelectedValue < 0 Then
            SetErrPro(cmbID_loai_kt, ErrorProvider1, "Bạn hãy chọn loại khen thưởng !")
            If ctr Is Nothing Then ctr = cmbID_loai_kt
        End If
        If txtHinh_thuc.Text = "" Then
            SetErrPro(txtHinh_thuc, ErrorProvider1, "Bạn hãy nhập hình thức khen thưởng !")
            If ctr Is Nothing Then ctr = txtHinh_thuc
        End If
        If txtSo_QD.Text = "" Then
            SetErrPro(txtSo_QD, ErrorProvider1, "Bạn hãy nhập số quyết định khen thưởng !")
            If ctr Is Nothing Then ctr = txtSo_QD
        End If
        If dtmNgay_QD.Checked = False Then
            SetErrPro(dtmNgay_QD, ErrorProvider1, "Bạn hãy nhập ngày quyết định khen thưởng !")
            If ctr Is Nothing Then ctr = dtmNgay_QD
        End If
        ' Every failing control gets a mark, but ctr keeps only the first one in check order, so
        ' focus goes to that control.
        If Not ctr Is Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical)
            CheckInputData = False
            ctr.Focus()
            Exit Function
        End If
        Return True
    End Function
    ''' <summary>
    ''' DanhMuc_Load receives a table name, a key column and a display column, and FillCombo binds
    ''' the result to the combo.
    ''' </summary>
    Private Sub Fill_combo()
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
        Dim dmBLL As New DanhMuc_BLL
        Dim dvLoaikt As DataView = dmBLL.DanhMuc_Load("svLoaiKhenThuong", "ID_loai_kt", "Loai_khen_thuong").DefaultView
        FillCombo(cmbID_loai_kt, dvLoaikt)
        Dim dvCap As DataView = dmBLL.DanhMuc_Load("svCapKhenThuongKyLuat", "ID_cap", "Ten_cap").DefaultView
        FillCombo(cmbID_cap, dvCap)
    End Sub
End Class
