''' <summary>
''' Imports the class attendance log of the semester and year chosen in frmNhatKyDiemDanhLop from
''' an Excel file. The sheet's first row names the columns (Ten_lop, Ngay_diem_danh, Ca_hoc, So_tiet_day, Si_so_lop,
''' Si_so_di_hoc, Ghi_chu); an entry already logged for the class, day and period is skipped.
''' </summary>
Public Class frmNhatKyDiemDanhLop_Excel
    ''' <summary>
    ''' Set by the calling form before the dialog is shown; the load handler only displays these
    ''' values, and Import_data stamps them on every imported entry, with Val turning a non-numeric
    ''' semester into 0.
    ''' </summary>
    Public mHoc_ky As String = ""
    Public mNam_hoc As String = ""

    Private Sub frmNhatKyDiemDanhLop_Excel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblHoc_ky_value.Text = mHoc_ky
        lblNam_hoc_value.Text = mNam_hoc
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Try
            Using dlg As New OpenFileDialog
                dlg.Filter = "Excel (*.xlsx)|*.xlsx"
                If dlg.ShowDialog() = DialogResult.OK Then
                    txtFile.Text = dlg.FileName
                    ' Any exception thrown while reading the workbook surfaces in the Catch here,
                    ' so a bad file only produces a message and leaves the grid unchanged.
                    Load_Excel(dlg.FileName)
                End If
            End Using
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Load_Excel(ByVal FileName As String)
        ' The first sheet: a header row (Ten_lop, Ngay_diem_danh, Ca_hoc, So_tiet_day, Si_so_lop, Si_so_di_hoc, Ghi_chu), then one row per entry.
        Dim E2X As New GarviLin.UniLibrary.ExportToExcel
        ' Only the first listed sheet is read; a workbook with no sheets stops here before
        ' GetDataTable is called.
        Dim dtSheet As DataTable = E2X.GetSheetNameTable(FileName)
        If dtSheet.Rows.Count = 0 Then
            Thongbao("Tệp Excel không có trang dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        Dim dt As DataTable = E2X.GetDataTable(FileName, dtSheet.Rows(0)("SheetName").ToString, 1)
        ' Only these two columns are required; the others are read through O_Excel, which yields
        ' "" when a column is absent, so a file without Ghi_chu still imports.
        For Each c As String In New String() {"Ten_lop", "Ngay_diem_danh"}
            If Not dt.Columns.Contains(c) Then
                Thongbao("Tệp Excel thiếu cột " & c & " !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
        Next
        ' Import_data reads the rows back from the grid's DataSource as a DataView, so the grid
        ' must be bound to a DataView for the import to see any data.
        grdViewDuLieu.DataSource = dt.DefaultView
    End Sub

    Private Sub Import_data()
        Dim dv As DataView = TryCast(grdViewDuLieu.DataSource, DataView)
        If dv Is Nothing OrElse dv.Count = 0 Then
            Thongbao("Bạn hãy chọn tệp Excel có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        Dim clsHoSo As New GarviLin.BLL.Business.HoSo_BLL
        Dim cls As New GarviLin.BLL.Business.NhatKyDiemDanhLop_BLL
        Dim So_dong As Integer = 0, Bo_qua As Integer = 0
        For i As Integer = 0 To dv.Count - 1
            ' A class id of 0 is treated as an unknown class name, and that row is counted as
            ' skipped, not inserted.
            Dim ID_lop As Integer = clsHoSo.GetID_lop(dv(i)("Ten_lop").ToString.Trim)
            If ID_lop = 0 OrElse Not IsDate(dv(i)("Ngay_diem_danh").ToString) Then
                Bo_qua += 1
                Continue For
            End If
            Dim obj As New GarviLin.Entity.Entity.NhatKyDiemDanhLop
            obj.ID_lop = ID_lop
            obj.Hoc_ky = CInt(Val(mHoc_ky))
            obj.Nam_hoc = mNam_hoc
            ' The date text is parsed with the current culture, and .Date drops any time part that
            ' Excel carried with the cell.
            obj.Ngay_diem_danh = CDate(dv(i)("Ngay_diem_danh").ToString).Date
            ' DayOfWeek counts from Sunday = 0, so the stored weekday is Sunday = 1, Monday = 2 …
            ' Saturday = 7; for example, a Wednesday date gives 3 + 1 = 4.
            obj.Thu_diem_danh = CInt(obj.Ngay_diem_danh.DayOfWeek) + 1
            obj.Ca_hoc = O_Excel(dv(i), "Ca_hoc")
            ' Val reads only the leading number, so "3 tiết" gives 3, and a blank or absent cell
            ' gives 0.
            obj.So_tiet_day = CInt(Val(O_Excel(dv(i), "So_tiet_day")))
            obj.Si_so_lop = CInt(Val(O_Excel(dv(i), "Si_so_lop")))
            obj.Si_so_di_hoc = CInt(Val(O_Excel(dv(i), "Si_so_di_hoc")))
            obj.Ghi_chu = O_Excel(dv(i), "Ghi_chu")
            obj.CreateUserName = gobjUser.UserName
            obj.CreateDate = Date.Now
            ' The duplicate check runs against the database for each row before it is inserted,
            ' and the skipped count includes these rows as well as bad class or date rows.
            If cls.CheckExist_svNhatKyDiemDanhLop(obj) Then
                Bo_qua += 1
            Else
                cls.Insert_NhatKyDiemDanhLop(obj)
                So_dong += 1
            End If
        Next
        Thongbao("Đã nhập " & So_dong.ToString & " dòng nhật ký, bỏ qua " & Bo_qua.ToString & " dòng (trùng hoặc sai lớp, ngày) !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        ' The dialog stays open when nothing was inserted, so the user can pick another file.
        If So_dong > 0 Then Me.Close()
    End Sub

    Private Sub cmdImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImport.Click
        Try
            Import_data()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ' A cell of the sheet's row as text; an absent column reads as "".
    Private Function O_Excel(ByVal r As DataRowView, ByVal Cot As String) As String
        ' The column lookup goes through the row's view table, because the sheet decides which
        ' optional columns exist.
        If Not r.DataView.Table.Columns.Contains(Cot) Then Return ""
        Return r(Cot).ToString.Trim
    End Function
End Class
