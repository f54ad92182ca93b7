' A list form for students' social and union activity records, filtered by semester, school year
' and the program, faculty and intake chosen in HeKhoaKhoaLop1. Searching calls Load_data, which
' binds the grid to the DefaultView of the table returned by HoatDongXaHoi_BLL, and then
' Set_button enables Edit and Delete only when that view has rows. Add, Edit and Delete all share
' one mHoatDongXH object: they copy the combo selections and the current grid row into it, act
' through a dialog or the BLL, and then call Load_data again so the grid reflects the change.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports GarviLin.BLL


Imports System.Data.SqlClient
Imports System.Data

Public Class frmHoatDongDoanTheXaHoiList
    Dim mID_lops As String = "0"
    ''' <summary>
    ''' Holds the record passed to frmHoatDongDoanTheXaHoi. It lives for the whole form, so fields
    ''' set by one command are still set when the next command runs.
    ''' </summary>
    Dim mHoatDongXH As New HoatDongXaHoi
    Dim loader As Boolean = False

    ''' <summary>
    ''' Combos are filled before anything reads them, and Set_Control disables Edit and Delete until
    ''' a search has produced rows. SetQuyenTruyCap then applies access rights to the three command
    ''' buttons.
    ''' </summary>
    Private Sub frmHoatDongDoanTheXaHoiList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Fill_combo()
        mdlCommon.SetUpDataGridView(grdDanhSachSinhVien)
        Set_Control()
        mdlCommon.SetQuyenTruyCap(Nothing, cmdAdd, cmdEdit, cmdDelete)
        loader = True
    End Sub
    Private Sub frmHoatDongDoanTheXaHoiList_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 degrees makes the gradient run top to bottom, from gBgColor1 to
        ' gBgColor2. The brush is disposed after each paint because a new one is created on every
        ' Paint event.
        Dim brush As Brush = New Drawing2D.LinearGradientBrush(rect, mdlCommon.gBgColor1, mdlCommon.gBgColor2, 90.0F)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            Load_data()
            Set_button()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            ' Only the semester and year are preset for a new record. The dialog is opened without
            ' the second argument that Edit passes as True.
            mHoatDongXH.Hoc_ky = cmbHoc_ky.SelectedValue
            mHoatDongXH.Nam_hoc = cmbNam_hoc.Text
            Dim mForm As New frmHoatDongDoanTheXaHoi(mHoatDongXH)
            mForm.ShowDialog()
            mForm.Dispose()
            Load_data()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.ToString, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click

        Try
            grdDanhSachSinhVien.EndEdit()
            mHoatDongXH.Hoc_ky = cmbHoc_ky.SelectedValue
            mHoatDongXH.Nam_hoc = cmbNam_hoc.Text
            Dim mDatgridView As New DataView
            ' DataSource is set only by Load_data, to a DataView. Edit stays disabled until
            ' Set_button has seen a non-empty view, so this cast has a view to work with.
            mDatgridView = grdDanhSachSinhVien.DataSource
            If mDatgridView.Count > 0 Then
                ' The grid is bound directly to this view, so the grid row index addresses the
                ' same row in the view, even after the grid has been sorted.
                Dim mIndex As Integer = grdDanhSachSinhVien.CurrentRow.Index
                mHoatDongXH.ID_hd_xh = mDatgridView(mIndex).Item("ID_hd_xh")
                mHoatDongXH.ID_sv = mDatgridView(mIndex).Item("ID_sv")
                mHoatDongXH.Ma_sv = mDatgridView(mIndex).Item("Ma_sv")
                mHoatDongXH.Ho_ten = mDatgridView(mIndex).Item("Ho_ten")
                mHoatDongXH.Ten_lop = mDatgridView(mIndex).Item("Ten_lop")
                mHoatDongXH.Ket_qua = mDatgridView(mIndex).Item("Ket_qua")
                mHoatDongXH.Diem_thuong = mDatgridView(mIndex).Item("Diem_thuong")
                mHoatDongXH.Ngay_thang = mDatgridView(mIndex).Item("Ngay_thang")
                mHoatDongXH.Noi_dung = mDatgridView(mIndex).Item("Noi_dung")
                Dim mForm As New frmHoatDongDoanTheXaHoi(mHoatDongXH, True)
                mForm.ShowDialog()
                mForm.Dispose()
                Load_data()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.ToString, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            grdDanhSachSinhVien.EndEdit()
            Dim mDatgridView As New DataView
            mDatgridView = grdDanhSachSinhVien.DataSource
            ' An empty view leaves nothing to delete, so the method returns before CurrentRow is
            ' read.
            If mDatgridView.Count <= 0 Then Return
            Dim mIndex As Integer = grdDanhSachSinhVien.CurrentRow.Index
            mHoatDongXH.ID_hd_xh = mDatgridView(mIndex).Item("ID_hd_xh")
            mHoatDongXH.Ho_ten = mDatgridView(mIndex).Item("Ho_ten")

            ' Deletion runs only when the user confirms with OK. Only the ID is sent to the BLL,
            ' and Ho_ten is read just for the confirmation text.
            If (mdlMsg.Thongbao("Bạn có thực sự muốn xóa quá trình hoạt động của sinh viên " & mHoatDongXH.Ho_ten & " không? ", vbOKCancel, "Thông báo", ContentAlignment.MiddleCenter)) = MsgBoxResult.Ok Then
                Dim mBll As New HoatDongXaHoi_BLL
                mBll.Delete_HoatDongXaHoi(mHoatDongXH.ID_hd_xh)
                mdlMsg.Thongbao("Đã xóa thành công ", vbOKOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Load_data()
            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.ToString, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdPrintDanhSach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintDanhSach.Click
        Try
            If grdDanhSachSinhVien.DataSource Is Nothing Then Exit Sub
            ' The DataView's Table is the full underlying table, so the report gets the rows in
            ' table order rather than the grid's current sort order.
            Dim dt As DataTable = grdDanhSachSinhVien.DataSource.Table
            Me.Cursor = Cursors.WaitCursor
            Dim tieuDe As String = HeKhoaKhoaLop1.Tieu_de
            Dim frm As New frmReportView
            frm.ShowDialog("RpDanhSachHDXH_A4ngang", dt, "", tieuDe, "", "", False)
            frm.Dispose()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is reset here as well, so a failure inside the report viewer does not
            ' leave the wait cursor showing.
            Me.Cursor = Cursors.Default
            mdlMsg.Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try

    End Sub

#Region "subs"
    Private Sub Fill_combo()
        mdlCommon.Add_Hocky(cmbHoc_ky)
        mdlCommon.Add_Namhoc(cmbNam_hoc)
    End Sub
    Private Sub Set_button()
        Try
            Dim mDataView As New DataView
            mDataView = grdDanhSachSinhVien.DataSource
            ' The Nothing check covers a search whose Load_data failed before any view was bound,
            ' because Load_data reports its own errors instead of throwing them.
            If mDataView IsNot Nothing AndAlso mDataView.Count > 0 Then
                cmdDelete.Enabled = True
                cmdEdit.Enabled = True
            Else
                cmdDelete.Enabled = False
                cmdEdit.Enabled = False
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub Set_Control()
        Try
            cmdDelete.Enabled = False
            cmdEdit.Enabled = False
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub Load_data()
        Try
            ' The year text is trimmed before filtering. The program, faculty and intake filters
            ' come from the HeKhoaKhoaLop1 control at the moment of the call.
            Dim mBllHoatDongXaHoi As New HoatDongXaHoi_BLL(cmbHoc_ky.SelectedValue, cmbNam_hoc.Text.Trim, HeKhoaKhoaLop1.ID_he, HeKhoaKhoaLop1.ID_khoa, HeKhoaKhoaLop1.Khoa_hoc, 0)
            grdDanhSachSinhVien.DataSource = mBllHoatDongXaHoi.Load_HoatDongXaHoi.DefaultView
            ' Count is read from the freshly bound view. For example, if the query returns 12
            ' rows, the label shows 12.
            lblSo_sv.Text = grdDanhSachSinhVien.DataSource.Count
        Catch ex As Exception
            mdlMsg.Thongbao(ex.ToString, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region
End Class
