' Imports Excel rows listing which candidates were admitted, and updates each admitted candidate
' through HoSo_BLL. Opening a workbook fills the sheet combo, and selecting a sheet loads it into
' the grid through the shared Loader flag and xlsFileName path. Saving reads the grid's DataView
' back, checks the required columns and updates every row whose Trung_tuyen converts to True. A
' blank template can also be saved from the embedded resource.
Imports System.Windows.Forms.CommonDialog
Imports System.Windows.Forms.SaveFileDialog
Imports GarviLin.UniLibrary
Imports System.IO
Imports GarviLin.BLL.Business
Public Class frmThiSinhTrungTuyenImportExcel
    ''' <summary>
    ''' Gates cmbChonFile_SelectedIndexChanged. It is set True on load and cleared only while a
    ''' sheet is loading, so selection changes made during that load are ignored.
    ''' </summary>
    Dim Loader As Boolean = False
    Dim xlsFileName As String = ""
    ''' <summary>
    ''' Stays False unless a save updates at least one candidate, and is set just before the form
    ''' closes.
    ''' </summary>
    Public Import As Boolean = False

#Region "Various events"

    Private Sub frmNhapDiemExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpDataGridView(grdDanhSachThiSinh)
        Loader = True
    End Sub
    Private Sub frmNhapDiemExcel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Paints the whole form with a vertical gradient, 90 degrees, from gBgColor1 to gBgColor2.
        Dim b As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        ' A new brush is created on every paint, so it is disposed here each time.
        b.Dispose()
    End Sub
    Private Sub frmNhapDiemExcel_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub
#End Region

#Region "Command button events"
    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        With dlgOpenFile
            .Filter = "Tệp file Excel|*.xlsx"
            .FilterIndex = 1
        End With

        If dlgOpenFile.ShowDialog() = DialogResult.OK Then
            Cursor = Cursors.WaitCursor
            xlsFileName = dlgOpenFile.FileName
            Try
                Dim ExcelNet As New ExportToExcel()
                ' Each sheet name in the workbook becomes one combo item, with SheetName as the
                ' display field and SheetName1 as the value field.
                Dim dts As DataTable = ExcelNet.GetSheetNameTable(xlsFileName)
                FillCombo(cmbChonFile, dts.DefaultView, "SheetName", "SheetName1")
                ' Setting the index to 0 raises SelectedIndexChanged while Loader is True, so the
                ' first sheet loads into the grid at once.
                cmbChonFile.SelectedIndex = 0
                Loader = True
            Catch ex As System.Exception
                Thongbao(ex.Message, 64, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
            Cursor = Cursors.Default
        End If
    End Sub

    
#End Region

    Private Sub cmbChonFile_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbChonFile.SelectedIndexChanged
        If Not Loader Then Exit Sub
        If cmbChonFile.SelectedIndex >= 0 Then
            Cursor = Cursors.WaitCursor
            If xlsFileName.Trim() <> "" Then
                Try
                    ' Cleared before the grid and data source change so that re-entrant selection
                    ' events return early. Both the success path and the Catch restore it.
                    Loader = False
                    grdDanhSachThiSinh.DataSource = Nothing
                    Dim ExcelNet As New ExportToExcel()
                    Dim dts As New DataTable
                    dts = ExcelNet.GetDataTable(xlsFileName, cmbChonFile.Text, 3)
                    ' Hides rows whose Ma_sv is empty, and rows that repeat the header text 'Mã
                    ' định danh', so only candidate rows are counted and saved.
                    dts.DefaultView.RowFilter = "Ma_sv<>'' AND Ma_sv<>'Mã định danh'"
                    grdDanhSachThiSinh.DataSource = dts.DefaultView
                    txtSo_sv.Text = dts.DefaultView.Count
                    ' This only warns about a wrong template. The grid still shows the sheet, and
                    ' the check runs again when saving.
                    Check_valid(dts)
                    Loader = True
                Catch ex As System.Exception
                    Loader = True
                    Thongbao(ex.Message, 64, "Thông báo", ContentAlignment.MiddleCenter)
                End Try
            End If
            Cursor = Cursors.Default
        End If
    End Sub

   
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim oHoSo As New HoSo_BLL()
            Dim Res As Integer, Count As Integer
            Dim dv As DataView = CType(grdDanhSachThiSinh.DataSource, DataView)
            Me.Cursor = Cursors.WaitCursor
            If Not dv Is Nothing Then
                Dim oRead As New MemoryStream()
                ' Stops before any update if the loaded table lacks either required column.
                If Check_valid(dv.Table) = False Then Exit Sub
                For i As Integer = 0 To dv.Count - 1
                    If dv.Item(i).Item("Ma_sv").ToString() <> "" AndAlso dv.Item(i).Item("Trung_tuyen").ToString() <> "" Then
                        ' CBool accepts values such as True or 1. Text it cannot convert throws,
                        ' which ends the loop in the Catch, and rows already updated stay updated.
                        If CBool(dv.Item(i).Item("Trung_tuyen")) = True Then
                            Res = oHoSo.CapNhatThiSinhTrungTuyen(dv.Item(i).Item("Ma_sv").ToString())
                            ' Count adds up whatever each update returns. With three admitted rows
                            ' each returning 1, Count is 3 and the form closes. If every update
                            ' returns 0, the form stays open with the warning.
                            Count += Res
                        End If
                    End If
                Next
                If Count > 0 Then
                    Thongbao("Đã cập nhật " + Count.ToString() + " thí sinh trúng tuyển thành công !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                    Import = True : Me.Close()
                Else
                    Thongbao("Không có thí sinh nào được cập nhật trúng tuyến, bạn kiểm tra dữ liệu !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn hãy chọn file dữ liệu danh sách thí sinh để cập nhật trúng tuyển !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, 64, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

     
   
    Private Sub cmdDownloadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownloadFile.Click
        Try
            With dlgSaveFile
                .Filter = "Tệp file Excel|*.xlsx"
                .FilterIndex = 1
                .FileName = "DanhSachThiSinhTrungTuyenMau"
            End With

            If dlgSaveFile.ShowDialog() = DialogResult.OK Then
                Dim PathSaveFile As String = dlgSaveFile.FileName
                ' Copies the template embedded in the project resources byte for byte. File.Create
                ' overwrites any existing file at the chosen path.
                Dim oRead As New MemoryStream(My.Resources.DanhSachThiSinhTrungTuyenMau)
                Dim oWrite As FileStream
                oWrite = System.IO.File.Create(PathSaveFile)
                oRead.WriteTo(oWrite)
                oWrite.Close()

                Dim Res As MsgBoxResult = Thongbao("Đã tải file mẫu thành công, bạn có muốn mở file không?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter)
                If Res = MsgBoxResult.Yes Then
                    ' Opens the saved file with whatever program the shell associates with .xlsx
                    ' files.
                    Process.Start(PathSaveFile)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, 64, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Function Check_valid(ByVal dt As DataTable) As Boolean
        Try
            ' Only the presence of the Ma_sv and Trung_tuyen columns is checked, not the values in
            ' them.
            If dt.Columns.Contains("Ma_sv") = False Or dt.Columns.Contains("Trung_tuyen") = False Then
                Thongbao("File mẫu dữ liệu không đúng, bạn hãy tài file mẫu và nhập liệu để import !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            End If
            Return True
        Catch ex As Exception
            ' When an exception is caught, the function falls through to its default return value
            ' of False, so callers treat the table as invalid.
            Thongbao(ex.Message, 64, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
  
End Class
