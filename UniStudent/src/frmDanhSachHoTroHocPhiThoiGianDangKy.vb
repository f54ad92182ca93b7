' Lets the user maintain registration time windows. Each window is keyed by semester and school
' year and holds a start date, an end date, a Khoa_hoc range and an allow-registration flag. Load
' fills the editors and binds the grid. Clicking a grid row copies that row into the editors. Save
' and Delete act on whatever the editors currently show, then rebind the grid from clsNganh2.
' ID_he must be set before the form loads, because Load uses it to filter the Khoa_hoc lists.
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports GarviLin.BLL.Business
Imports System.Data.SqlClient
Imports System.Resources
Public Class frmDanhSachHoTroHocPhiThoiGianDangKy

    Private clsNganh2 As New DanhSachNganh2_BLL
    ''' <summary>
    ''' Read only at Load. The default of 0 is used as-is in the filter if the caller never sets it.
    ''' </summary>
    Public ID_he As Integer = 0
    Private Sub frmDanhSachHoTroHocPhiThoiGianDangKy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objDanhMuc As New DanhMuc_BLL
        ' The column is selected twice so each row carries the same Khoa_hoc for both of its
        ' columns. Both combos get their own table, so they keep separate current positions
        ' instead of moving together.
        Dim iTuKhoa As DataTable = objDanhMuc.LoadDanhMuc("SELECT DISTINCT Khoa_hoc, Khoa_hoc FROM svLop WHERE Ra_truong=0 AND ID_he=" & Me.ID_he.ToString)
        Dim iDenKhoa As DataTable = objDanhMuc.LoadDanhMuc("SELECT DISTINCT Khoa_hoc, Khoa_hoc FROM svLop WHERE Ra_truong=0 AND ID_he=" & Me.ID_he.ToString)
        FillCombo(Me.cmbTu_khoa_hoc, iTuKhoa)
        FillCombo(Me.cmbDen_khoa_hoc, iDenKhoa)
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
        SetUpDataGridView(grdViewThoiGianDangKy)
        SetQuyenTruyCap(Me.cmdSave, Nothing, Nothing, Nothing)
        ' The grid is bound to a DataView, and the click handler casts DataSource back to
        ' DataView. Any rebinding must keep that type.
        grdViewThoiGianDangKy.DataSource = clsNganh2.Load_DanhSachNganh2QuyDinhDangKy_List.DefaultView
    End Sub
    Private Sub frmDanhSachHoTroHocPhiThoiGianDangKy_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' At 90 degrees the gradient runs top to bottom, from gBgColor1 to gBgColor2. Using
        ' disposes the brush after each paint.
        Using brush As Brush = New LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    Private Sub grdViewThoiGianDangKy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewThoiGianDangKy.Click
        Try
            If grdViewThoiGianDangKy.CurrentRow IsNot Nothing Then
                ' Indexes the bound view by the grid row's position, so row 2 of the grid reads
                ' dt(2).
                Dim i = grdViewThoiGianDangKy.CurrentRow.Index
                Dim dt As DataView = grdViewThoiGianDangKy.DataSource
                Me.cmbHoc_ky.SelectedValue = dt(i).Item("Hoc_ky")
                Me.cmbNam_hoc.Text = dt(i).Item("Nam_hoc").ToString
                ' Marking both pickers checked satisfies the date check that Save requires.
                Me.dtpTu_ngay1.Checked = True
                Me.dtpTu_ngay1.Value = dt(i).Item("Tu_ngay")
                Me.dtpDen_ngay1.Checked = True
                Me.dtpDen_ngay1.Value = dt(i).Item("Den_ngay")
                Me.chkCho_dang_ky.Checked = dt(i).Item("Cho_dang_ky")
                Me.cmbTu_khoa_hoc.SelectedValue = dt(i).Item("Tu_khoa_hoc")
                Me.cmbDen_khoa_hoc.SelectedValue = dt(i).Item("Den_khoa_hoc")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If dtpTu_ngay1.Checked = True And dtpDen_ngay1.Checked = True Then
                ' Deleting and then inserting makes Save a replace for that semester and year. The
                ' semester key is the combo position plus one, so the third entry gives 3.
                clsNganh2.Delete_DanhSachNganh2QuyDinhDangKy(Me.cmbHoc_ky.SelectedIndex + 1, Me.cmbNam_hoc.Text)
                clsNganh2.Insert_DanhSachNganh2QuyDinhDangKy(Me.cmbHoc_ky.SelectedIndex + 1, Me.cmbNam_hoc.Text, Me.dtpTu_ngay1.Value, _
                                                             Me.dtpDen_ngay1.Value, CInt(Me.cmbTu_khoa_hoc.SelectedValue), CInt(Me.cmbDen_khoa_hoc.SelectedValue), Me.chkCho_dang_ky.Checked)
                grdViewThoiGianDangKy.DataSource = clsNganh2.Load_DanhSachNganh2QuyDinhDangKy_List.DefaultView
                Thongbao("Đã thêm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn phải chọn từ ngày, đến ngày !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If Thongbao("Chắc chắn bạn muốn xóa không ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                ' Removes the window for the semester and year shown in the combos, which need not
                ' be the grid's highlighted row unless it was clicked first.
                clsNganh2.Delete_DanhSachNganh2QuyDinhDangKy(Me.cmbHoc_ky.SelectedIndex + 1, Me.cmbNam_hoc.Text)
                grdViewThoiGianDangKy.DataSource = clsNganh2.Load_DanhSachNganh2QuyDinhDangKy_List.DefaultView
                Thongbao("Đã xóa thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class
