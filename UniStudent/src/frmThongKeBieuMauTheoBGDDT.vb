' Queries one of five statistics templates for a school year and a range of course numbers, shows
' the result in the grid fgKetQuaThongKe, and can export that grid to Excel. The selected index of
' cmbBieu_mau drives both actions, so each index must have a matching case in both Select Case
' blocks. cmdThongKe_Click reads the inputs and binds the table returned by the matching
' ThongKeBieuMauTheoQDBGDDT_BLL method. It then calls the matching FormatFlexGrid_ routine, which
' builds merged multi-row headers. cmdXuatExcel_Click exports whatever the grid holds at that
' moment. Its title comes from the combo's current selection, so run the query again after
' switching templates.
Imports GarviLin.Client
Imports GarviLin.Catalogue
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Business
Imports GarviLin.UniLibrary
Imports GarviLin.BLL
Imports GarviLin.Machine
Imports C1.Win.C1FlexGrid
''' <summary>
''' Declares no fields of its own. State lives in the form's controls (cmbNam_hoc, cmbBieu_mau,
''' txtTu_khoa, txtDen_khoa, fgKetQuaThongKe) and in module-level values such as gBgColor1,
''' gBgColor2, gDon_vi_su_dung and gobjUser, which are read but never set here.
''' </summary>
Public Class frmThongKeBieuMauTheoBGDDT
    ''' <summary>
    ''' Selecting index 0 makes the first template the default, so a click on either button right
    ''' after opening lands in Case 0. Setting SelectedIndex to 0 raises ArgumentOutOfRangeException
    ''' if cmbBieu_mau has no items.
    ''' </summary>
    Private Sub frmThongKeBieuMauTheoQDBGDDT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Add_Namhoc(Me.cmbNam_hoc)
        Me.cmbBieu_mau.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Repaints the whole form with a linear gradient from gBgColor1 to gBgColor2 at a 90 degree
    ''' angle, so the colour changes vertically. The rectangle uses the form's outer Width and
    ''' Height.
    ''' </summary>
    Private Sub frmThongKeBieuMauTheoQDBGDDT_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim b As Brush, rec As Rectangle
        rec = New Rectangle(0, 0, Me.Width, Me.Height)
        ' A new brush is created on every paint and released two lines later, so no GDI brush
        ' outlives a single Paint event.
        b = New Drawing2D.LinearGradientBrush(rec, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub
    ''' <summary>
    ''' Delete passes the whole form to HandleCombo_Delkey. Escape closes the form at once, with no
    ''' confirmation, even while a result is shown.
    ''' </summary>
    Private Sub frmThongKeBieuMauTheoQDBGDDT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
#Region "Action/Implement"
    ''' <summary>
    ''' Runs the selected statistic. It parses the two course bounds, calls the BLL method for the
    ''' chosen template with the year text and the bounds, binds the returned table's DefaultView,
    ''' and then formats the grid. The formatting step must come after binding, because it finds
    ''' columns by the names the returned table supplies and numbers rows from the bound row count.
    ''' </summary>
    Private Sub cmdThongKe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThongKe.Click
        Try
            Dim objThongKeBieuMauTheoQDBGDDT_BLL As New ThongKeBieuMauTheoQDBGDDT_BLL
            ' Both bounds default to 0 whenever the box is blank or not numeric. 0 is therefore
            ' what the BLL receives for an empty or bad entry, and each bound is checked on its
            ' own.
            Dim tu_khoa, den_khoa As Integer
            ' IsNumeric also accepts decimals and exponents, and assigning the text to an Integer
            ' rounds to even. For example, "12.5" becomes 12, "13.5" becomes 14 and "1e3" becomes
            ' 1000. A number outside the Integer range, such as "99999999999", throws
            ' OverflowException, which lands in the Catch below.
            If txtTu_khoa.Text.Trim <> "" AndAlso IsNumeric(txtTu_khoa.Text) Then
                tu_khoa = txtTu_khoa.Text
            Else
                tu_khoa = 0
            End If
            If txtDen_khoa.Text.Trim <> "" AndAlso IsNumeric(txtDen_khoa.Text) Then
                den_khoa = txtDen_khoa.Text
            Else
                den_khoa = 0
            End If
            ' Each index from 0 to 4 pairs one BLL query with the formatter written for that
            ' table's columns. Any other index, such as -1 with nothing selected, matches no case:
            ' nothing is queried and the grid keeps its previous contents.
            Select Case Me.cmbBieu_mau.SelectedIndex
                Case 0
                    ' CType to String passes the combo text unchanged, so the year goes to the BLL
                    ' exactly as displayed, including an empty string if nothing is chosen.
                    Me.fgKetQuaThongKe.DataSource = objThongKeBieuMauTheoQDBGDDT_BLL.ThongKe_BieuMauSo02DH_Load_List(CType(cmbNam_hoc.Text, String), tu_khoa, den_khoa).DefaultView
                    ' If the returned table lacks a column that the formatter addresses by name,
                    ' the indexer throws. The grid then stays bound but only partly formatted, and
                    ' the message is shown by the Catch.
                    FormatFlexGrid_BieuMauSo02DH()
                Case 1
                    Me.fgKetQuaThongKe.DataSource = objThongKeBieuMauTheoQDBGDDT_BLL.ThongKe_BieuMauSo02ADH_Load_List(CType(cmbNam_hoc.Text, String), tu_khoa, den_khoa).DefaultView
                    FormatFlexGrid_BieuMauSo02ADH()
                Case 2
                    Me.fgKetQuaThongKe.DataSource = objThongKeBieuMauTheoQDBGDDT_BLL.ThongKe_BieuMauSo02_1DH_Load_List(CType(cmbNam_hoc.Text, String), tu_khoa, den_khoa).DefaultView
                    FormatFlexGrid_BieuMauSo02_1DH()
                Case 3
                    Me.fgKetQuaThongKe.DataSource = objThongKeBieuMauTheoQDBGDDT_BLL.ThongKe_BieuMauSo411TNDH_Load_List(CType(cmbNam_hoc.Text, String), tu_khoa, den_khoa).DefaultView
                    FormatFlexGrid_BieuMauSo411TNDH()
                Case 4
                    Me.fgKetQuaThongKe.DataSource = objThongKeBieuMauTheoQDBGDDT_BLL.ThongKe_BieuMauSo412TNDHNganh_Load_List(CType(cmbNam_hoc.Text, String), tu_khoa, den_khoa).DefaultView
                    FormatFlexGrid_BieuMauSo412TNDHNganh()
            End Select
        Catch ex As Exception
            ' Every failure in parsing, querying or formatting ends here. The user sees only
            ' ex.Message in an Information box, and the method returns with no retry.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Exports the grid as it currently stands, including the header texts written by the
    ''' formatter, together with a list of title rows for the sheet. It does not run the query
    ''' itself, so the export reflects the last time Thống kê was pressed.
    ''' </summary>
    Private Sub cmdXuatExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXuatExcel.Click
        Try
            Dim exptoExcel As New ExportToExcel
            ' The report header settings are looked up by the logged-in user's unit ID and user
            ' ID, both taken from gobjUser.
            Dim obj_baocaotieude_bll As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            Dim list As New ArrayList
            ' Only the first header record is used. It fills A1:B1 with the ministry name and
            ' A2:B2 with the school name. When Count is 0, both rows are left without titles and
            ' export continues.
            If obj_baocaotieude_bll.Count > 0 Then
                list.Add(New Xls_title("A1", "B1", obj_baocaotieude_bll.BaoCaoTieuDe(0).Tieu_de_ten_bo, _
                                       New Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
                list.Add(New Xls_title("A2", "B2", obj_baocaotieude_bll.BaoCaoTieuDe(0).Tieu_de_Ten_truong, _
                                       New Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
            End If
            ' The row-3 title span follows the template's column count. It runs to G3 for index 0,
            ' M3 for indexes 1 and 2, and N3 for indexes 3 and 4. An index outside 0 to 4 adds no
            ' row-3 title.
            Select Case Me.cmbBieu_mau.SelectedIndex
                Case 0
                    list.Add(New Xls_title("A3", "G3", "Số sinh viên, học sinh đang học tất cả các hệ", _
                                           New Font("Times New Roman", 16, FontStyle.Bold), Color.Black))
                Case 1
                    list.Add(New Xls_title("A3", "M3", "Số sinh viên, học sinh đang học chia theo tuổi", _
                                           New Font("Times New Roman", 16, FontStyle.Bold), Color.Black))
                Case 2
                    list.Add(New Xls_title("A3", "M3", "Sinh viên đang học chia theo ngành đào tạo", _
                                           New Font("Times New Roman", 16, FontStyle.Bold), Color.Black))
                Case 3
                    list.Add(New Xls_title("A3", "N3", "Số sinh viên tốt nghiệp theo hệ đào tạo", _
                                           New Font("Times New Roman", 16, FontStyle.Bold), Color.Black))
                Case 4
                    list.Add(New Xls_title("A3", "N3", "Số sinh viên tốt nghiệp theo ngành đào tạo", _
                                           New Font("Times New Roman", 16, FontStyle.Bold), Color.Black))
            End Select
            ' Hands the grid and the title list to ExportToExcel. The other arguments are passed
            ' through unchanged, and what they control is decided inside
            ' ExportFromC1flexgridToExcel.
            exptoExcel.ExportFromC1flexgridToExcel(fgKetQuaThongKe, list, 5, 1, False, "Times New Roman", 12, "", "")
        Catch ex As Exception
            ' Any failure from the header lookup or the export is shown as a message, and no file
            ' result is reported.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Closes the form the same way Escape does.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
#End Region
#Region "FlexGrid_Decoration"
    ''' <summary>
    ''' Builds a three-row merged header for the "all programs" table: STT, Ten_he, Tong_so_sv, the
    ''' gender and ethnic-minority columns, then Ghi_chu. Repeating the same text in neighbouring
    ''' cells is what lets merging join them into one block. For example, row 0 reads "Trong đó"
    ''' over Nam, Nữ and both minority columns, and row 1 reads "Dân tộc ít người" over the last
    ''' two.
    ''' </summary>
    Private Sub FormatFlexGrid_BieuMauSo02DH()
        'Thiết lập số cố định
        fgKetQuaThongKe.Cols.Fixed = 1
        ' Three fixed rows hold the header levels. The data rows follow them, so the numbering
        ' loop below starts at Rows.Fixed.
        fgKetQuaThongKe.Rows.Fixed = 3
        fgKetQuaThongKe.Rows.DefaultSize = 20
        ' Horizontal merging is enabled only for header rows 0 and 1. Row 2 holds the lowest
        ' labels, such as "Tổng số" and "Nữ", which must stay separate cells.
        fgKetQuaThongKe.Rows.Item(0).AllowMerging = True
        fgKetQuaThongKe.Rows.Item(1).AllowMerging = True
        fgKetQuaThongKe.Cols(0).Width = 30
        'Format vùng cố định
        Format_fix_region(fgKetQuaThongKe)
        ' "STT" is written in all three fixed rows of column 0. Together with the column's
        ' AllowMerging, this makes the cells show as one tall header cell.
        fgKetQuaThongKe(0, 0) = "STT"
        fgKetQuaThongKe(1, 0) = "STT"
        fgKetQuaThongKe(2, 0) = "STT"
        fgKetQuaThongKe.Cols(0).Width = 40
        fgKetQuaThongKe.Cols(0).AllowMerging = True
        ' Writes a running number into fixed column 0 for each data row. For example, with
        ' Rows.Fixed = 3 and Rows.Count = 8, rows 3 to 7 get 1 to 5. With no data rows the loop
        ' does not run.
        For n As Integer = fgKetQuaThongKe.Rows.Fixed To fgKetQuaThongKe.Rows.Count - 1
            fgKetQuaThongKe.Item(n, 0) = n - fgKetQuaThongKe.Rows.Fixed + 1
        Next
        'Hệ đào tạo
        fgKetQuaThongKe(0, "Ten_he") = "Hệ đào tạo"
        ' Addressing a column by name requires the bound table to contain it. A missing name
        ' throws, which is caught in cmdThongKe_Click.
        fgKetQuaThongKe(1, "Ten_he") = "Hệ đào tạo"
        fgKetQuaThongKe(2, "Ten_he") = "Hệ đào tạo"
        fgKetQuaThongKe.Cols("Ten_he").Width = 250
        fgKetQuaThongKe.Cols("Ten_he").AllowMerging = True
        'Tổng số SV
        fgKetQuaThongKe(0, "Tong_so_sv") = "Tổng số SV, HS đang học"
        ' The total column repeats its label in all three rows, so it merges into one vertical
        ' header beside the grouped columns.
        fgKetQuaThongKe(1, "Tong_so_sv") = "Tổng số SV, HS đang học"
        fgKetQuaThongKe(2, "Tong_so_sv") = "Tổng số SV, HS đang học"
        fgKetQuaThongKe.Cols("Tong_so_sv").Width = 100
        fgKetQuaThongKe.Cols("Tong_so_sv").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv").AllowMerging = True
        'Nam
        If gDon_vi_su_dung = "BELVITIX" Then
            ' This block runs only when gDon_vi_su_dung is "BELVITIX". For any other value,
            ' Tong_so_sv_nam gets no header text, width or merging here and is left as binding
            ' produced it.
            fgKetQuaThongKe(0, "Tong_so_sv_nam") = "Trong đó"
            ' With Nam shown, its row-0 "Trong đó" sits next to Nữ's. They merge into one group
            ' title spanning the gender and minority columns.
            fgKetQuaThongKe(1, "Tong_so_sv_nam") = "Nam"
            fgKetQuaThongKe(2, "Tong_so_sv_nam") = "Nam"
            fgKetQuaThongKe.Cols("Tong_so_sv_nam").Width = 100
            fgKetQuaThongKe.Cols("Tong_so_sv_nam").TextAlign = TextAlignEnum.CenterCenter
            fgKetQuaThongKe.Cols("Tong_so_sv_nam").AllowMerging = True
        End If
        'Nữ
        fgKetQuaThongKe(0, "Tong_so_sv_nu") = "Trong đó"
        ' "Nữ" is written in both rows 1 and 2 so the two cells merge vertically under the shared
        ' "Trong đó".
        fgKetQuaThongKe(1, "Tong_so_sv_nu") = "Nữ"
        fgKetQuaThongKe(2, "Tong_so_sv_nu") = "Nữ"
        fgKetQuaThongKe.Cols("Tong_so_sv_nu").Width = 100
        fgKetQuaThongKe.Cols("Tong_so_sv_nu").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_nu").AllowMerging = True
        'Dân tộc ít người
        fgKetQuaThongKe(0, "Tong_so_sv_dan_toc") = "Trong đó"
        ' Row 1 "Dân tộc ít người" matches the next column's row 1, so both merge into one
        ' subgroup. Row 2 then tells them apart with "Tổng số" and "Nữ".
        fgKetQuaThongKe(1, "Tong_so_sv_dan_toc") = "Dân tộc ít người"
        fgKetQuaThongKe(2, "Tong_so_sv_dan_toc") = "Tổng số"
        fgKetQuaThongKe.Cols("Tong_so_sv_dan_toc").Width = 100
        fgKetQuaThongKe.Cols("Tong_so_sv_dan_toc").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_dan_toc").AllowMerging = True
        'Nữ dân tộc ít người
        fgKetQuaThongKe(0, "Tong_so_sv_dan_toc_nu") = "Trong đó"
        fgKetQuaThongKe(1, "Tong_so_sv_dan_toc_nu") = "Dân tộc ít người"
        fgKetQuaThongKe(2, "Tong_so_sv_dan_toc_nu") = "Nữ"
        fgKetQuaThongKe.Cols("Tong_so_sv_dan_toc_nu").Width = 100
        fgKetQuaThongKe.Cols("Tong_so_sv_dan_toc_nu").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_dan_toc_nu").AllowMerging = True
        'Ghi chu 
        fgKetQuaThongKe(0, "Ghi_chu") = "Ghi chú"
        ' The note column repeats its label in all three rows so it merges vertically at the right
        ' edge.
        fgKetQuaThongKe(1, "Ghi_chu") = "Ghi chú"
        fgKetQuaThongKe(2, "Ghi_chu") = "Ghi chú"
        fgKetQuaThongKe.Cols("Ghi_chu").Width = 200
        fgKetQuaThongKe.Cols("Ghi_chu").AllowMerging = True

    End Sub

    ''' <summary>
    ''' Builds a two-row header for the by-age table. Nine age columns sit under one "Trong đó"
    ''' group in row 0, and their own age labels appear in row 1. There is no gender block here, so
    ''' gDon_vi_su_dung plays no part.
    ''' </summary>
    Private Sub FormatFlexGrid_BieuMauSo02ADH()
        'Thiết lập số cố định
        fgKetQuaThongKe.Cols.Fixed = 1
        ' Two fixed rows, so numbering starts at row 2. For example, with Rows.Count = 6, rows 2
        ' to 5 get 1 to 4.
        fgKetQuaThongKe.Rows.Fixed = 2
        fgKetQuaThongKe.Rows.DefaultSize = 20
        fgKetQuaThongKe.Rows.Item(0).AllowMerging = True
        fgKetQuaThongKe.Rows.Item(1).AllowMerging = True
        fgKetQuaThongKe.Cols(0).Width = 30
        'Format vùng cố định
        Format_fix_region(fgKetQuaThongKe)
        ' "STT" fills both fixed rows so column 0 merges into a single header cell.
        fgKetQuaThongKe(0, 0) = "STT"
        fgKetQuaThongKe(1, 0) = "STT"
        fgKetQuaThongKe.Cols(0).Width = 40
        fgKetQuaThongKe.Cols(0).AllowMerging = True
        For n As Integer = fgKetQuaThongKe.Rows.Fixed To fgKetQuaThongKe.Rows.Count - 1
            fgKetQuaThongKe.Item(n, 0) = n - fgKetQuaThongKe.Rows.Fixed + 1
        Next
        'Hệ đào tạo
        fgKetQuaThongKe(0, "Ten_he") = "Hệ đào tạo"
        fgKetQuaThongKe(1, "Ten_he") = "Hệ đào tạo"
        fgKetQuaThongKe.Cols("Ten_he").Width = 250
        fgKetQuaThongKe.Cols("Ten_he").AllowMerging = True
        'Tổng số SV
        fgKetQuaThongKe(0, "Tong_so_sv") = "Tổng số SV, HS đang học"
        fgKetQuaThongKe(1, "Tong_so_sv") = "Tổng số SV, HS đang học"
        fgKetQuaThongKe.Cols("Tong_so_sv").Width = 100
        fgKetQuaThongKe.Cols("Tong_so_sv").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv").AllowMerging = True
        'Tuoi 17
        fgKetQuaThongKe(0, "Tong_so_sv_17") = "Trong đó"
        ' Each age column is only 50 wide, against 100 for the total, so all nine ages fit beside
        ' the total.
        fgKetQuaThongKe(1, "Tong_so_sv_17") = "17"
        fgKetQuaThongKe.Cols("Tong_so_sv_17").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_17").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_17").AllowMerging = True
        'Tuoi 18
        fgKetQuaThongKe(0, "Tong_so_sv_18") = "Trong đó"
        fgKetQuaThongKe(1, "Tong_so_sv_18") = "18"
        fgKetQuaThongKe.Cols("Tong_so_sv_18").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_18").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_18").AllowMerging = True
        'Tuoi 19
        fgKetQuaThongKe(0, "Tong_so_sv_19") = "Trong đó"
        fgKetQuaThongKe(1, "Tong_so_sv_19") = "19"
        fgKetQuaThongKe.Cols("Tong_so_sv_19").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_19").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_19").AllowMerging = True
        'Tuoi 20
        fgKetQuaThongKe(0, "Tong_so_sv_20") = "Trong đó"
        fgKetQuaThongKe(1, "Tong_so_sv_20") = "20"
        fgKetQuaThongKe.Cols("Tong_so_sv_20").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_20").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_20").AllowMerging = True
        'Tuoi 21
        fgKetQuaThongKe(0, "Tong_so_sv_21") = "Trong đó"
        fgKetQuaThongKe(1, "Tong_so_sv_21") = "21"
        fgKetQuaThongKe.Cols("Tong_so_sv_21").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_21").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_21").AllowMerging = True
        'Tuoi 22
        fgKetQuaThongKe(0, "Tong_so_sv_22") = "Trong đó"
        fgKetQuaThongKe(1, "Tong_so_sv_22") = "22"
        fgKetQuaThongKe.Cols("Tong_so_sv_22").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_22").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_22").AllowMerging = True
        'Tuoi 23
        fgKetQuaThongKe(0, "Tong_so_sv_23") = "Trong đó"
        fgKetQuaThongKe(1, "Tong_so_sv_23") = "23"
        fgKetQuaThongKe.Cols("Tong_so_sv_23").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_23").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_23").AllowMerging = True
        'Tuoi 24
        fgKetQuaThongKe(0, "Tong_so_sv_24") = "Trong đó"
        fgKetQuaThongKe(1, "Tong_so_sv_24") = "24"
        fgKetQuaThongKe.Cols("Tong_so_sv_24").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_24").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_24").AllowMerging = True
        'Tuoi 25+
        fgKetQuaThongKe(0, "Tong_so_sv_25") = "Trong đó"
        ' The last bucket is labelled "25+" and is read from column Tong_so_sv_25. The label and
        ' the column name differ on purpose to show an open upper range.
        fgKetQuaThongKe(1, "Tong_so_sv_25") = "25+"
        fgKetQuaThongKe.Cols("Tong_so_sv_25").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_25").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_25").AllowMerging = True
        'Ghi chu 
        fgKetQuaThongKe(0, "Ghi_chu") = "Ghi chú"
        ' The note column's label fills both rows and merges vertically.
        fgKetQuaThongKe(1, "Ghi_chu") = "Ghi chú"
        fgKetQuaThongKe.Cols("Ghi_chu").Width = 200
        fgKetQuaThongKe.Cols("Ghi_chu").AllowMerging = True
    End Sub
    ''' <summary>
    ''' Builds the three-row header for the by-field table. It matches the all-programs layout
    ''' except that the first text column is Ten_nganh and the gender and minority columns are 50
    ''' wide. It also adds six training-year columns, Tong_so_sv_nam1 to Tong_so_sv_nam6, before
    ''' Ghi_chu.
    ''' </summary>
    Private Sub FormatFlexGrid_BieuMauSo02_1DH()
        'Thiết lập số cố định
        fgKetQuaThongKe.Cols.Fixed = 1
        ' Three fixed rows, so the row numbering starts at 3, as in the all-programs layout.
        fgKetQuaThongKe.Rows.Fixed = 3
        fgKetQuaThongKe.Rows.DefaultSize = 20
        fgKetQuaThongKe.Rows.Item(0).AllowMerging = True
        fgKetQuaThongKe.Rows.Item(1).AllowMerging = True
        fgKetQuaThongKe.Cols(0).Width = 30
        'Format vùng cố định
        Format_fix_region(fgKetQuaThongKe)
        fgKetQuaThongKe(0, 0) = "STT"
        fgKetQuaThongKe(1, 0) = "STT"
        fgKetQuaThongKe(2, 0) = "STT"
        fgKetQuaThongKe.Cols(0).Width = 40
        fgKetQuaThongKe.Cols(0).AllowMerging = True
        For n As Integer = fgKetQuaThongKe.Rows.Fixed To fgKetQuaThongKe.Rows.Count - 1
            fgKetQuaThongKe.Item(n, 0) = n - fgKetQuaThongKe.Rows.Fixed + 1
        Next
        'Ngành đào tao
        fgKetQuaThongKe(0, "Ten_nganh") = "Ngành đào tạo"
        ' The field name repeats through all three header rows so it merges vertically.
        fgKetQuaThongKe(1, "Ten_nganh") = "Ngành đào tạo"
        fgKetQuaThongKe(2, "Ten_nganh") = "Ngành đào tạo"
        fgKetQuaThongKe.Cols("Ten_nganh").Width = 250
        fgKetQuaThongKe.Cols("Ten_nganh").AllowMerging = True
        'Tổng số SV
        fgKetQuaThongKe(0, "Tong_so_sv") = "Tổng số SV, HS đang học"
        fgKetQuaThongKe(1, "Tong_so_sv") = "Tổng số SV, HS đang học"
        fgKetQuaThongKe(2, "Tong_so_sv") = "Tổng số SV, HS đang học"
        fgKetQuaThongKe.Cols("Tong_so_sv").Width = 100
        fgKetQuaThongKe.Cols("Tong_so_sv").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv").AllowMerging = True
        'Nam
        If gDon_vi_su_dung = "BELVITIX" Then
            ' This block runs only when gDon_vi_su_dung is "BELVITIX". Otherwise, Tong_so_sv_nam
            ' is not given header text, width or merging here.
            fgKetQuaThongKe(0, "Tong_so_sv_nam") = "Trong đó"
            fgKetQuaThongKe(1, "Tong_so_sv_nam") = "Nam"
            fgKetQuaThongKe(2, "Tong_so_sv_nam") = "Nam"
            fgKetQuaThongKe.Cols("Tong_so_sv_nam").Width = 100
            fgKetQuaThongKe.Cols("Tong_so_sv_nam").TextAlign = TextAlignEnum.CenterCenter
            fgKetQuaThongKe.Cols("Tong_so_sv_nam").AllowMerging = True
        End If
        'Nữ
        fgKetQuaThongKe(0, "Tong_so_sv_nu") = "Trong đó"
        ' These columns are 50 wide here, against 100 in the all-programs layout, leaving room for
        ' the six year columns.
        fgKetQuaThongKe(1, "Tong_so_sv_nu") = "Nữ"
        fgKetQuaThongKe(2, "Tong_so_sv_nu") = "Nữ"
        fgKetQuaThongKe.Cols("Tong_so_sv_nu").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_nu").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_nu").AllowMerging = True
        'Dân tộc ít người
        fgKetQuaThongKe(0, "Tong_so_sv_dan_toc") = "Trong đó"
        fgKetQuaThongKe(1, "Tong_so_sv_dan_toc") = "Dân tộc ít người"
        fgKetQuaThongKe(2, "Tong_so_sv_dan_toc") = "Tổng số"
        fgKetQuaThongKe.Cols("Tong_so_sv_dan_toc").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_dan_toc").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_dan_toc").AllowMerging = True
        'Nữ dân tộc ít người
        fgKetQuaThongKe(0, "Tong_so_sv_dan_toc_nu") = "Trong đó"
        fgKetQuaThongKe(1, "Tong_so_sv_dan_toc_nu") = "Dân tộc ít người"
        fgKetQuaThongKe(2, "Tong_so_sv_dan_toc_nu") = "Nữ"
        fgKetQuaThongKe.Cols("Tong_so_sv_dan_toc_nu").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_dan_toc_nu").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_dan_toc_nu").AllowMerging = True
        ' Each year column shares its row-0 title and row-1 "Năm" with its neighbours, so those
        ' merge across all six. Only row 2 differs, so the header reads, for example, "Năm" above
        ' "thứ 1". Column Tong_so_sv_nam1 is a year count, not the Tong_so_sv_nam gender column
        ' above.
        fgKetQuaThongKe(0, "Tong_so_sv_nam1") = "Tổng số sinh viên chia theo năm đào tạo"
        fgKetQuaThongKe(1, "Tong_so_sv_nam1") = "Năm"
        fgKetQuaThongKe(2, "Tong_so_sv_nam1") = "thứ 1"
        fgKetQuaThongKe.Cols("Tong_so_sv_nam1").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_nam1").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_nam1").AllowMerging = True

        fgKetQuaThongKe(0, "Tong_so_sv_nam2") = "Tổng số sinh viên chia theo năm đào tạo"
        fgKetQuaThongKe(1, "Tong_so_sv_nam2") = "Năm"
        fgKetQuaThongKe(2, "Tong_so_sv_nam2") = "thứ 2"
        fgKetQuaThongKe.Cols("Tong_so_sv_nam2").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_nam2").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_nam2").AllowMerging = True

        fgKetQuaThongKe(0, "Tong_so_sv_nam3") = "Tổng số sinh viên chia theo năm đào tạo"
        fgKetQuaThongKe(1, "Tong_so_sv_nam3") = "Năm"
        fgKetQuaThongKe(2, "Tong_so_sv_nam3") = "thứ 3"
        fgKetQuaThongKe.Cols("Tong_so_sv_nam3").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_nam3").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_nam3").AllowMerging = True

        fgKetQuaThongKe(0, "Tong_so_sv_nam4") = "Tổng số sinh viên chia theo năm đào tạo"
        fgKetQuaThongKe(1, "Tong_so_sv_nam4") = "Năm"
        fgKetQuaThongKe(2, "Tong_so_sv_nam4") = "thứ 4"
        fgKetQuaThongKe.Cols("Tong_so_sv_nam4").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_nam4").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_nam4").AllowMerging = True

        fgKetQuaThongKe(0, "Tong_so_sv_nam5") = "Tổng số sinh viên chia theo năm đào tạo"
        fgKetQuaThongKe(1, "Tong_so_sv_nam5") = "Năm"
        fgKetQuaThongKe(2, "Tong_so_sv_nam5") = "thứ 5"
        fgKetQuaThongKe.Cols("Tong_so_sv_nam5").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_nam5").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_nam5").AllowMerging = True

        ' The sixth year column is formatted like the other five. If the BLL table lacks
        ' Tong_so_sv_nam6, this line throws and formatting stops.
        fgKetQuaThongKe(0, "Tong_so_sv_nam6") = "Tổng số sinh viên chia theo năm đào tạo"
        fgKetQuaThongKe(1, "Tong_so_sv_nam6") = "Năm"
        fgKetQuaThongKe(2, "Tong_so_sv_nam6") = "thứ 6"
        fgKetQuaThongKe.Cols("Tong_so_sv_nam6").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_nam6").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_nam6").AllowMerging = True

        'Ghi chu 
        fgKetQuaThongKe(0, "Ghi_chu") = "Ghi chú"
        fgKetQuaThongKe(1, "Ghi_chu") = "Ghi chú"
        fgKetQuaThongKe(2, "Ghi_chu") = "Ghi chú"
        fgKetQuaThongKe.Cols("Ghi_chu").Width = 200
        fgKetQuaThongKe.Cols("Ghi_chu").AllowMerging = True
    End Sub

    ''' <summary>
    ''' Builds a four-row header for graduates by program. After the candidate count comes a "Sinh
    ''' viên tốt nghiệp" group with two subgroups: the "Trong đó" breakdown by gender and minority,
    ''' and the "Phân loại tốt nghiệp" breakdown by grade (Xuất sắc, Giỏi, Khá, TB Khá, Trung bình).
    ''' </summary>
    Private Sub FormatFlexGrid_BieuMauSo411TNDH()
        'Thiết lập số cố định
        fgKetQuaThongKe.Cols.Fixed = 1
        ' Four fixed rows hold four header levels, so data and numbering start at row 4.
        fgKetQuaThongKe.Rows.Fixed = 4
        fgKetQuaThongKe.Rows.DefaultSize = 20
        fgKetQuaThongKe.Rows.Item(0).AllowMerging = True
        fgKetQuaThongKe.Rows.Item(1).AllowMerging = True
        ' Row 2 also merges horizontally because it still carries a shared label. "Dân tộc ít
        ' người" appears there for both minority columns, with "Tổng số" and "Nữ" below in row 3.
        fgKetQuaThongKe.Rows.Item(2).AllowMerging = True
        fgKetQuaThongKe.Cols(0).Width = 30
        'Format vùng cố định
        Format_fix_region(fgKetQuaThongKe)
        fgKetQuaThongKe(0, 0) = "STT"
        fgKetQuaThongKe(1, 0) = "STT"
        fgKetQuaThongKe(2, 0) = "STT"
        fgKetQuaThongKe(3, 0) = "STT"
        fgKetQuaThongKe.Cols(0).Width = 40
        fgKetQuaThongKe.Cols(0).AllowMerging = True
        For n As Integer = fgKetQuaThongKe.Rows.Fixed To fgKetQuaThongKe.Rows.Count - 1
            ' For example, with Rows.Fixed = 4 and Rows.Count = 7, rows 4 to 6 get 1 to 3.
            fgKetQuaThongKe.Item(n, 0) = n - fgKetQuaThongKe.Rows.Fixed + 1
        Next
        'Hệ đào tạo
        fgKetQuaThongKe(0, "Ten_he") = "Hệ đào tạo"
        fgKetQuaThongKe(1, "Ten_he") = "Hệ đào tạo"
        fgKetQuaThongKe(2, "Ten_he") = "Hệ đào tạo"
        fgKetQuaThongKe(3, "Ten_he") = "Hệ đào tạo"
        fgKetQuaThongKe.Cols("Ten_he").Width = 250
        fgKetQuaThongKe.Cols("Ten_he").AllowMerging = True
        'Tổng số SV
        fgKetQuaThongKe(0, "Tong_so_sv") = "Số Sinh viên dự thi (kể cả số bảo vệ LV)"
        ' The candidate count repeats its label in all four rows, so it forms one tall header
        ' outside the graduate group.
        fgKetQuaThongKe(1, "Tong_so_sv") = "Số Sinh viên dự thi (kể cả số bảo vệ LV)"
        fgKetQuaThongKe(2, "Tong_so_sv") = "Số Sinh viên dự thi (kể cả số bảo vệ LV)"
        fgKetQuaThongKe(3, "Tong_so_sv") = "Số Sinh viên dự thi (kể cả số bảo vệ LV)"
        fgKetQuaThongKe.Cols("Tong_so_sv").Width = 100
        fgKetQuaThongKe.Cols("Tong_so_sv").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv").AllowMerging = True
        'SV tốt nghiệp - Tổng số 
        fgKetQuaThongKe(0, "Tong_so_sv_tn") = "Sinh viên tốt nghiệp"
        ' The graduate total carries the group title in row 0 and "Tổng số" in rows 1 to 3. This
        ' merges into one tall cell under the group, next to the "Trong đó" subgroup.
        fgKetQuaThongKe(1, "Tong_so_sv_tn") = "Tổng số"
        fgKetQuaThongKe(2, "Tong_so_sv_tn") = "Tổng số"
        fgKetQuaThongKe(3, "Tong_so_sv_tn") = "Tổng số"
        fgKetQuaThongKe.Cols("Tong_so_sv_tn").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_tn").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_tn").AllowMerging = True
        'Nam
        If gDon_vi_su_dung = "BELVITIX" Then
            ' This block runs only when gDon_vi_su_dung is "BELVITIX"; otherwise Tong_so_sv_nam is
            ' not touched here.
            fgKetQuaThongKe(0, "Tong_so_sv_nam") = "Sinh viên tốt nghiệp"
            ' When shown, Nam sits at the start of the "Trong đó" subgroup, and its row-1 label
            ' merges with Nữ and the minority columns.
            fgKetQuaThongKe(1, "Tong_so_sv_nam") = "Trong đó"
            fgKetQuaThongKe(2, "Tong_so_sv_nam") = "Nam"
            fgKetQuaThongKe(3, "Tong_so_sv_nam") = "Nam"
            fgKetQuaThongKe.Cols("Tong_so_sv_nam").Width = 50
            fgKetQuaThongKe.Cols("Tong_so_sv_nam").TextAlign = TextAlignEnum.CenterCenter
            fgKetQuaThongKe.Cols("Tong_so_sv_nam").AllowMerging = True
        End If
        'SV tốt nghiệp - Nữ
        fgKetQuaThongKe(0, "Tong_so_sv_nu") = "Sinh viên tốt nghiệp"
        ' Rows 2 and 3 both read "Nữ" so the label merges vertically within the subgroup.
        fgKetQuaThongKe(1, "Tong_so_sv_nu") = "Trong đó"
        fgKetQuaThongKe(2, "Tong_so_sv_nu") = "Nữ"
        fgKetQuaThongKe(3, "Tong_so_sv_nu") = "Nữ"
        fgKetQuaThongKe.Cols("Tong_so_sv_nu").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_nu").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_nu").AllowMerging = True
        'Sinh vien tốt nghiệp - Dân tộc ít người
        fgKetQuaThongKe(0, "Tong_so_sv_dan_toc") = "Sinh viên tốt nghiệp"
        fgKetQuaThongKe(1, "Tong_so_sv_dan_toc") = "Trong đó"
        fgKetQuaThongKe(2, "Tong_so_sv_dan_toc") = "Dân tộc ít người"
        fgKetQuaThongKe(3, "Tong_so_sv_dan_toc") = "Tổng số"
        fgKetQuaThongKe.Cols("Tong_so_sv_dan_toc").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_dan_toc").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_dan_toc").AllowMerging = True
        'SV tốt nghiệp - Nữ dân tộc ít người
        fgKetQuaThongKe(0, "Tong_so_sv_dan_toc_nu") = "Sinh viên tốt nghiệp"
        fgKetQuaThongKe(1, "Tong_so_sv_dan_toc_nu") = "Trong đó"
        fgKetQuaThongKe(2, "Tong_so_sv_dan_toc_nu") = "Dân tộc ít người"
        fgKetQuaThongKe(3, "Tong_so_sv_dan_toc_nu") = "Nữ"
        fgKetQuaThongKe.Cols("Tong_so_sv_dan_toc_nu").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_dan_toc_nu").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_dan_toc_nu").AllowMerging = True
        'SV tốt nghiệp - Phan1 loai xuat sac 
        fgKetQuaThongKe(0, "Tong_so_sv_XS") = "Sinh viên tốt nghiệp"
        ' The five grade columns share "Phân loại tốt nghiệp" in row 1. Each grade name is
        ' repeated in rows 2 and 3 so it merges vertically, while row 0 joins them to the whole
        ' graduate group.
        fgKetQuaThongKe(1, "Tong_so_sv_XS") = "Phân loại tốt nghiệp"
        fgKetQuaThongKe(2, "Tong_so_sv_XS") = "Xuất sắc"
        fgKetQuaThongKe(3, "Tong_so_sv_XS") = "Xuất sắc"
        fgKetQuaThongKe.Cols("Tong_so_sv_XS").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_XS").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_XS").AllowMerging = True
        'SV tốt nghiệp - Loai Gioi
        fgKetQuaThongKe(0, "Tong_so_sv_Gioi") = "Sinh viên tốt nghiệp"
        fgKetQuaThongKe(1, "Tong_so_sv_Gioi") = "Phân loại tốt nghiệp"
        fgKetQuaThongKe(2, "Tong_so_sv_Gioi") = "Giỏi"
        fgKetQuaThongKe(3, "Tong_so_sv_Gioi") = "Giỏi"
        fgKetQuaThongKe.Cols("Tong_so_sv_Gioi").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_Gioi").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_Gioi").AllowMerging = True
        'SV tốt nghiệp - Loai Kha
        fgKetQuaThongKe(0, "Tong_so_sv_Kha") = "Sinh viên tốt nghiệp"
        fgKetQuaThongKe(1, "Tong_so_sv_Kha") = "Phân loại tốt nghiệp"
        fgKetQuaThongKe(2, "Tong_so_sv_Kha") = "Khá"
        fgKetQuaThongKe(3, "Tong_so_sv_Kha") = "Khá"
        fgKetQuaThongKe.Cols("Tong_so_sv_Kha").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_Kha").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_Kha").AllowMerging = True
        'SV tốt nghiệp - Loai TB-Kha
        fgKetQuaThongKe(0, "Tong_so_sv_TB_kha") = "Sinh viên tốt nghiệp"
        fgKetQuaThongKe(1, "Tong_so_sv_TB_kha") = "Phân loại tốt nghiệp"
        fgKetQuaThongKe(2, "Tong_so_sv_TB_kha") = "TB Khá"
        fgKetQuaThongKe(3, "Tong_so_sv_TB_kha") = "TB Khá"
        fgKetQuaThongKe.Cols("Tong_so_sv_TB_kha").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_TB_kha").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_TB_kha").AllowMerging = True
        'SV tốt nghiệp - Loai Trung binh
        fgKetQuaThongKe(0, "Tong_so_sv_TB") = "Sinh viên tốt nghiệp"
        fgKetQuaThongKe(1, "Tong_so_sv_TB") = "Phân loại tốt nghiệp"
        fgKetQuaThongKe(2, "Tong_so_sv_TB") = "Trung bình"
        fgKetQuaThongKe(3, "Tong_so_sv_TB") = "Trung bình"
        fgKetQuaThongKe.Cols("Tong_so_sv_TB").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_TB").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_TB").AllowMerging = True

        'Ghi chu 
        fgKetQuaThongKe(0, "Ghi_chu") = "Ghi chú"
        ' The note column label fills all four rows and merges into one cell.
        fgKetQuaThongKe(1, "Ghi_chu") = "Ghi chú"
        fgKetQuaThongKe(2, "Ghi_chu") = "Ghi chú"
        fgKetQuaThongKe(3, "Ghi_chu") = "Ghi chú"
        fgKetQuaThongKe.Cols("Ghi_chu").Width = 200
        fgKetQuaThongKe.Cols("Ghi_chu").AllowMerging = True
    End Sub
    ''' <summary>
    ''' Builds the same four-row graduate header as the by-program version, but the first text
    ''' column is Ten_nganh. The columns after the field name must match that layout, since every
    ''' one is addressed by name.
    ''' </summary>
    Private Sub FormatFlexGrid_BieuMauSo412TNDHNganh()
        'Thiết lập số cố định
        fgKetQuaThongKe.Cols.Fixed = 1
        ' Four fixed rows, with horizontal merging on rows 0 to 2, as in the by-program graduate
        ' table.
        fgKetQuaThongKe.Rows.Fixed = 4
        fgKetQuaThongKe.Rows.DefaultSize = 20
        fgKetQuaThongKe.Rows.Item(0).AllowMerging = True
        fgKetQuaThongKe.Rows.Item(1).AllowMerging = True
        fgKetQuaThongKe.Rows.Item(2).AllowMerging = True
        fgKetQuaThongKe.Cols(0).Width = 30
        'Format vùng cố định
        Format_fix_region(fgKetQuaThongKe)
        fgKetQuaThongKe(0, 0) = "STT"
        fgKetQuaThongKe(1, 0) = "STT"
        fgKetQuaThongKe(2, 0) = "STT"
        fgKetQuaThongKe(3, 0) = "STT"
        fgKetQuaThongKe.Cols(0).Width = 40
        fgKetQuaThongKe.Cols(0).AllowMerging = True
        For n As Integer = fgKetQuaThongKe.Rows.Fixed To fgKetQuaThongKe.Rows.Count - 1
            ' The running number in column 0 counts only data rows, starting at 1 below the four
            ' header rows.
            fgKetQuaThongKe.Item(n, 0) = n - fgKetQuaThongKe.Rows.Fixed + 1
        Next
        'Nganh dao tao
        fgKetQuaThongKe(0, "Ten_nganh") = "Ngành đào tạo"
        ' The field name fills all four header rows and merges vertically.
        fgKetQuaThongKe(1, "Ten_nganh") = "Ngành đào tạo"
        fgKetQuaThongKe(2, "Ten_nganh") = "Ngành đào tạo"
        fgKetQuaThongKe(3, "Ten_nganh") = "Ngành đào tạo"
        fgKetQuaThongKe.Cols("Ten_nganh").Width = 250
        fgKetQuaThongKe.Cols("Ten_nganh").AllowMerging = True
        'Tổng số SV
        fgKetQuaThongKe(0, "Tong_so_sv") = "Số Sinh viên dự thi (kể cả số bảo vệ LV)"
        fgKetQuaThongKe(1, "Tong_so_sv") = "Số Sinh viên dự thi (kể cả số bảo vệ LV)"
        fgKetQuaThongKe(2, "Tong_so_sv") = "Số Sinh viên dự thi (kể cả số bảo vệ LV)"
        fgKetQuaThongKe(3, "Tong_so_sv") = "Số Sinh viên dự thi (kể cả số bảo vệ LV)"
        fgKetQuaThongKe.Cols("Tong_so_sv").Width = 100
        fgKetQuaThongKe.Cols("Tong_so_sv").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv").AllowMerging = True
        'SV tốt nghiệp - Tổng số 
        fgKetQuaThongKe(0, "Tong_so_sv_tn") = "Sinh viên tốt nghiệp"
        ' Rows 1 to 3 read "Tổng số" under the shared "Sinh viên tốt nghiệp" title, giving one
        ' tall cell for the graduate total.
        fgKetQuaThongKe(1, "Tong_so_sv_tn") = "Tổng số"
        fgKetQuaThongKe(2, "Tong_so_sv_tn") = "Tổng số"
        fgKetQuaThongKe(3, "Tong_so_sv_tn") = "Tổng số"
        fgKetQuaThongKe.Cols("Tong_so_sv_tn").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_tn").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_tn").AllowMerging = True
        'Nam
        If gDon_vi_su_dung = "BELVITIX" Then
            ' This block runs only when gDon_vi_su_dung is "BELVITIX"; otherwise Tong_so_sv_nam is
            ' not touched here.
            fgKetQuaThongKe(0, "Tong_so_sv_nam") = "Sinh viên tốt nghiệp"
            fgKetQuaThongKe(1, "Tong_so_sv_nam") = "Trong đó"
            fgKetQuaThongKe(2, "Tong_so_sv_nam") = "Nam"
            fgKetQuaThongKe(3, "Tong_so_sv_nam") = "Nam"
            fgKetQuaThongKe.Cols("Tong_so_sv_nam").Width = 50
            fgKetQuaThongKe.Cols("Tong_so_sv_nam").TextAlign = TextAlignEnum.CenterCenter
            fgKetQuaThongKe.Cols("Tong_so_sv_nam").AllowMerging = True
        End If
        'SV tốt nghiệp - Nữ
        fgKetQuaThongKe(0, "Tong_so_sv_nu") = "Sinh viên tốt nghiệp"
        ' Nữ repeats its label in rows 2 and 3 so it merges vertically under "Trong đó".
        fgKetQuaThongKe(1, "Tong_so_sv_nu") = "Trong đó"
        fgKetQuaThongKe(2, "Tong_so_sv_nu") = "Nữ"
        fgKetQuaThongKe(3, "Tong_so_sv_nu") = "Nữ"
        fgKetQuaThongKe.Cols("Tong_so_sv_nu").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_nu").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_nu").AllowMerging = True
        'Sinh vien tốt nghiệp - Dân tộc ít người
        fgKetQuaThongKe(0, "Tong_so_sv_dan_toc") = "Sinh viên tốt nghiệp"
        fgKetQuaThongKe(1, "Tong_so_sv_dan_toc") = "Trong đó"
        fgKetQuaThongKe(2, "Tong_so_sv_dan_toc") = "Dân tộc ít người"
        fgKetQuaThongKe(3, "Tong_so_sv_dan_toc") = "Tổng số"
        fgKetQuaThongKe.Cols("Tong_so_sv_dan_toc").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_dan_toc").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_dan_toc").AllowMerging = True
        'SV tốt nghiệp - Nữ dân tộc ít người
        fgKetQuaThongKe(0, "Tong_so_sv_dan_toc_nu") = "Sinh viên tốt nghiệp"
        fgKetQuaThongKe(1, "Tong_so_sv_dan_toc_nu") = "Trong đó"
        fgKetQuaThongKe(2, "Tong_so_sv_dan_toc_nu") = "Dân tộc ít người"
        fgKetQuaThongKe(3, "Tong_so_sv_dan_toc_nu") = "Nữ"
        fgKetQuaThongKe.Cols("Tong_so_sv_dan_toc_nu").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_dan_toc_nu").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_dan_toc_nu").AllowMerging = True
        'SV tốt nghiệp - Phan1 loai xuat sac 
        fgKetQuaThongKe(0, "Tong_so_sv_XS") = "Sinh viên tốt nghiệp"
        ' Grade columns share "Phân loại tốt nghiệp" in row 1. Each name is repeated in rows 2 and
        ' 3 to merge vertically.
        fgKetQuaThongKe(1, "Tong_so_sv_XS") = "Phân loại tốt nghiệp"
        fgKetQuaThongKe(2, "Tong_so_sv_XS") = "Xuất sắc"
        fgKetQuaThongKe(3, "Tong_so_sv_XS") = "Xuất sắc"
        fgKetQuaThongKe.Cols("Tong_so_sv_XS").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_XS").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_XS").AllowMerging = True
        'SV tốt nghiệp - Loai Gioi
        fgKetQuaThongKe(0, "Tong_so_sv_Gioi") = "Sinh viên tốt nghiệp"
        fgKetQuaThongKe(1, "Tong_so_sv_Gioi") = "Phân loại tốt nghiệp"
        fgKetQuaThongKe(2, "Tong_so_sv_Gioi") = "Giỏi"
        fgKetQuaThongKe(3, "Tong_so_sv_Gioi") = "Giỏi"
        fgKetQuaThongKe.Cols("Tong_so_sv_Gioi").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_Gioi").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_Gioi").AllowMerging = True
        'SV tốt nghiệp - Loai Kha
        fgKetQuaThongKe(0, "Tong_so_sv_Kha") = "Sinh viên tốt nghiệp"
        fgKetQuaThongKe(1, "Tong_so_sv_Kha") = "Phân loại tốt nghiệp"
        fgKetQuaThongKe(2, "Tong_so_sv_Kha") = "Khá"
        fgKetQuaThongKe(3, "Tong_so_sv_Kha") = "Khá"
        fgKetQuaThongKe.Cols("Tong_so_sv_Kha").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_Kha").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_Kha").AllowMerging = True
        'SV tốt nghiệp - Loai TB-Kha
        fgKetQuaThongKe(0, "Tong_so_sv_TB_kha") = "Sinh viên tốt nghiệp"
        fgKetQuaThongKe(1, "Tong_so_sv_TB_kha") = "Phân loại tốt nghiệp"
        fgKetQuaThongKe(2, "Tong_so_sv_TB_kha") = "TB Khá"
        fgKetQuaThongKe(3, "Tong_so_sv_TB_kha") = "TB Khá"
        fgKetQuaThongKe.Cols("Tong_so_sv_TB_kha").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_TB_kha").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_TB_kha").AllowMerging = True
        'SV tốt nghiệp - Loai Trung binh
        fgKetQuaThongKe(0, "Tong_so_sv_TB") = "Sinh viên tốt nghiệp"
        fgKetQuaThongKe(1, "Tong_so_sv_TB") = "Phân loại tốt nghiệp"
        fgKetQuaThongKe(2, "Tong_so_sv_TB") = "Trung bình"
        fgKetQuaThongKe(3, "Tong_so_sv_TB") = "Trung bình"
        fgKetQuaThongKe.Cols("Tong_so_sv_TB").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv_TB").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv_TB").AllowMerging = True

        'Ghi chu 
        fgKetQuaThongKe(0, "Ghi_chu") = "Ghi chú"
        ' The note column label fills all four rows so it forms one header cell.
        fgKetQuaThongKe(1, "Ghi_chu") = "Ghi chú"
        fgKetQuaThongKe(2, "Ghi_chu") = "Ghi chú"
        fgKetQuaThongKe(3, "Ghi_chu") = "Ghi chú"
        fgKetQuaThongKe.Cols("Ghi_chu").Width = 200
        fgKetQuaThongKe.Cols("Ghi_chu").AllowMerging = True
    End Sub
    ''' <summary>
    ''' Applies the shared look used by every template: fixed cells bold size 10 and normal cells
    ''' regular size 11, both Times New Roman and centred, with sandy-brown borders. Each formatter
    ''' calls it after its own DefaultSize, so the 25 here is the row height that takes effect. New
    ''' Font objects are created on every call.
    ''' </summary>
    Private Sub Format_fix_region(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        fg.Rows.DefaultSize = 25
        ' "Control" is a known system colour name, so fixed cells take the current system control
        ' background.
        fg.Styles.Fixed.BackColor = Color.FromName("Control")
        fg.Styles.Fixed.Border.Color = Color.SandyBrown
        fg.Styles.Fixed.Font = New Font("Times New Roman", 10, FontStyle.Bold)
        fg.Styles.Fixed.TextAlign = TextAlignEnum.CenterCenter
        'Format vùng không cố định
        fg.Styles.Normal.BackColor = Color.White
        fg.Styles.Normal.Border.Style = BorderStyleEnum.Flat
        fg.Styles.Normal.Border.Color = Color.SandyBrown
        fg.Styles.Normal.Font = New Font("Times New Roman", 11, FontStyle.Regular)
        ' Centring is set for all normal cells. Formatters still set TextAlign per numeric column,
        ' but columns they skip, such as Ten_he, Ten_nganh and Ghi_chu, inherit this centring.
        fg.Styles.Normal.TextAlign = TextAlignEnum.CenterCenter
    End Sub
    ''' <summary>
    ''' Adds a style named "ThiLai_Style" to the given grid's style collection: light grey
    ''' background, grey border, red Times New Roman text, centred. Cells show it only once the
    ''' style is assigned to them. Being Shared, it needs no instance of this form and only touches
    ''' the grid passed in.
    ''' </summary>
    Public Shared Sub Flexgrid_setup(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim font1 As Font = New Font("Times New Roman", 11, FontStyle.Regular, GraphicsUnit.Point)
        Dim cs As CellStyle = fg.Styles.Add("ThiLai_Style")
        cs.BackColor = Color.LightGray
        cs.Border.Color = Color.Gray
        cs.ForeColor = Color.Red
        cs.Font = font1
        cs.TextAlign = TextAlignEnum.CenterCenter
    End Sub
#End Region
End Class
