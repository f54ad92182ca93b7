' Displays a summary table prepared by the caller in a grid, with one count column and one
' percentage column per category, and offers Excel export and a printed report. The caller sets
' the public fields, then calls the ShowDialog overload with the table and a term label. Load
' binds the table and picks one of two header layouts depending on Toan_truong. Both layouts and
' the print routine ask a new DiemRenLuyen_BLL for the category list through Xep_loai. They expect
' the bound table to contain columns named "SL" or "PT" followed by each category's ID_xep_loai.
Imports C1.C1Report
Imports C1.Win.C1FlexGrid
Imports UniStudent.mdlMsg

Public Class frmPhanLoaiRenLuyen
    ''' <summary>
    ''' Table handed in by the ShowDialog overload; Load binds it to the grid.
    ''' </summary>
    Dim mdt As DataTable
    ''' <summary>
    ''' Term label; the print routine uppercases it and passes it to the report as a heading.
    ''' </summary>
    Dim mHocKy_NamHoc As String = ""
    Public mHocKy As Integer = 0
    Public mNamHoc As String = ""
    Public mID_lops As String = ""
    Dim cls As GarviLin.BLL.Business.DiemRenLuyen_BLL
    Public Tieu_de As String = " "
    ''' <summary>
    ''' Chooses between the class-level and whole-school layouts and report names. Load reads it, so
    ''' it must be set before ShowDialog is called.
    ''' </summary>
    Public Toan_truong As Boolean = False

    ''' <summary>
    ''' Stores the inputs before calling the base ShowDialog so that Load can see them; the modal
    ''' call returns only when the form closes.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal dt As DataTable, ByVal HocKy_NamHoc As String)
        mdt = dt
        mHocKy_NamHoc = HocKy_NamHoc
        Me.ShowDialog()
    End Sub
    Private Sub frmPhanLoaiHocTap_Lop_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any failure while formatting, such as a missing SL/PT column, is shown in a message box
        ' and the form still opens.
        Try
            cls = New GarviLin.BLL.Business.DiemRenLuyen_BLL(mID_lops, mHocKy, mNamHoc, False)
            ' Binding must come first, because the formatting methods address columns by index and
            ' by name, and those columns exist only after binding.
            fgTongHop.DataSource = mdt
            If Toan_truong = True Then
                FormatFlexgrid_ToanTruong(fgTongHop)
            Else
                FormatFlexgrid(fgTongHop)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the form with a vertical gradient (90 degrees) from gBgColor1 at the top to gBgColor2
    ''' at the bottom.
    ''' </summary>
    Private Sub frmPhanLoaiHocTap_Lop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        Using brush As Brush = New Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    ''' <summary>
    ''' Styling shared by both layouts: bold centred header cells and regular centred data cells
    ''' with sand-coloured borders.
    ''' </summary>
    Private Sub Format_fix_region(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        fg.Rows.DefaultSize = 25
        fg.Styles.Fixed.BackColor = Color.FromName("Control")
        fg.Styles.Fixed.Border.Color = Color.SandyBrown
        fg.Styles.Fixed.Font = New Font("Times New Roman", 10, FontStyle.Bold)
        fg.Styles.Fixed.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        fg.Styles.Normal.BackColor = Color.White
        fg.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Flat
        fg.Styles.Normal.Border.Color = Color.SandyBrown
        fg.Styles.Normal.Font = New Font("Times New Roman", 11, FontStyle.Regular)
        fg.Styles.Normal.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
    End Sub

    Private Sub FormatFlexgrid(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Format_fix_region(fg)
        ' Two header rows: row 0 holds the category name and row 1 holds "SL" or "%".
        fg.Rows.Fixed = 2
        fg.Rows.DefaultSize = 25

        fg.Rows(0).AllowMerging = True
        fg.Cols(0).AllowMerging = True
        fg.Cols(2).AllowMerging = True
        fg.Cols(3).AllowMerging = True
        ' FixedOnly limits merging to header cells. Equal captions in row 0 merge across a
        ' category's SL and % pair, and STT, Tên lớp and the total, written in both rows, merge
        ' vertically.
        fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly

        fg.Cols(0).Width = 50
        ' Zero width hides the bound columns at indexes 1 and 3 to 6 while keeping them in the
        ' data.
        fg.Cols(1).Width = 0
        fg.Cols(2).Width = 120
        fg.Cols(3).Width = 0
        fg.Cols(4).Width = 0
        fg.Cols(5).Width = 0
        fg.Cols(6).Width = 0
        fg.Cols(7).Width = 80
        fg(0, 0) = "STT"
        fg(1, 0) = "STT"
        fg(0, 2) = "Tên lớp"
        fg(1, 2) = "Tên lớp"
        fg(0, 7) = "Tổng số"
        fg(1, 7) = "Tổng số"
        fg.Cols(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Cols(7).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        Dim cls As GarviLin.BLL.Business.DiemRenLuyen_BLL = New GarviLin.BLL.Business.DiemRenLuyen_BLL
        ' For a category with ID_xep_loai 3 named X, columns SL3 and PT3 become 50 wide and
        ' centred, row 0 reads X above both, and row 1 reads "SL" and "%". If a column name is
        ' absent, the lookup throws and Load reports it.
        Dim dtXeploai As DataTable = cls.Xep_loai()
        For i As Integer = 0 To dtXeploai.Rows.Count - 1
            fg.Cols("SL" + dtXeploai.Rows(i)("ID_xep_loai").ToString()).Width = 50
            fg.Cols("PT" + dtXeploai.Rows(i)("ID_xep_loai").ToString()).Width = 50

            fg.Cols("SL" + dtXeploai.Rows(i)("ID_xep_loai").ToString()).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols("PT" + dtXeploai.Rows(i)("ID_xep_loai").ToString()).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

            fg(0, "SL" + dtXeploai.Rows(i)("ID_xep_loai").ToString()) = dtXeploai.Rows(i)("Xep_loai").ToString()
            fg(1, "SL" + dtXeploai.Rows(i)("ID_xep_loai").ToString()) = "SL"
            fg(0, "PT" + dtXeploai.Rows(i)("ID_xep_loai").ToString()) = dtXeploai.Rows(i)("Xep_loai").ToString()
            fg(1, "PT" + dtXeploai.Rows(i)("ID_xep_loai").ToString()) = "%"
        Next
        ' Numbers the data rows, which begin after the two header rows, so grid row 2 shows 1, row
        ' 3 shows 2, and so on.
        For i As Integer = 2 To fg.Rows.Count - 1
            fg(i, 0) = i - 1
        Next
    End Sub

    ''' <summary>
    ''' Same as FormatFlexgrid, except that the total sits at column 8 and columns 1, 3 to 7 and 9
    ''' to 21 are hidden.
    ''' </summary>
    Private Sub FormatFlexgrid_ToanTruong(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Format_fix_region(fg)
        fg.Rows.Fixed = 2
        fg.Rows.DefaultSize = 25

        fg.Rows(0).AllowMerging = True
        fg.Cols(0).AllowMerging = True
        fg.Cols(2).AllowMerging = True
        fg.Cols(3).AllowMerging = True
        fg.Cols(8).AllowMerging = True
        fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly

        fg.Cols(0).Width = 50
        fg.Cols(1).Width = 0
        fg.Cols(2).Width = 120
        fg.Cols(3).Width = 0
        fg.Cols(4).Width = 0
        fg.Cols(5).Width = 0
        fg.Cols(6).Width = 0
        fg.Cols(7).Width = 0
        fg.Cols(8).Width = 80
        fg.Cols(9).Width = 0
        fg.Cols(10).Width = 0
        fg.Cols(11).Width = 0
        fg.Cols(12).Width = 0
        fg.Cols(13).Width = 0
        fg.Cols(14).Width = 0
        fg.Cols(15).Width = 0
        fg.Cols(16).Width = 0
        fg.Cols(17).Width = 0
        fg.Cols(18).Width = 0
        fg.Cols(19).Width = 0
        fg.Cols(20).Width = 0
        fg.Cols(21).Width = 0
        fg(0, 0) = "STT"
        fg(1, 0) = "STT"
        fg(0, 2) = "Tên lớp"
        fg(1, 2) = "Tên lớp"
        fg(0, 8) = "Tổng số"
        fg(1, 8) = "Tổng số"
        fg.Cols(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Cols(7).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        Dim cls As GarviLin.BLL.Business.DiemRenLuyen_BLL = New GarviLin.BLL.Business.DiemRenLuyen_BLL
        Dim dtXeploai As DataTable = cls.Xep_loai()
        ' This loop runs after the zero widths, so any SL/PT column among indexes 9 to 21 is shown
        ' again at width 50.
        For i As Integer = 0 To dtXeploai.Rows.Count - 1
            fg.Cols("SL" + dtXeploai.Rows(i)("ID_xep_loai").ToString()).Width = 50
            fg.Cols("PT" + dtXeploai.Rows(i)("ID_xep_loai").ToString()).Width = 50

            fg.Cols("SL" + dtXeploai.Rows(i)("ID_xep_loai").ToString()).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols("PT" + dtXeploai.Rows(i)("ID_xep_loai").ToString()).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

            fg(0, "SL" + dtXeploai.Rows(i)("ID_xep_loai").ToString()) = dtXeploai.Rows(i)("Xep_loai").ToString()
            fg(1, "SL" + dtXeploai.Rows(i)("ID_xep_loai").ToString()) = "SL"
            fg(0, "PT" + dtXeploai.Rows(i)("ID_xep_loai").ToString()) = dtXeploai.Rows(i)("Xep_loai").ToString()
            fg(1, "PT" + dtXeploai.Rows(i)("ID_xep_loai").ToString()) = "%"
        Next
        For i As Integer = 2 To fg.Rows.Count - 1
            fg(i, 0) = i - 1
        Next
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Exports the grid to the file the user picks. Both exception handlers end with a message, so
    ''' the cursor reset at the end always runs.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Cursor = Cursors.WaitCursor
        Try
            ' A null DataSource means nothing has been loaded; the user is told to run the summary
            ' first.
            If fgTongHop.DataSource IsNot Nothing Then
                Try
                    Dim saveDlg = New SaveFileDialog
                    With saveDlg
                        .Filter = "Tệp Excel|*.xls|Tệp Excel 2007|*.xlsx"
                        .FilterIndex = 1
                    End With
                    If saveDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' Writes in the FileFormatEnum.Excel format whichever filter was selected,
                        ' passing the save flags as given.
                        fgTongHop.SaveExcel(saveDlg.FileName, FileFormatEnum.Excel, CType(83, FileFlags))
                        Thongbao("Đã xuất dữ liệu ra file excel thành công !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                Catch ex As Exception
                    Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                End Try
            Else
                Thongbao("Bạn phải tổng hợp dữ liệu điểm trước", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds the report from a copy of the bound table and shows it modally in frmReportView. Both
    ''' the early return and the error path restore the cursor.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Cursor = Cursors.WaitCursor
        Try
            If fgTongHop.DataSource Is Nothing Then
                Cursor = Cursors.Default
                Return
            End If
            Dim cls As GarviLin.BLL.Business.DiemRenLuyen_BLL = New GarviLin.BLL.Business.DiemRenLuyen_BLL
            ' Category list that TaoBaoCaoPhanLoaiRenLuyen uses alongside the data to lay out the
            ' report.
            Dim dtXeploai As DataTable = cls.Xep_loai()
            Dim dt As DataTable = CType(fgTongHop.DataSource, DataTable)
            ' The copy means the report view does not share the grid's bound table.
            Dim dtTemp As DataTable = dt.Copy()
            Cursor = Cursors.WaitCursor
            Dim Tieu_de As String = "BẢNG TỔNG HỢP KẾT QUẢ RÈN LUYỆN"
            Dim Tieu_de_1 As String = " "
            Dim NameofShort = mHocKy_NamHoc.ToUpper
            ' The second heading comes from the label's current text, uppercased.
            Tieu_de_1 = lbl.Text.ToUpper
            Dim ReportName As String = "PhanLoaiRenLuyen"
            ' The whole-school layout needs its own report definition, matching the different
            ' column positions.
            If Toan_truong = True Then
                ReportName = "PhanLoaiRenLuyenToanTruong"
            End If
            TaoBaoCaoPhanLoaiRenLuyen(C1Report1, ReportName, dtTemp.DefaultView, dtXeploai, Tieu_de, Tieu_de_1, NameofShort, "")
            Dim frm As frmReportView = New frmReportView()
            frm.mReportName = ReportName
            ' The viewer gets the same report name and data view that were used to build
            ' C1Report1.
            frm.mdtData = dtTemp.DefaultView
            frm.ShowDialog(C1Report1)
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
