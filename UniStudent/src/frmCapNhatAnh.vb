' Imports photos of students from a chosen folder into their records in bulk. Picking a system
' fills the faculty combo, picking a faculty fills the intake combo, and picking an intake fills
' the class combo, all through Lop_BLL. The loader flag keeps these cascades quiet until Load has
' finished. Process builds the student list for one class or for every matching class, and looks
' for a photo named prefix + student code with a .gif, .jpg or .bmp extension. Each photo found is
' stored as BMP bytes through UpdateImage, and the students are then split into two grids: those
' updated and those with no photo.
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.IO
Imports GarviLin.BLL.Business
Imports System.Drawing.Drawing2D

Public Class frmCapNhatAnh
    ''' <summary>
    ''' Stays False until the end of Load, so combo changes made while Load fills the combos do not
    ''' start the cascading loads.
    ''' </summary>
    Dim loader As Boolean = False

    Private Sub frmCapNhatAnh_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub frmCapNhatAnh_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim bgBrush As Brush

        ' The rectangle covers the whole form. A 90 degree angle runs the gradient from gBgColor1
        ' at the top to gBgColor2 at the bottom. The brush is made on every paint and disposed
        ' right after use, so GDI resources do not pile up.
        Dim rect As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        bgBrush = New LinearGradientBrush(rect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(bgBrush, 0, 0, Me.Width, Me.Height)
        bgBrush.Dispose()
    End Sub

    Private Sub frmCapNhatAnh_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpDataGridView(grdDanhSachSV)
        SetUpDataGridView(grdDanhSachSVCapNhat)
        LoadCombos()
        SetQuyenTruyCap(cmdProcess, Nothing, Nothing, Nothing)
        ' Set last, after the grids, the combos and the access rights on cmdProcess are ready.
        loader = True
    End Sub

    Private Sub btnFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFile.Click
        With FolderBrowser
            .RootFolder = Environment.SpecialFolder.MyComputer
        End With
        If FolderBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                ' The trailing separator lets file names be appended to the folder directly ("\" on
                ' Windows; under Mono the photo reader takes only "/").
                txtPathName.Text = FolderBrowser.SelectedPath & IO.Path.DirectorySeparatorChar
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub cmdProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProcess.Click
        If CheckInputData() = False Then Exit Sub
        Dim DanhSachSinhVien_BLL As DanhSachSinhVien_BLL
        ' A class value above zero means one class was picked. Otherwise every class matching the
        ' system, faculty and intake filter is used.
        If cmbID_lop.SelectedValue > 0 Then
            DanhSachSinhVien_BLL = New DanhSachSinhVien_BLL(cmbID_lop.SelectedValue.ToString, False)
        Else
            Dim Lop_BLL As New Lop_BLL(gobjUser.dsID_lop_sql)
            Dim dv As DataView = Lop_BLL.Danh_sach_lop_dang_hoc.DefaultView
            dv.RowFilter = Dieu_kien_lop()

            ' The "0" seed keeps the list from being empty and lets each ID be added after a
            ' comma. For example, classes 12 and 15 give "0,12,15".
            Dim str As String = "0"
            Dim i As Integer
            For i = 0 To dv.Count - 1
                str = str & "," & dv.Item(i)("ID_lop").ToString
            Next
            DanhSachSinhVien_BLL = New DanhSachSinhVien_BLL(str, False)
        End If

        Dim DanhSach As DataTable = DanhSachSinhVien_BLL.Danh_sach_sinh_vien
        If DanhSach.Rows.Count <= 0 Then
            Thongbao("Không có dữ liệu về sinh viên !", MsgBoxStyle.Information + _
                    MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Clone copies only the columns, giving an empty table with the same shape for the rows
        ' that get updated.
        Dim DSDaCapNhat As DataTable = DanhSach.Clone
        Dim count As Integer = DanhSach.Rows.Count - 1
        Dim full_name As String
        ' Walking from the last row down keeps the indices still to visit valid, even if Delete
        ' removes a row at once.
        For count = DanhSach.Rows.Count - 1 To 0 Step -1
            full_name = ""
            ' The extensions are tried in the order gif, jpg, bmp, and the first file that exists
            ' wins. For example, folder "C:\Photos\", prefix "SV" and code "1001" are checked
            ' first as "C:\Photos\SV1001.gif".
            If File.Exists(txtPathName.Text & txtKy_tu_dau.Text & DanhSach.Rows(count).Item("Ma_sv").ToString & ".gif") Then
                full_name = txtPathName.Text & txtKy_tu_dau.Text & DanhSach.Rows(count).Item("Ma_sv").ToString & ".gif"
            ElseIf File.Exists(txtPathName.Text & txtKy_tu_dau.Text & DanhSach.Rows(count).Item("Ma_sv").ToString & ".jpg") Then
                full_name = txtPathName.Text & txtKy_tu_dau.Text & DanhSach.Rows(count).Item("Ma_sv").ToString & ".jpg"
            ElseIf File.Exists(txtPathName.Text & txtKy_tu_dau.Text & DanhSach.Rows(count).Item("Ma_sv").ToString & ".bmp") Then
                full_name = txtPathName.Text & txtKy_tu_dau.Text & DanhSach.Rows(count).Item("Ma_sv").ToString & ".bmp"
            End If


            If full_name <> "" Then
                ' Every format is re-encoded as BMP before saving. The image and stream are
                ' disposed before the update, which releases the lock that Bitmap.FromFile keeps
                ' on the file.
                Dim anh As Image = Bitmap.FromFile(full_name)
                Dim str As New IO.MemoryStream
                anh.Save(str, System.Drawing.Imaging.ImageFormat.Bmp)
                Dim b() As Byte = str.ToArray()
                str.Dispose()
                anh.Dispose()
                DanhSachSinhVien_BLL.UpdateImage(CInt(DanhSach.Rows(count).Item("ID_sv")), b)
                ' The student is copied into the updated table and then deleted from DanhSach, so
                ' each row ends up in exactly one of the two tables.
                Dim row As DataRow = DSDaCapNhat.NewRow
                row.ItemArray = DanhSach.Rows(count).ItemArray
                DSDaCapNhat.Rows.Add(row)
                DanhSach.Rows(count).Delete()
            End If
        Next
        ' Commits the deletions, so DanhSach keeps only the students for whom no photo was found.
        DanhSach.AcceptChanges()

        DanhSach.DefaultView.AllowDelete = False
        DanhSach.DefaultView.AllowEdit = False
        DanhSach.DefaultView.AllowNew = False
        ' Both tables are shown read-only. grdDanhSachSVCapNhat and labTong2 get the students left
        ' without a photo.
        grdDanhSachSVCapNhat.DataSource = DanhSach
        labTong2.Text = DanhSach.Rows.Count

        DSDaCapNhat.DefaultView.AllowDelete = False
        DSDaCapNhat.DefaultView.AllowEdit = False
        DSDaCapNhat.DefaultView.AllowNew = False
        ' grdDanhSachSV and labTong1 get the students whose photo was stored.
        grdDanhSachSV.DataSource = DSDaCapNhat.DefaultView
        labTong1.Text = DSDaCapNhat.Rows.Count
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Thongbao("Đã cập nhật xong thư mục ảnh !", MsgBoxStyle.Information + _
                       MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub LoadCombos()
        ' Only the system combo is filled here. The other combos are filled by the cascade once a
        ' selection is made.
        Dim Lop_BLL As New Lop_BLL(gobjUser.dsID_lop_sql)
        Dim dt As New DataTable
        dt = Lop_BLL.He_dao_tao
        FillCombo(cmbID_he, dt)
    End Sub

    ''' <summary>
    ''' Checks system, faculty, intake and folder, but not the class. Every failing input gets an
    ''' error mark, and only the first one gets focus. It returns False after showing a single
    ''' message.
    ''' </summary>
    Private Function CheckInputData() As Boolean

        Dim obj As Control = Nothing
        If ErrorProvider1 IsNot Nothing Then
            ErrorProvider1.Dispose()
        End If
        ' A selected value of zero or less counts as nothing chosen.
        If cmbID_he.SelectedValue <= 0 Then
            SetErrPro(cmbID_he, ErrorProvider1, "Bạn hãy chọn hệ đào tạo !", ErrorIconAlignment.MiddleLeft)
            If obj Is Nothing Then
                obj = cmbID_he
            End If
        End If
        If cmbID_khoa.SelectedValue <= 0 Then
            SetErrPro(cmbID_khoa, ErrorProvider1, "Bạn hãy chọn khoa đào tạo !", ErrorIconAlignment.MiddleLeft)
            If obj Is Nothing Then
                obj = cmbID_khoa
            End If
        End If
        If cmbKhoa_hoc.SelectedValue <= 0 Then
            SetErrPro(cmbKhoa_hoc, ErrorProvider1, "Bạn hãy chọn khóa học !", ErrorIconAlignment.MiddleLeft)
            If obj Is Nothing Then
                obj = cmbKhoa_hoc
            End If
        End If

        If txtPathName.Text = "" Then
            SetErrPro(txtPathName, ErrorProvider1, "Bạn hãy chọn đường dẫn thư mục ảnh !", ErrorIconAlignment.MiddleLeft)
            If obj Is Nothing Then
                obj = txtPathName
            End If
        End If

        If obj IsNot Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            CheckInputData = False
            obj.Focus()
        Else
            CheckInputData = True
        End If

    End Function

    ''' <summary>
    ''' Errors from loading are shown as a message instead of being thrown out of the event.
    ''' </summary>
    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged
        Try
            If Not loader Then Exit Sub
            Dim Lop_BLL As New Lop_BLL(gobjUser.dsID_lop_sql)
            Dim dv As DataView = Lop_BLL.Khoa.DefaultView
            Dim strdk As String = "1=1"
            FillCombo(cmbID_khoa, dv)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
                "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbID_khoa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_khoa.SelectedIndexChanged
        Try
            If Not loader Then Exit Sub
            Dim Lop_BLL As New Lop_BLL(gobjUser.dsID_lop_sql)
            ' Fills the intake combo, which in turn fills the class combo.
            Dim dv As DataView = Lop_BLL.Khoa_hoc.DefaultView
            FillCombo(cmbKhoa_hoc, dv)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
                "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ' The classes of the system, faculty and intake picked. The "1=1" seed lets each filter be
    ' appended with " and " whether or not an earlier one was added.
    Private Function Dieu_kien_lop() As String
        ' For example, system 2 and faculty 5 with no intake give "1=1 and ID_he=2 and ID_khoa=5".
        Dim strdk As String = "1=1"
        If cmbID_he.SelectedValue > 0 Then
            strdk = strdk + (" and ID_he=" & cmbID_he.SelectedValue)
        End If
        If cmbID_khoa.SelectedValue > 0 Then
            strdk = strdk + (" and ID_khoa=" & cmbID_khoa.SelectedValue)
        End If
        If cmbKhoa_hoc.SelectedValue > 0 Then
            strdk = strdk + (" and Khoa_hoc=" & cmbKhoa_hoc.SelectedValue)
        End If
        Return strdk
    End Function

    Private Sub cmbKhoa_hoc_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbKhoa_hoc.SelectedIndexChanged
        Try
            If Not loader Then Exit Sub
            Dim Lop_BLL As New Lop_BLL(gobjUser.dsID_lop_sql)
            ' The class combo is filtered by the same condition that Process uses when no class is
            ' picked, so both see the same set of classes.
            Dim dv As DataView = Lop_BLL.Lop.DefaultView
            dv.RowFilter = Dieu_kien_lop()

            FillCombo(cmbID_lop, dv)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
                "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
