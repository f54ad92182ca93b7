''' <summary>
''' Shows the off-campus records returned for one student ID in a grid and lets the user edit or
''' delete the selected one. The caller sets the student ID and name through the ShowDialog overload
''' before the form opens. Load then sets up the grid and fills it through
''' loadDanhSachCacLanngoaiTru, which every action calls again to refresh. Edit copies the current
''' row into an entity and opens frmNgoaiTruSua. Delete removes the row, reloads the grid, then
''' gives the first remaining record status 1.
''' </summary>
Public Class frmNgoaiTruXemQuaTrinh

    ''' <summary>
    ''' Both fields keep 0 and "" until the ShowDialog overload sets them, and every query here
    ''' reads mID_sv.
    ''' </summary>
    Private mID_sv As Integer = 0, mHo_ten As String = ""
    Private clsNoiNgoaiTru As GarviLin.BLL.Business.NoiNgoaiTru_BLL = New GarviLin.BLL.Business.NoiNgoaiTru_BLL

    Private Sub frmNgoaiTru_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            lblTen.Text = "Họ và Tên : " & mHo_ten
            SetUpDataGridView(grdThongTinNgoaiTru)
            Call loadDanhSachCacLanngoaiTru()
            SetQuyenTruyCap(Nothing, Nothing, cmdEdit, cmdDelete)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub frmNgoaiTru_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim rect As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 makes the blend run vertically across the whole client rectangle.
        Dim Brush As Brush = New Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(Brush, 0, 0, Me.Width, Me.Height)
        Brush.Dispose()
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Dim clsNgoaiTru As New GarviLin.Entity.Entity.NoiNgoaiTru
        Dim view As DataView = grdThongTinNgoaiTru.DataSource
        ' An empty view means no row passed the Dia_chi filter, so there is nothing to act on.
        If view.Count <= 0 Then Exit Sub
        Dim pos As Integer = grdThongTinNgoaiTru.CurrentRow.Index
        If pos < 0 Then
            Thongbao("Bạn chưa chọn sinh viên!", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        Else
            clsNgoaiTru.ID_sv = view(pos)("ID_sv")
            clsNgoaiTru.Tu_ngay = view(pos)("Tu_ngay")
            ' Only Den_ngay goes through ToString, so a null end date arrives as an empty string
            ' instead of failing the assignment.
            clsNgoaiTru.Den_ngay = view(pos)("Den_ngay").ToString
            ' The "0" prefix gives a string even when the column is null, while a real value just
            ' gains a leading digit, so 12 becomes "012".
            clsNgoaiTru.ID_phong_ktx = "0" & view(pos)("ID_phong_ktx")
            clsNgoaiTru.Dia_chi = view(pos)("Dia_chi")
            clsNgoaiTru.Dien_thoai = view(pos)("Dien_thoai")
            clsNgoaiTru.Ten_chu_ho = view(pos)("Ten_chu_ho")
            clsNgoaiTru.Ghi_chu = view(pos)("Ghi_chu")
            clsNgoaiTru.Trang_thai = view(pos)("Trang_thai")
            clsNgoaiTru.ID_phuong = view(pos)("ID_phuong")
            Dim frm As New frmNgoaiTruSua
            frm.ShowDialog(view(pos)("ID_sv"), lblTen.Text, clsNgoaiTru)
            Call loadDanhSachCacLanngoaiTru()
            Thongbao("Đã cập nhật thành công!", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim view As DataView = grdThongTinNgoaiTru.DataSource
        If view.Count <= 0 Then Exit Sub
        Dim pos As Integer = grdThongTinNgoaiTru.CurrentRow.Index
        If pos < 0 Then
            Thongbao("Bạn chưa chọn sinh viên!", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        Else
            If Thongbao("Bạn có muốn xóa không?", MsgBoxStyle.OkCancel, "Thông báo", ContentAlignment.MiddleCenter) = vbOK Then
                ' A record is identified by the selected row's ID_sv together with its Tu_ngay.
                clsNoiNgoaiTru.Delete_NoiNgoaiTru(view(pos)("ID_sv"), view(pos)("Tu_ngay"))
                Call loadDanhSachCacLanngoaiTru()
                ' This query is unfiltered, so rows with an empty Dia_chi also count when choosing
                ' the first remaining record.
                Dim dt As DataTable = clsNoiNgoaiTru.loadNoiNgoaiTruSinhVien(mID_sv)
                If dt.Rows.Count > 0 Then clsNoiNgoaiTru.Update_NoiNgoaiTru_TrangThai(mID_sv, dt.Rows(0).Item("Tu_ngay"), 1)
                Thongbao("Đã xóa thành công!", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Public Overloads Sub ShowDialog(ByVal ID_sv As Integer, ByVal Ho_ten As String)
        mID_sv = ID_sv
        mHo_ten = Ho_ten
        ' The fields are set before the base ShowDialog call because that call raises Load, which
        ' reads them.
        ShowDialog()
    End Sub
    Public Sub loadDanhSachCacLanngoaiTru()
        Dim view As DataView = clsNoiNgoaiTru.loadNoiNgoaiTruSinhVien(mID_sv).DefaultView
        ' The grid lists only rows whose Dia_chi is not an empty string.
        view.RowFilter = "Dia_chi <> ''"
        grdThongTinNgoaiTru.DataSource = view
    End Sub
End Class
