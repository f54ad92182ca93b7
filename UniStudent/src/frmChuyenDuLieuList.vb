' Lists the current user's pending student rows in a grid, lets the user tick and delete them, and
' moves them into the main records on Save. Load and the import dialog both refill the grid
' through LoadDuLieu and then call CountNamNu, which reads the grid's DataSource back as a
' DataView, so it must run after each new source is assigned. Save first checks every row's Ma_sv
' against existing records and stops before writing anything if one is found. Only then does it
' convert each row, fill fields from HeKhoaKhoaLop1 or from the row's own columns, insert it and
' remove its pending copy. The three Tim_ID functions turn a code or name into an ID by filtering
' lookup views loaded once per Save.
Imports GarviLin.Entity.Entity
Imports GarviLin.BLL.Business
Imports GarviLin.BLL
Public Class frmChuyenDuLieuList

    ''' <summary>
    ''' Also called at the end of cmdSave_Click to refresh the whole form. The grid is set up before
    ''' its source is assigned, and CountNamNu comes after the assignment because it reads that
    ''' source.
    ''' </summary>
    Private Sub frmChuyenDuLieuList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        SetUpDataGridView(grdDanhSachSinhVien)
        grdDanhSachSinhVien.DataSource = LoadDuLieu()
        CountNamNu()
        Dim objBll As New DanhMuc_BLL
        Add_Nam_HienTai(cmbNam_nhap_hoc)
        SetQuyenTruyCap(cmdSave, cmdImport, Nothing, cmdDelete)

    End Sub

    Private Sub frmChuyenDuLieuList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim r As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim bg As Brush
        ' The 90 degree angle makes the gradient vertical, from gBgColor1 at the top to gBgColor2
        ' at the bottom.
        bg = New System.Drawing.Drawing2D.LinearGradientBrush(r, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(bg, 0, 0, Me.Width, Me.Height)
        ' A new brush is made on every paint, so it is disposed here to release its drawing
        ' resources.
        bg.Dispose()
    End Sub

    Private Sub frmChuyenDuLieuList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

#Region "      Command       "
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If cmbNam_nhap_hoc.Text = "" Then
                Thongbao("Bạn phải chọn năm nhập học !", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                cmbNam_nhap_hoc.Focus()
                Exit Sub
            End If

            ' An ID_he of zero or less means no level has been chosen in the control.
            If HeKhoaKhoaLop1.ID_he <= 0 Then
                Thongbao("Bạn phải chọn trình độ đào tạo !", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                HeKhoaKhoaLop1.Focus()
                Exit Sub
            End If

            ' Moving focus to optCheckAll takes it off the grid, so a cell still being edited is
            ' committed before the rows are read.
            optCheckAll.Focus()
            Dim dvLstSinhVien As DataView
            dvLstSinhVien = CType(grdDanhSachSinhVien.DataSource, DataView)
            If dvLstSinhVien.Count <= 0 Then
                Exit Sub
            End If
            Dim objSinhVien As New HoSo
            Dim objBll As New HoSo_BLL
            Dim S As String = ""
            Dim Dmobj As New DanhMuc_BLL
            ToolStripProgressBar.Visible = True
            ToolStripProgressBar.Minimum = 0
            ToolStripProgressBar.Maximum = dvLstSinhVien.Count
            ToolStripProgressBar.Step = 1
            ToolStripProgressBar.Value = 0
            Dim dr As DataRow = Nothing
            Dim y As Integer = 0

            ' The lookup tables are loaded once per Save so each row is resolved by filtering in
            ' memory. Each Tim_ID call overwrites the RowFilter left by the previous row.
            Dim dvKhoa As DataView = Dmobj.LoadDanhMuc("SELECT * FROM svKhoa").DefaultView
            Dim dvNganh As DataView = Dmobj.LoadDanhMuc("SELECT * FROM svNganh").DefaultView
            Dim dvChuyen_nganh As DataView = Dmobj.LoadDanhMuc("SELECT * FROM svChuyenNganh").DefaultView

            ' This pass reads Table.Rows, which holds every row whatever the view's sort. It finds
            ' any Ma_sv already on file and aborts before a single row is inserted. Rows with an
            ' empty Ma_sv are not checked.
            For Each dr In dvLstSinhVien.Table.Rows
                If dr("Ma_sv").ToString <> "" AndAlso objBll.CheckExist_MaSinhVien(CStr(dr("Ma_sv"))) Then
                    ToolStripProgressBar.Visible = False
                    Thongbao("Mã sinh viên :" & dr("Ma_sv") & " đã tồn tại ! Bạn không thể chuyển tiếp dữ liệu còn lại ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
            Next
            S = " Sinh viên : "
            For Each dr In dvLstSinhVien.Table.Rows

                ToolStripProgressBar.Value = y

                objSinhVien = New HoSo
                objSinhVien = objBll.Converting(dr)

                ' The level always comes from the control and overrides whatever Converting read
                ' from the row.
                objSinhVien.He_nhap_hoc = HeKhoaKhoaLop1.cmbID_he.Text
                objSinhVien.ID_he_nhap_hoc = HeKhoaKhoaLop1.ID_he

                ' The control's value wins when positive. Otherwise a non-blank Khoa_hoc_nhap_hoc
                ' in the row is used, e.g. control 0 and row "2020" give 2020. A blank row value
                ' leaves what Converting set.
                If HeKhoaKhoaLop1.Khoa_hoc > 0 Then
                    objSinhVien.Khoa_hoc_nhap_hoc = HeKhoaKhoaLop1.Khoa_hoc
                Else
                    If dr("Khoa_hoc_nhap_hoc").ToString <> "" Then
                        objSinhVien.Khoa_hoc_nhap_hoc = CInt(dr("Khoa_hoc_nhap_hoc").ToString)
                    End If

                End If

                ' The order is: control ID, then a lookup of Khoa_nhap_hoc by code or name, then
                ' the row's own ID_khoa_nhap_hoc when positive. For example, with no control value
                ' and an unknown name, a row ID of 5 gives 5.
                If HeKhoaKhoaLop1.ID_khoa > 0 Then
                    objSinhVien.ID_khoa_nhap_hoc = HeKhoaKhoaLop1.ID_khoa
                Else
                    objSinhVien.ID_khoa_nhap_hoc = Tim_ID_khoa(dvKhoa, dr("Khoa_nhap_hoc").ToString)
                    If objSinhVien.ID_khoa_nhap_hoc <= 0 AndAlso _
                        dr("ID_khoa_nhap_hoc").ToString <> "" AndAlso dr("ID_khoa_nhap_hoc") > 0 Then
                        objSinhVien.ID_khoa_nhap_hoc = CInt(dr("ID_khoa_nhap_hoc").ToString)

                    End If
                End If




                ' The control's Nganh_dao_tao is used only when a ID_chuyen_nganh is also selected
                ' there, and that path has no fallback: an unmatched name gives 0. Otherwise
                ' Nganh_tuyen_sinh is looked up, falling back to the row's ID_nganh_nhap_hoc.
                If HeKhoaKhoaLop1.ID_chuyen_nganh > 0 AndAlso HeKhoaKhoaLop1.Nganh_dao_tao <> "" Then
                    objSinhVien.ID_nganh_nhap_hoc = Tim_ID_nganh(dvNganh, HeKhoaKhoaLop1.Nganh_dao_tao)
                Else
                    objSinhVien.ID_nganh_nhap_hoc = Tim_ID_nganh(dvNganh, dr("Nganh_tuyen_sinh").ToString)
                    If objSinhVien.ID_nganh_nhap_hoc <= 0 AndAlso _
                          dr("ID_nganh_nhap_hoc").ToString <> "" AndAlso dr("ID_nganh_nhap_hoc") > 0 Then
                        objSinhVien.ID_nganh_nhap_hoc = CInt(dr("ID_nganh_nhap_hoc").ToString)
                    End If

                End If

                If HeKhoaKhoaLop1.ID_chuyen_nganh > 0 Then
                    objSinhVien.ID_chuyen_nganh_nhap_hoc = HeKhoaKhoaLop1.ID_chuyen_nganh
                Else
                    ' There is no fallback here, so an unmatched Chuyen_nganh_dang_ky stores 0.
                    objSinhVien.ID_chuyen_nganh_nhap_hoc = Tim_ID_chuyen_nganh(dvChuyen_nganh, dr("Chuyen_nganh_dang_ky").ToString)
                End If

                ' The year was already checked as non-blank. A non-numeric entry makes CInt throw,
                ' which lands in the outer Catch.
                If cmbNam_nhap_hoc.Text <> "" Then objSinhVien.Nam_nhap_hoc = CInt(cmbNam_nhap_hoc.Text)

                ' A blank level records the student's name and ends the loop, so the rows after it
                ' stay pending.
                If objSinhVien.He_nhap_hoc = "" Then
                    S &= objSinhVien.Ho_ten & vbCrLf
                    Exit For
                ElseIf objSinhVien.He_nhap_hoc <> "" And objSinhVien.Ho_ten <> "" Then
                    ' Insert_HoSo returns the new ID, and the three updates attach their data to
                    ' it. The pending row is deleted only after all of them succeed. An exception
                    ' part way through leaves it pending.
                    Dim ID_sv As Integer = objBll.Insert_HoSo(objSinhVien)
                    objBll.Update_HoSo_QuanSu(objSinhVien, ID_sv)
                    objBll.Update_HoSo_LaiXe(objSinhVien, ID_sv)
                    objBll.Update_HoSo_TuyenSinhBoSung(objSinhVien, ID_sv)
                    objBll.Delete_HoSoTemp(objSinhVien.ID_sv)

                ElseIf objSinhVien.Ho_ten = "" Then
                    objBll.Delete_HoSoTemp(objSinhVien.ID_sv)
                End If
                y = y + 1

            Next
            ToolStripProgressBar.Visible = False
            If S <> " Sinh viên : " Then
                Thongbao(S & " Thiếu dữ liệu để gọi nhập học (Ngành tuyển sinh hoặc Hệ nhập học hoặc xếp loại tốt nghiệp) ! Bạn hãy sửa lại thông tin trước khi chuyển vào phần mềm", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn đã chuyển dữ liệu thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

            End If

            frmChuyenDuLieuList_Load(sender, e)
        Catch ex As Exception
            ' An exception stops the loop. Rows already inserted stay inserted and are gone from
            ' the pending list.
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try


    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            ' The box ticked last is still in the grid's editor when the toolbar button is clicked: its edit ends first.
            grdDanhSachSinhVien.EndEdit()
            Dim dv As New DataView
            dv = CType(grdDanhSachSinhVien.DataSource, DataView)
            Dim objBll As New HoSo_BLL
            If dv.Count <= 0 Then Exit Sub
            If Thongbao("Bạn có muốn xóa sinh viên không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            ToolStripProgressBar.Visible = True
            ToolStripProgressBar.Minimum = 0
            ToolStripProgressBar.Maximum = dv.Count
            ToolStripProgressBar.Step = 1
            ToolStripProgressBar.Value = 0

            Dim i, y As Integer
            y = 0
            ' This runs backwards because Delete plus AcceptChanges removes the row from the view
            ' and shifts later indices down. Going from the end keeps the rows still to visit at
            ' the same index. With 3 rows, deleting index 2 leaves index 1 unchanged.
            For i = dv.Count - 1 To 0 Step -1
                ' A DBNull in Chon makes CBool throw, which goes to the Catch below.
                If CBool(dv(i)("Chon")) = True Then
                    ToolStripProgressBar.Value = y
                    objBll.Delete_HoSoTemp(CType(dv(i)("ID_sv"), Integer))
                    dv(i).Delete()
                    dv.Table.AcceptChanges()
                End If
                ' y grows for every row examined, not just deleted ones, so the bar tracks
                ' progress through the view.
                y = y + 1
            Next
            ToolStripProgressBar.Visible = False
            CountNamNu()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    Private Sub cmdImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImport.Click
        Dim frm As New frmChuyenDuLieu
        frm.ShowDialog()

        ' A Tag of 1 set by the dialog means the import produced data. A Tag left as Nothing
        ' compares as False, and the grid is kept.
        If frm.Tag = 1 Then
            grdDanhSachSinhVien.DataSource = LoadDuLieu()
            CountNamNu()
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after its Tag has been read.
        frm.Dispose()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub optCheckAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCheckAll.CheckedChanged
        Try
            Dim dv As New DataView
            dv = CType(grdDanhSachSinhVien.DataSource, DataView)

            If dv.Count > 0 Then
                Dim i As Integer
                ' Ends the grid's pending cell edit first, or Mono's grid would write its old value back over the row.
                grdDanhSachSinhVien.EndEdit()
                For i = 0 To dv.Count - 1
                    ' Only rows visible in the view are set, and each one follows the state of the
                    ' check box.
                    dv(i)("Chon") = optCheckAll.Checked
                Next
                grdDanhSachSinhVien.DataSource = dv
            End If

        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "       Proc      "


    ''' <summary>
    ''' Single quotes are doubled so a name such as O'Neil becomes 'O''Neil' and does not break the
    ''' RowFilter expression. The first matching row in view order wins, by code or by name. 0 means
    ''' not found, and callers treat zero or less that way.
    ''' </summary>
    Private Function Tim_ID_khoa(ByVal dvKhoa As DataView, ByVal Khoa As String) As Integer
        Dim KhoaFilter As String = Replace(Khoa, "'", "''")
        dvKhoa.RowFilter = "Ma_khoa='" & KhoaFilter & "' OR Ten_khoa='" & KhoaFilter & "'"
        If dvKhoa.Count > 0 Then Return dvKhoa(0)("ID_khoa")
        Return 0
    End Function

    Private Function Tim_ID_nganh(ByVal dvNganh As DataView, ByVal Nganh As String) As Integer
        Dim NganhFilter As String = Replace(Nganh, "'", "''")
        dvNganh.RowFilter = "Ma_nganh='" & NganhFilter & "' OR Ten_nganh='" & NganhFilter & "'"
        If dvNganh.Count > 0 Then Return dvNganh(0)("ID_nganh")
        Return 0
    End Function

    Private Function Tim_ID_chuyen_nganh(ByVal dvChuyen_nganh As DataView, ByVal Chuyen_nganh As String) As Integer
        Dim Chuyen_nganhFilter As String = Replace(Chuyen_nganh, "'", "''")
        dvChuyen_nganh.RowFilter = "Ma_chuyen_nganh='" & Chuyen_nganhFilter & "' OR Chuyen_nganh='" & Chuyen_nganhFilter & "'"
        If dvChuyen_nganh.Count > 0 Then Return dvChuyen_nganh(0)("ID_chuyen_nganh")
        Return 0
    End Function

    ''' <summary>
    ''' Only the rows in the view are counted. An ID_gioi_tinh of 0 counts in Nam and 1 in Nu, while
    ''' any other value counts only in the total, so Nam plus Nu can be less than txtSo_sv.
    ''' </summary>
    Private Sub CountNamNu()
        Try
            Dim Nam, Nu, Tong_so As Integer
            Nam = 0
            Nu = 0
            Tong_so = 0
            Dim dvLstSinhVien As New DataView
            dvLstSinhVien = CType(grdDanhSachSinhVien.DataSource, DataView)
            ' An empty grid shows zeros in all three boxes instead of keeping the previous counts.
            If dvLstSinhVien.Count <= 0 Then
                txtNam.Text = 0
                txtNu.Text = 0
                txtSo_sv.Text = 0
                Exit Sub
            End If

            Dim i As Integer
            For i = 0 To dvLstSinhVien.Count - 1
                If dvLstSinhVien(i)("ID_gioi_tinh") = 0 Then
                    Nam += 1
                ElseIf dvLstSinhVien(i)("ID_gioi_tinh") = 1 Then
                    Nu += 1
                End If

            Next
            txtNam.Text = Nam
            txtNu.Text = Nu
            txtSo_sv.Text = dvLstSinhVien.Count

        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Returns only the rows for gobjUser.UserID, sorted by Hoten_Order. On any error it shows no
    ''' message and returns an empty DataView with no table, whose Count of 0 makes the callers'
    ''' empty checks exit quietly.
    ''' </summary>
    Private Function LoadDuLieu() As DataView
        Try
            Dim obj As New ChuyenDuLieu_BLL
            Dim dv As New DataView
            dv = obj.LoadHoSoTemp(gobjUser.UserID).DefaultView
            dv.Sort = "Hoten_Order"
            Return dv
        Catch ex As Exception
            Dim dv As DataView
            dv = New DataView
            Return dv
        End Try

    End Function
#End Region

End Class
