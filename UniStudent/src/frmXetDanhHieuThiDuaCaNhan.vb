' Builds, for the classes picked in HeKhoaKhoaLop1, a ranked candidate list in grdDanhSachSinhVien
' and the already saved list in grdDanhSachXet. The user can then move ticked rows between the two
' grids, and each move is written through DanhHieuThiDuaCaNhan_BLL at once. cmdProcess_Click must
' run before anything else is useful: it copies the QuyChe settings of the chosen ID_he into the
' class fields, snapshots dsID_lop and mdtDSSV, and only then calls LoadDS_SinhVien and
' LoadDS_SinhVien_DaXet, which read those fields. ThangDiem_XetHocBong picks between the
' ThangDiem10 and ThangDiem4 column layouts, sort keys and report names, while Xet_theo_nam
' decides whether rows are stored under Hoc_ky 0 or under mHoc_ky. Save, print, Excel export and
' frmKhenThuong all work from whatever view grdDanhSachXet holds at that moment.
Imports GarviLin.UniLibrary
Imports GarviLin.Entity
''' <summary>
''' grdDanhSachSinhVien holds rows not yet kept and grdDanhSachXet holds kept rows. Both are bound
''' to DataViews with the same column names, so btnAdd1 and btnReMove1 can copy rows either way with
''' one fixed column list.
''' </summary>
Public Class frmXetDanhHieuThiDuaCaNhan
    ''' <summary>
    ''' Filled only by cmdProcess_Click from DanhSachSinhVien_BLL for dsID_lop. It is then passed to
    ''' the DiemRenLuyen_BLL summaries and to DanhSach_DaXet, so it stays Nothing until Process has
    ''' run once.
    ''' </summary>
    Private mdtDSSV As DataTable
#Region "Class variable"
    ''' <summary>
    ''' Stays False until the Load handler has filled the combos and set up the grids.
    ''' cmbHoc_ky_SelectedIndexChanged ignores changes before then, and cmdProcess_Click stops right
    ''' after loading mdtDSSV if it is still False.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Copied from HeKhoaKhoaLop1.ID_lop_list only in cmdProcess_Click. Every BLL constructor here
    ''' and frmKhenThuong use this snapshot, so choosing other classes in the tree has no effect
    ''' until Process is pressed again.
    ''' </summary>
    Dim dsID_lop As String = ""
    ''' <summary>
    ''' Set by the semester combo after Load, and from the combo text when Process runs in semester
    ''' mode; otherwise it stays 0 until the user changes that combo.
    ''' </summary>
    Dim mHoc_ky As Integer = 0
    Dim TBCMH_Dat_XetHocBong As Double = 0.0 ' Điểm TBCMH tối thiểu để xét đạt loại học bổng
    ''' <summary>
    ''' Read from QuyChe in cmdProcess_Click. A value of 0 selects the TBCHT10 sort, the ThangDiem10
    ''' column layouts and the XetThiDuaCaNhanThangDiem10 report. Any other value selects the TBCHT4
    ''' sort and the ThangDiem4 layout and report. It is also passed into the BLL list and
    ''' mark-loading calls.
    ''' </summary>
    Dim ThangDiem_XetHocBong As Integer = 0
    Dim Kiem_tra_diem_thi_duoi5 As Integer = 0 ' Có kiểm tra điểm thi dưới 5 với loại giỏi Hay Không
    ' 0 là không kiểm tra
    Dim DiemRenluyen_QuyDoi As Integer = 0 ' Sử dụng tính theo công thức trong quy chế hay tính theo quy đổi thủ công
    ' 0 - tính theo công thức
    Dim TBCMR_XetHocBong As Integer = 0  ' Sử dụng tính điểm hay không
    Dim TBCHT_lam_tron As Integer = 0 ' Sử dụng làm tròn TBCHT đến 0 hay 1 chữ số thập phân
    Dim Diem_RL_QD_LamTron As Integer = 0 ' Điểm HB được làm tròn đến 0 hay 1 số thập phân
    ''' <summary>
    ''' Passed on only to TongHop_DiemRenLuyenKy, so it has an effect only when Xet_theo_nam is not
    ''' 0.
    ''' </summary>
    Dim Muc_xu_ly_ky_luat As Integer = 0 ' 0 hạ 1 loại, loại yếu; 1 khiển trách hạ 1 loại, cảnh cáo loại yếu
    Dim Uu_tien_diem_hoc_tap As Integer = 1 'Nếu hạ hạng thì điểm phải thoả cho từng hạng : 1; hạ từ xs về loại giỏi phải thoả Đạt HB và khiển trách giờ: 0
    ''' <summary>
    ''' In the code, 0 takes the year-level summaries (TongHop_DiemRenLuyenNam,
    ''' TongHopDiemNamHoc_XetHocBong) and stores Hoc_ky 0. Any other value takes the semester-level
    ''' ones and stores mHoc_ky, read from cmbHoc_ky when Process runs.
    ''' </summary>
    Dim Xet_theo_nam As Integer = 0 ' Có xét theo năm học hay không?  0 - Không; 1 - Có
    ''' <summary>
    ''' Handed to TongHop_DiemRenLuyenKy as its rounding argument. The year-level branch does not
    ''' pass it.
    ''' </summary>
    Dim TBCRL_lam_tron As Integer = 0 ' Số chữ số thập phân điểm RL,0 không làm tròn, 1: làm tròn đến 1 chữ số thập phân
    ''' <summary>
    ''' The instance built here by the parameterless constructor is replaced in cmdProcess_Click by
    ''' one built for the chosen ID_he and gobjUser.UserName. LoadDS_SinhVien only ever runs after
    ''' that replacement. The same object's QuyChe supplies the settings copied into the fields
    ''' above.
    ''' </summary>
    Dim clsDiemCore As New GarviLin.MarkCore.Business.DiemTongHop
#End Region
#Region "Form event"
    ''' <summary>
    ''' Order matters: both combos and the HeKhoaKhoaLop1 tree are filled and both grids are set up
    ''' before Loader turns True. This keeps the cmbHoc_ky change handler from acting on half-filled
    ''' combos.
    ''' </summary>
    Private Sub frmDanhHieuThiDuaCaNhan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call Add_Hocky(cmbHoc_ky)
        Call Add_Namhoc(cmbNam_hoc)
        Call HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        Call SetUpDataGridView(grdDanhSachSinhVien)
        Call SetUpDataGridView(grdDanhSachXet)

        ' Only cmdSave is passed for access control. The other three slots are left Nothing.
        Call SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
        Loader = True
    End Sub
    ''' <summary>
    ''' Paints a vertical gradient from gBgColor1 to gBgColor2 over the whole client size. The brush
    ''' is disposed at the end of each call because Paint runs again on every redraw and would
    ''' otherwise leave a GDI brush behind each time.
    ''' </summary>
    Private Sub frmDanhHieuThiDuaCaNhan_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rec As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim myLinearBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rec, mdlCommon.gBgColor1, mdlCommon.gBgColor2, 90)

        e.Graphics.FillRectangle(myLinearBrush, 0, 0, Me.Width, Me.Height)
        myLinearBrush.Dispose()
    End Sub
    ''' <summary>
    ''' On Delete it forwards the key to HeKhoaKhoaLop1 first, then lets HandleCombo_Delkey act on
    ''' the form's combos.
    ''' </summary>
    Private Sub frmDanhHieuThiDuaTapThe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Delete Then HeKhoaKhoaLop1.HeKhoaKhoaLop_KeyDown(sender, e)
        If e.KeyCode = Keys.Delete Then mdlCommon.HandleCombo_Delkey(Me)
    End Sub
#End Region
#Region "LOAD DATA + DANH SACH SV"
    Private Sub trvLop_Select() Handles HeKhoaKhoaLop1.HeKhoaKhoaChuyenNganhLop_Selected_
        Try
            If Not HeKhoaKhoaLop1.ID_lop_list Is Nothing Then

            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Gathers three tables and hands them with the score scale to DanhSach_XetDanhHieu_Lite, which
    ''' returns the candidate view. The tables are dtKL from KyLuat_BLL, dtDRL from DiemRenLuyen_BLL
    ''' over mdtDSSV, and dtDiem from clsDiemCore. Relies on dsID_lop, mdtDSSV, mHoc_ky,
    ''' Xet_theo_nam and clsDiemCore having been set by cmdProcess_Click first. Any exception goes
    ''' back to the caller.
    ''' </summary>
    Private Function LoadDS_SinhVien() As DataView
        Try
            Dim clsKyLuat As New GarviLin.BLL.Business.KyLuat_BLL(dsID_lop) 'Kiểm tra sinh viên bị kỷ luật làm gì
            Dim dtKL As DataTable = clsKyLuat.Load_KyLuat(mHoc_ky, cmbNam_hoc.Text) 'Kiểm tra sinh viên bị kỷ luật làm gì
            Dim dtDRL As DataTable
            ' The year branch builds DiemRenLuyen_BLL with semester 0 and sums over the year. The
            ' semester branch builds it with mHoc_ky and also passes Muc_xu_ly_ky_luat and
            ' TBCRL_lam_tron to the semester summary.
            If Xet_theo_nam = 0 Then
                Dim clsDiemRL As New GarviLin.BLL.Business.DiemRenLuyen_BLL(Me.dsID_lop, 0, cmbNam_hoc.Text, True)
                dtDRL = clsDiemRL.TongHop_DiemRenLuyenNam(mdtDSSV)
            Else
                Dim clsDiemRL As New GarviLin.BLL.Business.DiemRenLuyen_BLL(Me.dsID_lop, mHoc_ky, cmbNam_hoc.Text, True)
                dtDRL = clsDiemRL.TongHop_DiemRenLuyenKy(mdtDSSV, Me.Muc_xu_ly_ky_luat, 0, TBCRL_lam_tron, Nothing, 0)
            End If

            Dim ID_dt_list As String = HeKhoaKhoaLop1.ID_dt_list
            Dim ID_he As Integer = HeKhoaKhoaLop1.ID_he
            Dim dtDiem As DataTable
            ' Each branch first calls the matching TongHop method and then the Load_ method on the
            ' same clsDiemCore, with the same year text and objLop. Only the table returned by the
            ' Load_ call is kept as dtDiem.
            If Xet_theo_nam = 0 Then
                clsDiemCore.TongHopDiemNamHoc_XetHocBong(cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop)
                dtDiem = clsDiemCore.Load_DiemTongHopNamHoc_XetHocBong(cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop, Me.ThangDiem_XetHocBong, False, False, False, True)
            Else
                ' The semester number is read here from cmbHoc_ky.Text, not from mHoc_ky.
                ' cmdProcess_Click has just set mHoc_ky from that same text, so the two agree.
                ' Text that is not a whole number makes CInt throw.
                clsDiemCore.TongHopDiemHocKy_XetHocBong(CInt(Me.cmbHoc_ky.Text), cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop)
                dtDiem = clsDiemCore.Load_DiemTongHopHocKy_XetHocBong(CInt(Me.cmbHoc_ky.Text), cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop, Me.ThangDiem_XetHocBong, False, False, False, True)
            End If

            ' Xet_theo_nam is passed both to the constructor and to DanhSach_XetDanhHieu_Lite,
            ' along with ThangDiem_XetHocBong, so the BLL can choose year or semester handling and
            ' the score scale itself.
            Dim clsDanhHieuTD As New GarviLin.BLL.Business.DanhHieuThiDuaCaNhan_BLL(dsID_lop, ID_he, Xet_theo_nam, False)
            Dim dvBangDiem As DataView = clsDanhHieuTD.DanhSach_XetDanhHieu_Lite(HeKhoaKhoaLop1.ID_he, dtDiem, dtKL, dtDRL, mHoc_ky, cmbNam_hoc.Text, ThangDiem_XetHocBong, Xet_theo_nam, False)
            ' Sap xep du lieu
            If Me.ThangDiem_XetHocBong = 0 Then
                dvBangDiem.Sort = "Danh_hieu_order DESC,TBCHT10 DESC,Tong_diem_rl DESC"
            Else
                dvBangDiem.Sort = "Danh_hieu_order DESC,TBCHT4 DESC,Tong_diem_rl DESC"
            End If

            Return dvBangDiem

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns the rows already stored for the current classes, semester rule and year, as the
    ''' default view of the table DanhSach_DaXet returns. It is sorted by TBCHT10 whatever
    ''' ThangDiem_XetHocBong says, unlike LoadDS_SinhVien.
    ''' </summary>
    Private Function LoadDS_SinhVien_DaXet() As DataView
        Try
            Dim clsDanhHieuTD As New GarviLin.BLL.Business.DanhHieuThiDuaCaNhan_BLL(dsID_lop, HeKhoaKhoaLop1.ID_he, Xet_theo_nam, False)
            Dim dv As DataView = clsDanhHieuTD.DanhSach_DaXet(mdtDSSV, mHoc_ky, cmbNam_hoc.Text, Xet_theo_nam, False).DefaultView
            dv.Sort = "Danh_hieu_order DESC,TBCHT10 DESC,Tong_diem_rl DESC"
            Return dv
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region
#Region "SAVE DATA +PRINT"
    ''' <summary>
    ''' Writes every row of grdDanhSachXet's view, ticked or not, one store call at a time. A single
    ''' entity object is reused, and each field is overwritten on every pass before the write. A
    ''' CDbl or CInt on a missing value throws, which stops the loop at that row and shows the error
    ''' text instead of the success message.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim clsDanhHieuTD As New GarviLin.BLL.Business.DanhHieuThiDuaCaNhan_BLL
            ' Before Process has bound this grid, the cast gives Nothing, and the dv.Count in the
            ' loop throws into the Catch below.
            Dim dv As DataView = CType(grdDanhSachXet.DataSource, DataView)
            Dim obj As New GarviLin.Entity.Entity.DanhHieuThiDuaCaNhan
            Dim i As Integer
            For i = 0 To dv.Count - 1
                obj.DRL = CDbl(dv.Item(i).Item("DiemRLQD"))
                ' Year mode always stores Hoc_ky 0, so a year result and a semester result for the
                ' same year can sit side by side under different keys.
                If Xet_theo_nam = 0 Then
                    obj.Hoc_ky = 0
                Else
                    obj.Hoc_ky = mHoc_ky
                End If

                obj.ID_danh_hieu = CInt(dv.Item(i).Item("ID_danh_hieu"))
                obj.ID_sv = CInt(dv.Item(i).Item("ID_sv"))
                obj.Nam_hoc = cmbNam_hoc.Text
                obj.TBCHT10 = CDbl(dv.Item(i).Item("TBCHT10"))
                obj.TBCHT4 = CDbl(dv.Item(i).Item("TBCHT4"))
                obj.TBCMR = CDbl(dv.Item(i).Item("TBCMR"))
                obj.Tong_diem_rl = CDbl(dv.Item(i).Item("Tong_diem_rl"))
                ' The existence check uses the same key as the later delete in btnReMove1: ID_sv,
                ' Hoc_ky and Nam_hoc. Saving twice therefore updates rather than duplicates.
                If (clsDanhHieuTD.CheckExist_svDanhHieuThiDuaCaNhan(obj.ID_sv, obj.Hoc_ky, obj.Nam_hoc)) Then
                    clsDanhHieuTD.Update_DanhHieuThiDuaCaNhan(obj)
                Else
                    clsDanhHieuTD.Insert_DanhHieuThiDuaCaNhan(obj)
                End If
            Next
            mdlMsg.Thongbao("Đã cập nhật thành công danh sách sinh viên xét danh hiệu thi đua !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Builds two header lines and opens frmReportView modally on the current view of
    ''' grdDanhSachXet. The view's current sort order becomes the report's row order.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            Dim dv As DataView = CType(grdDanhSachXet.DataSource, DataView)
            ' An empty view returns before the wait cursor is set, so nothing needs resetting on
            ' that path.
            If dv.Count = 0 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            Dim Msg_dv As String = ""
            Dim msgHocky As String = ""
            Msg_dv = HeKhoaKhoaLop1.Tieu_de.ToUpper
            ' The title is chosen by mHoc_ky, not by Xet_theo_nam. Example: with mHoc_ky 2 the
            ' second line reads "Học kỳ: 2 - Năm học: " followed by the combo text. With mHoc_ky 0
            ' only the year part is printed.
            If Me.mHoc_ky > 0 Then
                msgHocky = "Học kỳ: " & mHoc_ky & " - Năm học: " & cmbNam_hoc.Text

            Else
                msgHocky = "Năm học: " & cmbNam_hoc.Text
            End If
            Dim frm As New frmReportView
            ' The report name follows the same scale switch as the grid layouts: 0 picks the
            ' ThangDiem10 report, anything else the ThangDiem4 one.
            If Me.ThangDiem_XetHocBong = 0 Then
                frm.ShowDialog("XetThiDuaCaNhanThangDiem10", dv, "", Msg_dv, msgHocky, "", False)
            Else
                frm.ShowDialog("XetThiDuaCaNhanThangDiem4", dv, "", Msg_dv, msgHocky, "", False)
            End If
            ' The cursor is restored here after the modal report closes, and again in the Catch,
            ' so a failure while opening the report does not leave the wait cursor on.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Exports the grid itself, as currently laid out and sorted, not the underlying table. Only
    ''' the visible columns built by the FormatDataView methods reach the sheet.
    ''' </summary>
    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' Only an unbound grid is rejected here. A bound view with zero rows still goes to
            ' ExportFromDataGridViewToExcel.
            If grdDanhSachXet.DataSource Is Nothing Then
                mdlMsg.Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim expExcel As New ExportToExcel
            expExcel.ExportFromDataGridViewToExcel(Me.grdDanhSachXet, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
#End Region
#Region "CHANGED EVENT"

    ''' <summary>
    ''' Sets Chon on every row of the candidate view to the checkbox state, so unticking optAll
    ''' clears all ticks as well as ticking setting them.
    ''' </summary>
    Private Sub optAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll.CheckedChanged
        Try
            Dim dv As New DataView
            dv = CType(grdDanhSachSinhVien.DataSource, DataView)
            Dim i As Integer
            If dv.Count > 0 Then
                ' Ends the grid's pending cell edit first, or Mono's grid would write its old value back over the row.
                grdDanhSachSinhVien.EndEdit()
                For i = 0 To dv.Count - 1
                    dv.Item(i).Item("Chon") = Me.optAll.Checked
                Next
            End If

        Catch ex As Exception
            mdlMsg.Thongbao("Có lỗi bạn hãy liên hệ nhà cung cấp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' This handler is also attached to chkTinh_ca_diem_hoc_lai. Toggling that box therefore also
    ''' resets every Chon in grdDanhSachXet to the current optAll1 state.
    ''' </summary>
    Private Sub optAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll1.CheckedChanged, chkTinh_ca_diem_hoc_lai.CheckedChanged
        Try
            Dim dv As New DataView
            dv = CType(grdDanhSachXet.DataSource, DataView)
            Dim i As Integer
            If dv.Count > 0 Then
                ' As in optAll: the grid's pending cell edit is ended first.
                grdDanhSachXet.EndEdit()
                For i = 0 To dv.Count - 1
                    dv.Item(i).Item("Chon") = Me.optAll1.Checked
                Next
            End If

        Catch ex As Exception
            mdlMsg.Thongbao("Có lỗi bạn hãy liên hệ nhà cung cấp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Moves every ticked candidate row into grdDanhSachXet's table. It then writes every row now
    ''' in grdDanhSachXet to the store, including rows that were already there, logs their Ma_sv
    ''' codes and refreshes both counters.
    ''' </summary>
    Private Sub btnAdd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd1.Click
        Try
            grdDanhSachSinhVien.EndEdit()
            ' Under Mono a current cell on a row moved out stays behind in the emptied grid (as on 244).
            grdDanhSachSinhVien.CurrentCell = Nothing
            Dim clsDanhHieuTD As New GarviLin.BLL.Business.DanhHieuThiDuaCaNhan_BLL
            Dim dv As New DataView
            Dim dvXet As New DataView
            dv = CType(grdDanhSachSinhVien.DataSource, DataView)
            dvXet = CType(grdDanhSachXet.DataSource, DataView)

            Dim dr As DataRow
            Dim i As Integer
            ' The views come from the grids' DataSource, so both must already be bound by
            ' cmdProcess_Click. An unbound grid makes dv Nothing and the Count check throws into
            ' the Catch.
            If dv.Count <= 0 Then Exit Sub
            Dim mMsg As String
            ' Walks backwards because deleting a row drops it from the view and shifts later
            ' indexes down. Example: three rows with rows 0 and 2 ticked. Going down from i = 2,
            ' row 2 moves and the count falls to 2, i = 1 is skipped, then row 0 moves. Going
            ' forward, the row that slid into index 0 would be missed.
            For i = dv.Count - 1 To 0 Step -1
                If CBool(dv.Item(i).Item("Chon")) Then
                    ' NewRow takes the target table's schema, so every column named below must
                    ' exist there, or the assignment throws and the Catch reports it.
                    dr = dvXet.Table.NewRow
                    ' The copied row arrives unticked, so a second click does not send it straight
                    ' back.
                    dr("Chon") = False
                    dr("ID_sv") = dv.Item(i).Item("ID_sv")
                    dr("Ma_sv") = dv.Item(i).Item("Ma_sv")
                    dr("Ho_ten") = dv.Item(i).Item("Ho_ten")
                    dr("Ho") = dv.Item(i).Item("Ho")
                    dr("Ten") = dv.Item(i).Item("Ten")
                    dr("Ten_lop") = dv.Item(i).Item("Ten_lop")
                    dr("Ngay_sinh") = dv.Item(i).Item("Ngay_sinh")
                    dr("DiemRLQD") = dv.Item(i).Item("DiemRLQD")
                    dr("ID_danh_hieu") = dv.Item(i).Item("ID_danh_hieu")
                    dr("Ma_danh_hieu") = dv.Item(i).Item("Ma_danh_hieu")
                    dr("Danh_hieu") = dv.Item(i).Item("Danh_hieu")
                    dr("TBCHT10") = dv.Item(i).Item("TBCHT10")
                    dr("TBCHT4") = dv.Item(i).Item("TBCHT4")
                    dr("Tong_diem_rl") = dv.Item(i).Item("Tong_diem_rl")
                    dr("Xep_loai10") = dv.Item(i).Item("Xep_loai10")
                    dr("Xep_loai4") = dv.Item(i).Item("Xep_loai4")
                    dr("Xep_loai_rl") = dv.Item(i).Item("Xep_loai_rl")
                    dr("TBCMR") = dv.Item(i).Item("TBCMR")

                    ' The source row is deleted before the copy is added, but the values were
                    ' already read into dr, so the deleted row is not read again.
                    dv.Item(i).Row.Delete()
                    dvXet.Table.Rows.Add(dr)

                End If
            Next
            ' AcceptChanges removes the deleted rows from the tables for good and marks the added
            ' rows unchanged. Only these in-memory tables are affected. The store is written by
            ' the BLL calls below.
            dv.Table.AcceptChanges()
            dvXet.Table.AcceptChanges()
            grdDanhSachSinhVien.DataSource = dv
            grdDanhSachXet.DataSource = dvXet
            Dim obj As New GarviLin.Entity.Entity.DanhHieuThiDuaCaNhan
            mMsg = "Thêm sinh viên danh hiệu cá nhân học kỳ " & cmbHoc_ky.Text & " năm học " & cmbNam_hoc.Text & " gồm những sinh viên sau: "
            ' Loops over all of dvXet, not just the moved rows, with the same Hoc_ky rule and
            ' upsert key as cmdSave_Click. The log text therefore lists every row in
            ' grdDanhSachXet.
            For i = 0 To dvXet.Count - 1
                obj.DRL = CDbl(dvXet.Item(i).Item("DiemRLQD"))
                If Xet_theo_nam = 0 Then
                    obj.Hoc_ky = 0
                Else
                    obj.Hoc_ky = mHoc_ky
                End If

                obj.ID_danh_hieu = CInt(dvXet.Item(i).Item("ID_danh_hieu"))
                obj.ID_sv = CInt(dvXet.Item(i).Item("ID_sv"))
                obj.Nam_hoc = cmbNam_hoc.Text
                obj.TBCHT10 = CDbl(dvXet.Item(i).Item("TBCHT10"))
                obj.TBCHT4 = CDbl(dvXet.Item(i).Item("TBCHT4"))
                obj.TBCMR = CDbl(dvXet.Item(i).Item("TBCMR"))
                obj.Tong_diem_rl = CDbl(dvXet.Item(i).Item("Tong_diem_rl"))
                If clsDanhHieuTD.CheckExist_svDanhHieuThiDuaCaNhan(obj.ID_sv, obj.Hoc_ky, obj.Nam_hoc) Then
                    clsDanhHieuTD.Update_DanhHieuThiDuaCaNhan(obj)
                Else
                    clsDanhHieuTD.Insert_DanhHieuThiDuaCaNhan(obj)
                End If
                mMsg = mMsg & dvXet.Item(i).Item("Ma_sv").ToString & "; "

            Next
            ' Reached only if every write above succeeded. A failure part way through skips the
            ' log and the counter refresh, although the rows have already moved in the grids.
            mdlCommon.SaveLog(mdlEnumNConst.LoaiSuKien.Them, mMsg)
            txtSo_sv.Text = (dv.Count & "")

            txtSo_sv1.Text = (dvXet.Count & "")
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The same move in the other direction. Here dv is grdDanhSachXet's view and dvXet is the
    ''' candidate grid's view. Each ticked row is deleted from the store by ID_sv, Hoc_ky and
    ''' Nam_hoc before it is copied back to the candidate table.
    ''' </summary>
    Private Sub btnReMove1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReMove1.Click
        Try
            grdDanhSachXet.EndEdit()
            grdDanhSachXet.CurrentCell = Nothing
            Dim clsDanhHieuTD As New GarviLin.BLL.Business.DanhHieuThiDuaCaNhan_BLL
            Dim dv As New DataView
            Dim dvXet As New DataView
            dv = CType(grdDanhSachXet.DataSource, DataView)
            dvXet = CType(grdDanhSachSinhVien.DataSource, DataView)

            Dim dr As DataRow
            Dim i As Integer
            ' Unlike btnAdd1, the log prefix is built before the loop, and a Ma_sv is added only
            ' for rows actually removed.
            If dv.Count <= 0 Then Exit Sub
            Dim mMsg As String = "Xóa sinh viên danh hiệu cá nhân học kỳ " & cmbHoc_ky.Text & " năm học " & cmbNam_hoc.Text & " gồm những sinh viên sau: "
            ' Backwards for the same reason as in btnAdd1_Click: each Row.Delete drops that row
            ' from the view and shifts the indexes above it.
            For i = dv.Count - 1 To 0 Step -1
                If CBool(dv.Item(i).Item("Chon")) Then
                    dr = dvXet.Table.NewRow
                    dr("Chon") = False
                    dr("ID_sv") = dv.Item(i).Item("ID_sv")
                    dr("Ma_sv") = dv.Item(i).Item("Ma_sv")
                    dr("Ho_ten") = dv.Item(i).Item("Ho_ten")
                    dr("Ho") = dv.Item(i).Item("Ho")
                    dr("Ten") = dv.Item(i).Item("Ten")
                    dr("Ten_lop") = dv.Item(i).Item("Ten_lop")
                    dr("Ngay_sinh") = dv.Item(i).Item("Ngay_sinh")
                    dr("DiemRLQD") = dv.Item(i).Item("DiemRLQD")
                    dr("ID_danh_hieu") = dv.Item(i).Item("ID_danh_hieu")
                    dr("Ma_danh_hieu") = dv.Item(i).Item("Ma_danh_hieu")
                    dr("Danh_hieu") = dv.Item(i).Item("Danh_hieu")
                    dr("TBCHT10") = dv.Item(i).Item("TBCHT10")
                    dr("TBCHT4") = dv.Item(i).Item("TBCHT4")
                    dr("Tong_diem_rl") = dv.Item(i).Item("Tong_diem_rl")
                    dr("Xep_loai10") = dv.Item(i).Item("Xep_loai10")
                    dr("Xep_loai4") = dv.Item(i).Item("Xep_loai4")
                    dr("Xep_loai_rl") = dv.Item(i).Item("Xep_loai_rl")
                    dr("TBCMR") = dv.Item(i).Item("TBCMR")
                    ' The stored Hoc_ky is rebuilt with the same rule used when saving: 0 in year
                    ' mode, otherwise mHoc_ky. This makes the delete hit the key the save wrote.
                    ' The store delete comes before the grid change, so if it throws, this row and
                    ' the ones not yet visited stay in grdDanhSachXet.
                    clsDanhHieuTD.Delete_DanhHieuThiDuaCaNhan(CInt(dv.Item(i).Item("ID_sv")), CInt(IIf(Xet_theo_nam = 0, 0, mHoc_ky)), cmbNam_hoc.Text)
                    dv.Item(i).Row.Delete()
                    dvXet.Table.Rows.Add(dr)
                    ' The code is read from the copied row dr, since after Row.Delete index i in
                    ' dv no longer points at the removed row.
                    mMsg = mMsg & dr("Ma_sv").ToString & "; "

                End If
            Next
            ' The log is written before AcceptChanges. It already holds every removed Ma_sv
            ' because the store deletes happened inside the loop.
            mdlCommon.SaveLog(mdlEnumNConst.LoaiSuKien.Xoa, mMsg)
            dv.Table.AcceptChanges()
            dvXet.Table.AcceptChanges()
            ' The counters are crossed here because the names are swapped: dvXet is the candidate
            ' grid, which feeds txtSo_sv, and dv is the kept grid, which feeds txtSo_sv1.
            txtSo_sv.Text = (dvXet.Count & "")

            txtSo_sv1.Text = (dv.Count & "")
            mdlMsg.Thongbao("Bạn đã xóa thành công danh hiệu thi đua cá nhân !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Requires a selected cmbID_he. It rebuilds clsDiemCore for that ID_he and copies the QuyChe
    ''' settings into the fields. It then snapshots the class list and student table, fills both
    ''' grids, and lays out their columns for the active scale. Every other action on the form
    ''' depends on this having run.
    ''' </summary>
    Private Sub cmdProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProcess.Click
        If Me.HeKhoaKhoaLop1.cmbID_he.SelectedIndex >= 0 Then
            clsDiemCore = New GarviLin.MarkCore.Business.DiemTongHop(Me.HeKhoaKhoaLop1.ID_he, gobjUser.UserName)
            ThangDiem_XetHocBong = clsDiemCore.QuyChe.ThangDiem_XetHocBong
            TBCMH_Dat_XetHocBong = clsDiemCore.QuyChe.TBCMH_Dat_XetHocBong
            Kiem_tra_diem_thi_duoi5 = clsDiemCore.QuyChe.Kiem_tra_diem_thi_duoi5
            Uu_tien_diem_hoc_tap = clsDiemCore.QuyChe.Uu_tien_diem_hoc_tap
            DiemRenluyen_QuyDoi = clsDiemCore.QuyChe.DiemRenluyen_QuyDoi
            TBCMR_XetHocBong = clsDiemCore.QuyChe.TBCMR_XetHocBong
            TBCHT_lam_tron = clsDiemCore.QuyChe.TBCHT_lam_tron
            Diem_RL_QD_LamTron = clsDiemCore.QuyChe.Diem_RL_QD_LamTron
            Xet_theo_nam = clsDiemCore.QuyChe.Xet_theo_nam
            Muc_xu_ly_ky_luat = clsDiemCore.QuyChe.Muc_xu_ly_ky_luat
            TBCRL_lam_tron = clsDiemCore.QuyChe.TBCRL_lam_tron

            ' The class list is taken at this point. Later changes in HeKhoaKhoaLop1 are not seen
            ' until Process runs again.
            dsID_lop = HeKhoaKhoaLop1.ID_lop_list
            Dim clsDSSV_BLL As New GarviLin.BLL.Business.DanhSachSinhVien_BLL(Me.dsID_lop, False)
            mdtDSSV = clsDSSV_BLL.Danh_sach_sinh_vien()

            ' Settings and mdtDSSV are already loaded when this check runs, so an early return
            ' still leaves them updated.
            If Not Loader Then Exit Sub
            ' In semester mode mHoc_ky is taken from the combo text here, overwriting whatever
            ' cmbHoc_ky_SelectedIndexChanged stored. In year mode mHoc_ky keeps its last value.
            If Xet_theo_nam <> 0 Then mHoc_ky = CInt(Me.cmbHoc_ky.Text)
            Dim dvDSSV As DataView = LoadDS_SinhVien()
            ' The candidate grid is bound first and its columns rebuilt after. The kept grid below
            ' has its columns rebuilt before it is bound.
            grdDanhSachSinhVien.DataSource = dvDSSV

            If ThangDiem_XetHocBong = 0 Then
                FormatDataView_DanhSachSinhVien_ThangDiem10()
            Else
                FormatDataView_DanhSachSinhVien_ThangDiem4()
            End If
            ' Counts come from the views' row counts right after loading, and are refreshed again
            ' only by the two move buttons.
            txtSo_sv.Text = (dvDSSV.Count & "")
            Dim dvSVXet As DataView = LoadDS_SinhVien_DaXet()

            If ThangDiem_XetHocBong = 0 Then
                FormatDataView_DanhSachXet_ThangDiem10()
            Else
                FormatDataView_DanhSachXet_ThangDiem4()
            End If
            grdDanhSachXet.DataSource = dvSVXet
            txtSo_sv1.Text = (dvSVXet.Count & "")

        Else
            mdlMsg.Thongbao("Bạn phải chọn đến hệ đào tạo", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If

    End Sub
    ''' <summary>
    ''' Copies the ticked rows of grdDanhSachXet into a new table with the same schema and opens
    ''' frmKhenThuong on it modally. Rows added with ItemArray belong to the new table, so changes
    ''' made in the dialog do not reach the grid's rows.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            ' A ticked box is still in the grid's editor when a toolbar button is clicked.
            grdDanhSachXet.EndEdit()
            Dim dv As DataView = CType(grdDanhSachXet.DataSource, DataView)
            If dv Is Nothing Then Exit Sub
            ' Only an unbound or empty grid returns early. If nothing is ticked, the dialog still
            ' opens with a table that has no rows.
            If dv.Count = 0 Then Exit Sub
            Dim dt As New DataTable
            Dim dr As DataRow
            ' Clone copies only the columns and constraints, not the rows, so the loop below
            ' decides which rows go across.
            dt = dv.Table.Clone 'setup cha bang
            Dim i As Integer
            For i = 0 To dv.Count - 1
                If CBool(dv.Item(i).Item("Chon")) Then
                    dr = dt.NewRow
                    dr.ItemArray = dv.Item(i).Row.ItemArray ' Copy thng tin sang bng mi
                    dt.Rows.Add(dr)
                End If
            Next
            Dim frm As New frmKhenThuong(dsID_lop, 0, False)
            frm.mdtSv = dt 'Dua danh sch ln form khen thng kl
            frm.ShowDialog()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Stores the numeric SelectedValue, not the Text, and is ignored until Loader is set. In
    ''' semester mode cmdProcess_Click overwrites mHoc_ky from the combo text anyway.
    ''' </summary>
    Private Sub cmbHoc_ky_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHoc_ky.SelectedIndexChanged
        If Not Loader Then Exit Sub
        mHoc_ky = CInt(Me.cmbHoc_ky.SelectedValue)
    End Sub

#End Region
#Region "Format DataView"
    ''' <summary>
    ''' Rebuilds the candidate grid's columns for the 10-point layout. Each DataPropertyName must
    ''' match a column name in the view LoadDS_SinhVien returns. Every column except Chon is
    ''' read-only, so the tick box is the only cell the user can change. This variant shows
    ''' Xep_loai10, labels TBCHT10 as "TBCHT", and formats Ngay_sinh as dd/MM/yyyy.
    ''' </summary>
    Private Sub FormatDataView_DanhSachSinhVien_ThangDiem10()
        Try
            ScrollToFirstColumn(Me.grdDanhSachSinhVien)
            ' Under Mono a current cell left in edit (EditOnEnter) makes clearing a bound grid's columns fail.
            Me.grdDanhSachSinhVien.CurrentCell = Nothing
            Me.grdDanhSachSinhVien.Columns.Clear()
            ' TrueValue and FalseValue are plain Booleans, so a tick writes True or False into
            ' Chon. CBool in the move and toolbar handlers then reads that value directly.
            Dim colCheck As New DataGridViewCheckBoxColumn
            With colCheck
                .Name = "Chon"
                .DataPropertyName = "Chon"
                .HeaderText = "Chọn"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .TrueValue = True
                .FalseValue = False
            End With
            Me.grdDanhSachSinhVien.Columns.Add(colCheck)

            Dim colMa_sv As New DataGridViewTextBoxColumn
            With colMa_sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"

                .HeaderText = "Mã sinh viên"
                .Width = 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(colMa_sv)

            Dim colHo_ten As New DataGridViewTextBoxColumn
            With colHo_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 180
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(colHo_ten)

            Dim colNgay_sinh As New DataGridViewTextBoxColumn
            With colNgay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"

                .HeaderText = "Ngày sinh"
                .Width = 80
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(colNgay_sinh)

            Dim colTen_lop As New DataGridViewTextBoxColumn
            With colTen_lop
                .Name = "Ten_lop"
                .DataPropertyName = "Ten_lop"
                .HeaderText = "Tên lớp"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(colTen_lop)

            Dim colTBCHT4 As New DataGridViewTextBoxColumn
            With colTBCHT4
                .Name = "TBCHT4"
                .DataPropertyName = "TBCHT4"
                .HeaderText = "TBCHT4"
                .Width = 70
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(colTBCHT4)

            Dim colTBCHT10 As New DataGridViewTextBoxColumn
            With colTBCHT10
                .Name = "TBCHT10"
                .DataPropertyName = "TBCHT10"
                .HeaderText = "TBCHT"
                .Width = 70
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(colTBCHT10)

            Dim colXep_loai10 As New DataGridViewTextBoxColumn
            With colXep_loai10
                .Name = "Xep_loai10"
                .DataPropertyName = "Xep_loai10"
                .HeaderText = "Xếp loại HT"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""

                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(colXep_loai10)

            Dim colTong_diem_rl As New DataGridViewTextBoxColumn
            With colTong_diem_rl
                .Name = "Tong_diem_rl"
                .DataPropertyName = "Tong_diem_rl"
                .HeaderText = "Tổng điểm RL"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""

                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(colTong_diem_rl)

            Dim colXep_loai_rl As New DataGridViewTextBoxColumn
            With colXep_loai_rl
                .Name = "Xep_loai_rl"
                .DataPropertyName = "Xep_loai_rl"
                .HeaderText = "Xếp loại RL"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""

                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(colXep_loai_rl)

            Dim colDanh_hieu As New DataGridViewTextBoxColumn
            With colDanh_hieu
                .Name = "Danh_hieu"
                .DataPropertyName = "Danh_hieu"
                .HeaderText = "Danh hiệu"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""

                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(colDanh_hieu)

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Same layout as the 10-point version, except that it shows Xep_loai4, labels TBCHT10 by its
    ''' own name, and sets no date format on Ngay_sinh.
    ''' </summary>
    Private Sub FormatDataView_DanhSachSinhVien_ThangDiem4()
        Try
            ScrollToFirstColumn(Me.grdDanhSachSinhVien)
            ' Under Mono a current cell left in edit (EditOnEnter) makes clearing a bound grid's columns fail.
            Me.grdDanhSachSinhVien.CurrentCell = Nothing
            Me.grdDanhSachSinhVien.Columns.Clear()
            Dim colCheck As New DataGridViewCheckBoxColumn
            With colCheck
                .Name = "Chon"
                .DataPropertyName = "Chon"
                .HeaderText = "Chọn"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .TrueValue = True
                .FalseValue = False
            End With
            Me.grdDanhSachSinhVien.Columns.Add(colCheck)

            Dim colMa_sv As New DataGridViewTextBoxColumn
            With colMa_sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"

                .HeaderText = "Mã sinh viên"
                .Width = 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(colMa_sv)

            Dim colHo_ten As New DataGridViewTextBoxColumn
            With colHo_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 180
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(colHo_ten)

            Dim colNgay_sinh As New DataGridViewTextBoxColumn
            With colNgay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"

                .HeaderText = "Ngày sinh"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(colNgay_sinh)

            Dim colTen_lop As New DataGridViewTextBoxColumn
            With colTen_lop
                .Name = "Ten_lop"
                .DataPropertyName = "Ten_lop"
                .HeaderText = "Tên lớp"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(colTen_lop)

            Dim colTBCHT4 As New DataGridViewTextBoxColumn
            With colTBCHT4
                .Name = "TBCHT4"
                .DataPropertyName = "TBCHT4"
                .HeaderText = "TBCHT4"
                .Width = 70
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(colTBCHT4)

            Dim colTBCHT10 As New DataGridViewTextBoxColumn
            With colTBCHT10
                .Name = "TBCHT10"
                .DataPropertyName = "TBCHT10"
                .HeaderText = "TBCHT10"
                .Width = 70
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(colTBCHT10)

            Dim colXep_loai4 As New DataGridViewTextBoxColumn
            With colXep_loai4
                .Name = "Xep_loai4"
                .DataPropertyName = "Xep_loai4"

                .HeaderText = "Xếp loại HT"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""

                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(colXep_loai4)

            Dim colTong_diem_rl As New DataGridViewTextBoxColumn
            With colTong_diem_rl
                .Name = "Tong_diem_rl"
                .DataPropertyName = "Tong_diem_rl"
                .HeaderText = "Tổng điểm RL"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""

                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(colTong_diem_rl)

            Dim colXep_loai_rl As New DataGridViewTextBoxColumn
            With colXep_loai_rl
                .Name = "Xep_loai_rl"
                .DataPropertyName = "Xep_loai_rl"
                .HeaderText = "Xếp loại RL"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""

                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(colXep_loai_rl)

            Dim colDanh_hieu As New DataGridViewTextBoxColumn
            With colDanh_hieu
                .Name = "Danh_hieu"
                .DataPropertyName = "Danh_hieu"
                .HeaderText = "Danh hiệu"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""

                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(colDanh_hieu)

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Column set for grdDanhSachXet on the 10-point scale. It matches the candidate grid's columns
    ''' so rows moved between them show the same fields, with Xep_loai10 and Ngay_sinh formatted as
    ''' dd/MM/yyyy.
    ''' </summary>
    Private Sub FormatDataView_DanhSachXet_ThangDiem10()
        Try
            ScrollToFirstColumn(Me.grdDanhSachXet)
            ' Under Mono a current cell left in edit (EditOnEnter) makes clearing a bound grid's columns fail.
            Me.grdDanhSachXet.CurrentCell = Nothing
            Me.grdDanhSachXet.Columns.Clear()
            Dim colCheck As New DataGridViewCheckBoxColumn
            With colCheck
                .Name = "Chon"
                .DataPropertyName = "Chon"
                .HeaderText = "Chọn"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .TrueValue = True
                .FalseValue = False
            End With
            Me.grdDanhSachXet.Columns.Add(colCheck)

            Dim colMa_sv As New DataGridViewTextBoxColumn
            With colMa_sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"

                .HeaderText = "Mã sinh viên"
                .Width = 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachXet.Columns.Add(colMa_sv)

            Dim colHo_ten As New DataGridViewTextBoxColumn
            With colHo_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 180
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachXet.Columns.Add(colHo_ten)

            Dim colNgay_sinh As New DataGridViewTextBoxColumn
            With colNgay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 80
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachXet.Columns.Add(colNgay_sinh)

            Dim colTen_lop As New DataGridViewTextBoxColumn
            With colTen_lop
                .Name = "Ten_lop"
                .DataPropertyName = "Ten_lop"
                .HeaderText = "Tên lớp"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
            End With
            Me.grdDanhSachXet.Columns.Add(colTen_lop)

            Dim colTBCHT4 As New DataGridViewTextBoxColumn
            With colTBCHT4
                .Name = "TBCHT4"
                .DataPropertyName = "TBCHT4"
                .HeaderText = "TBCHT4"
                .Width = 70
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachXet.Columns.Add(colTBCHT4)

            Dim colTBCHT10 As New DataGridViewTextBoxColumn
            With colTBCHT10
                .Name = "TBCHT10"
                .DataPropertyName = "TBCHT10"
                .HeaderText = "TBCHT10"
                .Width = 70
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachXet.Columns.Add(colTBCHT10)

            Dim colXep_loai10 As New DataGridViewTextBoxColumn
            With colXep_loai10
                .Name = "Xep_loai10"
                .DataPropertyName = "Xep_loai10"
                .HeaderText = "Xếp loại HT"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""

                .ReadOnly = True
            End With
            Me.grdDanhSachXet.Columns.Add(colXep_loai10)

            Dim colTong_diem_rl As New DataGridViewTextBoxColumn
            With colTong_diem_rl
                .Name = "Tong_diem_rl"
                .DataPropertyName = "Tong_diem_rl"
                .HeaderText = "Tổng điểm RL"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""

                .ReadOnly = True
            End With
            Me.grdDanhSachXet.Columns.Add(colTong_diem_rl)

            Dim colXep_loai_rl As New DataGridViewTextBoxColumn
            With colXep_loai_rl
                .Name = "Xep_loai_rl"
                .DataPropertyName = "Xep_loai_rl"
                .HeaderText = "Xếp loại RL"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""

                .ReadOnly = True
            End With
            Me.grdDanhSachXet.Columns.Add(colXep_loai_rl)

            Dim colDanh_hieu As New DataGridViewTextBoxColumn
            With colDanh_hieu
                .Name = "Danh_hieu"
                .DataPropertyName = "Danh_hieu"
                .HeaderText = "Danh hiệu"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""

                .ReadOnly = True
            End With
            Me.grdDanhSachXet.Columns.Add(colDanh_hieu)

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' The 4-point layout of grdDanhSachXet. It shows Xep_loai4 instead of Xep_loai10 and uses
    ''' narrower 60-pixel TBCHT4 and TBCHT10 columns. Like its 10-point twin, only Chon is editable.
    ''' </summary>
    Private Sub FormatDataView_DanhSachXet_ThangDiem4()
        Try
            ScrollToFirstColumn(Me.grdDanhSachXet)
            ' Under Mono a current cell left in edit (EditOnEnter) makes clearing a bound grid's columns fail.
            Me.grdDanhSachXet.CurrentCell = Nothing
            Me.grdDanhSachXet.Columns.Clear()
            Dim colCheck As New DataGridViewCheckBoxColumn
            With colCheck
                .Name = "Chon"
                .DataPropertyName = "Chon"
                .HeaderText = "Chọn"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .TrueValue = True
                .FalseValue = False
            End With
            Me.grdDanhSachXet.Columns.Add(colCheck)

            Dim colMa_sv As New DataGridViewTextBoxColumn
            With colMa_sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"

                .HeaderText = "Mã sinh viên"
                .Width = 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachXet.Columns.Add(colMa_sv)

            Dim colHo_ten As New DataGridViewTextBoxColumn
            With colHo_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 180
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachXet.Columns.Add(colHo_ten)

            Dim colNgay_sinh As New DataGridViewTextBoxColumn
            With colNgay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 80
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachXet.Columns.Add(colNgay_sinh)

            Dim colTen_lop As New DataGridViewTextBoxColumn
            With colTen_lop
                .Name = "Ten_lop"
                .DataPropertyName = "Ten_lop"
                .HeaderText = "Tên lớp"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
            End With
            Me.grdDanhSachXet.Columns.Add(colTen_lop)

            Dim colTBCHT4 As New DataGridViewTextBoxColumn
            With colTBCHT4
                .Name = "TBCHT4"
                .DataPropertyName = "TBCHT4"
                .HeaderText = "TBCHT4"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachXet.Columns.Add(colTBCHT4)

            Dim colTBCHT10 As New DataGridViewTextBoxColumn
            With colTBCHT10
                .Name = "TBCHT10"
                .DataPropertyName = "TBCHT10"
                .HeaderText = "TBCHT10"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachXet.Columns.Add(colTBCHT10)

            Dim colXep_loai4 As New DataGridViewTextBoxColumn
            With colXep_loai4
                .Name = "Xep_loai4"
                .DataPropertyName = "Xep_loai4"
                .HeaderText = "Xếp loại HT"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""

                .ReadOnly = True
            End With
            Me.grdDanhSachXet.Columns.Add(colXep_loai4)

            Dim colTong_diem_rl As New DataGridViewTextBoxColumn
            With colTong_diem_rl
                .Name = "Tong_diem_rl"
                .DataPropertyName = "Tong_diem_rl"
                .HeaderText = "Tổng điểm RL"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""

                .ReadOnly = True
            End With
            Me.grdDanhSachXet.Columns.Add(colTong_diem_rl)

            Dim colXep_loai_rl As New DataGridViewTextBoxColumn
            With colXep_loai_rl
                .Name = "Xep_loai_rl"
                .DataPropertyName = "Xep_loai_rl"
                .HeaderText = "Xếp loại RL"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""

                .ReadOnly = True
            End With
            Me.grdDanhSachXet.Columns.Add(colXep_loai_rl)

            Dim colDanh_hieu As New DataGridViewTextBoxColumn
            With colDanh_hieu
                .Name = "Danh_hieu"
                .DataPropertyName = "Danh_hieu"
                .HeaderText = "Danh hiệu"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""

                .ReadOnly = True
            End With
            Me.grdDanhSachXet.Columns.Add(colDanh_hieu)

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' On Delete, HandleCombo_Delkey acts on the whole form.
    ''' </summary>
    Private Sub frmDanhHieuThiDuaCaNhan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub

    ''' <summary>
    ''' Attaching any handler to DataError stops the grid's default error dialog. With this empty
    ''' body, a cell value that cannot be shown or parsed is dropped without a message.
    ''' </summary>
    Private Sub grdDanhSachSinhVien_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdDanhSachSinhVien.DataError

    End Sub

End Class
