' Assigns student codes to the students of the classes picked in the HeKhoaKhoaLop1 selector, and
' can clear them again. Picking classes stores their IDs and builds a prefix from the intake year,
' the training system code and the major code. Searching loads those students into the grid and
' puts their count in lblNum. Processing builds each code as prefix, then a zero-padded sequence
' number counted from the start value, then an optional suffix; it checks every code for a clash
' before writing any, writes them in name order and reloads the grid. The text boxes keep a
' first-to-last preview up to date as the user types.
Imports GarviLin.BLL
Imports System.Data.DataView
Imports GarviLin.Entity

Public Class frmLapMaSinhVien
 ''' <summary>
 ''' Class ID list from the selector, passed to DanhSachSinhVien_BLL by the search; it stays "0"
 ''' until a selection with a non-null list arrives.
 ''' </summary>
 Private mID_lops As String = "0"
 Private Loader As Boolean = False
 Private Sorted As Boolean = False
 ''' <summary>
 ''' Selector IDs copied on each selection and read by the prefix builders; 0 means not chosen,
 ''' which leaves that part of the prefix empty or skips its filter.
 ''' </summary>
 Private ID_he As Integer = 0
    Private ID_khoa As Integer = 0
    Private ID_chuyen_Nganh As Integer = 0
    ''' <summary>
    ''' Chooses the major branch in trvLop_Select when above 0; otherwise the specialisation code
    ''' goes into the prefix.
    ''' </summary>
    Private ID_nganh As Integer = 0
    Private mKhoa_hoc As Integer = 0
 ''' <summary>
 ''' Grid and access rights are set up before the selector loads, and Loader is set only after all
 ''' three steps finish.
 ''' </summary>
 Private Sub frmLapMaSinhVien_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
  SetUpDataGridView(grdDanhSachSV)
  SetQuyenTruyCap(cmdProcess, Nothing, Nothing, cmdDelete)
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
  Loader = True
 End Sub

 Private Sub frmLapMaSinhVien_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
  Dim Brush As Brush
  Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
  ' The 90-degree angle runs the gradient top to bottom across the whole form, and the brush is
  ' disposed after each paint.
  Brush = New Drawing2D.LinearGradientBrush(rect, mdlCommon.gBgColor1, mdlCommon.gBgColor2, 90.0F)
  e.Graphics.FillRectangle(Brush, 0, 0, Me.Width, Me.Height)
  Brush.Dispose()
 End Sub

 Private Sub frmLapMaSinhVien_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
  ' The Delete key goes both to the shared combo handler and to the selector's own key handler.
  If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
  If e.KeyCode = Keys.Delete Then HeKhoaKhoaLop1.HeKhoaKhoaLop_KeyDown(sender, e)
 End Sub

 Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDo_dai_ma.KeyPress, txtBat_dau.KeyPress
  ' e.Handled takes HandleNumberKey's result, so a True return discards the typed key in the
  ' length and start boxes.
  e.Handled = HandleNumberKey(e.KeyChar, "")
 End Sub

 Private Sub trvLop_Select() Handles HeKhoaKhoaLop1.HeKhoaKhoaChuyenNganhLop_Selected_
  ' Skipped when the selector has no class list, so the earlier IDs and prefix stay in place.
  If Not HeKhoaKhoaLop1.ID_lop_list Is Nothing Then
   mID_lops = HeKhoaKhoaLop1.ID_lop_list
   ID_he = HeKhoaKhoaLop1.ID_he
            ID_khoa = HeKhoaKhoaLop1.ID_khoa
            ID_chuyen_Nganh = HeKhoaKhoaLop1.ID_chuyen_nganh
            mKhoa_hoc = HeKhoaKhoaLop1.Khoa_hoc
            ' The prefix is the intake-year digits, then the system code, then the major or
            ' specialisation code; for instance "21" + "DH" + "CNTT" gives "21DHCNTT".
            If ID_nganh > 0 Then
             txtPhan_dau.Text = processKhoa_hoc() + processHe() + processNganh()
            Else
                txtPhan_dau.Text = processKhoa_hoc() + processHe() + processChuyenNganh()
            End If
  End If
 End Sub

 Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
  If CheckInputData() = False Then Exit Sub
  Sorted = False
        Dim DSsv_BLL = New Business.DanhSachSinhVien_BLL(mID_lops, False)
        Dim DData As DataView = DSsv_BLL.Danh_sach_sinh_vien().DefaultView
  ' With chkNo ticked, only rows whose Ma_sv equals a single space are kept.
  If chkNo.Checked = True Then
   DData.RowFilter = " Ma_sv=' '"
  End If
  DData.Sort = "Ma_sv"
  DData.AllowNew = False
  DData.AllowEdit = True
  DData.AllowDelete = True
  ' The grid binds to this view, so cmdProcess and cmdDelete work on these same rows, and lblNum
  ' becomes the student count used by Show_Ma and Check_Data.
  grdDanhSachSV.DataSource = DData
  lblNum.Text = CStr(DData.Count)
 End Sub

 Private Sub cmdProcess_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdProcess.Click
  ' Validation runs before the boxes are read, because CLng below throws on empty or non-numeric
  ' text.
  If Check_Data() = False Then Exit Sub
  If grdDanhSachSV.DataSource Is Nothing Then Exit Sub
  Try
            Dim dtsv_BLL As Business.LapMa_BLL, dtsv_BLL_Sorted As DataView
   Dim Do_dai_ma As Long, Bat_dau As Long
   dtsv_BLL = New Business.LapMa_BLL()
   Do_dai_ma = CLng(txtDo_dai_ma.Text)
   Bat_dau = CLng(txtBat_dau.Text)
   Dim dv As DataView = CType(grdDanhSachSV.DataSource, DataView)
   If dv.Count <= 0 Then
    Thongbao("Không có sinh viên trên danh sách !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
    Exit Sub
   End If
   ' Refuses to run if any listed student already has a code, so codes are only assigned to a list
   ' with no codes; cmdDelete clears them first.
   For i = 0 To dv.Count - 1
    If dv(i)("Ma_sv").ToString <> "" Then
     Thongbao("Bạn phải xóa mã sv trước khi lập mã !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
     Exit Sub
    End If
   Next

            dtsv_BLL_Sorted = New DataView()
            Dim ID As String = ""
            Dim sID_sv As String = ""
            Me.Cursor = Cursors.WaitCursor
            ProgressBar.Visible = True
            ' Sorting the bound view by Hoten_Order makes both loops follow name order, and the
            ' grid shows that order too; dtsv_BLL_Sorted refers to this same view object.
            dv.Sort = "Hoten_Order"
            dtsv_BLL_Sorted = dv
            Sorted = True
            If dtsv_BLL_Sorted.Count > 0 Then
                ProgressBar.Minimum = 0
                ' Maximum is Count - 1 because Value is set to the zero-based row index in the
                ' write loop.
                ProgressBar.Maximum = dtsv_BLL_Sorted.Count - 1
                ProgressBar.Step = 1
                ProgressBar.Value = 0
                ' The first pass only checks: each candidate code goes to Check_Ma_sv, and one
                ' clash exits before any update, so a clash found here leaves every stored code
                ' untouched.
                For j = 0 To dv.Count - 1
                    If txtPhan_cuoi.Text.Trim <> "" Then
                        ' With prefix "21DH", start 1 and length 4, row 0 gives "21DH0001" and row
                        ' 2 gives "21DH0003".
                        sID_sv = txtPhan_dau.Text.Trim + STT_MA_SV(CInt(j + Bat_dau), Do_dai_ma) + txtPhan_cuoi.Text.Trim
                    Else
                        sID_sv = txtPhan_dau.Text.Trim + STT_MA_SV(CInt(j + Bat_dau), Do_dai_ma)
                    End If
                    ' Single quotes are doubled in both passes, so the value checked and the value
                    ' written are the same string.
                    sID_sv = sID_sv.Replace("'", "''")

                    If dtsv_BLL.Check_Ma_sv(sID_sv) = True Then
                        Thongbao("Có sinh viên khác trùng Mã SV với dải mã này" + vbNewLine + "Bạn hãy chọn lại dải mã hoặc phần mở rộng khác", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                        Me.Cursor = Cursors.Default
                        ProgressBar.Visible = False
                        Exit Sub
                    End If
                Next
                ' The second pass rebuilds the same code for each index from the same box values
                ' and writes it against that row's ID_sv.
                For i = 0 To dv.Count - 1
                    ProgressBar.Value = i
                    ID = CStr(dtsv_BLL_Sorted(i)("ID_sv"))
                    If txtPhan_cuoi.Text.Trim <> "" Then
                        sID_sv = txtPhan_dau.Text.Trim + STT_MA_SV(CInt(i + Bat_dau), Do_dai_ma) + txtPhan_cuoi.Text.Trim
                    Else
                        sID_sv = txtPhan_dau.Text.Trim + STT_MA_SV(CInt(i + Bat_dau), Do_dai_ma)
                    End If
                    sID_sv = sID_sv.Replace("'", "''")
                    dtsv_BLL.UpdateMa_sv(CInt(ID), sID_sv)
                Next
            End If
            ' Unticking chkNo before re-running the search reloads the full list with the new
            ' codes; the search also re-validates the selector.
            chkNo.Checked = False
   cmdSearch_Click(sender, e)
            Me.Cursor = Cursors.Default
            ProgressBar.Visible = False
            Dim NoiDung As String = "Lập mã sinh viên của " + HeKhoaKhoaLop1.Tieu_de
            SaveLog(LoaiSuKien.Sua, NoiDung)
            Thongbao("Đã cập nhật, phân mã sinh viên thành công", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
  Catch ex As Exception
   Throw ex
  End Try
 End Sub

 Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
  Try
            If grdDanhSachSV.DataSource Is Nothing Then Exit Sub
            ' Only a Yes answer clears codes and writes the log entry.
            If Thongbao("Bạn có chắc chắn muốn xoá toàn bộ Mã sinh viên trong danh sách không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                Dim dtsv_BLL As Business.LapMa_BLL
                dtsv_BLL = New Business.LapMa_BLL()
                Dim dv As DataView = CType(grdDanhSachSV.DataSource, DataView)
                dv.AllowEdit = True
                If dv.Count > 0 Then
                    Me.ProgressBar.Visible = True
                    ProgressBar.Minimum = 0
                    ' Here Maximum is Count and Value is incremented before each row, so it
                    ' reaches Maximum on the last row.
                    ProgressBar.Maximum = dv.Count
                    ProgressBar.Step = 1
                    ProgressBar.Value = 0
                    For i = 0 To dv.Count - 1
                        ProgressBar.Value += 1
                        ' Only rows that have a code go to the database, but every row's Ma_sv is
                        ' set to DBNull in the view so the grid shows the cleared state without a
                        ' reload.
                        If dv(i)("Ma_sv").ToString <> "" Then dtsv_BLL.UpdateMa_sv(CInt(dv(i)("ID_sv")), "")
                        dv(i)("Ma_sv") = DBNull.Value
                    Next i
                    Me.ProgressBar.Visible = False
                End If
                Dim NoiDung As String = "Xóa mã sinh viên của " + HeKhoaKhoaLop1.Tieu_de
                SaveLog(LoaiSuKien.Xoa, NoiDung)
            End If
  Catch ex As Exception
   Throw ex
  End Try
 End Sub

 Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
  Me.Close()
 End Sub

 ''' <summary>
 ''' Returns two intake-year digits: "00" when the selector has no Khoa_hoc or no in-progress class
 ''' matches, otherwise taken from the first match's Nien_khoa, e.g. "2021-2025" gives "2021" and
 ''' then "21".
 ''' </summary>
 Private Function processKhoa_hoc() As String
  Dim Khoa_hoc As String = "00"
  If HeKhoaKhoaLop1.Khoa_hoc = 0 Then Return Khoa_hoc
        Dim lop_BLL = New Business.Lop_BLL(gobjUser.dsID_lop_sql)
        Dim dtlop As New DataView
        dtlop = lop_BLL.Danh_sach_lop_dang_hoc().DefaultView
  ' Starting with "1=1" lets each filter be appended with And whether or not an earlier one
  ' applied; Khoa_hoc 5 and ID_he 2 give "1=1 And Khoa_hoc=5 And ID_he=2".
  Dim str As String = "1=1"
        If mKhoa_hoc > 0 Then str += " And Khoa_hoc=" & mKhoa_hoc.ToString
        If ID_he > 0 Then str += " And ID_he=" & ID_he.ToString
        If ID_khoa > 0 Then str += " And ID_khoa=" & ID_khoa.ToString
        dtlop.RowFilter = str
        If dtlop.Count = 0 Then Return Khoa_hoc
        ' Nien_khoa must have at least four characters, or Substring throws.
        Khoa_hoc = dtlop(0)("Nien_khoa").ToString.Substring(0, 4).ToString.Substring(2, 2).ToString
        Return Khoa_hoc
    End Function

    ''' <summary>
    ''' Training-system code for ID_he, or empty text when no system is chosen.
    ''' </summary>
    Private Function processHe() As String
        Dim objDanhmuc = New Business.DanhMuc_BLL()
        Dim kq As String = ""
        If ID_he > 0 Then kq = objDanhmuc.getMa_He(ID_he)
        Return kq
  End Function

    Private Function processNganh() As String
        Dim objDanhmuc = New Business.DanhMuc_BLL()
        Dim kq As String = ""
        ' The stored ID passes through getID_nganh, and getMa_nganh turns that result into the
        ' code text.
        If ID_nganh > 0 Then kq = objDanhmuc.getMa_nganh(objDanhmuc.getID_nganh(ID_nganh))
        Return kq
    End Function

    ''' <summary>
    ''' Same lookup chain as processNganh, started from the specialisation ID.
    ''' </summary>
    Private Function processChuyenNganh() As String
        Dim objDanhmuc = New Business.DanhMuc_BLL()
        Dim kq As String = ""
        If ID_chuyen_Nganh > 0 Then kq = objDanhmuc.getMa_nganh(objDanhmuc.getID_nganh(ID_chuyen_Nganh))
        Return kq
    End Function

    ''' <summary>
    ''' Shared by the prefix, length and start boxes. A length over 20 is refused and cleared. CInt
    ''' failures on empty or non-numeric text are swallowed and leave the preview as it was.
    ''' </summary>
    Private Sub txtPhan_dau_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhan_dau.TextChanged, txtDo_dai_ma.TextChanged, txtBat_dau.TextChanged
        Try
            If CInt(txtDo_dai_ma.Text.Trim) <= 20 Then
                Show_Ma()
            Else
                Thongbao("Độ dài số tự tăng của mã phải <= 20 .", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                ' Clearing raises TextChanged again; CInt on the empty text then throws and is
                ' swallowed, so no second message appears.
                txtDo_dai_ma.Text = ""
                txtDo_dai_ma.Focus()
                Exit Sub
            End If
        Catch ex As Exception
        End Try
  End Sub
    ''' <summary>
    ''' Suffix edits rerun the same length check and preview refresh.
    ''' </summary>
    Private Sub txtPhan_cuoi_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhan_cuoi.TextChanged
        Try
            If CInt(txtDo_dai_ma.Text.Trim) <= 20 Then
                Show_Ma()
            Else
                Thongbao("Độ dài số tự tăng của mã phải <= 20 .", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                txtDo_dai_ma.Text = ""
                txtDo_dai_ma.Focus()
                Exit Sub
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Shows the first and last codes of the range, with last = count + start - 1; 45 students from
    ''' start 1 with length 3 give 001 to 045 between prefix and suffix. A non-numeric lblNum makes
    ''' CLng throw into the caller's empty Catch.
    ''' </summary>
    Private Sub Show_Ma()
        If Trim(txtDo_dai_ma.Text) <> "" And Trim(txtBat_dau.Text) <> "" Then
            If IsNumeric(txtDo_dai_ma.Text) And IsNumeric(txtBat_dau.Text) Then
                Dim Do_dai_ma, Bat_dau, Ket_thuc As Long
                Do_dai_ma = CLng(txtDo_dai_ma.Text)
                Bat_dau = CLng(txtBat_dau.Text)
                Ket_thuc = CLng(lblNum.Text)
                Ket_thuc = Ket_thuc + Bat_dau - 1
                If txtPhan_cuoi.Text.Trim <> "" Then
                    txtFrom.Text = txtPhan_dau.Text + STT_MA_SV(CInt(Bat_dau), Do_dai_ma) + txtPhan_cuoi.Text.Trim
                    txtTo.Text = txtPhan_dau.Text + STT_MA_SV(CInt(Ket_thuc), Do_dai_ma) + txtPhan_cuoi.Text.Trim
                Else
                    txtFrom.Text = txtPhan_dau.Text + STT_MA_SV(CInt(Bat_dau), Do_dai_ma)
                    txtTo.Text = txtPhan_dau.Text + STT_MA_SV(CInt(Ket_thuc), Do_dai_ma)
                End If
            End If
        End If
    End Sub
 ''' <summary>
 ''' Left-pads with zeros to the given length and never truncates: 7 with length 3 gives "007",
 ''' while 1234 with length 3 stays "1234".
 ''' </summary>
 Private Function STT_MA_SV(ByVal So_tt_ma As Integer, ByVal Do_dai_ma As Long) As String
  Dim kq As String = So_tt_ma.ToString
  While kq.Length < Do_dai_ma
   kq = "0" + kq
  End While
  Return kq
 End Function

 ''' <summary>
 ''' Requires a class list and a training system in the selector. On failure it marks the selector,
 ''' beeps, shows a message, focuses it and returns False through the function name.
 ''' </summary>
 Private Function CheckInputData() As Boolean
  Dim focusSet As Control = Nothing
  'Kiem tra du lieu'
  If Not ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()
  If HeKhoaKhoaLop1.ID_lop_list Is Nothing Then
   SetErrPro(HeKhoaKhoaLop1, ErrorProvider1, "Bạn hãy chọn điều kiện tìm kiếm ít nhất là hệ đào tạo !", ErrorIconAlignment.MiddleLeft)
   If focusSet Is Nothing Then focusSet = HeKhoaKhoaLop1
  End If
  If HeKhoaKhoaLop1.cmbID_he.Text = "" Then
   SetErrPro(HeKhoaKhoaLop1, ErrorProvider1, "Bạn hãy chọn điều kiện tìm kiếm ít nhất là hệ đào tạo !", ErrorIconAlignment.MiddleLeft)
   If focusSet Is Nothing Then focusSet = HeKhoaKhoaLop1
  End If
  'Neu nhu co loi binh thuong thi focus vao' textbox'
  If Not focusSet Is Nothing Then
   Beep()
   Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
   CheckInputData = False
   focusSet.Focus()
  Else
   Return True
  End If
 End Function

 ''' <summary>
 ''' Checks the length and start boxes before processing; every failing box is marked and the first
 ''' one found gets focus.
 ''' </summary>
 Private Function Check_Data() As Boolean
  Dim focusSet As Control = Nothing
  'Kiem tra du lieu'
  If Not ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()
  If Trim(txtDo_dai_ma.Text) = "" Then
   SetErrPro(txtDo_dai_ma, ErrorProvider1, "Bạn phải nhập độ dài của số thứ tự !", ErrorIconAlignment.MiddleLeft)
   If focusSet Is Nothing Then focusSet = txtDo_dai_ma
  ElseIf Not IsNumeric(txtDo_dai_ma.Text) Then
   SetErrPro(txtDo_dai_ma, ErrorProvider1, "Bạn phải số vào ô này !", ErrorIconAlignment.MiddleLeft)
   If focusSet Is Nothing Then focusSet = txtDo_dai_ma
  ElseIf IsNumeric(txtBat_dau.Text) Then
   Dim Do_dai_ma As Long = CLng(txtDo_dai_ma.Text)
   ' The length must hold the digits of count + start: 45 students from start 1 give 46, so the
   ' length must be at least 2.
   Dim So_sv_In_Lop As Long = CLng(lblNum.Text) + CLng(txtBat_dau.Text)
   If Do_dai_ma < CStr(So_sv_In_Lop).Length Then
    SetErrPro(txtDo_dai_ma, ErrorProvider1, "Bạn phải nhập độ dài lớn hơn số sinh viên cần lập", ErrorIconAlignment.MiddleLeft)
    If focusSet Is Nothing Then focusSet = txtDo_dai_ma
   End If
  End If

  If Trim(txtBat_dau.Text) = "" Then
   SetErrPro(txtBat_dau, ErrorProvider1, "Bạn phải nhập số bắt đẩu lập mã !", ErrorIconAlignment.MiddleLeft)
   If focusSet Is Nothing Then focusSet = txtBat_dau
  ElseIf Not IsNumeric(txtBat_dau.Text) Then
   SetErrPro(txtBat_dau, ErrorProvider1, "Bạn phải số vào ô này !", ErrorIconAlignment.MiddleLeft)
   If focusSet Is Nothing Then focusSet = txtBat_dau
  End If
  If txtDo_dai_ma.Text.Trim <> "" Then
   ' Prefix length plus digit length may not exceed 20, and the suffix is not counted; a prefix
   ' "21DHCNTT" (8 characters) with length 13 gives 21 and is refused.
   If CDbl(txtDo_dai_ma.Text.Trim) + txtPhan_dau.Text.Trim.Length > 20 Then
    SetErrPro(txtDo_dai_ma, ErrorProvider1, "Độ dài của mã sinh viên quá lớn, Bạn nhập số tự tăng nhỏ đi ", ErrorIconAlignment.MiddleLeft)
    If focusSet Is Nothing Then focusSet = txtDo_dai_ma
   End If
  End If

  If Not focusSet Is Nothing Then
   Beep()
   Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
   Check_Data = False
   focusSet.Focus()
  Else
   Return True
  End If
 End Function

End Class
