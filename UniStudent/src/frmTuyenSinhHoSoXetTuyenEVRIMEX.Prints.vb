' Print and export handlers for the admission applicant form. Each print handler takes the
' DataView bound to a grid, builds a view over it and passes that view to frmReportView.ShowDialog
' with a template name and a header. Some handlers filter or sort the view, and one fills in typed
' fields. One handler sends the applicant grid to Excel, and another closes the form. Every
' handler shows errors through Thongbao and puts the cursor back to default on failure.
Imports GarviLin.UniLibrary
Imports GarviLin.BLL.clsInitializeConnection
Imports GarviLin.Entity.clsThongSoQuanLy
Imports GarviLin.Entity.clsInitializeConnection
Imports GarviLin.Catalogue.clsCatalogue
Imports GarviLin.BLL.clsThongSoQuanLy
Imports GarviLin.Catalogue.clsForm
Imports Newtonsoft.Json.JsonConvert
Imports Newtonsoft.Json
Imports GarviLin.BLL.clsCatalogue
Imports GarviLin.BLL.clsTuyenSinh
Imports GarviLin.Entity.clsTuyenSinh
Imports GarviLin.UniLibrary.basUnicode
Imports GarviLin.BLL.clsHocVienNgoaiNgu
Imports System.ComponentModel
Imports C1.Win.C1FlexGrid
Imports GarviLin.Catalogue

Partial Public Class frmTuyenSinhHoSoXetTuyenEVRIMEX
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "


#End Region

#Region " Khai bao Private "

#End Region

#Region " PhuongThuc Private "
    ''' <summary>
    ''' Prints one enrolment notice per ticked student. First it checks the four inputs and gathers
    ''' every missing-field message into a single notice, so the user sees all gaps at once.
    ''' </summary>
    Private Sub cmdPrint_QS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint_QS.Click
        Try
            Try
                Dim strmessage As String = ""
                If txtKhoa_hoc.Text = "" Then strmessage = strmessage & "Bạn cần nhập khóa học!" & vbCrLf
                If txtDia_diem.Text = "" Then strmessage = strmessage & "Bạn cần nhập địa điểm!" & vbCrLf
                If txtThoi_gian.Text = "" Then strmessage = strmessage & "Bạn cần nhập thời gian!" & vbCrLf
                If dtmNgay_nhap.Checked = False Then strmessage = strmessage & "Bạn cần chọn ngày nhập!" & vbCrLf
                If strmessage = "" Then
                    Dim vGridView As DataView = grdViewGiayBaoNhaohoc.DataSource
                    ' A new view over the same table, with no filter and the grid's sort, so
                    ' ticked rows print in the order the grid shows them.
                    Dim vDataview As DataView = New DataView(vGridView.Table, "", vGridView.Sort, DataViewRowState.CurrentRows)
                    With vDataview
                        ' The filter is set on a separate view of the grid's table, so only ticked
                        ' rows are counted and printed while the grid keeps showing every row.
                        .RowFilter = " Chon = " & True.ToString
                        ' Leaves before the wait cursor is set, so there is no cursor to restore
                        ' here.
                        If .Count = 0 Then
                            Thongbao("Bạn cần chọn sinh viên để in giấy báo nhập học!", MsgBoxStyle.Information, "Không có bản ghi nào được chọn", ContentAlignment.MiddleCenter)
                            Exit Sub
                        End If
                        ' The columns are added to the grid's own table, so they stay after the
                        ' first click. The Contains checks stop a second click from failing with a
                        ' duplicate-column error.
                        If Not vDataview.Table.Columns.Contains("Khoa_hoc") Then
                            vDataview.Table.Columns.Add("Khoa_hoc")
                        End If
                        If Not vDataview.Table.Columns.Contains("Dia_diem") Then
                            vDataview.Table.Columns.Add("Dia_diem")
                        End If
                        If Not vDataview.Table.Columns.Contains("Thoi_gian") Then
                            vDataview.Table.Columns.Add("Thoi_gian")
                        End If
                        If Not vDataview.Table.Columns.Contains("Ngay_nhap") Then
                            vDataview.Table.Columns.Add("Ngay_nhap")
                        End If
                        Me.Cursor = Cursors.WaitCursor

                        Dim vDataTable As DataTable
                        ' For a year of 2023 the header ends in "2023-2024". If the year text is
                        ' not numeric, Val gives 0 and the second year becomes "1".
                        Dim strHEADER As String = "GIẤY BÁO NHẬP HỌC NĂM HỌC " & cmbNam_tuyen_sinh1.Text & "-" & (Val(cmbNam_tuyen_sinh1.Text) + 1).ToString
                        Dim strSubKey As String = ""
                        Dim strSuKey_Value As String = ""
                        Dim vfrmView As New frmReportView
                        'Chọn Template để in
                        Dim strTemplate As String = "GiayBaoNhapHocQuanSu"
                        ' Each ticked row gets its own one-row table and its own ShowDialog call.
                        ' With three ticked students, the report opens three times.
                        For i As Integer = 0 To .Count - 1
                            vDataTable = New DataTable
                            ' Clone copies only the schema, including the four columns added
                            ' above. This lets ItemArray below match column for column.
                            vDataTable = vDataview.Table.Clone
                            Dim vDataRow As DataRow
                            vDataRow = vDataTable.NewRow
                            ' The view row's values are copied into the new row. The typed fields
                            ' then overwrite the four added columns, so the grid's table keeps its
                            ' own values.
                            vDataRow.ItemArray = vDataview.Item(i).Row.ItemArray
                            vDataRow("Khoa_hoc") = txtKhoa_hoc.Text
                            vDataRow("Dia_diem") = txtDia_diem.Text
                            vDataRow("Thoi_gian") = txtThoi_gian.Text
                            ' Takes the culture-formatted short date, without the time part.
                            vDataRow("Ngay_nhap") = dtmNgay_nhap.Value.ToShortDateString
                            vDataTable.Rows.Add(vDataRow)

                            ' The same frmReportView instance is reused for every student. The
                            ' checkbox value is passed as the last argument.
                            vfrmView.ShowDialog(strTemplate, vDataTable, strHEADER, strSubKey, strSuKey_Value, "", chkInTructiep.Checked)
                        Next i
                        ' Restored only on the normal path. The inner Catch restores it when
                        ' printing fails.
                        Me.Cursor = Cursors.Default
                    End With
                Else
                    Thongbao(strmessage, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Prints the detailed admitted list from every row in the grid's view, with no filter applied.
    ''' </summary>
    Private Sub cmdPrint_HSTuyenSinh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint_HSTuyenSinh.Click
        Try
            Dim vdataView As New DataView
            vdataView = grdDanhSachThiSinh.DataSource
            ' Sort is set on the grid's own DataView, so the grid on screen is also re-sorted by
            ' Nganh_Trung_Tuyen.
            vdataView.Sort = "Nganh_Trung_Tuyen ASC"
            If vdataView.Count = 0 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            Dim strHEADER As String = "DANH SÁCH HỒ SƠ TRÚNG TUYỂN "
            Dim strSubKey As String = ""
            Dim strSuKey_Value As String = ""
            Dim vfrmView As New frmReportView
            Dim strTemplate As String = "DanhSachHoSoTrungTuyenChiTiet"

            vfrmView.ShowDialog(strTemplate, vdataView, strHEADER, strSubKey, strSuKey_Value, "", False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Prints the summary of admitted applicants for the year chosen in cmbNam_tuyen_sinh.
    ''' </summary>
    Private Sub cmdPrint_TongHopHoSo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint_TongHopHoSo.Click
        Try
            Dim vdataView As New DataView
            ' The view is built on the underlying table, so any filter or sort on the grid's view
            ' is ignored here and left as it was.
            Dim vDataViewSource As DataView = New DataView(CType(grdDanhSachThiSinh.DataSource, DataView).Table)
            vDataViewSource.Sort = "Nganh_Trung_Tuyen ASC"
            ' Keeps applicants admitted on either the first or the second choice. The filter is set
            ' on a separate view of the table, so the grid and the detailed list are not limited by it.
            vDataViewSource.RowFilter = " Trung_tuyen = " & True.ToString & " OR Trung_tuyen_nv2 = " & True.ToString
            ' An empty result leaves quietly, with no message to the user.
            If vDataViewSource.Count = 0 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            Dim strHEADER As String = "TỔNG HỢP HỒ SƠ TRÚNG TUYỂN NĂM " & cmbNam_tuyen_sinh.Text
            Dim strSubKey As String = ""
            Dim strSuKey_Value As String = ""
            Dim vfrmView As New frmReportView
            Dim strTemplate As String = "DanhSachHoSoTrungTuyenTongHop"

            vfrmView.ShowDialog(strTemplate, vDataViewSource, strHEADER, strSubKey, strSuKey_Value, "", False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExportExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' Only a missing data source is caught. A bound source with no rows still goes on to
            ' export.
            If grdDanhSachThiSinh.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim vExportToExcel As New ExportToExcel
            ' The grid and formatting options are passed straight to ExportToExcel, which does the
            ' export.
            vExportToExcel.ExportFromDataGridViewToExcel(grdDanhSachThiSinh, Nothing, 1, 1, "Times New Roman", 12, "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
#End Region

End Class
