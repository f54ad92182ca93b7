' Imports a class-assignment list from an Excel workbook. Opening a .xlsx file lists its sheets in
' cmbChonFile, and picking a sheet loads its rows into grdDanhSachThiSinh through a filtered
' DataView. Saving checks the columns and resolves each student code and class name to IDs. It
' then inserts a list entry for every resolvable student that Check_DanhSach does not report, and
' writes a per-row result into Ket_qua. The Loader flag is cleared while a sheet is loading so the
' combo handler exits early, and a template workbook stored in the resources can be saved for
' users to fill.
Imports GarviLin.UniLibrary
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports System.IO
Imports System.Data

Public Class frmPhanLopImportExcel
    ''' <summary>
    ''' Gate for cmbChonFile_SelectedIndexChanged. It is set False during a sheet load and restored
    ''' afterwards on both the success and the error path.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Path of the chosen workbook. While it stays blank, selecting a sheet loads nothing.
    ''' </summary>
    Dim xlsFileName As String = ""
    ''' <summary>
    ''' Set True only after at least one row was inserted, just before the form closes, so the
    ''' caller can tell the list changed.
    ''' </summary>
    Public Import As Boolean = False

    Private Sub frmNhapDiemExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpDataGridView(grdDanhSachThiSinh)
        Loader = True
    End Sub

    Private Sub frmNhapDiemExcel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' A new vertical gradient brush is built on every paint to match the current form size, so
        ' it is disposed straight after use.
        Dim bBackBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush( _
                       New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, _
                       gBgColor2, 90)
        Dim g As Graphics = e.Graphics
        g.FillRectangle(bBackBrush, 0, 0, Me.Width, Me.Height)
        bBackBrush.Dispose()
    End Sub

    Private Sub frmNhapDiemExcel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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
                Dim excel As New ExportToExcel()
                ' Setting SelectedIndex to 0 selects the first sheet and raises
                ' SelectedIndexChanged, which loads that sheet. If the workbook yields no sheet
                ' rows, this assignment throws and the catch shows the message instead.
                Dim dt As DataTable = excel.GetSheetNameTable(xlsFileName)
                FillCombo(cmbChonFile, dt.DefaultView, "SheetName", "SheetName1")
                cmbChonFile.SelectedIndex = 0
                Loader = True
            Catch ex As Exception
                Thongbao(ex.Message)
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub cmbChonFile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChonFile.SelectedIndexChanged
        If Not Loader Then Exit Sub
        If cmbChonFile.SelectedIndex >= 0 Then
            Me.Cursor = Cursors.WaitCursor
            If xlsFileName.Trim <> "" Then
                Try
                    ' Cleared before rebinding the grid so any index change raised meanwhile
                    ' returns at once.
                    Loader = False
                    grdDanhSachThiSinh.DataSource = Nothing

                    Dim excel As New ExportToExcel()
                    Dim dtSV As New DataTable
                    dtSV = excel.GetDataTable(xlsFileName, cmbChonFile.Text, 3)
                    ' Drops blank codes and rows that repeat the header text, so both the grid and
                    ' txtSo_sv count only data rows while dtSV keeps every row. If the sheet has
                    ' no Ma_sv column, this filter throws and the catch reports it before
                    ' Check_valid runs.
                    dtSV.DefaultView.RowFilter = "Ma_sv<>'' AND Ma_sv<>'Mã sinh viên'"
                    grdDanhSachThiSinh.DataSource = dtSV.DefaultView
                    txtSo_sv.Text = dtSV.DefaultView.Count

                    ' The result is ignored here, because Check_valid only warns at this point.
                    ' cmdSave_Click repeats the check and stops on failure.
                    Check_valid(dtSV)

                    Loader = True
                Catch ex As Exception
                    Loader = True
                    Thongbao(ex.Message)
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
            Dim rc As Integer
            Dim obj As New DanhSach_BLL
            Dim hs As New HoSo_BLL
            Dim dv As DataView

            ' This is the DataView bound by the sheet handler, and it is Nothing until a sheet has
            ' loaded.
            dv = grdDanhSachThiSinh.DataSource
            Dim nCountInsert As Integer

            Me.Cursor = Cursors.WaitCursor
            If Not dv Is Nothing Then
                Dim st As New MemoryStream

                ' Exit Sub inside Try still runs the Finally block, so the cursor is restored.
                If Not Check_valid(dv.Table) Then Exit Sub

                ' Must run before the loop, which reads the ID_sv and ID_lop columns this call
                ' adds and fills.
                CapNhatIDSinhVien(dv.Table)

                Dim nRow As Integer
                ' Walks the filtered view only. Rows whose student or class did not resolve hold 0
                ' and are skipped, keeping the message CapNhatIDSinhVien wrote.
                For nRow = 0 To dv.Count - 1
                    If dv(nRow)("ID_sv") > 0 AndAlso dv(nRow)("ID_lop") > 0 Then
                        Dim objSV As New DanhSach
                        If Not obj.Check_DanhSach(dv(nRow)("ID_sv")) Then
                            objSV.ID_sv = dv(nRow)("ID_sv")
                            objSV.ID_lop = dv(nRow)("ID_lop")
                            rc = obj.Insert_DanhSach(objSV)
                            ' Only a positive return from Insert_DanhSach counts toward the total
                            ' and marks the row as assigned.
                            If rc > 0 Then
                                dv(nRow)("Ket_qua") = "Phân lớp thành công"
                                nCountInsert += rc
                            End If
                        Else
                            dv(nRow)("Ket_qua") = "Sinh viên đã phân lớp rồi"
                        End If
                    End If
                Next

                ' The form stays open when nothing was inserted, so the user can read each row's
                ' reason in the Ket_qua column.
                If nCountInsert > 0 Then
                    Thongbao("Đã phân lớp cho " & nCountInsert.ToString & " sinh viên thành công !")
                    Me.Import = True
                    Me.Close()
                Else
                    Thongbao("Không có sinh viên nào được phân lớp, bạn kiểm tra dữ liệu !")
                End If

            Else
                Thongbao("Bạn hãy chọn file dữ liệu danh sách sinh viên để phân lớp !")
            End If

        Catch ex As Exception
            Thongbao(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub cmdDownloadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownloadFile.Click
        Try
            With dlgSaveFile
                .Filter = "Tệp file Excel|*.xlsx"
                .FilterIndex = 1
                .FileName = "DanhSachPhanLopMau"
            End With
            If dlgSaveFile.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim xlsFile As String = dlgSaveFile.FileName
                Dim arrContent As New MemoryStream(My.Resources.DanhSachPhanLopMau)
                ' File.Create overwrites an existing file. The stream is closed before
                ' Process.Start opens the file with its associated application.
                Dim fsDest As FileStream = File.Create(xlsFile)
                arrContent.WriteTo(fsDest)
                fsDest.Close()
                If Thongbao("Đã tải file mẫu thành công, bạn có muốn mở file không?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Process.Start(xlsFile)
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Adds ID_sv, ID_lop and Ket_qua to the table if missing, which the grid then shows. For each
    ''' filtered row it looks up the trimmed code with GetID_SV, and matches the class name exactly
    ''' against the currently studying classes limited by gobjUser.dsID_lop_sql. For example, a
    ''' known code with an unknown class gives ID_lop 0 and "Không tìm thấy tên lớp". If both are
    ''' unknown, the row gets "Không tìm thấy mã sinh viên; tên lớp".
    ''' </summary>
    Private Sub CapNhatIDSinhVien(ByVal dtSV As DataTable)
        Dim objHoSo As New HoSo_BLL
        Dim objDM As New DanhMuc_BLL
        Dim objLop As New Lop_BLL(gobjUser.dsID_lop_sql)

        Dim dvLop As DataView
        dvLop = objLop.Danh_sach_lop_dang_hoc.DefaultView

        Dim IDSV, IDLop As Integer
        IDSV = 0 : IDLop = 0

        If Not dtSV.Columns.Contains("ID_sv") Then dtSV.Columns.Add("ID_sv", GetType(Integer))
        If Not dtSV.Columns.Contains("ID_lop") Then dtSV.Columns.Add("ID_lop", GetType(Integer))
        If Not dtSV.Columns.Contains("Ket_qua") Then dtSV.Columns.Add("Ket_qua")

        Dim nRow As Integer
        For nRow = 0 To dtSV.DefaultView.Count - 1
            ' Cleared on every pass so a repeated save does not keep earlier messages.
            dtSV.DefaultView(nRow)("Ket_qua") = ""
            If dtSV.DefaultView(nRow)("Ma_sv").ToString.Trim <> "" Then
                IDSV = objHoSo.GetID_SV(dtSV.DefaultView(nRow)("Ma_sv").ToString.Trim)
            Else
                IDSV = 0
            End If

            If dtSV.DefaultView(nRow)("Ten_lop").ToString.Trim <> "" Then
                ' Quotes are doubled so a name like O'Neil stays one string literal in the filter.
                ' When several classes match, the first row wins.
                dvLop.RowFilter = "Ten_lop='" & dtSV.DefaultView(nRow)("Ten_lop").ToString.Trim.Replace("'", "''") & "'"
                If dvLop.Count > 0 Then
                    IDLop = dvLop(0)("ID_lop")
                Else
                    IDLop = 0
                End If
            Else
                IDLop = 0
            End If

            If IDSV <= 0 AndAlso dtSV.DefaultView(nRow)("Ma_sv").ToString.Trim <> "" Then dtSV.DefaultView(nRow)("Ket_qua") = "Không tìm thấy mã sinh viên"
            If IDLop <= 0 AndAlso dtSV.DefaultView(nRow)("Ten_lop").ToString.Trim <> "" Then
                If dtSV.DefaultView(nRow)("Ket_qua").ToString <> "" Then
                    dtSV.DefaultView(nRow)("Ket_qua") += "; tên lớp"
                Else
                    dtSV.DefaultView(nRow)("Ket_qua") = "Không tìm thấy tên lớp"
                End If
            End If

            dtSV.DefaultView(nRow)("ID_sv") = IDSV
            dtSV.DefaultView(nRow)("ID_lop") = IDLop
        Next
    End Sub

    ''' <summary>
    ''' Substring match on Ten_tinh that returns the first matching ID_tinh, or "0" when nothing
    ''' matches. After an exception it shows the message and returns Nothing.
    ''' </summary>
    Private Function GetID_tinh(ByVal dvDM As DataView, ByVal Ten_tinh As String) As String
        Try
            dvDM.RowFilter = "Ten_tinh LIKE '%" & Ten_tinh.Replace("'", "''") & "%'"
            If dvDM.Count > 0 Then
                Return dvDM(0)("ID_tinh").ToString
            Else
                Return "0"
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Checks only that the Ma_sv and Ten_lop columns exist. On an exception it shows the message
    ''' and returns False, the Boolean default.
    ''' </summary>
    Private Function Check_valid(ByVal dt As DataTable) As Boolean
        Try
            If Not dt.Columns.Contains("Ma_sv") OrElse Not dt.Columns.Contains("Ten_lop") Then
                Thongbao("File mẫu dữ liệu không đúng, bạn hãy tài file mẫu và nhập liệu để import !")
                Return False
            End If
            Return True
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Function

End Class
