Imports GarviLin.BLL.Business

''' <summary>
''' One decision (stop, expel, transfer, continue) with its students, opened by
''' frmQuyetDinhThoiHocList. The list fills cmbLoai_qd and shows or hides the new-class boxes
''' before ShowDialog; the students come in the DataView/DataTable given to ShowDialog (only the
''' rows the view shows). Saving writes the decision and one detail row per student; editing adds
''' and removes students of the decision.
''' </summary>
Public Class frmQuyetDinhThoiHoc
    ''' <summary>
    ''' Set by the constructor; when True with a positive ID_qd, Load_data fills the boxes from the
    ''' saved decision and records its students in mSinhVienCu.
    ''' </summary>
    Public mEdit As Boolean = False
    ''' <summary>
    ''' Set by the caller before ShowDialog, to preselect the program in cmbHe; 0 leaves it
    ''' unselected.
    ''' </summary>
    Public mID_he As Integer = 0
    ''' <summary>
    ''' Passed to frmSearchSinhVien and DanhSachSinhVien_BLL, so only students of these classes can
    ''' be added.
    ''' </summary>
    Private mID_lops As String = ""
    ''' <summary>
    ''' The decision number at opening; CheckInputData skips the duplicate-number check when an edit
    ''' keeps this number.
    ''' </summary>
    Private mSo_qd As String = ""
    Private mID_qd As Integer = 0
    Private mHoc_ky As Integer = 0
    Private mNam_hoc As String = ""
    ''' <summary>
    ''' The view given to ShowDialog; Load_data copies its visible rows into mdtSinhVien, which the
    ''' grid edits.
    ''' </summary>
    Private mdvSinhVien As DataView = Nothing
    Private mdtSinhVien As DataTable = Nothing
    ' Sinh viên đã có trong quyết định khi mở (sửa): ID_sv, lớp cũ.
    Private mSinhVienCu As New Dictionary(Of Integer, Integer)
    ''' <summary>
    ''' Stays False until the grid is built, so Hien_lop_moi ignores cmbLoai_qd change events raised
    ''' while Load_data sets values.
    ''' </summary>
    Private mLoaded As Boolean = False
    Private clsXetLenLop As New DanhSachXetLenLop_BLL

    ''' <summary>
    ''' The constructor only stores its arguments; combo values are applied in Load_data, because
    ''' the lists are filled there.
    ''' </summary>
    Public Sub New(ByVal ID_lops As String, ByVal So_qd As String, ByVal ID_qd As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Edit As Boolean)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        mID_lops = ID_lops
        mSo_qd = So_qd
        mID_qd = ID_qd
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        mEdit = Edit
        txtSo_qd.Text = So_qd
    End Sub

    ''' <summary>
    ''' The caller must open the form through one of these overloads; the base ShowDialog leaves
    ''' mdvSinhVien Nothing, and the student list then starts empty.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal dvSinhVien As DataView) As DialogResult
        mdvSinhVien = dvSinhVien
        Return MyBase.ShowDialog()
    End Function

    Public Overloads Function ShowDialog(ByVal dtSinhVien As DataTable) As DialogResult
        ' DefaultView keeps the table's current filter, so only the rows it shows are taken.
        mdvSinhVien = dtSinhVien.DefaultView
        Return MyBase.ShowDialog()
    End Function

    Private Sub frmQuyetDinhThoiHoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Load_data()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmQuyetDinhThoiHoc_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' The 90° angle gives a vertical gradient over the whole form.
        Dim br As Brush = New Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
    End Sub

    Private Sub Load_data()
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
        If mHoc_ky > 0 Then cmbHoc_ky.SelectedValue = mHoc_ky
        If mNam_hoc <> "" Then cmbNam_hoc.Text = mNam_hoc
        ' Lớp mới: hệ của danh sách, rồi khoá học, chuyên ngành, lớp.
        Dim objDanhMuc As New DanhMuc_BLL
        FillCombo(cmbHe, objDanhMuc.DanhMuc_Load("svHe", "ID_he", "Ten_he"))
        If mID_he > 0 Then cmbHe.SelectedValue = mID_he
        ' Called after cmbHe is set, so the class lists are already filtered by the caller's
        ' program.
        Load_Lop()
        ' Quyết định đang sửa.
        If mEdit AndAlso mID_qd > 0 Then
            ' In edit mode the stored decision overrides the semester and year passed to the
            ' constructor.
            Dim dt As DataTable = clsXetLenLop.Load_QuyetDinhThoiHoc(mID_qd)
            If dt.Rows.Count > 0 Then
                Dim r As DataRow = dt.Rows(0)
                txtSo_qd.Text = r("So_qd").ToString
                If Not IsDBNull(r("Ngay_qd")) Then dtpNgay_qd.Value = CDate(r("Ngay_qd"))
                txtNoi_dung.Text = r("Ly_do").ToString
                If CInt(r("Hoc_ky")) > 0 Then cmbHoc_ky.SelectedValue = CInt(r("Hoc_ky"))
                If r("Nam_hoc").ToString <> "" Then cmbNam_hoc.Text = r("Nam_hoc").ToString
                ' This can raise SelectedIndexChanged, but mLoaded is still False here;
                ' Hien_lop_moi runs at the end of Load_data instead.
                cmbLoai_qd.SelectedValue = CInt(r("Loai_qd"))
            End If
        End If
        ' Sinh viên: các dòng view đang hiện, trong một bảng riêng của hộp thoại.
        If mdvSinhVien IsNot Nothing AndAlso mdvSinhVien.Table IsNot Nothing Then
            ' ToTable copies only the rows the view shows into a new table, so adding or removing
            ' students here never changes the caller's table.
            mdtSinhVien = mdvSinhVien.ToTable()
        Else
            mdtSinhVien = New DataTable
        End If
        ' Adds any of the columns that the grid, Add_SinhVien and Save_data rely on when the
        ' source table lacks them, with matching types.
        For Each c As String In New String() {"Chon", "ID_sv", "Ma_sv", "Ho_ten", "Ngay_sinh", "ID_lop", "Ten_lop", "ID_lop_moi"}
            If Not mdtSinhVien.Columns.Contains(c) Then
                Select Case c
                    Case "Chon" : mdtSinhVien.Columns.Add(c, GetType(Boolean)).DefaultValue = False
                    Case "ID_sv", "ID_lop", "ID_lop_moi" : mdtSinhVien.Columns.Add(c, GetType(Integer))
                    Case "Ngay_sinh" : mdtSinhVien.Columns.Add(c, GetType(Date))
                    Case Else : mdtSinhVien.Columns.Add(c, GetType(String))
                End Select
            End If
        Next
        For Each c As DataColumn In mdtSinhVien.Columns
            ' Copied columns may keep a ReadOnly flag; clearing it lets the loop below reset Chon
            ' and lets the user tick rows.
            c.ReadOnly = False
        Next
        For Each r As DataRow In mdtSinhVien.Rows
            r("Chon") = False
            ' Only in edit mode: each student present at opening is recorded with the old class,
            ' and duplicates are ignored. When a decision is new, the dictionary stays empty, so
            ' Save_data inserts every row.
            If mEdit AndAlso Not IsDBNull(r("ID_sv")) AndAlso Not mSinhVienCu.ContainsKey(CInt(r("ID_sv"))) Then
                mSinhVienCu.Add(CInt(r("ID_sv")), If(IsDBNull(r("ID_lop")), 0, CInt(r("ID_lop"))))
            End If
        Next
        ' Xét học tiếp: lớp mới mặc định là lớp cũ của sinh viên đầu tiên.
        If mdtSinhVien.Rows.Count > 0 AndAlso Not IsDBNull(mdtSinhVien.Rows(0)("ID_lop_moi")) AndAlso CInt(mdtSinhVien.Rows(0)("ID_lop_moi")) > 0 Then
            cmbID_lop.SelectedValue = CInt(mdtSinhVien.Rows(0)("ID_lop_moi"))
        ElseIf mdtSinhVien.Rows.Count > 0 AndAlso Not IsDBNull(mdtSinhVien.Rows(0)("ID_lop")) Then
            cmbID_lop.SelectedValue = CInt(mdtSinhVien.Rows(0)("ID_lop"))
        End If
        ' Marks every loaded row Unchanged, so Delete later flags it Deleted, while rows from
        ' Add_SinhVien stay Added; the CurrentRows selects in validation and saving rely on these
        ' states.
        mdtSinhVien.AcceptChanges()
        grdViewSinhVien.DataSource = mdtSinhVien.DefaultView
        Dinh_dang_luoi()
        mLoaded = True
        ' Runs now that mLoaded is True, to apply the decision type set above.
        Hien_lop_moi()
    End Sub

    ' Cột của lưới: chọn, mã, họ tên, ngày sinh, lớp; các cột khác ẩn.
    Private Sub Dinh_dang_luoi()
        ' The dictionary's insertion order gives the display order: Chon 0, Ma_sv 1, Ho_ten 2,
        ' Ngay_sinh 3, Ten_lop 4.
        Dim tieu_de As New Dictionary(Of String, String) From {{"Chon", "Chọn"}, {"Ma_sv", "Mã sinh viên"}, {"Ho_ten", "Họ và tên"},
                                                               {"Ngay_sinh", "Ngày sinh"}, {"Ten_lop", "Lớp"}}
        For Each col As DataGridViewColumn In grdViewSinhVien.Columns
            If tieu_de.ContainsKey(col.DataPropertyName) Then
                col.HeaderText = tieu_de(col.DataPropertyName)
                col.Visible = True
                ' Only the Chon tick box is editable.
                col.ReadOnly = (col.DataPropertyName <> "Chon")
                col.DisplayIndex = New List(Of String)(tieu_de.Keys).IndexOf(col.DataPropertyName)
            Else
                col.Visible = False
            End If
        Next
        If grdViewSinhVien.Columns.Contains("Ngay_sinh") Then grdViewSinhVien.Columns("Ngay_sinh").DefaultCellStyle.Format = "dd/MM/yyyy"
        If grdViewSinhVien.Columns.Contains("Ho_ten") Then grdViewSinhVien.Columns("Ho_ten").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    End Sub

    ' Các lớp để chọn lớp mới, theo hệ, khoá học, chuyên ngành đang chọn.
    Private Sub Load_Lop()
        Dim ID_he As Integer = If(cmbHe.SelectedValue Is Nothing, 0, CInt(cmbHe.SelectedValue))
        ' The course year is taken from the combo text through Val, so an empty box gives 0, which
        ' Load_Lop passes as 0.
        Dim Khoa_hoc As Integer = CInt(Val(cmbKhoa_hoc.Text))
        Dim ID_chuyen_nganh As Integer = If(cmbID_chuyen_nganh.SelectedValue Is Nothing, 0, CInt(cmbID_chuyen_nganh.SelectedValue))
        Dim dtLop As DataTable = clsXetLenLop.Load_Lop(ID_he, Khoa_hoc, ID_chuyen_nganh)
        ' ToTable(True, …) keeps distinct class id and name pairs, because dtLop can repeat a
        ' class.
        FillCombo(cmbID_lop, dtLop.DefaultView.ToTable(True, "ID_lop", "Ten_lop"))
        If Khoa_hoc = 0 Then
            ' The course-year list is rebuilt only while no year is chosen, so picking a year
            ' narrows the classes without emptying its own list.
            FillCombo(cmbKhoa_hoc, dtLop.DefaultView.ToTable(True, "Khoa_hoc"))
        End If
        If ID_chuyen_nganh = 0 Then
            Dim dv As DataView = dtLop.DefaultView
            ' The filter is set on dtLop's DefaultView after cmbID_lop was filled from that view,
            ' so it only narrows the majors list to rows with a positive major id.
            dv.RowFilter = "ID_chuyen_nganh > 0"
            FillCombo(cmbID_chuyen_nganh, dv.ToTable(True, "ID_chuyen_nganh", "Chuyen_nganh"))
        End If
    End Sub

    Private Sub cmbHe_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHe.SelectionChangeCommitted, cmbKhoa_hoc.SelectionChangeCommitted, cmbID_chuyen_nganh.SelectionChangeCommitted
        Try
            If sender Is cmbHe Then
                ' A new program clears the year and major, so Load_Lop sees 0 for both and
                ' rebuilds both lists.
                cmbKhoa_hoc.SelectedIndex = -1
                cmbID_chuyen_nganh.SelectedIndex = -1
            End If
            Load_Lop()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ' Xét học tiếp và chuyển lớp cần lớp mới.
    Private Function Can_lop_moi() As Boolean
        Return cmbLoai_qd.SelectedValue IsNot Nothing AndAlso (CInt(cmbLoai_qd.SelectedValue) = 4 OrElse CInt(cmbLoai_qd.SelectedValue) = 5)
    End Function

    Private Sub Hien_lop_moi()
        If Not mLoaded Then Exit Sub
        ' This only makes the new-class controls visible; choosing another type afterwards leaves
        ' them shown, and Save_data ignores cmbID_lop unless Can_lop_moi is True.
        If Can_lop_moi() Then
            For Each c As Control In New Control() {lblHe, cmbHe, lblKhoaHoc, cmbKhoa_hoc, lblChuyenNganh, cmbID_chuyen_nganh, lblLop, cmbID_lop}
                c.Visible = True
            Next
        End If
    End Sub

    Private Sub cmbLoai_qd_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLoai_qd.SelectedIndexChanged
        Try
            Hien_lop_moi()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Add_SinhVien()
        Dim srcFrm As New frmSearchSinhVien
        srcFrm.mID_lops = mID_lops
        srcFrm.ShowDialog()
        ' Tag 1: người dùng đã chọn sinh viên.
        If srcFrm.Tag Is Nothing OrElse srcFrm.Tag.ToString <> "1" OrElse srcFrm.pID_svs = "" Then Exit Sub
        Dim objDanhSach As New DanhSachSinhVien_BLL(mID_lops, False)
        ' pID_svs is a comma-separated list of student ids.
        Dim dtChon As DataTable = objDanhSach.Danh_sach_sinh_vien(srcFrm.pID_svs.Split(","c))
        For Each r As DataRow In dtChon.Rows
            ' DataTable.Select skips deleted rows, so a student removed and then picked again is
            ' added back as a new row; Save_data then neither deletes nor inserts them, because
            ' they are still in mSinhVienCu.
            If mdtSinhVien.Select("ID_sv = " & CInt(r("ID_sv")).ToString).Length = 0 Then
                Dim dr As DataRow = mdtSinhVien.NewRow
                dr("Chon") = False
                dr("ID_sv") = r("ID_sv")
                dr("Ma_sv") = r("Ma_sv")
                dr("Ho_ten") = r("Ho_ten")
                dr("Ngay_sinh") = r("Ngay_sinh")
                ' ID_lop keeps the student's current class; Save_data stores it as ID_lop_cu.
                dr("ID_lop") = r("ID_lop")
                dr("Ten_lop") = r("Ten_lop")
                mdtSinhVien.Rows.Add(dr)
            End If
        Next
    End Sub

    ' Bỏ các sinh viên được đánh dấu (hay sinh viên đang chọn khi không đánh dấu ai) khỏi quyết định.
    Private Sub Delete_SinhVien()
        ' Commits a pending tick box edit, so the Chon values read below are current.
        grdViewSinhVien.EndEdit()
        Dim xoa As New List(Of DataRow)
        For Each r As DataRow In mdtSinhVien.Rows
            ' The RowState test comes first because reading a field of a deleted row throws.
            If r.RowState <> DataRowState.Deleted AndAlso Not IsDBNull(r("Chon")) AndAlso CBool(r("Chon")) Then xoa.Add(r)
        Next
        If xoa.Count = 0 AndAlso grdViewSinhVien.CurrentRow IsNot Nothing Then
            xoa.Add(CType(grdViewSinhVien.CurrentRow.DataBoundItem, DataRowView).Row)
        End If
        If xoa.Count = 0 Then
            Thongbao("Bạn chưa chọn sinh viên để xoá !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        For Each r As DataRow In xoa
            ' Delete removes Added rows outright and flags loaded ones Deleted, which Save_data
            ' then finds missing from the current rows.
            r.Delete()
        Next
    End Sub

    Private Function CheckInputData() As Boolean
        If txtSo_qd.Text.Trim = "" Then
            Thongbao("Bạn phải nhập số quyết định !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            txtSo_qd.Focus()
            Return False
        End If
        If cmbLoai_qd.SelectedValue Is Nothing Then
            Thongbao("Bạn phải chọn loại quyết định !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
        ' Counts only current rows, so a decision whose students were all removed is refused.
        If mdtSinhVien.Select("", "", DataViewRowState.CurrentRows).Length = 0 Then
            Thongbao("Bạn phải chọn sinh viên của quyết định !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
        If Can_lop_moi() AndAlso (cmbID_lop.SelectedValue Is Nothing OrElse CInt(cmbID_lop.SelectedValue) <= 0) Then
            Thongbao("Bạn phải chọn lớp mới !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
        ' The number must be unique unless an edit keeps the number the decision was opened with.
        If (Not mEdit OrElse txtSo_qd.Text.Trim <> mSo_qd) AndAlso clsXetLenLop.Check_QuyetDinhThoiHoc(txtSo_qd.Text.Trim) Then
            Thongbao("Số quyết định " & txtSo_qd.Text.Trim & " đã có !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            txtSo_qd.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub Save_data()
        grdViewSinhVien.EndEdit()
        ' Validation runs after EndEdit so it counts the committed rows.
        If Not CheckInputData() Then Exit Sub
        Dim objQD As New GarviLin.Entity.Entity.DanhSachXetLenLop
        objQD.So_qd = txtSo_qd.Text.Trim
        objQD.Ngay_qd = dtpNgay_qd.Value.Date
        objQD.Loai_qd = CInt(cmbLoai_qd.SelectedValue)
        ' The semester is read from the combo text through Val, so text that does not start with a
        ' number gives 0.
        objQD.Hoc_ky = CInt(Val(cmbHoc_ky.Text))
        objQD.Nam_hoc = cmbNam_hoc.Text
        objQD.Ly_do = txtNoi_dung.Text.Trim
        objQD.UserName = gobjUser.UserName
        Dim ID_lop_moi As Integer = 0
        ' ID_lop_moi stays 0 for the types that need no new class.
        If Can_lop_moi() Then ID_lop_moi = CInt(cmbID_lop.SelectedValue)
        Dim sNoi_dung As String
        If mEdit AndAlso mID_qd > 0 Then
            objQD.ID_qd = mID_qd
            clsXetLenLop.Update_QuyetDinhThoiHoc(objQD)
            sNoi_dung = "Sửa quyết định " & cmbLoai_qd.Text & " số " & objQD.So_qd & ", ID_QD=" & mID_qd.ToString & " gồm SV sau: "
        Else
            ' The new decision id returned here keys every detail row below.
            objQD.ID_qd = clsXetLenLop.Insert_QuyetDinhThoiHoc(objQD)
            sNoi_dung = "Thêm quyết định " & cmbLoai_qd.Text & " số " & objQD.So_qd & " gồm SV sau: "
        End If
        ' Sinh viên bị bỏ khỏi quyết định.
        Dim con_lai As New List(Of Integer)
        For Each r As DataRow In mdtSinhVien.Select("", "", DataViewRowState.CurrentRows)
            con_lai.Add(CInt(r("ID_sv")))
        Next
        ' Removals are found by comparing the students loaded at opening with the current rows,
        ' and each removal passes the student's old class and the decision type.
        For Each kv As KeyValuePair(Of Integer, Integer) In mSinhVienCu
            If Not con_lai.Contains(kv.Key) Then clsXetLenLop.Delete_QuyetDinhThoiHocChiTiet(objQD.ID_qd, kv.Key, kv.Value, objQD.Loai_qd)
        Next
        ' Sinh viên mới của quyết định.
        For Each r As DataRow In mdtSinhVien.Select("", "", DataViewRowState.CurrentRows)
            ' Only students not present at opening get a detail row; existing detail rows are left
            ' as they are, even when the new class or type was changed.
            If Not mSinhVienCu.ContainsKey(CInt(r("ID_sv"))) Then
                Dim obj As New GarviLin.Entity.Entity.DanhSachXetLenLop
                obj.ID_qd = objQD.ID_qd
                obj.ID_sv = CInt(r("ID_sv"))
                obj.ID_lop_cu = If(IsDBNull(r("ID_lop")), 0, CInt(r("ID_lop")))
                obj.ID_lop_moi = ID_lop_moi
                obj.Loai_qd = objQD.Loai_qd
                clsXetLenLop.Insert_QuyetDinhThoiHocChiTiet(obj)
            End If
            ' The log text lists every student in the decision, both kept and new.
            sNoi_dung &= r("Ma_sv").ToString & "; "
        Next
        SaveLog(If(mEdit, LoaiSuKien.Sua, LoaiSuKien.Them), sNoi_dung)
        Thongbao("Đã ghi quyết định thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        ' DialogResult OK tells the calling list that the decision was saved.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            Add_SinhVien()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            Delete_SinhVien()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Save_data()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
