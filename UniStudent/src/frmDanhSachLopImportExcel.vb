#Region "  Nhận xét cuối file   "
'Ngày 14 tháng 08 năm 2012, file đã được review và sửa code theo tiêu chuẩn mới
#End Region

''' <summary>
''' Imports a class's student list from an .xlsx workbook into the student profile and class list
''' tables. The caller passes the class id and name through the ShowDialog overload. The user then
''' opens a file and picks a sheet, and the rows with a name are shown in the grid as a filtered
''' DataView. On save, CapNhatIDSinhVien writes the student id, a gender code and a birthplace code
''' into extra columns of that same table. The save loop then updates or inserts each profile and
''' adds it to the class when Check_DanhSach returns False. Import tells the caller afterwards
''' whether anything was written.
''' </summary>
Public Class frmDanhSachLopImportExcel
#Region "Private member variables & properties"
    ''' <summary>
    ''' False until Load finishes. The sheet handler also clears it while a sheet is being read and
    ''' restores it afterwards, even on error, so selection changes in between are ignored.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' Stays empty until a file is chosen, and the sheet handler reads nothing while it is blank.
    ''' </summary>
    Private xlsFileName As String = ""
    ''' <summary>
    ''' Each saved student that Check_DanhSach does not report is inserted into the class list under
    ''' this id.
    ''' </summary>
    Private mID_lop As Integer = 0
    Private mTen_lop As String = ""
    ''' <summary>
    ''' Set to True only by a save that inserted or updated at least one student, just before the
    ''' form closes, so the caller can test it after ShowDialog returns.
    ''' </summary>
    Public Import As Boolean = False
#End Region
    ''' <summary>
    ''' The values must be stored before the base ShowDialog runs, because Load copies mTen_lop to
    ''' the label. Showing the form any other way leaves the name blank and the class id at 0.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal ID_lop As Integer, ByVal Ten_lop As String)
        mID_lop = ID_lop
        mTen_lop = Ten_lop
        MyBase.ShowDialog()
    End Sub
#Region "Các sự kiện trong form (import, export excel)"
    Private Sub frmNhapDiemExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetUpDataGridView(grdDanhSachSinhVien)
        lblTen_lop.Text = mTen_lop
        ' From here on, sheet selections load data.
        Loader = True
    End Sub

    Private Sub frmNhapDiemExcel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim bRect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' The 90 degree angle makes the gradient run vertically from gBgColor1 to gBgColor2. A new
        ' brush is built and disposed on every paint.
        Dim bBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(bRect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(bBrush, 0, 0, Me.Width, Me.Height)
        bBrush.Dispose()
    End Sub
    Private Sub frmNhapDiemExcel_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub
    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        With dlgOpenFile
            .Filter = "Tệp file Excel|*.xlsx"
            .FilterIndex = 1
        End With
        If dlgOpenFile.ShowDialog = DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            xlsFileName = dlgOpenFile.FileName
            Try
                Dim E2X As New GarviLin.UniLibrary.ExportToExcel
                ' Setting SelectedIndex to 0 throws when the sheet list is empty, and the catch
                ' below reports it. In that case xlsFileName already holds the new path.
                Dim dt As DataTable = E2X.GetSheetNameTable(xlsFileName)
                FillCombo(cmbChonFile, dt.DefaultView, "SheetName", "SheetName1")
                cmbChonFile.SelectedIndex = 0
                Loader = True
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub cmbChonFile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChonFile.SelectedIndexChanged
        ' Ignores changes before Load completes and any made while a sheet is still being read.
        If Loader = False Then Exit Sub
        If cmbChonFile.SelectedIndex >= 0 Then
            Me.Cursor = Cursors.WaitCursor
            If xlsFileName.Trim <> "" Then
                Try
                    Loader = False
                    ' The grid is unbound first, so a failed read leaves it empty instead of
                    ' showing the previous sheet.
                    grdDanhSachSinhVien.DataSource = Nothing
                    Dim E2X As New GarviLin.UniLibrary.ExportToExcel
                    Dim dt As New DataTable
                    dt = E2X.GetDataTable(xlsFileName, cmbChonFile.Text, 3)
                    ' Keeps only rows with a non-empty name that is not a repeated header cell
                    ' reading 'Họ và tên'. A null name is dropped too, because comparing null is
                    ' never true. A sheet with no Ho_ten column raises an error at this line,
                    ' which the catch reports.
                    dt.DefaultView.RowFilter = "Ho_ten<>'' AND Ho_ten<>'Họ và tên'"
                    grdDanhSachSinhVien.DataSource = dt.DefaultView
                    txtSo_sv.Text = dt.DefaultView.Count
                    ' The result is ignored here, so only the warning message matters on this
                    ' path.
                    Check_valid(dt)
                    Loader = True
                Catch ex As Exception
                    ' Must be restored on failure too, or later sheet selections would be ignored
                    ' for good.
                    Loader = True
                    Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End Try
            End If
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            '1.  Khai bao

            Dim dvSV As DataView
            Dim objHoSo_BLL As New GarviLin.BLL.Business.HoSo_BLL
            Dim objDanhSach_BLL As New GarviLin.BLL.Business.DanhSach_BLL
            Dim objDanhSach As GarviLin.Entity.Entity.DanhSach
            Dim objHoSo As GarviLin.Entity.Entity.HoSo


            Dim iCount As Integer
            Dim iCount_insert As Integer
            Dim iCount_update As Integer
            '2.  Xu ly

            dvSV = CType(grdDanhSachSinhVien.DataSource, DataView)
            Me.Cursor = Cursors.WaitCursor
            If dvSV Is Nothing = False Then
                Dim FS As New IO.MemoryStream

                ' Exit Sub inside the Try still runs the Finally, so the cursor is reset.
                If Check_valid(dvSV.Table) = False Then Exit Sub
                ' This must run before the loop, because it adds and fills the ID_sv, ID_gioi_tinh
                ' and ID_tinh_ns columns the loop reads. dvSV.Table.DefaultView is the same view
                ' bound to the grid, so both walk the same filtered rows in the same order.
                CapNhatIDSinhVien(dvSV.Table)
                For iCount = 0 To dvSV.Count - 1
                    objHoSo = New GarviLin.Entity.Entity.HoSo
                    objDanhSach = New GarviLin.Entity.Entity.DanhSach
                    objHoSo.ID_sv = CType(dvSV.Item(iCount).Item("ID_sv"), Integer)

                    ' FS is a new, never-written MemoryStream, so every profile gets the same
                    ' zero-length buffer as its photo.
                    objHoSo.Anh = FS.GetBuffer
                    objHoSo.Ma_sv = dvSV.Item(iCount).Item("Ma_sv").ToString.Trim
                    objHoSo.Ho_ten = dvSV.Item(iCount).Item("Ho_ten").ToString.Trim
                    ' Ngay_sinh is set only when the text parses as a date. Otherwise it keeps the
                    ' new entity's default value.
                    If dvSV.Item(iCount).Item("Ngay_sinh").ToString.Trim <> "" AndAlso _
                        IsDate(dvSV.Item(iCount).Item("Ngay_sinh").ToString.Trim) = True Then
                        objHoSo.Ngay_sinh = CType(dvSV.Item(iCount).Item("Ngay_sinh").ToString.Trim, Date)
                    End If
                    ' This is -1, 0 or 1, as assigned by CapNhatIDSinhVien.
                    objHoSo.ID_gioi_tinh = CType(dvSV.Item(iCount).Item("ID_gioi_tinh").ToString, Integer)
                    objHoSo.ID_tinh_ns = dvSV.Item(iCount).Item("ID_tinh_ns").ToString
                    objHoSo.Dienthoai_canhan = dvSV.Item(iCount).Item("Dienthoai_canhan").ToString()
                    objHoSo.Email = dvSV.Item(iCount).Item("Email").ToString.Trim
                    objHoSo.Ghi_chu = dvSV.Item(iCount).Item("Ghi_chu_hoso").ToString
                    ' A positive id means GetID_SV found the Ma_sv, so the profile is updated. An
                    ' id of 0, which is also what a blank Ma_sv gets, inserts a new profile, and
                    ' the returned id is used for the class entry below.
                    If dvSV.Item(iCount).Item("ID_sv") > 0 Then
                        objHoSo_BLL.Update_HoSo_ImportDanhSach(objHoSo, objHoSo.ID_sv)

                        iCount_update += 1
                    Else
                        objHoSo.ID_sv = objHoSo_BLL.Insert_HoSo(objHoSo)
                        iCount_insert += 1
                    End If
                    If objDanhSach_BLL.Check_DanhSach(objHoSo.ID_sv) = False Then
                        objDanhSach.ID_sv = objHoSo.ID_sv
                        objDanhSach.ID_lop = mID_lop
                        objDanhSach_BLL.Insert_DanhSach(objDanhSach)
                    End If
                Next
                ' With zero visible rows both counters stay 0, so the user is asked to choose a
                ' file and the form stays open.
                If iCount_insert > 0 Or iCount_update > 0 Then
                    Thongbao("Đã thêm mới " & iCount_insert.ToString & " sinh viên và cập nhật " & iCount_update.ToString & " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Import = True
                    Me.Close()
                Else
                    Thongbao("Bạn hãy chọn file dữ liệu danh sách sinh viên để cập nhật vào lớp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn hãy chọn file dữ liệu danh sách sinh viên để cập nhật vào lớp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub cmdDownloadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownloadFile.Click
        Try
            Dim strFileSave As String
            Dim fs As IO.FileStream
            Dim m As IO.MemoryStream
            With dlgSaveFile
                .Filter = "Tệp file Excel|*.xlsx"
                .FilterIndex = 1
                .FileName = "DanhSachSinhVienMau"
            End With
            If dlgSaveFile.ShowDialog = DialogResult.OK Then
                strFileSave = dlgSaveFile.FileName
                ' The template comes from the embedded resource bytes. File.Create overwrites any
                ' existing file at the chosen path.
                m = New IO.MemoryStream(My.Resources.DanhSachSinhVienMau)
                fs = IO.File.Create(strFileSave)
                m.WriteTo(fs)
                fs.Close()
                If Thongbao("Đã tải file mẫu thành công, bạn có muốn mở file không?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                    ' Opens the saved file with the program associated with .xlsx.
                    System.Diagnostics.Process.Start(strFileSave)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Edits the table behind the grid in place and touches only rows visible through its
    ''' DefaultView. The province table is loaded once and reused for every row.
    ''' </summary>
    Private Sub CapNhatIDSinhVien(ByVal dtSV As DataTable)
        Dim objHoSo_BLL As New GarviLin.BLL.Business.HoSo_BLL
        Dim objDanhMuc_BLL As New GarviLin.BLL.Business.DanhMuc_BLL

        Dim ID_sv As Integer = 0
        Dim dvTinh As DataView = objDanhMuc_BLL.LoadDanhMuc("SELECT * FROM svTinh").DefaultView
        Dim iCount As Integer
        If dtSV.Columns.Contains("ID_sv") = False Then
            dtSV.Columns.Add("ID_sv", GetType(Integer))
        End If
        If dtSV.Columns.Contains("ID_gioi_tinh") = False Then
            dtSV.Columns.Add("ID_gioi_tinh", GetType(Integer))
        End If
        If dtSV.Columns.Contains("ID_tinh_ns") = False Then dtSV.Columns.Add("ID_tinh_ns", GetType(String))
        ' Every visible row starts with gender -1 and is matched on its Ma_sv. Without a Noi_sinh
        ' column, ID_tinh_ns stays DBNull, which the save turns into an empty string.
        For iCount = 0 To dtSV.DefaultView.Count - 1
            If dtSV.DefaultView.Item(iCount).Item("Ma_sv").ToString.Trim <> "" Then
                ID_sv = objHoSo_BLL.GetID_SV(dtSV.DefaultView.Item(iCount).Item("Ma_sv").ToString.Trim)
            Else
                ID_sv = 0
            End If
            dtSV.DefaultView.Item(iCount).Item("ID_sv") = ID_sv
            dtSV.DefaultView.Item(iCount).Item("ID_gioi_tinh") = -1
            If dtSV.Columns.Contains("Gioi_tinh") = True Then
                ' The check is on uppercase text: "Nam" gives 0, and "Nữ" or "Nu" gives 1. The
                ' second test runs last, so text containing both words ends as 1. Anything else
                ' stays -1.
                If dtSV.DefaultView.Item(iCount).Item("Gioi_tinh").ToString.ToUpper.Contains("NAM") = True Then dtSV.DefaultView.Item(iCount).Item("ID_gioi_tinh") = 0
                If dtSV.DefaultView.Item(iCount).Item("Gioi_tinh").ToString.ToUpper.Contains("NU") = True Or dtSV.DefaultView.Item(iCount).Item("Gioi_tinh").ToString.ToUpper.Contains("NỮ") = True Then dtSV.DefaultView.Item(iCount).Item("ID_gioi_tinh") = 1
            End If
            If dtSV.Columns.Contains("Noi_sinh") = True Then dtSV.DefaultView.Item(iCount).Item("ID_tinh_ns") = GetID_tinh(dvTinh, dtSV.DefaultView.Item(iCount).Item("Noi_sinh").ToString)
        Next
    End Sub
    ''' <summary>
    ''' Returns "0" for a blank name or no match. Otherwise it returns the ID_tinh of the first row
    ''' whose Ten_tinh contains the name, so "Nam" also matches longer province names such as "Hà
    ''' Nam". Single quotes are doubled so the filter expression stays valid. The RowFilter is left
    ''' set on the shared view.
    ''' </summary>
    Private Function GetID_tinh(ByVal dvDM As DataView, ByVal Ten_tinh As String) As String
        Try
            If Ten_tinh.Trim = "" Then Return "0"
            dvDM.RowFilter = "Ten_tinh LIKE '%" & Ten_tinh.Replace("'", "''") & "%'"
            If dvDM.Count > 0 Then
                Return dvDM.Item(0).Item("ID_tinh").ToString
            Else
                Return "0"
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''' <summary>
    ''' Only checks that a Ho_ten column exists and shows a message when it does not. No other
    ''' column or value is validated.
    ''' </summary>
    Private Function Check_valid(ByVal dt As DataTable) As Boolean
        Try
            If dt.Columns.Contains("Ho_ten") = False Then
                Thongbao("File mẫu dữ liệu không đúng, bạn hãy tài file mẫu và nhập liệu để import !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            End If
            Return True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
#End Region
End Class
