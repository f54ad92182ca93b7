''' <summary>
''' Lists the students of the classes picked in the class tree with their residence records, and
''' lets the user add, edit, delete, export and print them. Selecting a tree node stores the chosen
''' class id list in mID_lops and binds a DataView from NoiNgoaiTru_BLL to the grid. Each add, edit
''' and delete handler reads the grid's current row into a NoiNgoaiTru entity, opens frmNoiTru or
''' frmNgoaiTru (or calls the BLL delete), then reloads the grid through Load_noi_ngoai_tru with the
''' same mID_lops. The two summary print handlers build a comma-separated class id list that starts
''' with "0", either from mID_lops or from a query over classes with Ra_truong = 0, and pass the
''' resulting table to frmReportView.
''' </summary>
Public Class frmNoiNgoaiTruList

    ''' <summary>
    ''' Makes the CMND grid column visible only when mdlCommon.gDon_vi_su_dung matches the single
    ''' listed case. Any other value leaves the column's visibility as the designer set it.
    ''' </summary>
    Private Sub TuyBienTheoDonViSuDung()
        ' Not Using
        Select Case mdlCommon.gDon_vi_su_dung
            Case "OBTAVAN"
                Me.grdDanhSachSinhVien.Columns("CMND").Visible = True
        End Select
    End Sub
    ''' <summary>
    ''' Returns the DefaultView of the table the BLL loads for the current mID_lops, so every reload
    ''' reflects the last tree selection. Each call yields a new view, so the Allow flags set in
    ''' trvLop_Select are not carried onto views bound after a dialog closes. Any exception is
    ''' rethrown to the calling handler.
    ''' </summary>
    Private Function Load_noi_ngoai_tru() As DataView
        Try
            Dim ngoaitru_Bll As New GarviLin.BLL.Business.NoiNgoaiTru_BLL
            Return ngoaitru_Bll.Load_NoiNgoaiTru(mID_lops).DefaultView
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Fills the class tree before the grid is styled. Access rights are then applied with
    ''' cmdNoi_tru as the only control passed, in two of the argument slots.
    ''' </summary>
    Private Sub frmKhenThuongList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Bind du lieu cho lop
        trvLop.Load_TreeView()
        ' Set up Grid
        mdlCommon.SetUpDataGridView(Me.grdDanhSachSinhVien)
        ' Phan quyen
        mdlCommon.SetQuyenTruyCap(cmdNoi_tru, Nothing, Nothing, cmdNoi_tru, Nothing)
    End Sub
    Private Sub frmKhenThuongList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' The brush spans the whole form, and the 90-degree angle blends gBgColor1 into gBgColor2
        ' vertically. It is disposed on every paint so repeated repaints do not accumulate
        ' undisposed brushes.
        Dim brush As System.Drawing.Drawing2D.LinearGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0!)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()
    End Sub

    ''' <summary>
    ''' Stays "0" until a tree node with a class list is selected. The print handlers treat "0" as
    ''' meaning no class is chosen and build their own class list instead.
    ''' </summary>
    Private mID_lops As String = "0"
    Private loader As Boolean = False
    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_
        Dim dtLopView As DataView
        ' A node without a class list leaves both mID_lops and the grid unchanged.
        If trvLop.ID_lop_list IsNot Nothing Then
            mID_lops = trvLop.ID_lop_list

            dtLopView = Load_noi_ngoai_tru()

            ' Stops the grid from adding, editing or deleting rows through the bound view, so
            ' changes are made only through the dialogs below.
            dtLopView.AllowDelete = False
            dtLopView.AllowEdit = False
            dtLopView.AllowNew = False
            ' Gan du lieu vao Grid
            Me.grdDanhSachSinhVien.DataSource = dtLopView
        End If
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub cmdXemChiTiet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXemChiTiet.Click
        Dim NgoaiTruView As New frmNgoaiTruXemQuaTrinh
        Dim dtView As New DataView
        dtView = CType(grdDanhSachSinhVien.DataSource, DataView)
        ' Exits quietly when nothing is bound yet or the view has no rows, so the row index below
        ' is never read from an empty view.
        If dtView Is Nothing OrElse dtView.Count <= 0 Then
            Exit Sub
        End If
        Dim ngoaitruEntity As New GarviLin.Entity.Entity.NoiNgoaiTru
        ' The grid row index is used directly as the DataView row index for the ID_sv and Ho_ten
        ' lookups.
        Dim SelRow As Integer = grdDanhSachSinhVien.CurrentRow.Index
        If SelRow < 0 Then
            mdlMsg.Thongbao("Bạn chưa chọn sinh viên!", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        Else
            ' Hiển thị quá trình trú
            NgoaiTruView.ShowDialog(CType(dtView(SelRow)("ID_sv"), Integer), CType(dtView(SelRow)("Ho_ten"), String))
            ' The dialog is disposed after it closes, and the grid is rebound so any change made
            ' inside it shows at once.
            NgoaiTruView.Dispose()
            Me.grdDanhSachSinhVien.DataSource = Load_noi_ngoai_tru()
        End If
    End Sub
    Private Sub cmdXuatExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXuatExcel.Click
        Try
            ' Only a missing data source is rejected; a bound but empty view is still passed to
            ' the exporter.
            If grdDanhSachSinhVien.DataSource Is Nothing Then
                mdlMsg.Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim exp As New GarviLin.UniLibrary.ExportToExcel
            ' Exports the grid as displayed, in Times New Roman at size 12.
            exp.ExportFromDataGridViewToExcel(Me.grdDanhSachSinhVien, Nothing, 1, 1, "Times New Roman", 12, "", False)

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a per-class count of residence types for a summary report. With no class selected,
    ''' the list starts as "0" and gains ",ID" for each class in the tree's ID_he with Ra_truong =
    ''' 0; for example, classes 5 and 8 give "0,5,8". The leading "0" means the list is never empty
    ''' even when no class matches.
    ''' </summary>
    Private Sub cmdPrintThongKe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintThongKe.Click
        Try
            Dim NoiNgoaiTruBLL As New GarviLin.BLL.Business.NoiNgoaiTru_BLL
            Dim Hedaotao As Integer = 0
            Dim strDS_ID_lop As String = "0"
            If mID_lops = "0" Then
                Hedaotao = trvLop.ID_he
                Dim dmBLL As New GarviLin.BLL.Business.DanhMuc_BLL
                Dim dtTemp As DataTable
                dtTemp = dmBLL.DanhMuc_Load("SELECT ID_lop FROM svLop WHERE ID_he in (" + Hedaotao.ToString + ") and svLop.Ra_truong = 0")
                For I As Integer = 0 To dtTemp.Rows.Count - 1
                    strDS_ID_lop = strDS_ID_lop + "," + dtTemp.Rows(I)("ID_lop").ToString
                Next
            Else
                strDS_ID_lop = mID_lops
            End If
            Dim _nNoilop As DataTable = NoiNgoaiTruBLL.loadNoiNgoaiTruLop(strDS_ID_lop)

            ' For each class row, two further loads fetch Tong_so: the call with 0 fills Noi_tru
            ' and the call with -1 fills Ngoai_tru. If a call returns no row, that count stays 0.
            For I As Integer = 0 To _nNoilop.Rows.Count - 1
                Dim Noi_Tru As Integer = 0
                Dim Ngoai_Tru As Integer = 0
                Dim dt As DataTable = NoiNgoaiTruBLL.loadNoiNgoaiTruLop(CType(_nNoilop.Rows(I)("ID_lop"), String), 0)
                If dt.Rows.Count > 0 Then
                    Noi_Tru = CInt(dt.Rows(0)("Tong_so"))
                End If
                dt = NoiNgoaiTruBLL.loadNoiNgoaiTruLop(CType(_nNoilop.Rows(I)("ID_lop"), String), -1)
                If dt.Rows.Count > 0 Then
                    Ngoai_Tru = CInt(dt.Rows(0)("Tong_so"))
                End If
                ' Writes into the table returned by the first load, which must already contain
                ' Noi_tru and Ngoai_tru columns; otherwise the assignment throws and the error is
                ' shown by the Catch below.
                _nNoilop.Rows(I)("Noi_tru") = Noi_Tru
                _nNoilop.Rows(I)("Ngoai_tru") = Ngoai_Tru

            Next

            Dim frmBaoCao As New frmReportView
            frmBaoCao.ShowDialog("RpDSSVNoiNgoaiTru_New", _nNoilop, "", "", "", "", False)
            frmBaoCao.Dispose()
        Catch ex As Exception
            ' Shows the full exception text, including the stack, unlike the export handler, which
            ' shows only the message.
            mdlMsg.Thongbao(ex.ToString, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current row's ID_sv, Ma_sv, Ho_ten and Ngay_sinh into a new entity and opens
    ''' frmNoiTru with it in its default mode. Any exception is rethrown out of the handler.
    ''' </summary>
    Private Sub cmdAddNoiTru_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddNoiTru.Click
        Try
            Dim dmView As New DataView
            dmView = CType(grdDanhSachSinhVien.DataSource, DataView)
            If dmView Is Nothing OrElse dmView.Count <= 0 Then
                Exit Sub
            End If
            Dim NoiTruEntity As New GarviLin.Entity.Entity.NoiNgoaiTru
            Dim SelRow As Integer = grdDanhSachSinhVien.CurrentRow.Index
            NoiTruEntity.ID_sv = CType(dmView(SelRow)("ID_sv"), Integer)
            NoiTruEntity.Ma_sv = CType(dmView(SelRow)("Ma_sv"), String)
            NoiTruEntity.Ho_ten = CType(dmView(SelRow)("Ho_ten"), String)
            ' A DBNull birth date makes this cast throw before the dialog opens.
            NoiTruEntity.Ngay_sinh = CType(dmView(SelRow)("Ngay_sinh"), Date)

            Dim NoiTruForm As New frmNoiTru(NoiTruEntity)
            NoiTruForm.ShowDialog()
            NoiTruForm.Dispose()
            Me.grdDanhSachSinhVien.DataSource = Load_noi_ngoai_tru()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub cmdEditNoiTru_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditNoiTru.Click
        Try
            Dim dmView As New DataView
            dmView = CType(grdDanhSachSinhVien.DataSource, DataView)
            If dmView Is Nothing OrElse dmView.Count <= 0 Then
                Exit Sub
            End If
            Dim NoiTruEntity As New GarviLin.Entity.Entity.NoiNgoaiTru
            Dim SelRow As Integer = grdDanhSachSinhVien.CurrentRow.Index
            NoiTruEntity.ID_sv = CType(dmView(SelRow)("ID_sv"), Integer)
            NoiTruEntity.Ma_sv = CType(dmView(SelRow)("Ma_sv"), String)
            NoiTruEntity.Ho_ten = CType(dmView(SelRow)("Ho_ten"), String)
            NoiTruEntity.Ngay_sinh = CType(dmView(SelRow)("Ngay_sinh"), Date)
            ' A row without Tu_ngay has no residence record to edit.
            If dmView(SelRow)("Tu_ngay").ToString = "" Then
                Exit Sub
            End If
            ' Beyond the existing Tu_ngay check, the integer casts for ID_phong_ktx and ID_nha_KTX
            ' throw if either field is DBNull. Dia_chi goes through ToString, so a null address
            ' becomes an empty string.
            NoiTruEntity.Tu_ngay = CType(dmView(SelRow)("Tu_ngay"), Date)
            NoiTruEntity.ID_phong_ktx = CType(dmView(SelRow)("ID_phong_ktx"), Integer)
            NoiTruEntity.Dia_chi = dmView(SelRow)("Dia_chi").ToString
            NoiTruEntity.ID_nha_KTX = CType(dmView(SelRow)("ID_nha_KTX"), Integer)
            Dim Kiemtra As New GarviLin.BLL.Business.NoiNgoaiTru_BLL(mID_lops)
            Dim NoiTruForm As New frmNoiTru(NoiTruEntity)
            ' Edit is set before ShowDialog so the dialog already has it when it opens.
            NoiTruForm.Edit = True
            NoiTruForm.ShowDialog()
            NoiTruForm.Dispose()
            Me.grdDanhSachSinhVien.DataSource = Load_noi_ngoai_tru()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current row's record with no confirmation prompt. The record is identified by
    ''' ID_sv together with Tu_ngay.
    ''' </summary>
    Private Sub cmdDeleteNoiTru_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteNoiTru.Click
        Try
            Dim dmView As New DataView
            dmView = CType(grdDanhSachSinhVien.DataSource, DataView)
            If dmView Is Nothing OrElse dmView.Count <= 0 Then
                Exit Sub
            End If
            Dim ngoaiTruEntity As New GarviLin.Entity.Entity.NoiNgoaiTru
            Dim SelRow As Integer = grdDanhSachSinhVien.CurrentRow.Index
            ' Lay thong tin SV tren luoi
            ngoaiTruEntity.ID_sv = CType(dmView(SelRow)("ID_sv"), Integer)
            ngoaiTruEntity.Ma_sv = CType(dmView(SelRow)("Ma_sv"), String)
            ngoaiTruEntity.Ho_ten = CType(dmView(SelRow)("Ho_ten"), String)
            ngoaiTruEntity.Ngay_sinh = CType(dmView(SelRow)("Ngay_sinh"), Date)

            ' A DBNull field gives "" from ToString. A row without Tu_ngay has no record to
            ' delete; without ID_phong_ktx the entity keeps its default instead of failing on the cast.
            If dmView(SelRow)("Tu_ngay").ToString <> "" Then
                ngoaiTruEntity.Tu_ngay = CType(dmView(SelRow)("Tu_ngay"), Date)
            Else
                Exit Sub
            End If
            If dmView(SelRow)("ID_phong_ktx").ToString <> "" Then
                ngoaiTruEntity.ID_phong_ktx = CType(dmView(SelRow)("ID_phong_ktx"), Integer)
            End If
            ngoaiTruEntity.Dia_chi = dmView(SelRow)("Dia_chi").ToString
            Dim Kiemtra As New GarviLin.BLL.Business.NoiNgoaiTru_BLL(mID_lops)
            ' If the delete throws, neither the success message nor the log entry below is
            ' produced.
            Kiemtra.Delete_NoiNgoaiTru(ngoaiTruEntity.ID_sv, ngoaiTruEntity.Tu_ngay)
            mdlMsg.Thongbao("Bạn đã xóa thành công nội ngoại trú !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            mdlCommon.SaveLog(mdlEnumNConst.LoaiSuKien.Xoa, "Xóa nội trú sinh viên:" + ngoaiTruEntity.Ma_sv + " - Nội dung: Số phòng " + ngoaiTruEntity.So_phong_KTX + "," + CType(ngoaiTruEntity.Tu_ngay, String))
            Me.grdDanhSachSinhVien.DataSource = Load_noi_ngoai_tru()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same steps as cmdAddNoiTru_Click, but opens frmNgoaiTru with the row's identity
    ''' fields.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            Dim dmView As New DataView
            dmView = CType(grdDanhSachSinhVien.DataSource, DataView)
            If dmView Is Nothing OrElse dmView.Count <= 0 Then
                Exit Sub
            End If
            Dim NoiTruEntity As New GarviLin.Entity.Entity.NoiNgoaiTru
            Dim SelRow As Integer = grdDanhSachSinhVien.CurrentRow.Index
            NoiTruEntity.ID_sv = CType(dmView(SelRow)("ID_sv"), Integer)
            NoiTruEntity.Ma_sv = CType(dmView(SelRow)("Ma_sv"), String)
            NoiTruEntity.Ho_ten = CType(dmView(SelRow)("Ho_ten"), String)
            NoiTruEntity.Ngay_sinh = CType(dmView(SelRow)("Ngay_sinh"), Date)
            Dim NgoaiTruForm As New frmNgoaiTru(NoiTruEntity)
            NgoaiTruForm.ShowDialog()
            NgoaiTruForm.Dispose()
            Me.grdDanhSachSinhVien.DataSource = Load_noi_ngoai_tru()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Apart from the identity fields, only Tu_ngay and Dia_chi are copied; no room or building
    ''' fields are read for frmNgoaiTru.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            Dim dmView As New DataView
            dmView = CType(grdDanhSachSinhVien.DataSource, DataView)
            If dmView Is Nothing OrElse dmView.Count <= 0 Then
                Exit Sub
            End If
            Dim NoiTruEntity As New GarviLin.Entity.Entity.NoiNgoaiTru
            Dim SelRow As Integer = grdDanhSachSinhVien.CurrentRow.Index
            NoiTruEntity.ID_sv = CType(dmView(SelRow)("ID_sv"), Integer)
            NoiTruEntity.Ma_sv = CType(dmView(SelRow)("Ma_sv"), String)
            NoiTruEntity.Ho_ten = CType(dmView(SelRow)("Ho_ten"), String)
            NoiTruEntity.Ngay_sinh = CType(dmView(SelRow)("Ngay_sinh"), Date)
            ' A row with no Tu_ngay has no record to edit, so the handler exits without opening
            ' the dialog.
            If dmView(SelRow)("Tu_ngay").ToString = "" Then
                Exit Sub
            End If
            NoiTruEntity.Tu_ngay = CType(dmView(SelRow)("Tu_ngay"), Date)
            NoiTruEntity.Dia_chi = dmView(SelRow)("Dia_chi").ToString
            Dim ngoaiTruForm As New frmNgoaiTru(NoiTruEntity)
            ngoaiTruForm.Edit = True
            ngoaiTruForm.ShowDialog()
            ngoaiTruForm.Dispose()
            Me.grdDanhSachSinhVien.DataSource = Load_noi_ngoai_tru()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Removes the record keyed by ID_sv and Tu_ngay, then logs the removed values and reloads the
    ''' grid. Rows with no Tu_ngay are skipped, as in the other delete handler.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            Dim dmView As New DataView
            dmView = CType(grdDanhSachSinhVien.DataSource, DataView)
            If dmView Is Nothing OrElse dmView.Count <= 0 Then
                Exit Sub
            End If
            Dim ngoaiTruEntity As New GarviLin.Entity.Entity.NoiNgoaiTru
            Dim SelRow As Integer = grdDanhSachSinhVien.CurrentRow.Index
            ' Lay thong tin SV tren luoi
            ngoaiTruEntity.ID_sv = CType(dmView(SelRow)("ID_sv"), Integer)
            ngoaiTruEntity.Ma_sv = CType(dmView(SelRow)("Ma_sv"), String)
            ngoaiTruEntity.Ho_ten = CType(dmView(SelRow)("Ho_ten"), String)
            ngoaiTruEntity.Ngay_sinh = CType(dmView(SelRow)("Ngay_sinh"), Date)
            ' ToString turns a DBNull Tu_ngay into "", and that empty result ends the handler
            ' before any delete.
            If dmView(SelRow)("Tu_ngay").ToString = "" Then
                Exit Sub
            End If
            ngoaiTruEntity.Tu_ngay = CType(dmView(SelRow)("Tu_ngay"), Date)
            ngoaiTruEntity.Dia_chi = dmView(SelRow)("Dia_chi").ToString
            Dim Kiemtra As New GarviLin.BLL.Business.NoiNgoaiTru_BLL(mID_lops)
            Kiemtra.Delete_NoiNgoaiTru(ngoaiTruEntity.ID_sv, ngoaiTruEntity.Tu_ngay)
            ' The log text is assembled from the entity after the delete, so it records the values
            ' read from the grid row.
            Dim NoiDung As String = "Xóa ngoại trú sinh viên:" + ngoaiTruEntity.Ma_sv + " - " + _
                                    "Nội dung cũ: " + _
                                    "Tên chủ hộ " + ngoaiTruEntity.Ten_chu_ho + ", " + _
                                    "Địa chỉ " + ngoaiTruEntity.Dia_chi + ", " + _
                                    "Tu_ngay " + CType(ngoaiTruEntity.Tu_ngay, String)
            mdlCommon.SaveLog(mdlEnumNConst.LoaiSuKien.Xoa, NoiDung)
            Me.grdDanhSachSinhVien.DataSource = Load_noi_ngoai_tru()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Prints the grid's current view as it stands, with the tree's Tieu_de as the subtitle. The
    ''' wait cursor is restored only after the report dialog closes.
    ''' </summary>
    Private Sub cmdInDanhSach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInDanhSach.Click
        Dim dtView As DataView
        dtView = CType(grdDanhSachSinhVien.DataSource, DataView)
        Me.Cursor = Cursors.WaitCursor
        Dim strTenLop As String = ""
        strTenLop = trvLop.Tieu_de
        Dim frmBaoCao As New frmReportView
        frmBaoCao.ShowDialog("RpDSSVNoiNgoaiTru", dtView, "DANH SÁCH SINH VIÊN NỘI NGOẠI TRÚ", strTenLop, " ", "", False)
        frmBaoCao.Dispose()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Works like the summary print handler but passes the class list to
    ''' Load_NoiNgoaiTru_DanhSachNoiTru without per-class counting.
    ''' </summary>
    Private Sub cmdIndanhsachnoitru_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIndanhsachnoitru.Click
        Try
            Dim NoiNgoaiTruBLL As New GarviLin.BLL.Business.NoiNgoaiTru_BLL
            Dim Hedaotao As Integer = 0
            Dim strDS_ID_lop As String = "0"
            If mID_lops = "0" Then
                Hedaotao = trvLop.ID_he
                Dim dmBLL As New GarviLin.BLL.Business.DanhMuc_BLL
                Dim dtTemp As DataTable
                ' Unlike the summary print, this query does not filter by the tree's ID_he, so
                ' with no class selected every class with Ra_truong = 0 is included.
                dtTemp = dmBLL.DanhMuc_Load("SELECT ID_lop FROM svLop WHERE svLop.Ra_truong = 0")
                For I As Integer = 0 To dtTemp.Rows.Count - 1
                    strDS_ID_lop = strDS_ID_lop + "," + dtTemp.Rows(I)("ID_lop").ToString
                Next
            Else
                strDS_ID_lop = mID_lops
            End If
            Dim _nNgoailop As DataTable = NoiNgoaiTruBLL.Load_NoiNgoaiTru_DanhSachNoiTru(strDS_ID_lop)

            Dim frmBaoCao As New frmReportView
            frmBaoCao.ShowDialog("rpDanhSachSinhVienNoiTru", _nNgoailop, "", "", "", "", False)
            frmBaoCao.Dispose()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.ToString, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
