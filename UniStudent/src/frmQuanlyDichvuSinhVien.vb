' A student services form that shows students in a grid, exports the grid to Excel and prints
' several certificate reports for the student in the current row. Every print handler calls Data,
' which reads the ID_sv of the selected grid row, loads that student's details through
' ThongTinSinhVien_BLL and flattens them into a one-row DataTable with a fixed column set. The
' handler then passes that table and a report name to frmReportView.ShowDialog. The shared
' clsBaocao field supplies the school name for report titles and for the Ten_truong column. Errors
' in any handler are shown through Thongbao instead of being rethrown.
Imports System.Drawing.Drawing2D
Imports System.Data.SqlTypes
Imports GarviLin.Entity
Imports GarviLin.BLL
Imports GarviLin.Catalogue
Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary

Public Class frmQuanlyDichvuSinhVien

#Region "Init"
    ''' <summary>
    ''' Set to True only at the end of the Load handler, after the three setup calls have run.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' Created with the form and shared by Data and the print handlers; its first BaoCaoTieuDe
    ''' entry, when Count is above zero, gives the school name used in titles and in the Ten_truong
    ''' field.
    ''' </summary>
    Dim clsBaocao As New BaoCaoTieuDe_BLL

    Private Sub frmQuanlyDichvuSinhVien_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        SetUpDataGridView(grdViewDanhSachDichVu)
        ThietLapHienThiBaoCao(cmdPrint_, Nothing)
        ' Assigned last, so the flag stays False if any of the setup calls above throws.
        Loader = True
    End Sub
    Private Sub frmQuanlyDichvuSinhVien_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim BackBrush As Brush
        Dim myRectangle As New Rectangle(0, 0, Width, Height)
        ' The 90-degree angle makes the gradient run vertically from gBgColor1 to gBgColor2 across
        ' the whole client size; the brush is disposed after filling because a new one is made on
        ' every paint.
        BackBrush = New LinearGradientBrush(myRectangle, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(BackBrush, 0, 0, Width, Height)
        BackBrush.Dispose()
    End Sub
    Private Sub frmQuanlyDichvuSinhVien_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub

#End Region

#Region "Menu"
    Private Sub cmdLocDichVu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLocDichVu.Click
        Try

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    Private Sub cmdXuLyDichVu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdXuLyDichVu.Click
        Try

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            ' A grid that was never bound has no DataSource, so the export is skipped and a "no
            ' data" message is shown instead.
            If grdViewDanhSachDichVu.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Dim objToExcel As New ExportToExcel
                ' Exports what the grid holds, using Times New Roman at size 12.
                objToExcel.ExportFromDataGridViewToExcel(grdViewDanhSachDichVu, Nothing, 1, 1, "Times New Roman", 12)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#End Region

#Region "Report"
    Private Sub cmdPrint_giay_xn_sv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_giay_xn_sv.Click
        Try
            ' Data returns an empty-schema table when the grid has no rows or the student is not
            ' found, and Nothing if it failed, so the report may receive no student row.
            Dim dtb As DataTable = Data()

            Dim rpt As frmReportView
            Dim strTest As String = ""
            If clsBaocao.Count > 0 Then
                ' With a header name such as "Truong A", the title becomes "TRUONG A XÁC NHẬN";
                ' with no header entries it stays an empty string.
                strTest = clsBaocao.BaoCaoTieuDe(0).Tieu_de_Ten_truong.ToUpper + " XÁC NHẬN"
            End If
            rpt = New UniStudent.frmReportView
            rpt.ShowDialog("GiayXacNhanSinhVien", dtb, "", strTest, "", "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdPrint_sv_hoc_phi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_sv_hoc_phi.Click
        Try
            Dim dtb As DataTable = Data()
            Dim rpt As New frmReportView
            rpt.ShowDialog("GiayXacNhanSV_MucHocPhi", dtb, "", "", "", "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdPrint_don_ht_hp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_don_ht_hp.Click
        Try
            Dim dtb As DataTable = Data()
            Dim rpt As New frmReportView
            rpt.ShowDialog("GiayXacNhanSV_MucHocPhi_DoiTuongGiam", dtb, "", "", "", "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdXN_hoctap_ren_luyen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXN_hoctap_ren_luyen.Click
        Try
            Dim dtb As DataTable = Data()
            Dim rpt As New frmReportView
            rpt.ShowDialog("GiayXacNhanDiem_Renluyen", dtb, "", "", "", "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the single-row table all the certificate reports read, so its column names and order
    ''' form the contract with those reports.
    ''' </summary>
    Private Function Data() As DataTable
        Try
            ' Relies on the grid being bound to a DataView; the current row's index picks the same
            ' row in that view.
            Dim dtvSV As DataView = grdViewDanhSachDichVu.DataSource
            Dim dtbKQ As New DataTable
            dtbKQ.Columns.Add("Ma_sv")
            dtbKQ.Columns.Add("Ho_ten")
            ' Ngay_sinh is the only typed column; the others default to String, so values are
            ' stored as text.
            dtbKQ.Columns.Add("Ngay_sinh", GetType(Date))
            dtbKQ.Columns.Add("Gioi_tinh_nam")
            dtbKQ.Columns.Add("Gioi_tinh_nu")
            dtbKQ.Columns.Add("So_CMTND")
            dtbKQ.Columns.Add("Ngay_cap")
            dtbKQ.Columns.Add("Noi_cap_cm")
            dtbKQ.Columns.Add("Ten_truong")
            dtbKQ.Columns.Add("Ten_he")
            dtbKQ.Columns.Add("Ten_nganh")
            dtbKQ.Columns.Add("Nien_khoa")
            dtbKQ.Columns.Add("Ten_lop")
            dtbKQ.Columns.Add("Ten_khoa")
            dtbKQ.Columns.Add("Noi_sinh")
            dtbKQ.Columns.Add("Ho_ten_cha")
            dtbKQ.Columns.Add("Ho_ten_me")
            dtbKQ.Columns.Add("Chuyen_nganh")
            dtbKQ.Columns.Add("Hoc_ky")
            dtbKQ.Columns.Add("Nam_hoc")
            dtbKQ.Columns.Add("Dia_chi_tt")
            dtbKQ.Columns.Add("Khoa_hoc")
            dtbKQ.Columns.Add("Chuyen_nganh_chung")
            ' An empty grid returns the bare schema with zero rows rather than failing on
            ' CurrentRow.
            If dtvSV.Count = 0 Then
                Return dtbKQ
            End If
            Dim clsSinhVien As New ThongTinSinhVien_BLL
            ' The student's ID_sv comes from the selected row and is converted with CInt before
            ' the details are loaded.
            Dim dtbSV As DataTable = clsSinhVien.Load_ThongTinSinhVien(CInt(dtvSV.Item(grdViewDanhSachDichVu.CurrentRow.Index)("ID_sv")))
            ' When no details are found, the result is again an empty table with the full schema.
            If dtbSV.Rows.Count <= 0 Then
                Return dtbKQ
            End If
            ' Only the first row of dtbSV fills the fields below; the Lop_chung block further down
            ' is the only one that may read a second row.
            Dim drSV As DataRow = dtbKQ.NewRow
            If dtbSV.Columns.Contains("Hoc_ky") Then
                drSV("Hoc_ky") = dtbSV.Rows(0)("Hoc_ky").ToString
            Else
                drSV("Hoc_ky") = ""
            End If
            If dtbSV.Columns.Contains("Nam_hoc") Then
                drSV("Nam_hoc") = dtbSV.Rows(0)("Nam_hoc").ToString
            Else
                drSV("Nam_hoc") = ""
            End If

            If dtbSV.Columns.Contains("Ma_sv") Then
                drSV("Ma_sv") = dtbSV.Rows(0)("Ma_sv").ToString
            Else
                drSV("Ma_sv") = ""
            End If
            If dtbSV.Columns.Contains("Ho_ten") Then
                drSV("Ho_ten") = dtbSV.Rows(0)("Ho_ten").ToString
            Else
                drSV("Ho_ten") = ""
            End If

            ' If the column is missing or DBNull, Ngay_sinh is left unset, so it stays DBNull
            ' instead of becoming an empty string.
            If dtbSV.Columns.Contains("Ngay_sinh") AndAlso Not IsDBNull(dtbSV.Rows(0)("Ngay_sinh")) Then
                drSV("Ngay_sinh") = CDate(dtbSV.Rows(0)("Ngay_sinh")).Date
            Else
            End If
            ' Source columns are renamed here and below: Ten_tinh_ns feeds Noi_sinh, and CMND
            ' feeds So_CMTND.
            If dtbSV.Columns.Contains("Ten_tinh_ns") Then
                drSV("Noi_sinh") = dtbSV.Rows(0)("Ten_tinh_ns").ToString
            Else
                drSV("Noi_sinh") = ""
            End If

            If dtbSV.Columns.Contains("Gioi_tinh") AndAlso Not IsDBNull(dtbSV.Rows(0)("Gioi_tinh")) Then
                ' Gioi_tinh holds the name from svGioiTinh: "Nam" or "Nữ".
                If dtbSV.Rows(0)("Gioi_tinh").ToString.ToUpper = "NAM" Then
                    ' The match ignores case, so "nam" becomes "NAM" and sets Gioi_tinh_nam to "X"
                    ' while Gioi_tinh_nu stays DBNull; any other value marks neither box.
                    drSV("Gioi_tinh_nam") = "X"
                ElseIf dtbSV.Rows(0)("Gioi_tinh").ToString.ToUpper = "NỮ" Then
                    drSV("Gioi_tinh_nu") = "X"
                End If
            End If
            If dtbSV.Columns.Contains("CMND") Then
                drSV("So_CMTND") = dtbSV.Rows(0)("CMND").ToString
            Else
                drSV("So_CMTND") = ""
            End If
            ' Unlike most fields, a missing Ngay_cap column leaves the field DBNull rather than
            ' "".
            If dtbSV.Columns.Contains("Ngay_cap") Then
                drSV("Ngay_cap") = dtbSV.Rows(0)("Ngay_cap").ToString
            Else
            End If
            If dtbSV.Columns.Contains("Noi_cap_cm") Then
                drSV("Noi_cap_cm") = dtbSV.Rows(0)("Noi_cap_cm").ToString
            Else
                drSV("Noi_cap_cm") = ""
            End If

            If dtbSV.Columns.Contains("Ten_truong") Then
                ' Ten_truong and Ten_he are upper-cased; Ten_truong is replaced further down when
                ' a report header exists.
                drSV("Ten_truong") = dtbSV.Rows(0)("Ten_truong").ToString.ToUpper
            Else
                drSV("Ten_truong") = ""
            End If

            If dtbSV.Columns.Contains("Ten_he") Then
                drSV("Ten_he") = dtbSV.Rows(0)("Ten_he").ToString.ToUpper
            Else
                drSV("Ten_he") = ""
            End If

            If dtbSV.Columns.Contains("Dia_chi_tt") Then
                drSV("Dia_chi_tt") = dtbSV.Rows(0)("Dia_chi_tt").ToString
            Else
                drSV("Dia_chi_tt") = ""
            End If
            If dtbSV.Columns.Contains("Ten_nganh") Then
                drSV("Ten_nganh") = dtbSV.Rows(0)("Ten_nganh").ToString
            Else
                drSV("Ten_nganh") = ""
            End If
            If dtbSV.Columns.Contains("Ten_khoa") Then
                drSV("Ten_khoa") = dtbSV.Rows(0)("Ten_khoa").ToString
            Else
                drSV("Ten_khoa") = ""
            End If
            If dtbSV.Columns.Contains("Ten_lop") Then
                drSV("Ten_lop") = dtbSV.Rows(0)("Ten_lop").ToString
            Else
                drSV("Ten_lop") = ""
            End If
            If dtbSV.Columns.Contains("Nien_khoa") Then
                drSV("Nien_khoa") = dtbSV.Rows(0)("Nien_khoa").ToString
            Else
                drSV("Nien_khoa") = ""
            End If

            If dtbSV.Columns.Contains("Ho_ten_cha") Then
                drSV("Ho_ten_cha") = dtbSV.Rows(0)("Ho_ten_cha").ToString
            Else
                drSV("Ho_ten_cha") = ""
            End If
            If dtbSV.Columns.Contains("Ho_ten_me") Then
                drSV("Ho_ten_me") = dtbSV.Rows(0)("Ho_ten_me").ToString
            Else
                drSV("Ho_ten_me") = ""
            End If
            If dtbSV.Columns.Contains("Chuyen_nganh") Then
                drSV("Chuyen_nganh") = dtbSV.Rows(0)("Chuyen_nganh").ToString
            Else
                drSV("Chuyen_nganh") = ""
            End If

            If dtbSV.Columns.Contains("Khoa_hoc") Then
                drSV("Khoa_hoc") = dtbSV.Rows(0)("Khoa_hoc").ToString
            Else
                drSV("Khoa_hoc") = ""
            End If

            ' Chuyen_nganh_chung is filled only when Lop_chung exists and is non-empty in the
            ' first row; otherwise it becomes "".
            If dtbSV.Columns.Contains("Lop_chung") Then
                If dtbSV.Columns.Contains("Lop_chung") And dtbSV.Rows(0)("Lop_chung").ToString <> "" Then
                    ' When the first row's Lop_chung is False, that row's Chuyen_nganh is copied
                    ' over.
                    If dtbSV.Rows(0)("Lop_chung") = False Then
                        drSV("Chuyen_nganh_chung") = dtbSV.Rows(0)("Chuyen_nganh").ToString
                    ElseIf dtbSV.Rows(1)("Lop_chung").ToString <> "" Then
                        drSV("Chuyen_nganh_chung") = dtbSV.Rows(1)("Chuyen_nganh").ToString
                    Else
                        drSV("Chuyen_nganh_chung") = ""
                    End If
                Else
                    drSV("Chuyen_nganh_chung") = ""
                End If
            Else
                drSV("Chuyen_nganh_chung") = ""
            End If

            ' The report header's school name takes precedence over the value loaded with the
            ' student.
            If clsBaocao.Count > 0 Then
                drSV("Ten_truong") = clsBaocao.BaoCaoTieuDe(0).Tieu_de_Ten_truong.ToUpper
            End If

            ' At most one row is ever added, so reports always get zero or one student.
            dtbKQ.Rows.Add(drSV)
            Return dtbKQ
        Catch ex As Exception
            ' After the message, execution falls through to Return Nothing, and callers pass that
            ' Nothing on to the report.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Return Nothing
    End Function
    Private Sub CmdPrint_VayVon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPrint_VayVon.Click
        Try
            Dim dtb As DataTable = Data()
            Dim rpt As UniStudent.frmReportView
            Dim strTest As String = ""
            ' Same title rule as the first certificate: the upper-cased school name followed by "
            ' XÁC NHẬN", or empty when there are no header entries.
            If clsBaocao.Count > 0 Then
                strTest = clsBaocao.BaoCaoTieuDe(0).Tieu_de_Ten_truong.ToUpper + " XÁC NHẬN"
            End If
            rpt = New UniStudent.frmReportView
            rpt.ShowDialog("GiayXacNhanVayVon", dtb, "", strTest, "", "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdPrint_ve_xe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_ve_xe.Click
        Try
            Dim dtb As DataTable = Data()
            Dim rpt As UniStudent.frmReportView
            Dim strTest As String = ""
            If clsBaocao.Count > 0 Then
                strTest = clsBaocao.BaoCaoTieuDe(0).Tieu_de_Ten_truong.ToUpper + " XÁC NHẬN"
            End If
            rpt = New UniStudent.frmReportView
            ' Uses the same Data table and title as the other certificates; only the report name
            ' differs.
            rpt.ShowDialog("GiayChungNhanSinhVienLamVeXe", dtb, "", strTest, "", "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region


End Class
