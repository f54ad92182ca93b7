' Imports admission records from an Excel workbook through the admission business layer. The
' caller opens the form with the ShowDialog overload, passing a year and an admission system. The
' user then picks an .xlsx file, and its sheet names fill a combo. Choosing a sheet reads it into
' a DataTable, and the table's default view, filtered to rows that have a name, is bound to the
' grid. On save, that same view is checked for a Ho_ten column, gender and birthplace text are
' turned into ID columns, and each row becomes a HoSoTuyenSinh passed to
' Insert_HoSoTuyenSinh_Import_HVCTKQHCM.
Imports GarviLin.UniLibrary
Imports System.Data
Imports System.IO
Imports System.Data.OleDb
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity

Public Class frmTuyenSinhImportZENNONIX
    ''' <summary>
    ''' Gates cmbChonFile_SelectedIndexChanged. It is False until Load finishes and while a sheet is
    ''' being rebound, so selection changes made during loading do not start another read.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' Path of the workbook picked in cmdOpen_Click. While it is empty, the sheet handler reads
    ''' nothing.
    ''' </summary>
    Private xlsFileName As String = ""

    Private mNam_tuyen_sinh As Integer = 0
    ''' <summary>
    ''' Holds the admission system ID as text: ShowDialog converts the Integer argument into it, and
    ''' cmdSave_Click converts it back with CInt for every record.
    ''' </summary>
    Private mID_he_tuyen_sinh As String = ""
    ''' <summary>
    ''' Set True just before the form closes after a save that inserted at least one row, so the
    ''' caller can tell whether anything was imported.
    ''' </summary>
    Public Import As Boolean = False
#Region "Control"
    ''' <summary>
    ''' Stores the year and system ID before the modal dialog starts, so they are already set when
    ''' Load and every later handler run.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal Nam_tuyen_sinh As Integer, ByVal ID_he_tuyen_sinh As Integer)
        mNam_tuyen_sinh = Nam_tuyen_sinh
        mID_he_tuyen_sinh = ID_he_tuyen_sinh
        MyBase.ShowDialog()
    End Sub
    Private Sub frmNhapDiemExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SetUpDataGridView(grdDanhSachThiSinh)
        Loader = True
    End Sub

    Private Sub frmNhapDiemExcel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Fills the whole form with a gradient between the two shared background colours at a 90
        ' degree angle. The brush is disposed after each paint.
        Dim rc As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim br As New System.Drawing.Drawing2D.LinearGradientBrush _
            (rc, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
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
        If dlgOpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            xlsFileName = dlgOpenFile.FileName
            Try
                'đọc tên sheet để đưa vào cmb
                Dim xls As New ExportToExcel
                ' If reading the sheet names fails, the Catch shows the exception text, and the
                ' cursor is still reset afterwards.
                Dim dt As DataTable = xls.GetSheetNameTable(xlsFileName)
                FillCombo(cmbChonFile, dt.DefaultView, "SheetName", "SheetName1")
                ' Selecting the first sheet lets cmbChonFile_SelectedIndexChanged load it into the
                ' grid, because Loader is already True after Load.
                cmbChonFile.SelectedIndex = 0
                Loader = True
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
            Me.Cursor = Cursors.Default
        End If

    End Sub
    Private Sub cmbChonFile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChonFile.SelectedIndexChanged
        If Loader = False Then Exit Sub
        If cmbChonFile.SelectedIndex < 0 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor

        'Đọc Sheet và fill vào datagridview
        If xlsFileName.Trim <> "" Then
            Try
                ' Cleared while the grid is rebound so that selection events raised meanwhile
                ' return early. Both the success path and the Catch set it back to True.
                Loader = False
                grdDanhSachThiSinh.DataSource = Nothing
                Dim xls As New ExportToExcel
                Dim dt As New DataTable
                dt = xls.GetDataTable(xlsFileName, cmbChonFile.Text, 4)

                ' Hides blank rows and any repeated header row whose name cell holds the column
                ' caption. cmdSave_Click and CapNhatIDSinhVien later work on this same filtered
                ' view. If the sheet has no Ho_ten column, the filter expression throws and the
                ' Catch reports it.
                dt.DefaultView.RowFilter = "Ho_ten<>'' AND Ho_ten<>'Họ và tên'"
                grdDanhSachThiSinh.DataSource = dt.DefaultView
                'đếm số sv trong lớp
                txtSo_sv.Text = dt.DefaultView.Count

                '' kiem tra du lieu file import vao co phu hop ko? truong hop du lieu nguon ko dung thi ko dua vao grid
                Check_valid(dt)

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
            Dim lstHoSo_THPT As New HoSoTuyenSinh_BLL
            ' The grid source is the sheet table's DefaultView, so dvData.Table.DefaultView is
            ' this same filtered view. Row positions here therefore match the rows
            ' CapNhatIDSinhVien updates.
            Dim dvData As DataView = CType(grdDanhSachThiSinh.DataSource, DataView)
            Me.Cursor = Cursors.WaitCursor
            If Not dvData Is Nothing Then
                Dim dataStream As New System.IO.MemoryStream
                ' Validation comes first. CapNhatIDSinhVien then adds and fills ID_gioi_tinh and
                ' ID_tinh_ns, which the loop reads without checking that the columns exist.
                If Check_valid(dvData.Table) = False Then
                    Exit Sub
                End If

                ''cap nhat ID_tinh
                CapNhatIDSinhVien(dvData.Table)
                Dim i As Integer
                Dim so_sv_them_moi As Integer
                Dim so_sv_cap_nhat As Integer = 0

                ' Each pass builds one record and inserts it at once. An exception on a later row,
                ' such as a missing column, ends the loop through the Catch, and the rows inserted
                ' before it stay saved.
                For i = 1 To dvData.Count - 1
                    'Thêm mới
                    Dim ho_so_tuyen_sinh = New HoSoTuyenSinh
                    'mã hồ sơ
                    If dvData.Table.Columns.Contains("Ma_sv") Then ho_so_tuyen_sinh.Ma_ho_so = dvData(i)("Ma_sv").ToString.Trim
                    If dvData.Table.Columns.Contains("Ten_lop") Then ho_so_tuyen_sinh.Ma_truong_THPT = dvData(i)("Ten_lop").ToString.Trim
                    'năm tuyển sinh
                    ho_so_tuyen_sinh.Nam_tuyen_sinh = mNam_tuyen_sinh
                    'hệ tuyển sinh
                    ho_so_tuyen_sinh.id_he_nhap_hoc = CInt(mID_he_tuyen_sinh)
                    'họ tên
                    ho_so_tuyen_sinh.Ho_ten = dvData(i)("Ho_ten").ToString.Trim
                    'ngày sinh
                    If dvData(i)("Ngay_sinh").ToString.Trim <> "" AndAlso IsDate(dvData(i)("Ngay_sinh").ToString.Trim) Then
                        ' Ngay_sinh is left at its default when the cell is blank or cannot be
                        ' read as a date.
                        ho_so_tuyen_sinh.Ngay_sinh = CDate(dvData(i)("Ngay_sinh").ToString.Trim)
                    End If
                    'giới tính
                    ho_so_tuyen_sinh.ID_gioi_tinh = CInt(dvData(i)("ID_gioi_tinh").ToString)
                    'nơi sinh
                    ho_so_tuyen_sinh.ID_tinh_ns = dvData(i)("ID_tinh_ns").ToString
                    'năm vào đảng
                    If dvData(i)("Nam_vao_dang").ToString <> "" AndAlso IsNumeric(dvData(i)("Nam_vao_dang").ToString) Then
                        ' Nam_vao_dang is set only when the cell holds a number; otherwise the
                        ' property keeps its default.
                        ho_so_tuyen_sinh.Nam_vao_dang = CInt(dvData(i)("Nam_vao_dang").ToString())
                    End If

                    'trinh_do_chuyen_mon
                    ho_so_tuyen_sinh.Trinh_do_chuyen_mon = dvData(i)("Trinh_do_chuyen_mon").ToString()
                    'He so luong
                    If dvData(i)("He_so_luong").ToString <> "" AndAlso IsNumeric(dvData(i)("He_so_luong").ToString) Then
                        ' He_so_luong and Phu_cap_chuc_vu are assigned from the cell text only
                        ' when that text is numeric.
                        ho_so_tuyen_sinh.He_so_luong = dvData(i)("He_so_luong").ToString()
                    End If
                    'Phu cap
                    If dvData(i)("Phu_cap_chuc_vu").ToString <> "" AndAlso IsNumeric(dvData(i)("Phu_cap_chuc_vu").ToString) Then
                        ho_so_tuyen_sinh.Phu_cap_chuc_vu = dvData(i)("Phu_cap_chuc_vu").ToString()
                    End If
                    'Chuc vu
                    ho_so_tuyen_sinh.Chuc_vu_don_vi_cong_tac = dvData(i)("Chuc_vu_don_vi_cong_tac").ToString()
                    'Chuc danh quy hoach
                    ho_so_tuyen_sinh.Chuc_danh_quy_hoach = dvData(i)("Chuc_danh_quy_hoach").ToString()
                    'Đối tượng
                    ho_so_tuyen_sinh.Dien_uu_tien = dvData(i)("Dien_uu_tien").ToString()
                    'Văn bằng xét tuyển
                    ho_so_tuyen_sinh.Van_bang_xet_tuyen = dvData(i)("Van_bang_xet_tuyen").ToString()
                    'Đơn vị
                    ho_so_tuyen_sinh.Don_vi = dvData(i)("Don_vi").ToString()
                    'sdt
                    ho_so_tuyen_sinh.Dienthoai_canhan = dvData(i)("Dienthoai_canhan").ToString()

                    'Ghi_chu
                    ho_so_tuyen_sinh.Ghi_chu_tuyen_sinh = dvData(i)("Ghi_chu").ToString()

                    ho_so_tuyen_sinh.Nguoi_tiep_nhan = dvData(i)("Nguoi_tiep_nhan").ToString()

                    ' Inserted one at a time, so the success message counts rows actually passed
                    ' to the business layer.
                    lstHoSo_THPT.Insert_HoSoTuyenSinh_Import_HVCTKQHCM(ho_so_tuyen_sinh)

                    so_sv_them_moi = so_sv_them_moi + 1
                Next
                '' thông báo thành công
                If so_sv_them_moi > 0 Or so_sv_cap_nhat > 0 Then
                    Thongbao("Đã thêm mới " & so_sv_them_moi.ToString & " học viên và cập nhật " & so_sv_cap_nhat.ToString & " học viên thành công !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                    Import = True
                    Me.Close()
                Else
                    ' Shown when the loop inserted nothing, for example when the filtered view
                    ' holds no rows to import.
                    Thongbao("Bạn hãy chọn file dữ liệu danh sách học viên để cập nhật vào lớp !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn hãy chọn file dữ liệu danh sách học viên để cập nhật vào lớp !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    'Nut download file mau
    Private Sub cmdDownloadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownloadFile.Click
        Try
            With dlgSaveFile
                .Filter = "Tệp file Excel|*.xlsx"
                .FilterIndex = 1
                .FileName = "DanhSachTuyenSinhCCLLCTMau"
            End With
            If dlgSaveFile.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim FileName As String = dlgSaveFile.FileName
                ' Copies the embedded template bytes to the chosen path, replacing any existing
                ' file there. The user is then offered to open it through the shell's associated
                ' program.
                Dim dataStream As New System.IO.MemoryStream(My.Resources.DanhSachTuyenSinhCCLLCTMau)
                Dim fs As System.IO.FileStream = System.IO.File.Create(FileName)
                dataStream.WriteTo(fs)
                fs.Close()
                If Thongbao("Đã tải file mẫu thành công, bạn có muốn mở file không?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                    Process.Start(FileName)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

    'Hàm chuyển text Giới tính và Nơi sinh trong file danh sách tuyển sinh sang ID_gioi_tinh và ID_tinh_ns
    Private Sub CapNhatIDSinhVien(ByVal dtSV As DataTable)
        Dim lstHoSo_BLL As New HoSo_BLL
        Dim lstDanhMuc As New DanhMuc_BLL
        Dim i As Integer = 0
        Dim dv_DM As DataView
        ' The province list is loaded once per save. GetID_tinh reuses this view and replaces its
        ' RowFilter for each name.
        dv_DM = lstDanhMuc.LoadDanhMuc("SELECT * FROM svTinh").DefaultView
        ' Columns are added only when missing. ID_gioi_tinh is rewritten for every row below,
        ' while ID_tinh_ns is filled only when a Noi_sinh column exists.
        If Not dtSV.Columns.Contains("ID_gioi_tinh") Then dtSV.Columns.Add("ID_gioi_tinh", GetType(Integer))
        If Not dtSV.Columns.Contains("ID_tinh_ns") Then dtSV.Columns.Add("ID_tinh_ns", GetType(String))

        Dim j As Integer
        For j = 0 To dtSV.DefaultView.Count - 1
            ' -1 is the fallback for a missing or unrecognised gender. The tests use upper-cased
            ' text, so Nam becomes NAM and gives 0, and Nữ becomes NỮ and gives 1. The female test
            ' runs second, so text containing both ends as 1.
            dtSV.DefaultView(j)("ID_gioi_tinh") = -1
            If dtSV.Columns.Contains("Gioi_tinh") Then
                If dtSV.DefaultView(j)("Gioi_tinh").ToString.ToUpper.Contains("NAM") Then
                    dtSV.DefaultView(j)("ID_gioi_tinh") = 0
                End If
                If dtSV.DefaultView(j)("Gioi_tinh").ToString.ToUpper.Contains("NU") Or dtSV.DefaultView(j)("Gioi_tinh").ToString.ToUpper.Contains("NỮ") Then
                    dtSV.DefaultView(j)("ID_gioi_tinh") = 1
                End If
            End If

            If dtSV.Columns.Contains("Noi_sinh") Then
                ' Birthplace text is matched against province names; a blank or unmatched name
                ' stores "0".
                dtSV.DefaultView(j)("ID_tinh_ns") = GetID_tinh(dv_DM, dtSV.DefaultView(j)("Noi_sinh").ToString)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Returns the ID_tinh of the first province whose Ten_tinh contains the given text, and "0"
    ''' for blank text or no match. If setting the filter throws, the message is shown and the
    ''' function returns Nothing, since no value is assigned on that path.
    ''' </summary>
    Private Function GetID_tinh(ByVal dvDM As DataView, ByVal Ten_tinh As String) As String
        Try
            If Ten_tinh.Trim = "" Then Return "0"
            ' Single quotes are doubled inside the filter literal. For example, Hà Nội gives
            ' Ten_tinh LIKE '%Hà Nội%', which matches any province name containing it.
            dvDM.RowFilter = "Ten_tinh LIKE '%" & Ten_tinh.Replace("'", "''") & "%'"
            If dvDM.Count > 0 Then
                Return dvDM(0)("ID_tinh").ToString
            Else
                Return "0"
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''Kiểm tra tên cột có phù hợp với file excel nguồn không
    Private Function Check_valid(ByVal dt As DataTable) As Boolean
        ' Only the presence of Ho_ten is checked. The function returns True when the column is
        ' there and warns and returns False when it is not. After an exception it returns False,
        ' the Boolean default.
        Try
            If Not dt.Columns.Contains("Ho_ten") Then
                Thongbao("File mẫu dữ liệu không đúng, bạn hãy tài file mẫu và nhập liệu để import !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
End Class
