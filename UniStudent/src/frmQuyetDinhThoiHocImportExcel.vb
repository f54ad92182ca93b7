''' <summary>
''' Imports a sheet of decisions, shows it in the grid and saves it. Import is set True once the
''' first decision is saved, even if a later row fails, so the caller can check it after the form closes.
''' </summary>
Public Class frmQuyetDinhThoiHocImportExcel
    ''' <summary>
    ''' SelectedIndexChanged on the sheet combo does nothing while this is False. It is cleared
    ''' while a sheet is being reloaded and set back to True on both the success path and the
    ''' exception path.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' Holds the path of the chosen workbook. It stays empty until a file is picked, and sheet
    ''' loading is skipped while it is blank.
    ''' </summary>
    Private xlsFileName As String = ""
    ''' <summary>
    ''' Only ever assigned True in this form, so once set it stays True for the rest of the form's
    ''' life.
    ''' </summary>
    Public Import As Boolean = False
    Private Sub frmNhapDiemExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpDataGridView(grdViewQuyetDinh)
        ' Sheet selection events are handled only after the grid has been set up.
        Loader = True
    End Sub

    Private Sub frmNhapDiemExcel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim oBrush As Brush
        ' A new brush is built on every paint and disposed right after the fill. The 90 degree
        ' angle runs the gradient vertically, from gBgColor1 to gBgColor2, over the form's full
        ' outer size.
        oBrush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(oBrush, 0, 0, Me.Width, Me.Height)
        oBrush.Dispose()
    End Sub

    Private Sub frmNhapDiemExcel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        With dlgOpenFile
            .Filter = "Tệp file Excel|*.xlsx"
            .FilterIndex = 1
        End With
        If dlgOpenFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor

            xlsFileName = dlgOpenFile.FileName

            Try
                Dim exp As New GarviLin.UniLibrary.ExportToExcel
                Dim sheetTable As DataTable = exp.GetSheetNameTable(xlsFileName)
                FillCombo(cmbChonFile, sheetTable.DefaultView, "SheetName", "SheetName1")
                ' Selecting the first sheet raises SelectedIndexChanged, which loads that sheet
                ' into the grid. If the workbook has no sheets, index 0 throws, and the error is
                ' shown by the Catch below.
                cmbChonFile.SelectedIndex = 0
                Loader = True
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try

            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub cmbChonFile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChonFile.SelectedIndexChanged
        If Not Loader Then Exit Sub
        If cmbChonFile.SelectedIndex < 0 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ' Nothing is loaded until a file has been chosen through cmdOpen_Click.
        If xlsFileName.Trim <> "" Then
            Try
                ' Cleared so that a nested selection change cannot start a second load while this
                ' one is running.
                Loader = False
                grdViewQuyetDinh.DataSource = Nothing
                Dim xls As New GarviLin.UniLibrary.ExportToExcel
                Dim data As New DataTable
                data = xls.GetDataTable(xlsFileName, cmbChonFile.Text, 3)
                ' Drops rows with an empty or missing student code, and repeated header rows whose
                ' code cell holds the column caption. Every later count and loop works on this
                ' filtered view.
                data.DefaultView.RowFilter = "Ma_sv<>'' AND Ma_sv<>'Mã sinh viên'"
                grdViewQuyetDinh.DataSource = data.DefaultView
                ' The shown count is taken after filtering, so blank and header rows are not
                ' included.
                txtSo_sv.Text = data.DefaultView.Count
                ' IDs and names are looked up only when the sheet has both Ma_sv and Loai_QD
                ' columns. Otherwise the raw sheet stays in the grid, and saving will stop at the
                ' same check.
                If Check_valid(data) Then
                    CapNhatIDSinhVien(data)
                End If
                Loader = True
            Catch ex As Exception
                Loader = True
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim objHoSo_BLL As New GarviLin.BLL.Business.HoSo_BLL
            Dim objDS As New GarviLin.BLL.Business.DanhSach_BLL
            Dim nSoSVXetHTiep As Integer
            Dim nSoSVKhongdat As Integer
            ' This is Nothing until a sheet has been loaded, which is the case the Else branch
            ' reports.
            Dim dv As DataView = grdViewQuyetDinh.DataSource
            Dim nSo_QD As String = ""
            Dim nID_QD As Integer
            Me.Cursor = Cursors.WaitCursor
            If (Not dv Is Nothing) Then
                Dim Stream As New System.IO.MemoryStream
                ' Exit Sub inside the Try still runs the Finally block, so the cursor is reset.
                If Not Check_valid(dv.Table) Then Exit Sub
                For i As Integer = 0 To dv.Count - 1
                    ' A row whose student code was not found holds 0 here and is skipped. Column
                    ' names are matched case-insensitively, so ID_SV reads the ID_sv column added
                    ' by CapNhatIDSinhVien.
                    If dv.Item(i)("ID_SV") > 0 Then
                        Dim objQD As New GarviLin.Entity.Entity.DanhSachXetLenLop
                        Dim objQD_BLL As New GarviLin.BLL.Business.DanhSachXetLenLop_BLL

                        objQD.Hoc_ky = dv.Item(i)("Hoc_ky")
                        objQD.Nam_hoc = dv.Item(i)("Nam_hoc")
                        objQD.So_qd = dv.Item(i)("So_qd").ToString
                        objQD.Ngay_qd = dv.Item(i)("Ngay_qd")
                        objQD.Ly_do = dv.Item(i)("Noi_dung").ToString
                        objQD.Loai_qd = dv.Item(i)("Loai_qd")
                        objQD.UserName = gobjUser.UserName
                        ' Only decision types 1 to 6 with a number, a term above 0 and a year, and
                        ' for type 4 a new class, are saved. Other rows are skipped without being counted.
                        If objQD.Loai_qd >= 1 And objQD.Loai_qd <= 6 And objQD.So_qd <> "" And objQD.Hoc_ky > 0 And objQD.Nam_hoc <> "" And (objQD.Loai_qd <> 4 OrElse dv.Item(i)("ID_lop_moi") > 0) Then
                            ' A decision header is inserted only when the number differs from the
                            ' previous saved row. Rows numbered A, A, B, A give three headers (A,
                            ' B, A), and each detail row uses the latest header's ID.
                            If nSo_QD <> objQD.So_qd Then
                                nID_QD = objQD_BLL.Insert_QuyetDinhThoiHoc(objQD)
                                ' If a later row throws, the loop stops there, headers and details
                                ' already inserted are kept, and the form stays open.
                                Import = True
                                nSo_QD = objQD.So_qd
                            End If

                            Dim objDSXLL As New GarviLin.Entity.Entity.DanhSachXetLenLop
                            objDSXLL.ID_sv = dv.Item(i)("ID_SV")
                            objDSXLL.ID_lop_cu = dv.Item(i)("ID_lop_cu")
                            objDSXLL.ID_qd = nID_QD
                            ' For type 4, the new class is kept and the student's marks are
                            ' updated from the old class to the new one before the detail row is
                            ' inserted. All other types store 0 as the new class.
                            If dv.Item(i)("Loai_qd") = 4 Then
                                objDSXLL.ID_lop_moi = dv.Item(i)("ID_lop_moi")
                                objDSXLL.Loai_qd = 4
                                ' Xet học tiếp thì Update điểm lên lớp 
                                Dim objQDXLL As New GarviLin.BLL.Business.DanhSachXetLenLop_BLL
                                objQDXLL.Update_Diem_XetHocTiep(objDSXLL.ID_lop_cu, objDSXLL.ID_lop_moi, objDSXLL.ID_sv)
                            Else
                                objDSXLL.ID_lop_moi = 0
                                objDSXLL.Loai_qd = dv.Item(i)("Loai_qd")
                            End If
                            objQD_BLL.Insert_QuyetDinhThoiHocChiTiet(objDSXLL)
                            ' Counts only detail rows that passed the filter above.
                            nSoSVXetHTiep = nSoSVXetHTiep + 1
                        End If
                    End If
                Next

                ' The form shows the success message and closes only when at least one detail row
                ' was saved. Otherwise it stays open so the data can be checked.
                If nSoSVXetHTiep > 0 Or nSoSVKhongdat > 0 Then
                    Thongbao("Đã thêm mới " & nSoSVXetHTiep.ToString & " sinh viên theo quyết định thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Import = True
                    Me.Close()
                Else
                    Thongbao("Không thêm được sinh viên nào vào Quyết định, bạn hãy kiểm tra dữ liệu đầu vào có đúng không?", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
            Else
                Thongbao("Bạn hãy chọn file dữ liệu danh sách sinh viên để cập nhật vào lớp !", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    Private Sub cmdDownloadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownloadFile.Click
        Try
            Dim FileName As String
            With dlgSaveFile
                .Filter = "Tệp file Excel|*.xlsx"
                .FilterIndex = 1
                .FileName = "DanhSachQuyetDinhThoiHocNgungHocMau"
            End With
            If dlgSaveFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                FileName = dlgSaveFile.FileName

                ' Writes the template embedded in the resources to the chosen path. File.Create
                ' overwrites any existing file there.
                Dim Stream As New System.IO.MemoryStream(My.Resources.DanhSachQuyetDinhThoiHocNgungHocMau)
                Dim f As System.IO.FileStream
                f = System.IO.File.Create(FileName)
                Stream.WriteTo(f)
                f.Close()

                Dim Result As MsgBoxResult
                Result = Thongbao("Đã tải file mẫu thành công, bạn có muốn mở file không?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter)
                If Result = MsgBoxResult.Yes Then
                    ' Opens the saved file with the application that the system associates with
                    ' .xlsx.
                    Process.Start(FileName)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the lookup columns if they are missing, then walks the filtered view only, so blank and
    ''' header rows get no IDs. For each row it resolves the student code to an ID, name and current
    ''' class, resolves Ten_lop to a new class ID, and writes the decision type's name. A blank code
    ''' or class name gives 0.
    ''' </summary>
    Private Sub CapNhatIDSinhVien(ByVal dtSV As DataTable)
        Dim objHoSoBLL As New GarviLin.BLL.Business.HoSo_BLL
        Dim nID_SV, nID_Lop_Cu, nID_Lop_Moi As Integer
        Dim Ten_SV, Ten_Lop_Cu As String
        nID_SV = 0
        nID_Lop_Cu = 0
        nID_Lop_Moi = 0
        Ten_SV = ""
        Ten_Lop_Cu = ""
        ' Typed as Integer so that cmdSave_Click can compare the value with 0.
        If Not dtSV.Columns.Contains("ID_sv") Then dtSV.Columns.Add("ID_sv", GetType(Integer))
        If Not dtSV.Columns.Contains("Ho_ten") Then dtSV.Columns.Add("Ho_ten")
        If Not dtSV.Columns.Contains("Ten_loai_QD") Then dtSV.Columns.Add("Ten_loai_QD")

        If Not dtSV.Columns.Contains("ID_lop_moi") Then dtSV.Columns.Add("ID_lop_moi", GetType(Integer))
        If Not dtSV.Columns.Contains("ID_lop_cu") Then dtSV.Columns.Add("ID_lop_cu", GetType(Integer))
        If Not dtSV.Columns.Contains("Ten_lop_cu") Then dtSV.Columns.Add("Ten_lop_cu")


        For i As Integer = 0 To dtSV.DefaultView.Count - 1
            If dtSV.DefaultView.Item(i)("Ma_sv").ToString.Trim <> "" Then
                ' The name and old-class variables are passed to GetID_SV, and whatever they hold
                ' after the call is written to the row below.
                nID_SV = objHoSoBLL.GetID_SV(dtSV.DefaultView.Item(i)("Ma_sv").ToString.Trim, Ten_SV, nID_Lop_Cu, Ten_Lop_Cu)
            Else
                nID_SV = 0
                Ten_SV = ""
                nID_Lop_Cu = 0
                Ten_Lop_Cu = ""
            End If

            ' A sheet without a Ten_lop column throws here. The error reaches the Catch in
            ' cmbChonFile_SelectedIndexChanged.
            If dtSV.DefaultView.Item(i)("Ten_lop").ToString.Trim <> "" Then
                nID_Lop_Moi = objHoSoBLL.GetID_lop(dtSV.DefaultView.Item(i)("Ten_lop").ToString.Trim)
            Else
                nID_Lop_Moi = 0
            End If

            dtSV.DefaultView.Item(i)("ID_sv") = nID_SV
            dtSV.DefaultView.Item(i)("Ho_ten") = Ten_SV
            dtSV.DefaultView.Item(i)("ID_lop_cu") = nID_Lop_Cu
            dtSV.DefaultView.Item(i)("Ten_lop_cu") = Ten_Lop_Cu
            dtSV.DefaultView.Item(i)("ID_lop_moi") = nID_Lop_Moi
            ' Check_valid has already ensured this column exists when the method is called from
            ' sheet loading.
            If dtSV.Columns.Contains("Loai_QD") Then
                dtSV.DefaultView.Item(i)("Ten_loai_QD") = GetTen_Loai_QD(dtSV.DefaultView.Item(i)("Loai_QD").ToString)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The string is compared against the integer cases through implicit conversion. For example,
    ''' "4" returns the type 4 name and "7" returns "". Text that cannot be converted, such as an
    ''' empty cell, throws and is caught, which also returns "".
    ''' </summary>
    Private Function GetTen_Loai_QD(ByVal Loai_QD As String) As String
        Try
            Select Case Loai_QD
                Case 1
                    Return "Ngừng học, Nghỉ học bảo lưu"
                Case 2
                    Return "Thôi học"
                Case 3
                    Return "Chuyển trường"
                Case 4
                    Return "Xét học tiếp"
                Case 5
                    Return "Chuyển lớp"
                Case 6
                    Return "Xóa tên khỏi lớp"
                Case Else
                    Return ""
            End Select
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when both Ma_sv and Loai_QD columns exist. If an exception occurs, for
    ''' example when dt is Nothing, the message is shown and the function falls through to its
    ''' default of False.
    ''' </summary>
    Private Function Check_valid(ByVal dt As DataTable) As Boolean
        Try
            If Not (dt.Columns.Contains("Ma_sv") And dt.Columns.Contains("Loai_QD")) Then
                Thongbao("File mẫu dữ liệu không đúng, bạn hãy tài file mẫu và nhập liệu để import !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            End If
            Return True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function

End Class
