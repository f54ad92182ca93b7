' A Windows Forms screen for choosing classes, working out which ones can receive a Danh_hieu
' entry, and saving those entries. The class picker HeKhoaKhoaLop1 raises a selection event that
' sets dsID_lop, mdtLop and mHoc_ky. The search button then runs LoadData, which reads settings
' from clsDiemCore.QuyChe and loads a year or semester table. It fills the left grid with classes
' not yet recorded and the right grid with those already recorded. The add and remove buttons move
' checked rows between the two grid views and write or delete records through
' DanhHieuThiDuaTapThe_BLL as they go. Save writes every row of the right grid again.
Imports System.Windows.Forms
Imports System.Data
Imports GarviLin.Client
Imports GarviLin.UniLibrary
Imports GarviLin.BLL.Business
Imports GarviLin.MarkCore.Business
Imports GarviLin.Entity.Entity

Public Class frmDanhHieuThiDuaTapThe
  ''' <summary>
  ''' Stays False until the Load handler has filled the picker and combos. trvLop_Select and
  ''' cmbHoc_ky_SelectedIndexChanged return early while it is False, so events raised during that
  ''' setup change no state.
  ''' </summary>
  Dim Loader As Boolean = False
  '
  Dim mdtLop As DataTable
  ''' <summary>
  ''' dsID_lop, mdtLop and mHoc_ky are set only by a class selection in trvLop_Select; mHoc_ky can
  ''' also be set by the semester combo. LoadData and the save paths therefore use whatever was
  ''' selected last, and before any selection they keep these initial values.
  ''' </summary>
  Dim dsID_lop As String = ""
  Dim mHoc_ky As Integer = 0
  '
  Dim TBCMH_Dat_XetHocBong As Double = 0.0
  ''' <summary>
  ''' These values are copied from clsDiemCore.QuyChe at the start of each LoadData. In the shown
  ''' code ThangDiem_XetHocBong goes to the table load and the left-list build, while
  ''' Diem_RL_QD_LamTron and Xet_theo_nam go to the BLL.
  ''' </summary>
  Dim ThangDiem_XetHocBong As Integer = 0
  Dim Kiem_tra_diem_thi_duoi5 As Integer = 0
  Dim DiemRenluyen_QuyDoi As Integer = 0
  Dim TBCMR_XetHocBong As Integer = 0
  '
  Dim TBCHT_lam_tron As Integer = 0
  Dim Diem_RL_QD_LamTron As Integer = 0
  '
  Dim Uu_tien_diem_hoc_tap As Integer = 1
  ''' <summary>
  ''' Set only inside LoadData, so it is 0 until the first search. It decides whether records are
  ''' keyed with Hoc_ky 0 or with mHoc_ky, and whether LoadData loads by year (value 1) or by
  ''' semester.
  ''' </summary>
  Dim Xet_theo_nam As Integer = 0
  '
  Dim clsDiemCore As New DiemTongHop

  Private Sub frmDanhHieuThiDuaTapThe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    HeKhoaKhoaLop1.Load_HeKhoaKhoa()
    '
    mdlCommon.Add_Hocky(cmbHoc_ky)
    mdlCommon.Add_Namhoc(cmbNam_hoc)
    '
    Dim objDM As New DanhMuc_BLL
    Dim dt As DataTable
    dt = objDM.DanhMuc_Load("svCapKhenThuongKyLuat", "ID_cap", "Ten_cap")
    FillCombo(cmbID_cap, dt)
    ' Preselecting the first entry lets CheckInputData pass without the user touching cmbID_cap.
    cmbID_cap.SelectedIndex = 0
    '
    Dim dv As DataView
    dt = objDM.DanhMuc_Load("svDanhHieu", "ID_danh_hieu", "Danh_hieu")
    dv = dt.DefaultView
    ' Only the two ID_danh_hieu values in this filter are offered in cmbID_danh_hieu; the
    ' underlying table still holds every row.
    dv.RowFilter = " ID_danh_hieu=1 Or ID_danh_hieu=3"
    FillCombo(cmbID_danh_hieu, dv)
    '
    SetUpDataGridView(Me.grdDanhSachLop)
    SetUpDataGridView(Me.grdViewDSDanhHieu)
    '
    Call mdlCommon.SetQuyenTruyCap(Me.cmdSave, Nothing, Nothing, Nothing)
    '
    Loader = True
  End Sub

  Private Sub frmDanhHieuThiDuaTapThe_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    Dim rect As Rectangle = New System.Drawing.Rectangle(0, 0, Me.Width, Me.Height)
    ' An angle of 90 runs the gradient top to bottom, from gBgColor1 to gBgColor2, over the whole
    ' form. The brush is disposed right after the single fill.
    Dim br As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90)
    e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
    br.Dispose()
  End Sub

  Private Sub frmDanhHieuThiDuaTapThe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    If e.KeyCode = Keys.Delete Then mdlCommon.HandleCombo_Delkey(Me)
  End Sub

  Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
    Try
      If CheckInputData() = False Then Exit Sub
      Dim i As Integer
      ' Save writes every row now in the right grid, not only changed ones. Each row is looked up
      ' by (Hoc_ky, Nam_hoc, ID_lop), updated if found and inserted otherwise.
      Dim objDHTD_BLL As New DanhHieuThiDuaTapThe_BLL(Me.dsID_lop, Me.HeKhoaKhoaLop1.ID_he, Xet_theo_nam)
      Dim dv As DataView = CType(grdViewDSDanhHieu.DataSource, DataView)
      ' One entity instance is refilled for each row, so every field it sends must be reassigned
      ' inside the loop.
      Dim objDHTD_List As New GarviLin.Entity.Entity.DanhHieuThiDuaTapThe
      For i = 0 To dv.Count - 1
        If Xet_theo_nam = 0 Then
          objDHTD_List.Hoc_ky = 0
        Else
          objDHTD_List.Hoc_ky = Me.mHoc_ky
        End If
        objDHTD_List.ID_danh_hieu = CType(dv(i).Item("ID_danh_hieu"), Integer)
        objDHTD_List.Ly_do = CType(dv(i).Item("Ly_do"), String)
        objDHTD_List.ID_lop = CType(dv(i).Item("ID_lop"), Integer)
        ' Nam_hoc comes from the combo's current text, so changing the year after a search saves
        ' the rows under the new year.
        objDHTD_List.Nam_hoc = cmbNam_hoc.Text
        objDHTD_List.ID_cap = CType(dv(i).Item("ID_cap"), Integer)
        If objDHTD_BLL.CheckExist_svDanhHieuThiDuaTapThe(objDHTD_List.Hoc_ky, objDHTD_List.Nam_hoc, objDHTD_List.ID_lop) = True Then
          objDHTD_BLL.Update_DanhHieuThiDuaTapThe(objDHTD_List)
        Else
          objDHTD_BLL.Insert_DanhHieuThiDuaTapThe(objDHTD_List)
        End If
      Next
      mdlMsg.Thongbao("Đã cập nhật thành công danh sách lớp xét danh hiệu thi đua !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
      Exit Sub
    Catch ex As Exception
      mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
    End Try
  End Sub

  Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
    Dim dv As New DataView
    If grdViewDSDanhHieu.DataSource Is Nothing Then
      Exit Sub
    Else
      ' The report receives the right grid's view as it stands, including any Danh_hieu sort set
      ' by LoadData, with the picker's Tieu_de as its title.
      dv = CType(grdViewDSDanhHieu.DataSource, DataView)
    End If
    Dim Tieu_de As String = Me.HeKhoaKhoaLop1.Tieu_de
    Me.Cursor = Cursors.WaitCursor
    Dim frm As New frmReportView
    frm.ShowDialog("XetThiDuaTapThe", dv, "", Tieu_de, "", "", False)
    Me.Cursor = Cursors.Default
  End Sub

  Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
    Try
      If grdViewDSDanhHieu.DataSource Is Nothing Then
        mdlMsg.Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Exit Sub
      End If
      Dim obj As New ExportToExcel
      obj.ExportFromDataGridViewToExcel(Me.grdViewDSDanhHieu, Nothing, 1, 1, "Times New Roman", 12)
    Catch ex As Exception
      Throw ex
    End Try
  End Sub

  Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
    Me.Close()
  End Sub

  Private Sub cmdSeach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSeach.Click
    Call LoadData()
  End Sub

  ''' <summary>
  ''' Also wired to chkTinh_ca_diem_hoc_lai, so toggling that box sets every left-grid row's Chon to
  ''' optAll's current state as well.
  ''' </summary>
  Private Sub optAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll.CheckedChanged, chkTinh_ca_diem_hoc_lai.CheckedChanged
    Try
      Dim i As Integer
      Dim dv As New DataView
      ' If nothing is bound yet, the cast gives Nothing, dv.Count throws, and the Catch shows the
      ' generic message.
      dv = CType(grdDanhSachLop.DataSource, DataView)
      If dv.Count <= 0 Then Exit Sub
      ' Ends the grid's pending cell edit first, or Mono's grid would write its old value back over the row.
      grdDanhSachLop.EndEdit()
      For i = 0 To dv.Count - 1
        dv(i)("Chon") = optAll.Checked
      Next
      ' Commits the Chon writes, leaving every row in the Unchanged state.
      dv.Table.AcceptChanges()
    Catch ex As Exception
      mdlMsg.Thongbao("Có lỗi bạn hãy liên hệ nhà cung cấp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
    End Try
  End Sub

  ''' <summary>
  ''' Does the same as optAll_CheckedChanged, for the right grid and optAll1.
  ''' </summary>
  Private Sub optAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll1.CheckedChanged
    Try
      Dim i As Integer
      Dim dv As New DataView
      dv = CType(grdViewDSDanhHieu.DataSource, DataView)
      If dv.Count <= 0 Then Exit Sub
      grdViewDSDanhHieu.EndEdit()
      For i = 0 To dv.Count - 1
        dv(i)("Chon") = optAll1.Checked
      Next
      dv.Table.AcceptChanges()
    Catch ex As Exception
      mdlMsg.Thongbao("Có lỗi bạn hãy liên hệ nhà cung cấp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
    End Try
  End Sub
  '
  Private Sub LoadData()
    Try
      Me.Cursor = Cursors.WaitCursor
      '
      clsDiemCore = New DiemTongHop(HeKhoaKhoaLop1.ID_he, gobjUser.UserName)
      ThangDiem_XetHocBong = clsDiemCore.QuyChe.ThangDiem_XetHocBong
      TBCMH_Dat_XetHocBong = clsDiemCore.QuyChe.TBCMH_Dat_XetHocBong
      Kiem_tra_diem_thi_duoi5 = clsDiemCore.QuyChe.Kiem_tra_diem_thi_duoi5
      Uu_tien_diem_hoc_tap = clsDiemCore.QuyChe.Uu_tien_diem_hoc_tap
      DiemRenluyen_QuyDoi = clsDiemCore.QuyChe.DiemRenluyen_QuyDoi
      TBCMR_XetHocBong = clsDiemCore.QuyChe.TBCMR_XetHocBong
      TBCHT_lam_tron = clsDiemCore.QuyChe.TBCHT_lam_tron
      Diem_RL_QD_LamTron = clsDiemCore.QuyChe.Diem_RL_QD_LamTron
      Xet_theo_nam = clsDiemCore.QuyChe.Xet_theo_nam
      '
      Dim objSV_BLL As New DanhSachSinhVien_BLL(Me.dsID_lop, False)
      Dim dtSV As DataTable = objSV_BLL.Danh_sach_sinh_vien
      Dim ID_he As Integer = Me.HeKhoaKhoaLop1.ID_he
      '
      clsDiemCore = New DiemTongHop(HeKhoaKhoaLop1.ID_he, gobjUser.UserName)
      Diem_RL_QD_LamTron = clsDiemCore.QuyChe.Diem_RL_QD_LamTron

      Dim objDHTD_BLL As New DanhHieuThiDuaTapThe_BLL(dsID_lop, "P1", 0, mHoc_ky, cmbNam_hoc.Text, dtSV, ID_he, Xet_theo_nam, Diem_RL_QD_LamTron, 0, 0)
      Dim dv As New DataView
      Dim ID_dt_list As String = Me.HeKhoaKhoaLop1.ID_dt_list
      Dim dt As DataTable
      ' Xet_theo_nam = 1 loads the year table for cmbNam_hoc. Any other value loads the semester
      ' table, using cmbHoc_ky's text.
      If Xet_theo_nam = 1 Then
        dt = clsDiemCore.Load_DiemTongHopNamHoc_XetHocBong(cmbNam_hoc.Text, Me.HeKhoaKhoaLop1.objLop, ThangDiem_XetHocBong, False, False, False, False)
      Else
        dt = clsDiemCore.Load_DiemTongHopHocKy_XetHocBong(cmbHoc_ky.Text, cmbNam_hoc.Text, Me.HeKhoaKhoaLop1.objLop, ThangDiem_XetHocBong, False, False, False, False)
      End If
      '
      Dim dv1 As DataView = objDHTD_BLL.DanhSach_LopDaXet_Lite(mdtLop, Me.mHoc_ky, cmbNam_hoc.Text, Xet_theo_nam).DefaultView
      dv1.Sort = "Danh_hieu"
      ' The left list is built from mdtLop and the table dt; rows whose ID_lop already appears in
      ' dv1 are then removed.
      dv = objDHTD_BLL.DanhSach_LopChuaXet_Lite(mdtLop, dt, ThangDiem_XetHocBong).DefaultView
      Dim dt1 As DataTable = dv.Table.Copy
      '
      Dim i, j As Integer
      ' dt1 is a copy taken before any delete, so its row i matches dv(i) only while the view
      ' stays unsorted. The loop walks backwards so that deleting index i never shifts an index
      ' still to be visited. Example: with 5 rows where rows 1 and 3 are already recorded, i runs
      ' from 4 down to 0 and deletes 3, then 1.
      For i = dt1.Rows.Count - 1 To 0 Step -1
        For j = 0 To dv1.Count - 1
          If dt1.Rows(i).Item("ID_lop").ToString = dv1(j).Item("ID_lop").ToString Then
            dv(i).Delete()
            ' Committing each delete removes the row from the table at once, which keeps the lower
            ' view positions aligned with dt1.
            dv.Table.AcceptChanges()
            Exit For
          End If
        Next
      Next
      '
      grdDanhSachLop.DataSource = dv
      grdViewDSDanhHieu.DataSource = dv1
      Me.txtSoLop.Text = dv.Count
      Me.txtSoLop1.Text = dv1.Count
      Me.Cursor = Cursors.Default
    Catch ex As Exception
      Me.Cursor = Cursors.Default
      mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
    End Try
  End Sub
  '
  Private Function CheckInputData() As Boolean
    Dim objControlError As Control = Nothing
    If Not Me.ErrorProvider1 Is Nothing Then Me.ErrorProvider1.Dispose()

    ' Only cmbID_cap is checked. objControlError keeps the first failing control so that focus
    ' goes there.
    If Me.cmbID_cap.SelectedValue Is Nothing Then
      SetErrPro(cmbID_cap, ErrorProvider1, "Bạn hãy chọn cấp công nhận danh hiệu khen thưởng !", System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
      If objControlError Is Nothing Then objControlError = cmbID_cap
    End If

    If Not objControlError Is Nothing Then
      Beep()
      mdlMsg.Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
      Dim f As Boolean
      f = False
      objControlError.Focus()
      Return f
    End If
    Return True
  End Function

  Private Sub trvLop_Select() Handles HeKhoaKhoaLop1.HeKhoaKhoaChuyenNganhLop_Selected_
    Try
      ' When ID_lop_list is Nothing no class level is selected, and the previous selection stays
      ' in effect.
      If Loader = True AndAlso Not HeKhoaKhoaLop1.ID_lop_list Is Nothing Then
        Me.dsID_lop = HeKhoaKhoaLop1.ID_lop_list
        Dim objLop_BLL As New Lop_BLL(dsID_lop)
        Me.mdtLop = objLop_BLL.Danh_sach_lop_dang_hoc
        ' Xet_theo_nam here holds the value from the latest LoadData, which is 0 before any
        ' search. The first selection therefore disables cmbHoc_ky and sets mHoc_ky to 0.
        If Xet_theo_nam = 0 Then
          Me.cmbHoc_ky.Enabled = False
          Me.mHoc_ky = 0
        Else
          Me.cmbHoc_ky.Enabled = True
          Me.mHoc_ky = CType(cmbHoc_ky.SelectedValue, Integer)
        End If
      End If
    Catch ex As Exception
      mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
    End Try
  End Sub

  Private Sub grdViewDSDanhHieu_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewDSDanhHieu.CurrentCellChanged
    Try
      Dim dv As New DataView
      dv = CType(grdViewDSDanhHieu.DataSource, DataView)
      If dv.Count <= 0 Then Exit Sub
      ' Shows the current right-grid row's ID_danh_hieu, Ly_do and ID_cap in the editing controls.
      ' Clearing CurrentCell, as the move buttons do, leaves CurrentRow as Nothing, and the
      ' resulting exception is dropped by the empty Catch.
      Me.cmbID_danh_hieu.SelectedValue = dv(Me.grdViewDSDanhHieu.CurrentRow.Index).Item("ID_danh_hieu")
      Me.txtLy_do.Text = dv(Me.grdViewDSDanhHieu.CurrentRow.Index).Item("Ly_do").ToString
      Me.cmbID_cap.SelectedValue = dv(Me.grdViewDSDanhHieu.CurrentRow.Index).Item("ID_cap")
    Catch ex As Exception

    End Try
  End Sub
  '
  Private Sub btnAdd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd1.Click
    Try
      ' EndEdit pushes a checkbox click that is still being edited into Chon before the loop reads
      ' it.
      Me.grdDanhSachLop.EndEdit()
      ' Under Mono a current cell on a row moved out stays behind in the emptied grid, and a row moved back in is then not shown.
      Me.grdDanhSachLop.CurrentCell = Nothing
      If CheckInputData() = False Then Exit Sub
      Dim dv As New DataView
      Dim dv1 As New DataView
      dv = CType(Me.grdDanhSachLop.DataSource, DataView)
      dv1 = CType(Me.grdViewDSDanhHieu.DataSource, DataView)
      If dv.Count <= 0 Then Exit Sub
      Dim i As Integer
      ' Walks backwards because each deleted row leaves the view at once and shifts the positions
      ' after it.
      For i = dv.Count - 1 To 0 Step -1
        ' A row moves only if it is checked and its Danh_hieu is non-empty. For example, with
        ' three checked rows where one has an empty Danh_hieu, two move and that one stays checked
        ' on the left.
        If CType(dv(i).Item("Chon"), Boolean) = True AndAlso CType(dv(i).Item("Danh_hieu").ToString <> "", Boolean) = True Then
          Dim drNew As DataRow
          drNew = dv1.Table.NewRow
          drNew.Item("Chon") = False
          drNew.Item("ID_lop") = dv(i).Item("ID_lop")
          drNew.Item("Ten_lop") = dv(i).Item("Ten_lop")
          drNew.Item("Khoa_hoc") = dv(i).Item("Khoa_hoc")

          drNew.Item("Ten_he") = dv(i).Item("Ten_he")
          drNew.Item("Ten_khoa") = dv(i).Item("Ten_khoa")
          drNew.Item("Chuyen_nganh") = dv(i).Item("Chuyen_nganh")
          drNew.Item("ID_danh_hieu") = dv(i).Item("ID_danh_hieu")
          '
          drNew.Item("ID_cap") = cmbID_cap.SelectedValue()
          drNew.Item("Ly_do") = Me.txtLy_do.Text

          drNew.Item("Danh_hieu") = dv(i).Item("Danh_hieu")
          '
          dv(i).Row.Delete()
          ' The new row joins dv1's table; if LoadData set a sort, the view places it by
          ' Danh_hieu.
          dv1.Table.Rows.Add(drNew)
        End If
      Next
      dv.Table.AcceptChanges()
      dv1.Table.AcceptChanges()
      If CheckInputData() = False Then Exit Sub
      ' After the move every row in the right grid is written, not only the ones just moved, using
      ' the same update-or-insert rule as cmdSave.
      Dim objDHTD_BLL As New DanhHieuThiDuaTapThe_BLL(Me.dsID_lop, Me.HeKhoaKhoaLop1.ID_he, Xet_theo_nam)
      Dim objDHTD_List As New GarviLin.Entity.Entity.DanhHieuThiDuaTapThe
      For i = 0 To dv1.Count - 1
        If Xet_theo_nam = 0 Then
          objDHTD_List.Hoc_ky = 0
        Else
          objDHTD_List.Hoc_ky = Me.mHoc_ky
        End If
        objDHTD_List.ID_danh_hieu = CType(dv1(i).Item("ID_danh_hieu"), Integer)
        objDHTD_List.Ly_do = CType(dv1(i).Item("Ly_do"), String)
        objDHTD_List.ID_lop = CType(dv1(i).Item("ID_lop"), Integer)
        objDHTD_List.Nam_hoc = cmbNam_hoc.Text
        objDHTD_List.ID_cap = CType(dv1(i).Item("ID_cap"), Integer)
        If objDHTD_BLL.CheckExist_svDanhHieuThiDuaTapThe(objDHTD_List.Hoc_ky, objDHTD_List.Nam_hoc, objDHTD_List.ID_lop) = True Then
          objDHTD_BLL.Update_DanhHieuThiDuaTapThe(objDHTD_List)
        Else
          objDHTD_BLL.Insert_DanhHieuThiDuaTapThe(objDHTD_List)
        End If

      Next
      Me.txtSoLop.Text = dv.Count
      Me.txtSoLop1.Text = dv1.Count

    Catch ex As Exception
      mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

    End Try
  End Sub

  Private Sub btnReMove1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReMove1.Click
    Try
      Me.grdViewDSDanhHieu.EndEdit()
      ' As in Thêm, the current cell goes before rows move out.
      Me.grdViewDSDanhHieu.CurrentCell = Nothing
      Dim dv1 As New DataView
      Dim dv As New DataView
      ' The names are swapped compared with btnAdd1_Click: here dv is the right grid and dv1 the
      ' left one. That is why the counts at the end appear reversed.
      dv = CType(grdViewDSDanhHieu.DataSource, DataView)
      dv1 = CType(grdDanhSachLop.DataSource, DataView)
      If dv.Count <= 0 Then Exit Sub
      Dim objDHTD_BLL As New DanhHieuThiDuaTapThe_BLL(gobjUser.dsID_lop_sql, Me.HeKhoaKhoaLop1.ID_he, Xet_theo_nam)
      Dim i As Integer
      For i = dv.Count - 1 To 0 Step -1
        If CType(dv(i).Item("Chon"), Boolean) = True Then
          ' The record is deleted before its row moves. Hoc_ky is 0 when Xet_theo_nam is 0,
          ' following the same rule the save paths use for the key.
          objDHTD_BLL.Delete_DanhHieuThiDuaTapThe(CInt(IIf(Xet_theo_nam = 0, 0, Me.mHoc_ky)), Me.cmbNam_hoc.Text, CType(dv(i).Item("ID_lop"), Integer))
          Dim objDHTD_List As DataRow
          ' Ly_do and ID_cap are not copied to the returned row, so they are lost when it goes
          ' back to the left grid.
          objDHTD_List = dv1.Table.NewRow

          objDHTD_List.Item("Chon") = False
          objDHTD_List.Item("ID_lop") = dv(i).Item("ID_lop")
          objDHTD_List.Item("Ten_lop") = dv(i).Item("Ten_lop")
          objDHTD_List.Item("Khoa_hoc") = dv(i).Item("Khoa_hoc")

          objDHTD_List.Item("Ten_he") = dv(i).Item("Ten_he")
          objDHTD_List.Item("Ten_khoa") = dv(i).Item("Ten_khoa")
          objDHTD_List.Item("Chuyen_nganh") = dv(i).Item("Chuyen_nganh")
          objDHTD_List.Item("ID_danh_hieu") = dv(i).Item("ID_danh_hieu")

          objDHTD_List.Item("Danh_hieu") = dv(i).Item("Danh_hieu")
          '
          dv(i).Row.Delete()
          dv1.Table.Rows.Add(objDHTD_List)
        End If
      Next
      dv.Table.AcceptChanges()
      dv1.Table.AcceptChanges()
      Me.txtSoLop.Text = dv1.Count
      Me.txtSoLop1.Text = dv.Count
    Catch ex As Exception
      mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

    End Try
  End Sub

  Private Sub cmbHoc_ky_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHoc_ky.SelectedIndexChanged
    ' Ignored until Load finishes. After that it keeps mHoc_ky in step with the semester combo for
    ' both loading and saving.
    If Loader = False Then Exit Sub
    Me.mHoc_ky = CType(cmbHoc_ky.SelectedValue, Integer)
  End Sub
End Class
