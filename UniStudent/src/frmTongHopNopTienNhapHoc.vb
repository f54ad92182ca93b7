' Builds an on-screen summary of admission fees paid, with one row per student in mdvSv and one
' money column per fee type in mdtLoaiThuChi, for the first term of the year held in mNam_hoc.
' Loading the form runs the summary at once, so the caller must set mdvSv, mdtLoaiThuChi and
' mNam_hoc before showing it. The summary handler fills a new table, binds its sorted view to the
' grid, then calls FormatDataView to replace the grid's columns, with TongTheoLoai supplying
' per-type sums. The Excel and print buttons both work from whatever view is bound to the grid,
' and stop with a message before a summary exists.
Imports GarviLin.BLL.Business
Public Class frmTongHopNopTienNhapHoc
    ''' <summary>
    ''' Students to summarise. Its table's schema is cloned as the result table, so it must already
    ''' carry SBD, Ho, Ten, Ngay_sinh and So_phieu; ID_sv, Gioi_tinh and Nganh_tuyen_sinh are also
    ''' read for each row.
    ''' </summary>
    Public mdvSv As DataView
    ''' <summary>
    ''' Fee types to report. Each row's ID_thu_chi becomes a column named TC_ plus that id, and its
    ''' Ten_thu_chi becomes the column header.
    ''' </summary>
    Public mdtLoaiThuChi As DataTable
    ''' <summary>
    ''' Academic year, matched as text against the receipts' Nam_hoc in the row filter and shown
    ''' upper-cased in the printed header.
    ''' </summary>
    Public mNam_hoc As String = ""
    Dim loader As Boolean = False
    Dim cls As New DanhMuc_BLL
    ''' <summary>
    ''' All receipts loaded by the summary. Its DefaultView filter is reset for every student, and
    ''' later reads depend on that filter.
    ''' </summary>
    Dim mdtBL As DataTable
    ''' <summary>
    ''' Fills the whole form with a vertical gradient between the two shared colours on each
    ''' repaint. The brush is disposed right away because a new one is created for every paint.
    ''' </summary>
    Private Sub frmGoiNhapHoc_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rfLinearGradientBrush As Drawing.Rectangle
        Dim LinearGradientBrush As Drawing.Drawing2D.LinearGradientBrush
        rfLinearGradientBrush = New Drawing.Rectangle(0, 0, Me.Width, Me.Height)
        LinearGradientBrush = New Drawing.Drawing2D.LinearGradientBrush(rfLinearGradientBrush, mdlCommon.gBgColor1, mdlCommon.gBgColor2, 90.0F)
        e.Graphics.FillRectangle(LinearGradientBrush, 0, 0, Me.Width, Me.Height)
        LinearGradientBrush.Dispose()
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            ' Only a finished summary binds the grid, so a null source means no summary has run.
            If dg.DataSource Is Nothing Then
                mdlMsg.Thongbao("Bạn phải tổng hợp trước !", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim dv As DataView = CType(dg.DataSource, DataView)
            If dv Is Nothing Or dv.Count <= 0 Then
                mdlMsg.Thongbao("Không có dữ liệu !", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim ObjE As New GarviLin.UniLibrary.ExportToExcel
            ' Exports the grid itself, its columns and formatted cell text, starting at the first
            ' row and column.
            ObjE.ExportFromDataGridViewToExcel(Me.dg, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Alphabet passed to ConvertToNumber together with each So_phieu to build the Sap_xep sort
    ''' key.
    ''' </summary>
    Dim strUnicode As String = "AÁÀẢẠÃaáàảạãĂẮẰẲẶẴăắằẳặẵÂẤẨẬẪâấầậẫ" & _
"BbCcDdĐđEÉÈẺẼẸeéèẻẽẹÊẾỀỂỄỆêếềểễệFfGgHhIÍÌỈĨỊiíìỉĩịJjKkLl" & _
"MmNnOÓÒỎÕỌoóòỏõọÔỐỒỔỖỘôốồổỗộƠỚỜỞỠỢơớờởỡợPpQqRrSsTtUÚÙ" & _
"ỦŨỤuúùủũụƯỨỪỬỮỰưứừửựVvXxYÝỲỶỸỴyýỳỷỹỵ"
    Private Sub cmbTongHopThu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTongHopThu.Click
        Try

            'Lấy toàn bộ lịch sử nộp tiền
            Dim clsBL As New BienLaiThu_BLL
            ' Receipts are loaded before the fee-type check, so mdtBL is refreshed even when the
            ' method then exits.
            mdtBL = clsBL.DanhSachBL_CacKhoanThu(1, "", 1, "")

            ' With no fee types there are no money columns to build, and the grid keeps its
            ' previous binding.
            If mdtLoaiThuChi.Rows.Count = 0 Then Exit Sub

            Dim dtTam As DataTable
            Dim drReported As DataRow
            ' Clone copies the columns but no rows. The columns below are added only when the
            ' student table lacks them, and the ones added without a type hold strings.
            dtTam = mdvSv.Table.Clone
            Dim clsLTC As New LoaiThuChi_BLL
            For i As Integer = 0 To mdtLoaiThuChi.Rows.Count - 1
                If Not dtTam.Columns.Contains("TC_" & _
                                mdtLoaiThuChi.Rows(i)("ID_thu_chi").ToString) Then
                    dtTam.Columns.Add("TC_" & mdtLoaiThuChi.Rows(i)("ID_thu_chi").ToString)
                End If
            Next
            If Not dtTam.Columns.Contains("Tong_tien_da_nop") Then
                dtTam.Columns.Add("Tong_tien_da_nop")
            End If
            If Not dtTam.Columns.Contains("Sap_xep") Then
                dtTam.Columns.Add("Sap_xep")
            End If
            If Not dtTam.Columns.Contains("Ngay_thu") Then
                dtTam.Columns.Add("Ngay_thu", GetType(DateTime))
            End If
            If Not dtTam.Columns.Contains("Gioi_tinh") Then
                dtTam.Columns.Add("Gioi_tinh", GetType(String))
            End If
            If Not dtTam.Columns.Contains("Nganh_tuyen_sinh") Then
                dtTam.Columns.Add("Nganh_tuyen_sinh", GetType(String))
            End If
            ' Running grand total of every student's TongTien, written into the total row.
            Dim mTongTienTG As Double = 0
            For i As Integer = 0 To mdvSv.Count - 1
                ' A student without an ID_sv gets a filter that matches nothing, so the row shows
                ' empty fee cells and a total of 0.
                If mdvSv.Item(i)("ID_sv").ToString <> "" Then
                    ' Leaves only this student's first-term receipts for the chosen year. Both the
                    ' inner loop and TongTheoLoai read this filtered view.
                    mdtBL.DefaultView.RowFilter = "Hoc_ky=1 and Nam_hoc='" & mNam_hoc & "' and ID_sv=" & mdvSv.Item(i)("ID_sv")
                Else
                    mdtBL.DefaultView.RowFilter = "1=0"
                End If
                drReported = dtTam.NewRow
                drReported.Item("SBD") = mdvSv.Item(i)("SBD")
                drReported.Item("Ho") = mdvSv.Item(i)("Ho")
                drReported.Item("Ten") = mdvSv.Item(i)("Ten")
                drReported.Item("Ngay_sinh") = mdvSv.Item(i)("Ngay_sinh")
                drReported.Item("Gioi_tinh") = mdvSv.Item(i)("Gioi_tinh")
                drReported.Item("Nganh_tuyen_sinh") = mdvSv.Item(i)("Nganh_tuyen_sinh")
                drReported.Item("So_phieu") = mdvSv.Item(i)("So_phieu")
                Dim clsPT As New BienLaiThu_BLL
                ' The converted So_phieu becomes the primary sort key for the grid.
                drReported.Item("Sap_xep") = clsPT.ConvertToNumber(strUnicode, mdvSv.Item(i)("So_phieu").ToString)
                Dim TongTien As Double = 0
                For ii As Integer = 0 To mdtBL.DefaultView.Count - 1
                    ' Receipts whose type is not among the listed fee types add nothing to any
                    ' cell or to the total, though their date is still taken below.
                    If dtTam.Columns.Contains("TC_" & mdtBL.DefaultView.Item(ii)("ID_thu_chi").ToString) Then
                        ' Each receipt recomputes the full sum for its type over the filtered
                        ' view. For example, receipts of 1,000,000 and 500,000 for type 5 both set
                        ' TC_5 to the formatted 1,500,000, while TongTien grows by each amount
                        ' once.
                        drReported.Item("TC_" & mdtBL.DefaultView.Item(ii)("ID_thu_chi").ToString) = Format(TongTheoLoai(mdtBL.DefaultView, mdtBL.DefaultView.Item(ii)("ID_thu_chi").ToString), "###,###")
                        TongTien = TongTien + Convert.ToDecimal(mdtBL.DefaultView.Item(ii)("So_tien_thu_chi"))
                    End If
                    ' Overwritten for every receipt, so the row keeps the date of the last receipt
                    ' in view order. A student with no receipts leaves Ngay_thu null.
                    drReported.Item("Ngay_thu") = CType(mdtBL.DefaultView.Item(ii)("Ngay_thu"), Date).Date
                Next
                ' The student total is stored as formatted text, like the fee cells.
                drReported.Item("Tong_tien_da_nop") = String.Format("{0:n0}", Convert.ToDecimal(TongTien))
                mTongTienTG = mTongTienTG + TongTien
                dtTam.Rows.Add(drReported)
            Next
            Dim drTongCong As DataRow
            drTongCong = dtTam.NewRow
            Dim sTien As String
            ' Column totals are rebuilt by parsing the formatted cell text back into numbers, not
            ' by re-reading the receipts.
            For ii As Integer = 0 To mdtLoaiThuChi.Rows.Count - 1
                Dim mTongTien As Double = 0
                For i As Integer = 0 To dtTam.Rows.Count - 1
                    sTien = dtTam.Rows(i).Item("TC_" & mdtLoaiThuChi.Rows(ii)("ID_thu_chi")).ToString
                    ' Dots are removed so group-separated text such as 1.500.000 parses as
                    ' 1500000. Empty cells are skipped and add nothing.
                    sTien = sTien.Replace(".", "")
                    If sTien.ToString <> "" Then
                        mTongTien = mTongTien + CDbl(sTien)
                    End If
                Next
                drTongCong.Item("TC_" & mdtLoaiThuChi.Rows(ii)("ID_thu_chi")) = String.Format("{0:n0}", Convert.ToDecimal(mTongTien))
            Next
            ' The total row puts its label in the major column and leaves the student fields
            ' empty.
            drTongCong("Nganh_tuyen_sinh") = "Tổng tiền"
            ' A long run of Z in Sap_xep makes the ascending sort place this row after every
            ' student row whose key compares lower.
            drTongCong("Sap_xep") = "ZZZZZZZZZZZZZZZZZZZZZZZZZZ"
            drTongCong.Item("Tong_tien_da_nop") = String.Format("{0:n0}", Convert.ToDecimal(mTongTienTG))
            dtTam.Rows.Add(drTongCong)
            ' Rows with equal Sap_xep fall back to So_phieu, then name, then SBD.
            dtTam.DefaultView.Sort = "Sap_xep ASC,So_phieu ASC,Ten ASC,Ho ASC,SBD ASC"
            dg.DataSource = dtTam.DefaultView
            ' Must run after binding because it clears and rebuilds the grid's columns. Fee
            ' columns follow the order of mdtLoaiThuChi.DefaultView.
            FormatDataView(mdtLoaiThuChi.DefaultView)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Sums So_tien_thu_chi over the rows of dv whose ID_thu_chi text equals idThuChi, and returns
    ''' 0 for an empty view. The caller passes the receipts view already filtered to one student.
    ''' </summary>
    Private Function TongTheoLoai(ByVal dv As DataView, ByVal idThuChi As String) As Decimal
        Dim tong As Decimal = 0
        For k As Integer = 0 To dv.Count - 1
            If dv.Item(k)("ID_thu_chi").ToString = idThuChi Then
                tong = tong + Convert.ToDecimal(dv.Item(k)("So_tien_thu_chi"))
            End If
        Next
        Return tong
    End Function
    Private Sub FormatDataView(ByVal dtTC As DataView)


        Try
            ' Columns are dropped and rebuilt on every summary so the fee columns match the
            ' current fee types.
            dg.Columns.Clear()
            Dim colSBD As New DataGridViewTextBoxColumn
            With colSBD
                .Name = "SBD"
                .DataPropertyName = "SBD"
                .HeaderText = "SBD"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                ' The first four columns are frozen so the student's identity stays visible while
                ' scrolling across the fee columns.
                .Frozen = True
                .ReadOnly = True
            End With
            dg.Columns.Add(colSBD)
            Dim colHo As New DataGridViewTextBoxColumn
            With colHo
                .Name = "Ho"
                .DataPropertyName = "Ho"
                .HeaderText = "Họ đêm"
                .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Frozen = True
            End With
            dg.Columns.Add(colHo)

            Dim colTen As New DataGridViewTextBoxColumn
            With colTen
                .Name = "Ten"
                .DataPropertyName = "Ten"
                .HeaderText = "Tên"
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Frozen = True
            End With
            dg.Columns.Add(colTen)

            Dim colNgay_sinh As New DataGridViewTextBoxColumn
            With colNgay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 90
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Frozen = True
            End With
            dg.Columns.Add(colNgay_sinh)

            Dim colGioi_tinh As New DataGridViewTextBoxColumn
            With colGioi_tinh
                .Name = "Gioi_tinh"
                .DataPropertyName = "Gioi_tinh"
                .HeaderText = "Giới tính"
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            dg.Columns.Add(colGioi_tinh)

            Dim colNganh_tuyen_sinh As New DataGridViewTextBoxColumn
            With colNganh_tuyen_sinh
                .Name = "Nganh_tuyen_sinh"
                .DataPropertyName = "Nganh_tuyen_sinh"
                .HeaderText = "Ngành tuyển sinh"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            dg.Columns.Add(colNganh_tuyen_sinh)


            Dim colSo_Phieu As New DataGridViewTextBoxColumn
            With colSo_Phieu
                .Name = "So_phieu"
                .DataPropertyName = "So_phieu"
                .HeaderText = "Số phiếu"
                .Width = 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            dg.Columns.Add(colSo_Phieu)

            ' Adds one right-aligned, wrapping column per fee type, bound to the TC_ column the
            ' summary created for the same id.
            For i As Integer = 0 To dtTC.Count - 1
                Dim colTC As New DataGridViewTextBoxColumn
                colTC.Name = "TC_" & dtTC.Item(i)("ID_thu_chi").ToString
                colTC.DataPropertyName = "TC_" & dtTC.Item(i)("ID_thu_chi").ToString
                colTC.HeaderText = dtTC.Item(i)("Ten_thu_chi").ToString
                colTC.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                colTC.Width = 80
                colTC.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                colTC.DefaultCellStyle.NullValue = ""
                colTC.ReadOnly = True
                dg.Columns.Add(colTC)
            Next
            Dim colTongTien_DaNop As New DataGridViewTextBoxColumn
            With colTongTien_DaNop
                .Name = "Tong_tien_da_nop"
                .DataPropertyName = "Tong_tien_da_nop"
                .HeaderText = "Tổng số tiền đã nộp"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            dg.Columns.Add(colTongTien_DaNop)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Grid styling is applied first, then the summary runs straight away, so the public inputs
    ''' must already be set.
    ''' </summary>
    Private Sub frmTongHopNopTienNhapHoc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mdlCommon.SetUpDataGridView(dg)
        loader = True
        cmbTongHopThu_Click(sender, e)

    End Sub

    Private Sub cmdPrintDs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintDs.Click
        Try
            If dg.DataSource Is Nothing Then
                mdlMsg.Thongbao("Bạn phải tổng hợp trước !", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Prints the bound view as shown, including its sort order and the total row.
            Dim dv As DataView = CType(dg.DataSource, DataView)
            Dim paper As System.Drawing.Printing.PaperKind
            Dim orien As C1.C1Report.OrientationEnum
            Dim Headertitle As String
            Dim HeaderKhoa As String
            paper = Drawing.Printing.PaperKind.A4
            orien = C1.C1Report.OrientationEnum.Landscape
            Headertitle = "TỔNG HỢP SINH VIÊN NỘP PHÍ NHẬP HỌC"
            HeaderKhoa = "NĂM HỌC " & mNam_hoc.ToUpper
            ' Passes the fee-type table to the report builder along with A4 paper, landscape
            ' orientation and the two header lines.
            mdlBaoCaoTongHop.TaoBaoCao_ThongKe_ThuPhiNhapHoc(Me.C1Report1, paper, orien, Headertitle, HeaderKhoa, "", "", Me.mdtLoaiThuChi)
            Me.C1Report1.DataSource.Recordset = dv
            Dim obj As New frmReportView
            ' The viewer is shown modally and disposed once it is closed.
            obj.ShowDialog(Me.C1Report1)
            obj.Dispose()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
