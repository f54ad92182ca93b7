' Builds a per-class summary of the classification results shown in the grid and opens it in the
' report viewer. Each classification code gets a count column and a percentage column on the class
' list. Every cell is filled by filtering copies of the grid's table. The finished table is passed
' to frmReportView with a line built from the semester and school-year selections.
Imports GarviLin.UniLibrary
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Business
Imports GarviLin.Client.Controls
Imports GarviLin.Entity

Partial Public Class frmXetHocBong
    Inherits System.Windows.Forms.Form

#Region " cmdPhanLoai_Click "
    Private Sub cmdPhanLoai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPhanLoai.Click
        Try
            ' The summary runs only when the reviewed option is selected and the grid has data.
            ' Otherwise the else branch shows a prompt.
            If Me.optDa_xet.Checked AndAlso Not Me.grdView.DataSource Is Nothing Then
                Dim dv As DataView = grdView.DataSource
                ' Two separate copies are needed because each table has one DefaultView. dt is
                ' filtered by code and class, while dta is filtered by class only, so neither
                ' filter overwrites the other.
                Dim dt As DataTable = dv.Table.Copy()
                Dim dta As DataTable = dv.Table.Copy()
                Dim objhb As New DanhSachHocBong_BLL
                Dim objcls As New Lop_BLL
                Dim dtxloai As DataTable = objhb.Load_DanhMucXepLoaiHb(Me.HeKhoaKhoaLop1.ID_he)
                Dim dtcls As DataTable = objcls.Load_Lop_List()
                If dtxloai.Rows.Count > 0 Then
                    For i As Integer = 0 To dtxloai.Rows.Count - 1
                        ' The column names are SL_ or PT_ followed by the code. The Contains
                        ' checks stop a repeated code from raising a duplicate-column error.
                        If Not dtcls.Columns.Contains("SL_" + dtxloai.Rows(i)("Ma_xep_loai").ToString()) Then
                            dtcls.Columns.Add("SL_" + dtxloai.Rows(i)("Ma_xep_loai").ToString())
                        End If
                        If Not dtcls.Columns.Contains("PT_" + dtxloai.Rows(i)("Ma_xep_loai").ToString()) Then
                            dtcls.Columns.Add("PT_" + dtxloai.Rows(i)("Ma_xep_loai").ToString())
                        End If
                    Next
                End If
                dtcls.AcceptChanges()
                For i As Integer = 0 To dtxloai.Rows.Count - 1
                    For j As Integer = 0 To dtcls.Rows.Count - 1
                        ' ID_lop goes into the filter without quotes, so it is compared as a
                        ' number, while the code is compared as a quoted string.
                        dt.DefaultView.RowFilter = "Ma_xep_loai_HB = '" & dtxloai.Rows(i)("Ma_xep_loai").ToString() & "' And " & _
                            "ID_lop = " & dtcls.Rows(j)("ID_lop").ToString()
                        dtcls.Rows(j)("SL_" + dtxloai.Rows(i)("Ma_xep_loai").ToString()) = dt.DefaultView.Count
                        ' The class total is the denominator. For example, 2 matching rows out of
                        ' 8 in the class gives a percentage of 25.
                        dta.DefaultView.RowFilter = "ID_lop = " & dtcls.Rows(j)("ID_lop").ToString()
                        ' A class with no rows in the grid gets 0 instead of a division by zero.
                        If dta.DefaultView.Count > 0 Then
                            ' Rounding away from zero pushes exact halves upward instead of to the
                            ' even digit. For example, 3 of 7 students is 42.857%, which rounds to 42.86.
                            dtcls.Rows(j)("PT_" + dtxloai.Rows(i)("Ma_xep_loai").ToString()) = System.Math.Round(CDbl(dt.DefaultView.Count) / CDbl(dta.DefaultView.Count) * 100, 2, System.MidpointRounding.AwayFromZero)
                        Else : dtcls.Rows(j)("PT_" + dtxloai.Rows(i)("Ma_xep_loai").ToString()) = 0
                        End If
                    Next
                Next
                dtcls.AcceptChanges()
                Dim reportKey As String
                Dim reportTitle As String
                Dim reportSubTitle As String
                Dim reportFooter As String
                reportKey = "DanhSachPhanLoaiHocBong"
                reportTitle = "TỔNG HỢP PHÂN LOẠI HỌC BỔNG"
                reportFooter = ""
                reportSubTitle = ""
                reportSubTitle += Me.HeKhoaKhoaLop1.Tieu_de.ToUpper()
                Dim dTitle As String = "Học kỳ: " & Me.cmbHoc_ky.Text & " - Năm học: " & Me.cmbNam_hoc.Text
                Dim frm As New frmReportView
                frm.ShowDialog(reportKey, dtcls.DefaultView, reportTitle, reportSubTitle, dTitle, reportFooter, Me.chkPrint.Checked)

            Else
                Thongbao("Bạn phải chọn danh sách đã xét hoặc liệt kê danh sách trước khi in báo cáo", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' Any failure while loading or building the table is shown as a message instead of
            ' being raised further.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

End Class
