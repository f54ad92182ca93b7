' Builds a per-lecturer attendance summary for a date range, a session and the chosen classes, and
' shows it in a grid. From that grid it can save each row as a class attendance log entry or
' export the grid to Excel. Load fills the term, year and class selectors. The summary must run
' before saving, because saving reads the rows back from the DataView bound to the grid.
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports GarviLin.UniLibrary
Imports System.Data
Public Class frmNhatKyDiemDanhTongHopCongGV
    Dim loader As Boolean = False
    Private Sub cmdTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTongHop.Click
        Try
            Dim objNhatKyDiemDanhLop_BLL As New NhatKyDiemDanhLop_BLL
            ' Only the date parts of the pickers are sent, so any time of day is ignored. The
            ' session is passed as the combo's zero-based SelectedIndex, which is -1 when nothing
            ' is selected. The class ids come from the HeKhoaKhoaLop1 selector.
            Dim dv As DataView = objNhatKyDiemDanhLop_BLL.TongHop_DiemDanhCongGiangVien_Load_List(dtpTu_ngay.Value.Date, dtpDen_ngay.Value.Date, cmbCa_hoc.SelectedIndex, HeKhoaKhoaLop1.ID_lop_list).DefaultView
            Me.grdNhatKyDiemDanhGV.DataSource = dv
        Catch ex As Exception
            ' A failed query only shows a message, and the grid keeps whatever it showed before.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub frmNhatKyDiemDanhTongHopCongGV_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
        ' Grid setup runs before any data is bound, so the first summary already uses the
        ' configured layout.
        SetUpDataGridView(grdNhatKyDiemDanhGV)
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        loader = True
    End Sub
    ''' <summary>
    ''' Returns True only when both date pickers are checked; otherwise each unchecked picker gets
    ''' an error icon, a single message is shown and focus moves to the first failing picker.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim obj As Control = Nothing
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()

        If Not dtpTu_ngay.Checked Then
            SetErrPro(dtpTu_ngay, ErrorProvider1, "Bạn hãy chọn Từ ngày!", ErrorIconAlignment.MiddleLeft)
            ' Only the first invalid control is kept, so focus goes to the From date when both
            ' pickers fail.
            If obj Is Nothing Then obj = dtpTu_ngay
        End If
        If Not dtpDen_ngay.Checked Then
            SetErrPro(dtpDen_ngay, ErrorProvider1, "Bạn hãy chọn Đến ngày!", ErrorIconAlignment.MiddleLeft)
            If obj Is Nothing Then obj = dtpDen_ngay
        End If
        If obj Is Nothing Then
            Return True
        Else
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            obj.Focus()
            Return False
        End If


    End Function

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try

            ' The grid is expected to hold the DataView set by the summary button; if nothing is
            ' bound, tbl.Count throws and the catch below shows the error.
            Dim tbl As DataView = grdNhatKyDiemDanhGV.DataSource

            Dim existTest As Integer = 0
            For i As Integer = 0 To tbl.Count - 1
                Dim objNhatKyDiemDanhLopBLL As New NhatKyDiemDanhLop_BLL
                Dim objNhatKyDiemDanhLop As New NhatKyDiemDanhLop
                ' The term is stored one-based, so the first term item becomes 1.
                objNhatKyDiemDanhLop.Hoc_ky = cmbHoc_ky.SelectedIndex + 1
                objNhatKyDiemDanhLop.Nam_hoc = cmbNam_hoc.Text
                objNhatKyDiemDanhLop.ID_lop = tbl(i)("ID_lop")
                objNhatKyDiemDanhLop.ID_lop_tc = tbl(i)("ID_lop_tc")
                objNhatKyDiemDanhLop.ID_mon = tbl(i)("ID_mon")
                objNhatKyDiemDanhLop.ID_cb = tbl(i)("ID_cb")
                objNhatKyDiemDanhLop.Ngay_diem_danh = tbl(i)("Ngay_thang")
                ' DayOfWeek counts Sunday as 0, so the stored weekday is 1 for Sunday and 2 for
                ' Monday; a Wednesday (3) is saved as 4.
                objNhatKyDiemDanhLop.Thu_diem_danh = CType(CType(tbl(i)("Ngay_thang"), Date).DayOfWeek, Integer) + 1
                objNhatKyDiemDanhLop.Ca_hoc = tbl(i)("Ten_ca")
                objNhatKyDiemDanhLop.Phong_hoc = tbl(i)("Phong_hoc")
                objNhatKyDiemDanhLop.Nhom_thu = 0
                objNhatKyDiemDanhLop.Si_so_lop_dd = tbl(i)("Si_so_lop")
                objNhatKyDiemDanhLop.Si_so_di_hoc_dd = tbl(i)("So_sv_di_hoc")
                objNhatKyDiemDanhLop.Tong_so_tiet = tbl(i)("So_tiet")
                ' Both the total periods and the taught periods take the same So_tiet value from
                ' the row.
                objNhatKyDiemDanhLop.So_tiet_day = tbl(i)("So_tiet")
                objNhatKyDiemDanhLop.CreateUserName = gobjUser.UserName
                objNhatKyDiemDanhLop.CreateDate = DateTime.Now
                objNhatKyDiemDanhLop.ModifyUserName = gobjUser.UserName
                objNhatKyDiemDanhLop.ModifyDate = DateTime.Now

                ' A row is inserted only when the existence check returns 0, so saving again skips
                ' rows already recorded rather than updating them.
                existTest = objNhatKyDiemDanhLopBLL.CheckExist_svNhatKyDiemDanhLop(objNhatKyDiemDanhLop)
                If existTest = 0 Then objNhatKyDiemDanhLopBLL.Insert_NhatKyDiemDanhLop(objNhatKyDiemDanhLop)
            Next

            ' The success message appears even if every row already existed; an error partway
            ' through leaves the earlier inserts in place.
            Thongbao("Lưu thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' Only an unbound grid is rejected; a bound but empty view is still exported.
            If grdNhatKyDiemDanhGV.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If

            Dim objExcel As New ExportToExcel
            objExcel.ExportFromDataGridViewToExcel(Me.grdNhatKyDiemDanhGV, Nothing, 1, 1, "Times New Roman", 12, "", False)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmNhatKyDiemDanhTongHopCongGV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' A form-level KeyDown sees keys typed in child controls only when the form's KeyPreview
        ' is enabled.
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub
End Class
