' Exports a C1FlexGrid or a DataGridView to a new .xlsx workbook through EPPlus, and reads sheet
' names or a sheet's contents back into DataTables. Both export methods follow the same path: get
' a file name, delete any existing file, add one worksheet named after the grid, write the titles
' and header rows, write the data column by column, put borders and fills on the header and body
' blocks, save, and offer to open the file. Exported grid columns are packed onto consecutive
' sheet columns, so hidden or skipped grid columns leave no gaps. The Hien_thi_tien_trinh and
' OfficeXP properties are instance state read during export, while the two reading methods share
' WorksheetToDataTable.
Imports OfficeOpenXml
Imports System.IO
Imports C1.Win.C1FlexGrid
Public Class ExportToExcel

    ''' <summary>
    ''' Row height multiplier used by the C1FlexGrid export; at the default of 1 no row heights are
    ''' set.
    ''' </summary>
    Public hei_rate As Single = 1
    ''' <summary>
    ''' Converts DataGridView column width in pixels to sheet column width, e.g. 200 px gives 30.
    ''' </summary>
    Public Const wid_rate As Single = 0.15
    ''' <summary>
    ''' Converts C1FlexGrid display width to sheet column width; CInt rounds the product, e.g. 100
    ''' gives 17.
    ''' </summary>
    Public Const wid_rate1 As Single = 0.17
    ''' <summary>
    ''' Counts the items by rewinding the enumerator and stepping through it to the end, so the
    ''' enumerator is left past its last item.
    ''' </summary>
    Private Function Get_len(ByVal ie As System.Collections.IEnumerator) As Integer
        Dim i As Integer = 0
        ie.Reset()
        While (ie.MoveNext())
            i += 1
        End While
        Return i

    End Function
    ''' <summary>
    ''' When True, both export methods update a frmTrangThai form for each written data cell and
    ''' close it after saving.
    ''' </summary>
    Private _hien_thi_tien_trinh As Boolean = True
    Public Property Hien_thi_tien_trinh() As Boolean
        Get
            Return _hien_thi_tien_trinh
        End Get
        Set(ByVal value As Boolean)
            _hien_thi_tien_trinh = value
        End Set
    End Property
    Private _officeXP As Boolean = True
    Public Property OfficeXP() As Boolean
        Get
            Return _officeXP
        End Get
        Set(ByVal value As Boolean)
            _officeXP = value
        End Set
    End Property
    ''' <summary>
    ''' Maps a 1-based column number to one capital letter by offset from code 65, so 1 gives "A"
    ''' and 26 gives "Z".
    ''' </summary>
    Private Function Tim_chu(ByVal col As Integer) As Char
        Dim i As Integer
        i = col + 65 - 1
        Return Chr(i)
    End Function
    ''' <summary>
    ''' Builds an A1-style address with one or two column letters, e.g. row 5, column 28 gives
    ''' "AB5".
    ''' </summary>
    Private Function Tinh_toado(ByVal row As Integer, ByVal col As Integer) As String

        If col <= 26 Then
            Return Tim_chu(col) & row.ToString
        End If
        Dim chucot, socotcon As Integer
        ' A remainder of 0 means the last letter is Z: column 52 gives remainder 26 and a first
        ' letter of (52 - 26) / 26 = 1, so "AZ".
        socotcon = col Mod 26
        If socotcon = 0 Then
            socotcon = 26
        End If
        chucot = (col - socotcon) / 26
        Return Tim_chu(chucot) & Tim_chu(socotcon) & row.ToString
    End Function
    ''' <summary>
    ''' Writes each Xls_title as one merged, centred, unwrapped block from the start cell of First
    ''' to the start cell of Last, widened by col extra columns to the right, e.g. First "A1", Last
    ''' "A1", col 4 merges A1:E1.
    ''' </summary>
    Private Sub Write_title(ByRef ws As ExcelWorksheet, ByVal titles As System.Collections.ArrayList, Optional ByVal col As Integer = 0)
        If titles Is Nothing Then Exit Sub
        Dim range As ExcelRange

        For i As Integer = 0 To titles.Count - 1
            Dim n1 As Xls_title
            ' Each item in the list must be an Xls_title and its Value must not be Nothing,
            ' because GetType is called on it below.
            n1 = titles.Item(i)
            Dim saddr As New ExcelAddress(n1.First)
            Dim eaddr = New ExcelAddress(n1.Last)
            range = ws.Cells(saddr.Start.Row, saddr.Start.Column, eaddr.Start.Row, eaddr.Start.Column + col)
            range.Style.Font.Name = "Times New Roman"
            range.Style.Font.Size = n1.font.Size
            If n1.font.Bold Then
                range.Style.Font.Bold = True
            End If
            range.Style.WrapText = False
            range.Merge = True
            range.Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
            If n1.Value.GetType().FullName <> "System.Drawing.Bitmap" Then
                range.Value = n1.Value
            Else
                ' A bitmap is added as a picture named by its start address; SetPosition takes
                ' zero-based row and column, so 1 is subtracted from the 1-based address.
                ws.Drawings.AddPicture(n1.First, CType(n1.Value, System.Drawing.Bitmap)).SetPosition(saddr.Start.Row - 1, 0, saddr.Start.Column - 1, 0)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Like Write_title, but always bold, with no extra column widening and no WrapText change; the
    ''' C1FlexGrid export calls it before writing any cells.
    ''' </summary>
    Private Sub Write_title_special(ByRef ws As ExcelWorksheet, ByVal titles As System.Collections.ArrayList, ByVal Tieu_de_chuc_danh1 As String, ByVal Tieu_de_chuc_danh2 As String)
        If titles Is Nothing Then Exit Sub
        Dim range As ExcelRange

        For i As Integer = 0 To titles.Count - 1
            Dim n1 As Xls_title
            n1 = titles.Item(i)
            Dim saddr As New ExcelAddress(n1.First)
            Dim eaddr = New ExcelAddress(n1.Last)
            range = ws.Cells(saddr.Start.Row, saddr.Start.Column, eaddr.Start.Row, eaddr.Start.Column)
            range.Style.Font.Name = "Times New Roman"
            range.Style.Font.Size = n1.font.Size
            range.Style.Font.Bold = True
            range.Merge = True
            range.Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
            If n1.Value.GetType().FullName <> "System.Drawing.Bitmap" Then
                Dim s As String = n1.Value
                If Not OfficeXP Then s = s.Replace(Chr(13) & Chr(10), Chr(10))
                range.Value = n1.Value
            Else
                ws.Drawings.AddPicture(n1.First, CType(n1.Value, System.Drawing.Bitmap)).SetPosition(saddr.Start.Row - 1, 0, saddr.Start.Column - 1, 0)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Asks for the target file, then writes the fixed rows as headers and the other rows as data,
    ''' starting at start_row and start_col, with grid row r going to sheet row r + start_row.
    ''' </summary>
    Public Sub ExportFromC1flexgridToExcel(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid _
                           , Optional ByVal titles As System.Collections.ArrayList = Nothing _
                           , Optional ByVal start_row As Integer = 1, Optional ByVal start_col As Integer = 1 _
                           , Optional ByVal with_color As Boolean = False, Optional ByVal font_name As String = "Times New Roman" _
                           , Optional ByVal font_size As Integer = 12 _
                           , Optional ByVal Tieu_de_chuc_danh1 As String = "" _
                           , Optional ByVal Tieu_de_chuc_danh2 As String = "")
        Dim strFileName As String = ""
        Dim dlg As New System.Windows.Forms.SaveFileDialog
        dlg.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
        dlg.FilterIndex = 1
        dlg.RestoreDirectory = True

        ' Cancelling the dialog ends the export before any file is touched.
        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            strFileName = dlg.FileName
        Else
            Exit Sub
        End If

        Dim excelFile As New FileInfo(strFileName)
        ' Any existing file is deleted so the package starts with an empty workbook instead of
        ' adding a sheet to the old one.
        If excelFile.Exists Then
            excelFile.Delete()
            excelFile = New FileInfo(strFileName)
        End If

        Dim colspan As Integer
        Try
            Using package As New ExcelPackage(excelFile)
                Dim ws As ExcelWorksheet
                Dim range As ExcelRange
                Dim n As Integer = 0
                Dim m As Integer
                ws = package.Workbook.Worksheets.Add(fg.Name)
                Dim frm As New frmTrangThai
                ' The progress form is sized by the full grid, hidden columns included.
                frm.Master_Max = fg.Rows.Count
                frm.Slave_Max = fg.Cols.Count
                Write_title_special(ws, titles, Tieu_de_chuc_danh1, Tieu_de_chuc_danh2)
                ' First pass, per visible column: sets width and centre alignment, then writes
                ' every fixed row's text; n counts visible columns, so sheet column = n +
                ' start_col.
                For j As Integer = 0 To fg.Cols.Count - 1
                    If fg.Cols(j).Visible Then

                        ws.Column(n + start_col).Width = CInt(fg.Cols(j).WidthDisplay * wid_rate1)
                        If fg.Cols(j).TextAlign = TextAlignEnum.CenterCenter Then
                            ws.Column(n + start_col).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                        End If
                        For i As Integer = 0 To fg.Rows.Fixed - 1
                            ' The merged range of a header cell sets how many sheet rows the text
                            ' covers; a cell spanning fixed rows 0 to 1 is written to rows
                            ' start_row to start_row + 1.
                            Dim x As CellRange = fg.GetMergedRange(i, j)
                            range = ws.Cells(x.TopRow + start_row, n + start_col, x.BottomRow + start_row, n + start_col)
                            range.Value = fg(i, j)
                            range.Style.WrapText = True
                            ' The same vertical span comes back for each of its rows; a merge that
                            ' throws, e.g. one overlapping a merge already made, is ignored and
                            ' the export goes on.
                            Try
                                If x.BottomRow - x.TopRow > 0 Then
                                    range.Merge = True
                                End If
                            Catch ex As Exception

                            End Try

                        Next
                        n += 1
                    End If
                Next
                'Xu ly hang tren
                For i As Integer = 0 To fg.Rows.Fixed - 1
                    m = 0
                    For k As Integer = 0 To fg.Cols.Count - 1
                        If fg.Cols(k).Visible Then
                            Dim x As CellRange = fg.GetMergedRange(i, k)
                            ' colspan is the count of extra columns, e.g. a span over grid columns
                            ' 2 to 4 gives 2, so three sheet columns are merged and k moves to 4
                            ' before the loop steps to 5.
                            colspan = x.RightCol - x.LeftCol

                            If colspan > 0 Then
                                range = ws.Cells(i + start_row, m + start_col, i + start_row, m + start_col + colspan)
                                Try
                                    range.Merge = True
                                    m += colspan
                                    k += colspan
                                Catch ex As Exception

                                End Try


                            End If
                            m += 1
                        End If

                    Next
                Next

                n = 0
                m = 0
                ' Third pass writes the data rows column by column; n and m restart at 0 so data
                ' lines up with the headers written above.
                For j As Integer = 0 To fg.Cols.Count - 1
                    If fg.Cols(j).Visible Then
                        For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                            range = ws.Cells(i + start_row, n + start_col, i + start_row, n + start_col)
                            ' Empty grid cells get an empty string, and they get no number format
                            ' or wrap.
                            If fg(i, j) Is Nothing Then
                                range.Value = ""
                            Else
                                Dim tu_kieu As Object

                                tu_kieu = fg(i, j)
                                range.Value = tu_kieu
                                range.Style.WrapText = True
                                ' Formats are chosen by the runtime type of the value: integers
                                ' get thousands separators, dates day/month/year, strings text
                                ' format.
                                Select Case tu_kieu.GetType.FullName
                                    Case "System.Int64", "System.Int32"
                                        range.Style.Numberformat.Format = "#,##0"
                                    Case "System.DateTime"
                                        range.Style.Numberformat.Format = "dd/MM/yyyy"
                                    Case "System.String"
                                        range.Style.Numberformat.Format = "@"
                                End Select
                            End If
                            ' The progress form receives the current grid row and column, so
                            ' hidden columns still count towards its Slave_Max.
                            If Hien_thi_tien_trinh Then frm.Show(i, j, "Tiến trình thực hiện")
                        Next
                        n += 1
                    End If
                Next

                ' Fourth pass applies the same horizontal merging to every row, fixed rows
                ' included, so spans in data rows are merged too.
                For i As Integer = 0 To fg.Rows.Count - 1
                    m = 0
                    For k As Integer = 0 To fg.Cols.Count - 1
                        If fg.Cols(k).Visible Then
                            Dim x As CellRange = fg.GetMergedRange(i, k)
                            colspan = x.RightCol - x.LeftCol
                            If colspan > 0 Then
                                range = ws.Cells(i + start_row, m + start_col, i + start_row, m + start_col + colspan)
                                Try
                                    range.Merge = True
                                    m += colspan
                                    k += colspan
                                Catch ex As Exception

                                End Try

                            End If
                            m += 1
                        End If

                    Next

                Next
                ' After these two steps start_row + 1 is the first header row and n + start_col
                ' the last written column. Example: start_row 1, 2 fixed rows, 10 rows, 5 visible
                ' columns gives header A1:E2 and body A3:E10.
                start_row = start_row - 1
                n = n - 1
                ' The header block gets thin borders on all sides, bold 12-point Times New Roman,
                ' a light grey fill and centring.
                With ws.Cells(start_row + 1, start_col, start_row + fg.Rows.Fixed, n + start_col)
                    .Style.Border.Bottom.Style = Style.ExcelBorderStyle.Thin 'Add border type.
                    .Style.Border.Top.Style = Style.ExcelBorderStyle.Thin
                    .Style.Border.Left.Style = Style.ExcelBorderStyle.Thin
                    .Style.Border.Right.Style = Style.ExcelBorderStyle.Thin
                    .Style.Font.Name = "Times New Roman"
                    .Style.Font.Size = 12
                    .Style.Font.Bold = True
                    .Style.WrapText = True
                    .Style.Fill.PatternType = Style.ExcelFillStyle.Solid                      'Set Pattern for the background to Solid
                    .Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                    .Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                    .Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                End With
                ' The body block runs from the row after the headers to the sheet row of the last
                ' grid row, with a white fill and thin borders.
                With ws.Cells(start_row + fg.Rows.Fixed + 1, start_col, fg.Rows.Count + start_row, n + start_col)
                    .Style.Border.Bottom.Style = Style.ExcelBorderStyle.Thin 'Add border type.
                    .Style.Border.Top.Style = Style.ExcelBorderStyle.Thin
                    .Style.Border.Left.Style = Style.ExcelBorderStyle.Thin
                    .Style.Border.Right.Style = Style.ExcelBorderStyle.Thin
                    .Style.Font.Name = "Times New Roman"
                    .Style.Font.Size = 12
                    .Style.Fill.PatternType = Style.ExcelFillStyle.Solid                      'Set Pattern for the background to Solid
                    .Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.White)
                    .Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                End With
                ' Heights are set to 15 points times hei_rate, e.g. 1.5 gives 22.5.
                If hei_rate <> 1 Then
                    For i As Integer = start_row + fg.Rows.Fixed To fg.Rows.Count - 1
                        ws.Row(i).Height = 15 * hei_rate
                    Next
                End If
                ' The workbook is saved before the prompt, so the file exists when Process.Start
                ' opens it with the program registered for .xlsx.
                package.SaveAs(excelFile)
                If Hien_thi_tien_trinh Then frm.Close()
                Dim Response As MsgBoxResult

                Response = MsgBox("Đã xuất dữ liệu ra file Excel thành công, bạn có mở file không?", MsgBoxStyle.Information + MsgBoxStyle.YesNo)
                If Response = MsgBoxResult.Yes Then      ' User chose Yes.
                    System.Diagnostics.Process.Start(strFileName)
                End If
            End Using
        Catch ex As Exception
            ' Any failure, including a save error, goes to the caller; the progress form is not
            ' closed on that path.
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Exports a DataGridView: one header row of HeaderText, then one sheet row per grid row. A
    ''' non-empty FileName1 skips both the save dialog and the open prompt, and ExportField adds the
    ''' column Names in sheet row 1.
    ''' </summary>
    Public Sub ExportFromDataGridViewToExcel(ByVal grdVieew As System.Windows.Forms.DataGridView _
                           , Optional ByVal titles As System.Collections.ArrayList = Nothing _
                           , Optional ByVal start_row As Integer = 1, Optional ByVal start_col As Integer = 1 _
                           , Optional ByVal font_name As String = "Times New Roman" _
                           , Optional ByVal font_size As Integer = 12 _
                           , Optional ByVal FileName1 As String = "" _
                           , Optional ByVal ExportField As Boolean = False)
        Try
            Dim strFileName As String
            strFileName = FileName1
            If strFileName = "" Then
                Dim dlg As New System.Windows.Forms.SaveFileDialog
                dlg.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                dlg.FilterIndex = 1
                dlg.RestoreDirectory = True
                If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    strFileName = dlg.FileName
                Else
                    Exit Sub
                End If
            End If

            Dim excelFile As New FileInfo(strFileName)
            If excelFile.Exists Then
                excelFile.Delete()
                excelFile = New FileInfo(strFileName)
            End If

            Using package As New ExcelPackage(excelFile)
                Dim ws As ExcelWorksheet
                Dim range As ExcelRange
                Dim n As Integer = 0
                ws = package.Workbook.Worksheets.Add(grdVieew.Name)
                Dim frm As New frmTrangThai
                frm.Master_Max = grdVieew.Rows.Count
                frm.Slave_Max = grdVieew.Columns.Count
                ' With ExportField the headers move down one row to make room for the names row.
                If ExportField Then
                    start_row += 1
                End If

                'Xu ly hang duoi
                For j As Integer = 0 To grdVieew.Columns.Count - 1
                    If grdVieew.Columns.Item(j).GetType.ToString() <> "System.Windows.Forms.DataGridViewImageColumn" And grdVieew.Columns.Item(j).Name.ToString() <> "Chon" And grdVieew.Columns.Item(j).Visible = True Then
                        ws.Column(n + start_col).Width = grdVieew.Columns.Item(j).Width * wid_rate
                        ws.Column(n + start_col)
                        range = ws.Cells(start_row, n + start_col)
                        range.Value = grdVieew.Columns.Item(j).HeaderText
                        If ExportField Then
                            ' The names row is written at sheet row 1 whatever start_row is.
                            ws.Cells(1, n + start_col).Value = grdVieew.Columns.Item(j).Name
                        End If
                        n += 1
                    End If

                Next
                ' Titles are written after the header loop so n - 1 can widen each title across
                ' all exported columns.
                Write_title(ws, titles, n - 1)
                n = 0
                ' Data starts one row below the header, so grid row i goes to sheet row i +
                ' start_row.
                start_row += 1
                For j As Integer = 0 To grdVieew.Columns.Count - 1
                    If grdVieew.Columns.Item(j).GetType.ToString() <> "System.Windows.Forms.DataGridViewImageColumn" And grdVieew.Columns.Item(j).Name.ToString() <> "Chon" And grdVieew.Columns.Item(j).Visible = True Then

                        For i As Integer = 0 To grdVieew.Rows.Count - 1
                            ' Null cells are skipped, so their sheet cells stay empty and
                            ' unformatted.
                            If Not grdVieew.Rows.Item(i).Cells(j).Value Is Nothing Then
                                range = ws.Cells(i + start_row, n + start_col)
                                range.Value = grdVieew.Rows.Item(i).Cells(j).Value
                                ' Values whose text is exactly "FALSE" become empty and exactly
                                ' "TRUE" become "X".
                                If range.Value.ToString = "FALSE" Then
                                    range.Value = ""
                                End If
                                If range.Value.ToString = "TRUE" Then
                                    range.Value = "X"
                                End If
                                ' Under Mono a bound column's ValueType stays empty: the cell value's type stands in.
                                If Not grdVieew.Columns.Item(j).ValueType Is Nothing OrElse grdVieew.Columns.Item(j).IsDataBound Then
                                    Select Case If(grdVieew.Columns.Item(j).ValueType, grdVieew.Rows.Item(i).Cells(j).Value.GetType).Name
                                        Case "Int", "Int32", "Decimal", "Double", "Single"
                                            ' Two decimals only when the value's text contains the
                                            ' decimal separator. Example: 1234.5 shows as 1,234.50 and 1234
                                            ' as 1,234.
                                            If (range.Value.ToString.Contains(Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)) Then
                                                range.Style.Numberformat.Format = "#,##0.00"
                                            Else
                                                range.Style.Numberformat.Format = "#,##0"
                                            End If
                                        Case "DateTime"
                                            range.Style.Numberformat.Format = "dd/MM/yyyy"
                                        Case "String"
                                            range.Style.Numberformat.Format = "@"

                                    End Select
                                End If
                                ' The alignment enum's name decides the sheet alignment, e.g.
                                ' MiddleCenter is centred and TopLeft left; a name with none of
                                ' the three words, such as NotSet, changes nothing.
                                If InStr(grdVieew.Columns.Item(j).DefaultCellStyle.Alignment.ToString, "Center") <> 0 Then
                                    range.Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                                ElseIf InStr(grdVieew.Columns.Item(j).DefaultCellStyle.Alignment.ToString, "Left") <> 0 Then
                                    range.Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Left
                                ElseIf InStr(grdVieew.Columns.Item(j).DefaultCellStyle.Alignment.ToString, "Right") <> 0 Then
                                    range.Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Right
                                End If
                            End If
                            ' Progress is reported for each grid row of each exported column, null
                            ' cells included.
                            If Hien_thi_tien_trinh Then frm.Show(i, j, "Tiến trình thực hiện")
                        Next
                        n += 1
                    End If

                Next
                ' Stepping back puts start_row on the header row and n on the last exported
                ' column. Example: start_row 1, no ExportField, 5 rows, 3 exported columns gives
                ' header A1:C1 and body A2:C6.
                start_row = start_row - 1
                n = n - 1

                With ws.Cells(start_row, start_col, start_row, n + start_col)
                    .Style.Border.Bottom.Style = Style.ExcelBorderStyle.Thin 'Add border type.
                    .Style.Border.Top.Style = Style.ExcelBorderStyle.Thin
                    .Style.Border.Left.Style = Style.ExcelBorderStyle.Thin
                    .Style.Border.Right.Style = Style.ExcelBorderStyle.Thin
                    .Style.Font.Name = "Times New Roman"
                    .Style.Font.Size = 12
                    .Style.Font.Bold = True
                    .Style.WrapText = True
                    .Style.Fill.PatternType = Style.ExcelFillStyle.Solid                      'Set Pattern for the background to Solid
                    .Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                    .Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                    .Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                End With
                ' The body ends at Rows.Count + start_row, the sheet row of the last grid row; the
                ' names row from ExportField gets no styling.
                With ws.Cells(start_row + 1, start_col, grdVieew.Rows.Count + start_row, n + start_col)
                    .Style.Border.Bottom.Style = Style.ExcelBorderStyle.Thin 'Add border type.
                    .Style.Border.Top.Style = Style.ExcelBorderStyle.Thin
                    .Style.Border.Left.Style = Style.ExcelBorderStyle.Thin
                    .Style.Border.Right.Style = Style.ExcelBorderStyle.Thin
                    .Style.Font.Name = "Times New Roman"
                    .Style.Font.Size = 12
                    .Style.WrapText = True
                    .Style.Fill.PatternType = Style.ExcelFillStyle.Solid                      'Set Pattern for the background to Solid
                    .Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.White)
                    .Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                End With

                package.SaveAs(excelFile)
                If Hien_thi_tien_trinh Then frm.Close()
                ' The open prompt is shown only when the name came from the dialog, so callers
                ' passing a file name get no message box.
                If FileName1 = "" Then
                    Dim Response As MsgBoxResult

                    Response = MsgBox("Đã xuất dữ liệu ra file Excel thành công, bạn có mở file không?", MsgBoxStyle.Information + MsgBoxStyle.YesNo)
                    If Response = MsgBoxResult.Yes Then      ' User chose Yes.
                        System.Diagnostics.Process.Start(strFileName)
                    End If
                End If

            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Lists every worksheet name of the workbook at path, one DataRow per sheet, with the same
    ''' name in both columns.
    ''' </summary>
    Public Function GetSheetNameTable(ByVal path As String) As DataTable
        Dim dt As New DataTable
        Dim ws
        Try
            dt.Columns.Add("SheetName")
            dt.Columns.Add("SheetName1")
            Using p = New ExcelPackage
                ' The file is opened read-only and shared for reading, so a workbook already open
                ' elsewhere for reading can still be loaded.
                Using stream = New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.Read)
                    p.Load(stream)
                End Using
                Try
                    ws = p.Workbook.Worksheets(1)
                Catch ex As Exception
                    ws = p.Workbook.Worksheets(1)
                End Try
                For Each ws In p.Workbook.Worksheets
                    Dim dr As DataRow = dt.NewRow()
                    dr("SheetName") = ws.Name
                    dr("SheetName1") = ws.Name
                    dt.Rows.Add(dr)
                Next
                p.Dispose()
            End Using
        Catch ex As Exception
            Throw ex
        End Try
        ' AcceptChanges marks the added rows as unchanged before the table is returned.
        dt.AcceptChanges()
        Return dt
    End Function
    ''' <summary>
    ''' Loads the named worksheet and returns its contents as a string table, with sheet row 1 as
    ''' column names.
    ''' </summary>
    Public Function GetDataTable(ByVal path As String, ByVal SheetName As String, ByVal rowStart As Integer) As DataTable
        Dim vData As New DataTable
        Try
            Using p = New ExcelPackage
                Dim ws
                ' The stream is closed right after Load, and the sheet is then read from the
                ' loaded package.
                Using stream = New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.Read)
                    p.Load(stream)
                End Using
                Try
                    ws = p.Workbook.Worksheets(SheetName)
                Catch ex As Exception
                    ws = p.Workbook.Worksheets(SheetName)
                End Try
                vData = WorksheetToDataTable(ws, True)
                p.Dispose()
            End Using
        Catch ex As Exception
            Throw ex
        End Try
        Return vData
    End Function
    ''' <summary>
    ''' Builds one string column per header cell and one DataRow per sheet row, taking each cell's
    ''' formatted Text; a sheet with no Dimension gives an empty table named after it.
    ''' </summary>
    Private Function WorksheetToDataTable(ByVal ws As OfficeOpenXml.ExcelWorksheet, ByVal hasHeader As Boolean) As Data.DataTable
        Dim dt As New DataTable(ws.Name)
        Try
            If Not ws.Dimension Is Nothing Then

                ' Both values come from the used range's end cell: colStart is the last used
                ' column and rowStart the last used row.
                Dim colStart = ws.Dimension.End.Column
                Dim rowStart = ws.Dimension.End.Row
                ' With a header, data reading starts at row 2; without one, row 1 is read as data
                ' and columns are named "Column n".
                Dim rowIndex = If(hasHeader, 2, 1)
                For Each firstRowCell As OfficeOpenXml.ExcelRangeBase In ws.Cells(1, 1, 1, colStart)
                    ' Only the cells the sheet stores come here: an empty header cell before this
                    ' one still takes a column, so that data keeps to the header above it.
                    Do While dt.Columns.Count < firstRowCell.Start.Column - 1
                        dt.Columns.Add(String.Format("Column {0}", dt.Columns.Count + 1), GetType(String))
                    Loop

                    'Create columns in the DataTable 
                    Dim colName As String = If(hasHeader, firstRowCell.Text, String.Format("Column {0}", firstRowCell.Start.Column))
                    ' Header texts must be distinct, because DataTable rejects a second column
                    ' with the same name.
                    dt.Columns.Add(colName, GetType(String))
                Next

                ' Every row up to the last used one is added, blank rows included. Example: a used
                ' range A1:D10 with a header gives 9 DataRows.
                For i As Integer = rowIndex To rowStart

                    Dim wsRow As OfficeOpenXml.ExcelRange = ws.Cells(i, 1, i, colStart)
                    Dim row As DataRow = dt.NewRow()

                    For Each cell As OfficeOpenXml.ExcelRangeBase In wsRow
                        ' Cells to the right of the last stored header cell have no column and are
                        ' dropped, e.g. headers in A to C and data in E leave E out.
                        If dt.Columns.Count >= cell.Start.Column Then
                            row(cell.Start.Column - 1) = cell.Text

                        End If
                    Next
                    dt.Rows.Add(row)

                Next ' Ket thuc moi vong lap

            End If

        Catch ex As Exception
            Throw ex
        End Try


        Return dt
    End Function
End Class
