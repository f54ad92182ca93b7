' Imports admission records from an Excel workbook: the user opens an .xlsx file, picks a sheet,
' the sheet's rows are shown in grdViewDiem, and Save turns each row into a HoSoTuyenSinhKDCN
' entity written through HoSoTuyenSinhKDCN_BLL. Lookup tables for majors, areas, provinces,
' districts, schools and subject groups are fetched once at load into DataViews. The save loop
' narrows these views with RowFilter to turn the sheet's codes and names into IDs. The Loader flag
' makes the combo handlers do nothing while combos are being filled or a sheet is being rebound.
' Rows whose CMND already exists are not inserted; they are gathered into a table that is exported
' to Excel after the loop.
Imports GarviLin.UniLibrary
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity

''' <summary>
''' Form for importing admission records from a sheet; the sheet's columns are recognised by fixed
''' header names such as MHS, HOTEN, MANGANH and MATRUONG, and any column not present is simply
''' skipped.
''' </summary>
Public Class frmImportHoSoTuyenSinhKDCN
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' The Delete key passes the whole form to HandleCombo_Delkey.
    ''' </summary>
    Private Sub frmImportHoSoTuyenSinh_Excel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            Call HandleCombo_Delkey(Me)
        End If
    End Sub

    ''' <summary>
    ''' Stays False until Load has filled the combos, so selection events raised during filling are
    ''' ignored. The sheet handler also sets it False while it rebinds the grid.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Path of the chosen workbook; the sheet handler loads nothing while it is blank.
    ''' </summary>
    Dim xlsFileName As String = ""
    Dim dtNganhXetTuyen As New DataTable
    ''' <summary>
    ''' The views below are shared by every iteration of the save loop. Each lookup assigns a new
    ''' RowFilter and reads row 0, so a filter stays in force until the next row replaces it.
    ''' </summary>
    Dim dvTinh As New DataView
    Dim dvHuyen As New DataView
    Dim dvTruongTHPT As New DataView
    Dim dvNganhTuyenSinh As New DataView
    Dim dvKhuVuc As New DataView
    Dim dvToHopXetTuyen As New DataView
    Private mNam_hoc As String
    ''' <summary>
    ''' LoadComBox runs before Loader is set, so its own selection changes do not reach
    ''' cmbNam_tuyen_sinh_SelectedIndexChanged. The intake value is therefore computed here directly
    ''' instead.
    ''' </summary>
    Private Sub frmImportHoSoTuyenSinh_Excel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetQuyenTruyCap(Nothing, cmdSave, Nothing, Nothing, Nothing)
        LoadComBox()
        Loader = True
        ' Characters 3–4 of the year plus 5. For example, "2024" gives "24", which becomes 29. A
        ' year text shorter than four characters or not numeric there throws.
        txtKhoa_nhap_hoc.Text = (CInt(cmbNam_tuyen_sinh.Text.Substring(2, 2)) + 5).ToString
    End Sub

    Private Sub frmImportHoSoTuyenSinh_Excel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim stringBrush As Brush
        ' A vertical gradient (90 degrees) from gBgColor1 to gBgColor2 covers the whole client
        ' area; the brush is disposed right after the fill.
        stringBrush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(stringBrush, 0, 0, Me.Width, Me.Height)
        stringBrush.Dispose()
    End Sub
    Sub LoadComBox()
        ' Selects the current year as an Integer value on the filled year combo, and the first
        ' batch in cmbDot.
        Add_Nam(cmbNam_tuyen_sinh)
        cmbNam_tuyen_sinh.SelectedValue = DateTime.Now.Year
        cmbDot.SelectedIndex = 0
        Dim DanhMuc_BLL As New DanhMuc_BLL
        ' Each lookup is a full table read once per form; province and district lists are derived
        ' with Distinct from the school table, so only places that have a school appear.
        dvNganhTuyenSinh = DanhMuc_BLL.LoadDanhMuc("Select * from svNganh order by Ma_nganh").DefaultView
        dvKhuVuc = DanhMuc_BLL.LoadDanhMuc("Select * from svKhuVuc order by Ten_kv").DefaultView
        dvTinh = DanhMuc_BLL.LoadDanhMuc("Select Distinct Ma_tinh_THPT, Ten_tinh_THPT from svTruongTHPT order by Ma_tinh_THPT").DefaultView
        dvHuyen = DanhMuc_BLL.LoadDanhMuc("Select Distinct Ma_huyen_THPT, Ten_huyen_THPT,Ma_tinh_THPT from svTruongTHPT order by Ma_tinh_THPT, Ma_huyen_THPT").DefaultView
        dvTruongTHPT = DanhMuc_BLL.LoadDanhMuc("Select * from svTruongTHPT order by Ma_tinh_THPT, Ma_huyen_THPT, Ma_truong_THPT").DefaultView
        ' The subject groups of every year are loaded once; the save picks those of the year chosen then.
        dvToHopXetTuyen = DanhMuc_BLL.LoadDanhMuc("Select * from svTuyenSinhToHopXetTuyen order by ID_nganh_tuyen_sinh, Ma_to_hop").DefaultView
    End Sub
    ''' <summary>
    ''' Lists the sheets of the chosen .xlsx in cmbChonFile. Setting SelectedIndex to 0 fires the
    ''' sheet handler, which loads the first sheet because Load has already set Loader. A workbook
    ''' with no sheets makes that assignment throw, which is caught and shown.
    ''' </summary>
    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        With dlgOpenFile
            .Filter = "Tệp file Excel|*.xlsx"
            .FilterIndex = 1
        End With
        If dlgOpenFile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            xlsFileName = dlgOpenFile.FileName
            Try
                Dim excObj As New ExportToExcel
                Dim tblSheet As DataTable = excObj.GetSheetNameTable(xlsFileName)
                FillCombo(cmbChonFile, tblSheet.DefaultView, "SheetName", "SheetName1")
                cmbChonFile.SelectedIndex = 0
                Loader = True
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Reads the selected sheet into a DataTable and binds it to grdViewDiem; the save later reads
    ''' this same table back from the grid. Loader is dropped during the rebind and restored both on
    ''' success and in the Catch, so a failed read does not block later selections.
    ''' </summary>
    Private Sub cmbChonFile_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbChonFile.SelectedIndexChanged
        If Not Loader Then Exit Sub
        If cmbChonFile.SelectedIndex < 0 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        If xlsFileName.Trim <> "" Then
            Try
                Loader = False
                grdViewDiem.DataSource = Nothing
                Dim excObj As New ExportToExcel
                Dim tblSinhVien As New DataTable
                tblSinhVien = excObj.GetDataTable(xlsFileName, cmbChonFile.Text, 1)
                grdViewDiem.DataSource = tblSinhVien
                Loader = True
            Catch ex As Exception
                Loader = True
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        End If
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Tag is set to 1 only through this button, not when the form is closed another way.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
        Me.Tag = 1
    End Sub

    ''' <summary>
    ''' Converts every grid row into a record. For each row it fills fields from whichever known
    ''' columns exist, resolves lookup IDs, and either records the row as a duplicate by CMND or
    ''' inserts it and then runs the SoHS transfer and the admission-place update. A log entry and a
    ''' success message follow the loop, then the duplicates are exported.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If txtDauMa.Text.Trim = "" Then
                Thongbao("Bạn phải nhập tiền tố của mã hồ sơ!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Receives rows skipped because their CMND is already stored; its columns are what
            ' gets exported at the end.
            Dim dtbTrung As New DataTable
            dtbTrung.Columns.Add("SOBAODANH", GetType(String))
            dtbTrung.Columns.Add("Ho_ten", GetType(String))
            dtbTrung.Columns.Add("Ngay_sinh", GetType(String))
            dtbTrung.Columns.Add("CMND", GetType(String))
            dtbTrung.Columns.Add("SoDienThoai", GetType(String))
            Dim HoSoTuyenSinh_KDCN_BLL As New HoSoTuyenSinhKDCN_BLL
            Dim tblData As New DataTable
            ' The grid source is the DataTable bound by the sheet handler, and is Nothing when no
            ' sheet has been loaded.
            tblData = CType(grdViewDiem.DataSource, DataTable)
            If tblData Is Nothing Then
                Thongbao(" Không có dữ liệu để lưu ! ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If Not Check_valid() Then
                Exit Sub
            End If
            ' Log text; the Ma_sinh_vien of each inserted row is appended after a comma.
            Dim Noidung As String = "Nhập hồ sơ tuyển sinh từ excel năm tuyển sinh: " & cmbNam_tuyen_sinh.Text & " gồm những sinh viên sau: "
            For i As Integer = 0 To tblData.Rows.Count - 1
                Dim HoSoTuyenSinh As New HoSoTuyenSinhKDCN
                ' Queried inside the loop for each row: the first cell of GET_MA_HO_SO plus one.
                HoSoTuyenSinh.Ma_ho_so = CInt(HoSoTuyenSinh_KDCN_BLL.GET_MA_HO_SO.Rows(0)(0)) + 1


                HoSoTuyenSinh.So_ban_nhap_hoc = 9
                HoSoTuyenSinh.Nam_tuyen_sinh = cmbNam_tuyen_sinh.Text
                HoSoTuyenSinh.Dot_thi_tuyen_sinh = cmbDot.Text
                HoSoTuyenSinh.Khoa_nhap_hoc = txtKhoa_nhap_hoc.Text

                '*Xử lý số hồ sơ
                If tblData.Columns.Contains("MHS") Then
                    ' A non-empty MHS cell is taken as So_ho_so; an empty one asks Get_SoHoSo
                    ' using the year, the prefix and "9". Without an MHS column, So_ho_so keeps
                    ' the entity's initial value.
                    If tblData.Rows(i)("MHS").ToString.Trim <> "" Then
                        HoSoTuyenSinh.So_ho_so = tblData.Rows(i)("MHS").ToString
                    Else
                        HoSoTuyenSinh.So_ho_so = HoSoTuyenSinh_KDCN_BLL.Get_SoHoSo(cmbNam_tuyen_sinh.Text, txtDauMa.Text, "9")
                    End If

                End If
                '*Xử lý mã sinh viên
                If tblData.Columns.Contains("MASINHVIEN") AndAlso tblData.Rows(i)("MASINHVIEN").ToString <> "" Then
                    ' A non-empty MASINHVIEN cell is used as given. Otherwise the code is built as
                    ' Khoa_nhap_hoc, then the year's last two digits, then "2" if the prefix
                    ' contains "HB" or "1" if not, then a tail of So_ho_so.
                    HoSoTuyenSinh.Ma_sinh_vien = tblData.Rows(i)("MASINHVIEN").ToString
                Else
                    ' A seven-character So_ho_so loses its first three characters. For example,
                    ' Khoa 29, year 2024, no "HB", "ABC1234" gives "29" & "24" & "1" & "1234",
                    ' which is "292411234".
                    If HoSoTuyenSinh.So_ho_so.ToString.Length = 7 Then
                        If txtDauMa.Text.Contains("HB") Then
                            HoSoTuyenSinh.Ma_sinh_vien = (txtKhoa_nhap_hoc.Text.Trim + (Me.cmbNam_tuyen_sinh.Text.ToString.Substring(2, 2) + "2" & HoSoTuyenSinh.So_ho_so.Substring(3, HoSoTuyenSinh.So_ho_so.Length - 3))).ToString
                        Else
                            HoSoTuyenSinh.Ma_sinh_vien = (txtKhoa_nhap_hoc.Text.Trim + (Me.cmbNam_tuyen_sinh.Text.ToString.Substring(2, 2) + "1" & HoSoTuyenSinh.So_ho_so.Substring(3, HoSoTuyenSinh.So_ho_so.Length - 3))).ToString
                        End If
                        'Xu ly truong hp MHS co dang B1000001
                    Else
                        ' Any other non-empty length loses only its first two characters. For
                        ' example, "B1000001" with Khoa 29, year 2024 and no "HB" gives
                        ' "29241000001".
                        If HoSoTuyenSinh.So_ho_so <> "" Then
                            If txtDauMa.Text.Contains("HB") Then
                                HoSoTuyenSinh.Ma_sinh_vien = (txtKhoa_nhap_hoc.Text.Trim + (Me.cmbNam_tuyen_sinh.Text.ToString.Substring(2, 2) + "2" & HoSoTuyenSinh.So_ho_so.Substring(2, HoSoTuyenSinh.So_ho_so.Length - 2))).ToString
                            Else
                                HoSoTuyenSinh.Ma_sinh_vien = (txtKhoa_nhap_hoc.Text.Trim + (Me.cmbNam_tuyen_sinh.Text.ToString.Substring(2, 2) + "1" & HoSoTuyenSinh.So_ho_so.Substring(2, HoSoTuyenSinh.So_ho_so.Length - 2))).ToString
                            End If
                        Else
                            ' An empty So_ho_so is fetched now. A seven-character result drops
                            ' three characters; a longer one takes five characters from index 3,
                            ' so "ABC12345" gives "12345". A result shorter than seven leaves
                            ' Ma_sinh_vien unset.
                            HoSoTuyenSinh.So_ho_so = HoSoTuyenSinh_KDCN_BLL.Get_SoHoSo(cmbNam_tuyen_sinh.Text, txtDauMa.Text, "9")
                            If HoSoTuyenSinh.So_ho_so.Length = 7 Then
                                If txtDauMa.Text.Contains("HB") Then
                                    HoSoTuyenSinh.Ma_sinh_vien = (txtKhoa_nhap_hoc.Text.Trim + (Me.cmbNam_tuyen_sinh.Text.ToString.Substring(2, 2) + "2" & HoSoTuyenSinh.So_ho_so.Substring(3, HoSoTuyenSinh.So_ho_so.Length - 3))).ToString
                                Else
                                    HoSoTuyenSinh.Ma_sinh_vien = (txtKhoa_nhap_hoc.Text.Trim + (Me.cmbNam_tuyen_sinh.Text.ToString.Substring(2, 2) + "1" & HoSoTuyenSinh.So_ho_so.Substring(3, HoSoTuyenSinh.So_ho_so.Length - 3))).ToString
                                End If
                            ElseIf HoSoTuyenSinh.So_ho_so.Length > 7 Then
                                If txtDauMa.Text.Contains("HB") Then
                                    HoSoTuyenSinh.Ma_sinh_vien = (txtKhoa_nhap_hoc.Text + (Me.cmbNam_tuyen_sinh.Text.ToString.Substring(2, 2) + "2" & HoSoTuyenSinh.So_ho_so.Substring(3, 5))).ToString
                                Else
                                    HoSoTuyenSinh.Ma_sinh_vien = (txtKhoa_nhap_hoc.Text + (Me.cmbNam_tuyen_sinh.Text.ToString.Substring(2, 2) + "1" & HoSoTuyenSinh.So_ho_so.Substring(3, 5))).ToString
                                End If
                            End If
                        End If
                    End If

                End If

                ' When both columns exist, SBD wins because it is assigned second.
                If tblData.Columns.Contains("SOBAODANH") Then HoSoTuyenSinh.SBD = tblData.Rows(i)("SOBAODANH").ToString
                If tblData.Columns.Contains("SBD") Then HoSoTuyenSinh.SBD = tblData.Rows(i)("SBD").ToString
                If tblData.Columns.Contains("SOCMT") Then HoSoTuyenSinh.CMND = tblData.Rows(i)("SOCMT").ToString
                If tblData.Columns.Contains("HOTEN") Then HoSoTuyenSinh.Ho_ten = tblData.Rows(i)("HOTEN").ToString
                ' CDate parses the cell text with the current culture; an empty cell stores
                ' Date.MinValue. Text that cannot be parsed throws and ends the save, and rows
                ' already inserted stay.
                If tblData.Columns.Contains("NGAYSINH") Then
                    If tblData.Rows(i)("NGAYSINH").ToString <> "" Then
                        HoSoTuyenSinh.Ngay_sinh = CDate(tblData.Rows(i)("NGAYSINH").ToString).Date
                    Else
                        HoSoTuyenSinh.Ngay_sinh = Date.MinValue
                    End If
                End If
                ' "NAM" in any case gives 0 and "NỮ" gives 1. For other values, "0" gives 0, any
                ' other non-empty text gives 1, and an empty cell also gives 1.
                If tblData.Columns.Contains("PHAI") Then
                    If tblData.Rows(i)("PHAI").ToString.ToUpper = "NAM" Then
                        HoSoTuyenSinh.ID_gioi_tinh = 0
                    ElseIf tblData.Rows(i)("PHAI").ToString.ToUpper = "NỮ" Then
                        HoSoTuyenSinh.ID_gioi_tinh = 1
                    ElseIf tblData.Rows(i)("PHAI").ToString <> "" Then
                        If tblData.Rows(i)("PHAI").ToString = "0" Then
                            HoSoTuyenSinh.ID_gioi_tinh = 0
                        Else
                            HoSoTuyenSinh.ID_gioi_tinh = 1
                        End If
                    Else
                        HoSoTuyenSinh.ID_gioi_tinh = 1
                    End If
                End If
                If tblData.Columns.Contains("SDT") Then
                    HoSoTuyenSinh.Dienthoai_canhan = tblData.Rows(i)("SDT").ToString
                End If
                If tblData.Columns.Contains("EMAIL") Then
                    HoSoTuyenSinh.Email = tblData.Rows(i)("EMAIL").ToString
                End If
                If tblData.Columns.Contains("DIACHI") Then
                    HoSoTuyenSinh.Dia_chi_bao_tin = tblData.Rows(i)("DIACHI").ToString
                End If
                'Xu li nganh tuyen sinh
                If tblData.Columns.Contains("MANGANH") Then
                    Dim MaNganh As String
                    MaNganh = tblData.Rows(i)("MANGANH").ToString
                    ' Exact match on Ma_nganh; with no match, ID_nganh_nhap_hoc keeps its default,
                    ' and that value is then used by the subject-group lookup below.
                    dvNganhTuyenSinh.RowFilter = "Ma_nganh = '" & MaNganh.Replace("'", "''") & "'"
                    If dvNganhTuyenSinh.Count > 0 Then
                        HoSoTuyenSinh.ID_nganh_nhap_hoc = dvNganhTuyenSinh(0)!ID_nganh
                    End If
                End If
                If tblData.Columns.Contains("DIACHI") Then
                    HoSoTuyenSinh.Dia_chi_bao_tin = tblData.Rows(i)("DIACHI").ToString
                End If
                'Xu li to hop tuyen sinh
                If tblData.Columns.Contains("KHOI") Then
                    Dim Khoi As String
                    Khoi = tblData.Rows(i)("KHOI").ToString
                    ' Needs the major ID resolved just above, so the major block must stay first.
                    ' The groups are narrowed to this year, this major and this Ma_to_hop, and
                    ' every value is compared as quoted text.
                    dvToHopXetTuyen.RowFilter = "Nam_tuyen_sinh = '" & HoSoTuyenSinh.Nam_tuyen_sinh.ToString & "' And ID_nganh_tuyen_sinh = '" & HoSoTuyenSinh.ID_nganh_nhap_hoc.ToString & "' And Ma_to_hop = '" & Khoi.Replace("'", "''") & "'"
                    If dvToHopXetTuyen.Count > 0 Then
                        HoSoTuyenSinh.ID_to_hop_xet_tuyen = dvToHopXetTuyen(0)!ID_to_hop_xet_tuyen
                    End If
                End If
                If tblData.Columns.Contains("KHUVUC") Then
                    Dim KhuVuc As String
                    KhuVuc = tblData.Rows(i)("KHUVUC").ToString
                    ' The sheet's KHUVUC is matched against Ma_kv; an unmatched code leaves the
                    ' area ID at its default.
                    dvKhuVuc.RowFilter = "Ma_kv = '" & KhuVuc.Replace("'", "''") & "'"
                    If dvKhuVuc.Count > 0 Then
                        HoSoTuyenSinh.ID_khu_vuc_tuyen_sinh = dvKhuVuc(0)!ID_kv
                    End If
                End If
                If tblData.Columns.Contains("DIEMKV") Then
                    ' Blank or non-numeric cells leave the score at its default instead of
                    ' failing; the same rule holds for DIEMUT and DM1–DM3.
                    If tblData.Rows(i)("DIEMKV").ToString.Trim <> "" AndAlso IsNumeric(tblData.Rows(i)("DIEMKV").ToString.Trim) Then
                        HoSoTuyenSinh.Diem_UT_KV = CDbl(tblData.Rows(i)("DIEMKV").ToString.Trim)
                    End If
                End If
                If tblData.Columns.Contains("DOITUONG") Then
                    HoSoTuyenSinh.Doi_tuong = tblData.Rows(i)("DOITUONG").ToString
                End If
                If tblData.Columns.Contains("DIEMUT") Then
                    If tblData.Rows(i)("DIEMUT").ToString.Trim <> "" AndAlso IsNumeric(tblData.Rows(i)("DIEMUT").ToString.Trim) Then
                        HoSoTuyenSinh.Diem_UT_DT = CDbl(tblData.Rows(i)("DIEMUT").ToString)
                    End If
                End If
                If tblData.Columns.Contains("DM1") Then
                    If tblData.Rows(i)("DM1").ToString.Trim <> "" AndAlso IsNumeric(tblData.Rows(i)("DM1").ToString.Trim) Then
                        HoSoTuyenSinh.Diem1 = CDbl(tblData.Rows(i)("DM1").ToString.Trim)
                    End If
                End If
                If tblData.Columns.Contains("DM2") Then

                    If tblData.Rows(i)("DM2").ToString.Trim <> "" AndAlso IsNumeric(tblData.Rows(i)("DM2").ToString.Trim) Then
                        HoSoTuyenSinh.Diem2 = CDbl(tblData.Rows(i)("DM2").ToString.Trim)
                    End If
                End If
                If tblData.Columns.Contains("DM3") Then

                    If tblData.Rows(i)("DM3").ToString.Trim <> "" AndAlso IsNumeric(tblData.Rows(i)("DM3").ToString.Trim) Then
                        HoSoTuyenSinh.Diem3 = CDbl(tblData.Rows(i)("DM3").ToString.Trim)
                    End If
                End If
                ' Computed as (Diem1 + Diem2 + Diem3) / 100 plus both priority points, rounded to
                ' two decimals. For example, 800, 750 and 650 give 22, and adding 0.5 and 0.25
                ' gives 22.75.
                HoSoTuyenSinh.Tong_diem = System.Math.Round(((HoSoTuyenSinh.Diem1 + HoSoTuyenSinh.Diem2 + HoSoTuyenSinh.Diem3) / 100 + HoSoTuyenSinh.Diem_UT_DT + HoSoTuyenSinh.Diem_UT_KV), 2)

                '*** Tom tat
                '*Xu ly truong THPT
                'Xu ly ma tinh
                If tblData.Columns.Contains("MATINH") Then
                    ' A non-empty MATINH cell is used as given. A blank one falls back to a
                    ' substring LIKE match on the TINH name, taking the first matching row in load
                    ' order. A blank name matches every province, so the first one is taken.
                    HoSoTuyenSinh.Ma_tinh_THPT = tblData.Rows(i)("MATINH").ToString.Trim
                    If HoSoTuyenSinh.Ma_tinh_THPT = "" Then
                        If tblData.Columns.Contains("TINH") Then
                            dvTinh.RowFilter = "Ten_tinh_THPT Like '%" & tblData.Rows(i)("TINH").ToString.Trim.Replace("'", "''") & "%'"
                            If dvTinh.Count > 0 Then
                                HoSoTuyenSinh.Ma_tinh_THPT = dvTinh(0)!Ma_tinh_THPT.ToString.Trim
                            End If
                        End If
                    End If
                ElseIf tblData.Columns.Contains("TINH") Then
                    ' Without a MATINH column, the province comes from the TINH name only.
                    dvTinh.RowFilter = "Ten_tinh_THPT Like '%" & tblData.Rows(i)("TINH").ToString.Trim.Replace("'", "''") & "%'"
                    If dvTinh.Count > 0 Then
                        HoSoTuyenSinh.Ma_tinh_THPT = dvTinh(0)!Ma_tinh_THPT.ToString.Trim
                    End If
                End If

                'Xu ly ma huyen
                If tblData.Columns.Contains("MAHUYEN") Then
                    ' Districts follow the same rule as provinces. The name filter does not
                    ' include the province, so the first district with a matching name in any
                    ' province is taken.
                    HoSoTuyenSinh.Ma_huyen_THPT = tblData.Rows(i)("MAHUYEN").ToString.Trim
                    If HoSoTuyenSinh.Ma_huyen_THPT = "" Then
                        If tblData.Columns.Contains("HUYEN") Then
                            dvHuyen.RowFilter = "Ten_huyen_THPT Like '%" & tblData.Rows(i)("HUYEN").ToString.Trim.Replace("'", "''") & "%'"
                            If dvHuyen.Count > 0 Then
                                HoSoTuyenSinh.Ma_huyen_THPT = dvHuyen(0)!Ma_huyen_THPT.ToString.Trim
                            End If
                        End If
                    End If
                ElseIf tblData.Columns.Contains("HUYEN") Then
                    dvHuyen.RowFilter = "Ten_huyen_THPT Like '%" & tblData.Rows(i)("HUYEN").ToString.Trim.Replace("'", "''") & "%'"
                    If dvHuyen.Count > 0 Then
                        HoSoTuyenSinh.Ma_huyen_THPT = dvHuyen(0)!Ma_huyen_THPT.ToString.Trim
                    End If
                End If

                If tblData.Columns.Contains("NAMTN") Then
                    ' An empty or non-numeric cell leaves the year at 0 rather than aborting the save.
                    If IsNumeric(tblData.Rows(i)("NAMTN").ToString.Trim) Then
                        ' Only numeric cells reach CInt, so a text year cannot throw here.
                        HoSoTuyenSinh.Nam_tot_nghiep = CInt(tblData.Rows(i)("NAMTN").ToString)
                    End If
                End If
                If tblData.Columns.Contains("HANHKIEM") Then
                    HoSoTuyenSinh.Xep_hang_hanh_kiem = tblData.Rows(i)("HANHKIEM").ToString
                End If
                If tblData.Columns.Contains("HOCLUC") Then
                    HoSoTuyenSinh.Xep_hang_hoc_luc = tblData.Rows(i)("HOCLUC").ToString
                End If
                If tblData.Columns.Contains("MAVACH") Then
                    HoSoTuyenSinh.Ma_vach = tblData.Rows(i)("MAVACH").ToString
                End If

                If tblData.Columns.Contains("MATRUONG") Then
                    Dim MaTruong As String
                    MaTruong = tblData.Rows(i)("MATRUONG").ToString
                    ' The exact match needs the province and district codes resolved above, so
                    ' those blocks must run first. Apostrophes in the names below are doubled, as
                    ' a RowFilter string reads them. An empty name becomes '%%',
                    ' which matches every row.
                    dvTruongTHPT.RowFilter = "Ma_tinh_THPT = '" & HoSoTuyenSinh.Ma_tinh_THPT.Trim.Replace("'", "''") & "' And Ma_huyen_THPT = '" & HoSoTuyenSinh.Ma_huyen_THPT.Trim.Replace("'", "''") & "' And Ma_truong_THPT = '" & MaTruong.Trim.Replace("'", "''") & "'"
                    If dvTruongTHPT.Count > 0 Then
                        ' Exact match on province, district and school code.
                        HoSoTuyenSinh.ID_truong_THPT = dvTruongTHPT(0)!ID_truong_THPT
                    Else
                        ' When no exact match is found, a LIKE match on the three names is tried.
                        ' If that also fails, the school ID is set to 0.
                        Dim TenTinh As String = "", TenHuyen As String = "", TenTruong As String = ""
                        If tblData.Columns.Contains("TINH") Then
                            TenTinh = tblData.Rows(i)("TINH").ToString.Trim.Replace("'", "''")
                        End If
                        If tblData.Columns.Contains("HUYEN") Then
                            TenHuyen = tblData.Rows(i)("HUYEN").ToString.Trim.Replace("'", "''")
                        End If
                        If tblData.Columns.Contains("TRUONG") Then
                            TenTruong = tblData.Rows(i)("TRUONG").ToString.Trim.Replace("'", "''")
                        End If
                        dvTruongTHPT.RowFilter = "Ten_tinh_THPT Like '%" & TenTinh & "%' And Ten_huyen_THPT Like '%" & TenHuyen & "%' And Ten_truong_THPT Like '%" & TenTruong & "%'"
                        If dvTruongTHPT.Count > 0 Then
                            HoSoTuyenSinh.ID_truong_THPT = dvTruongTHPT(0)!ID_truong_THPT
                        Else
                            HoSoTuyenSinh.ID_truong_THPT = 0
                        End If
                    End If
                Else
                    ' Without a MATRUONG column, only the name match runs, on untrimmed names. No
                    ' match leaves the school ID at its default.
                    Dim TenTinh As String = "", TenHuyen As String = "", TenTruong As String = ""
                    If tblData.Columns.Contains("TINH") Then
                        TenTinh = tblData.Rows(i)("TINH").ToString.Replace("'", "''")
                    End If
                    If tblData.Columns.Contains("HUYEN") Then
                        TenHuyen = tblData.Rows(i)("HUYEN").ToString.Replace("'", "''")
                    End If
                    If tblData.Columns.Contains("TRUONG") Then
                        TenTruong = tblData.Rows(i)("TRUONG").ToString.Replace("'", "''")
                    End If
                    dvTruongTHPT.RowFilter = "Ten_tinh_THPT Like '%" & TenTinh & "%' And Ten_huyen_THPT Like '%" & TenHuyen & "%' And Ten_truong_THPT Like '%" & TenTruong & "%'"
                    If dvTruongTHPT.Count > 0 Then
                        HoSoTuyenSinh.ID_truong_THPT = dvTruongTHPT(0)!ID_truong_THPT
                    End If
                End If

                If tblData.Columns.Contains("HE") Then
                    ' Maps HE to the pair (TTTT, Xet_diem_hoc_ba): THB gives (True, True), HB
                    ' gives (False, True), QG gives (False, False), TQG gives (True, False) and
                    ' OLD gives (False, False). Any other value leaves both unchanged.
                    Select Case tblData.Rows(i)("HE").ToString
                        Case "THB"
                            HoSoTuyenSinh.TTTT = True
                            HoSoTuyenSinh.Xet_diem_hoc_ba = True
                        Case "HB"
                            HoSoTuyenSinh.TTTT = False
                            HoSoTuyenSinh.Xet_diem_hoc_ba = True
                        Case "QG"
                            HoSoTuyenSinh.TTTT = False
                            HoSoTuyenSinh.Xet_diem_hoc_ba = False
                        Case "TQG"
                            HoSoTuyenSinh.TTTT = True
                            HoSoTuyenSinh.Xet_diem_hoc_ba = False
                        Case "OLD"
                            HoSoTuyenSinh.TTTT = False
                            HoSoTuyenSinh.Xet_diem_hoc_ba = False

                    End Select
                End If
                ' Set to "OLD" for every imported row, whatever the HE column held.
                HoSoTuyenSinh.Dang_xet_tuyen = "OLD"
                ' A CMND that already exists skips insertion entirely; the row is only reported in
                ' the duplicates table.
                If HoSoTuyenSinh_KDCN_BLL.Load_HoSoTuyenSinh_KDCN_CMND_Exits(HoSoTuyenSinh.CMND) Then

                    Dim drtrung As DataRow = dtbTrung.NewRow
                    drtrung("SOBAODANH") = HoSoTuyenSinh.SBD
                    drtrung("Ho_ten") = HoSoTuyenSinh.Ho_ten
                    ' The Date goes into a String column, so it is stored as text; Date.MinValue
                    ' appears as that date's text.
                    drtrung("Ngay_sinh") = HoSoTuyenSinh.Ngay_sinh
                    drtrung("CMND") = HoSoTuyenSinh.CMND
                    drtrung("SoDienThoai") = HoSoTuyenSinh.Dienthoai_canhan
                    dtbTrung.Rows.Add(drtrung)
                    dtbTrung.AcceptChanges()
                Else

                    'Nhop Ho sơ tuyển sinh
                    Dim ID_ho_so As Integer
                    ' The returned ID is the key for the admission-place update below. The order
                    ' is insert, then the SoHS transfer for this year and So_ho_so, then the
                    ' update.
                    ID_ho_so = HoSoTuyenSinh_KDCN_BLL.Insert_HoSoTuyenSinh_KDCN(HoSoTuyenSinh)

                    'Cập nhật ho so tuyen sinh 
                    HoSoTuyenSinh_KDCN_BLL.Transfer_HoSoTuyenSinh_KDCN_SoHS(HoSoTuyenSinh.Nam_tuyen_sinh, HoSoTuyenSinh.So_ho_so)

                    'Cập nhat Dia diem nhap hoc
                    Dim HoSoTuyenSinhUpdate As New HoSoTuyenSinhKDCN
                    ' Builds an entity holding only the ID and the admission details, which
                    ' Update_HoSoTuyenSinh_NhapHoc then applies.
                    HoSoTuyenSinhUpdate = Get_Update_HoSoTuyenSinh(ID_ho_so)
                    HoSoTuyenSinh_KDCN_BLL.Update_HoSoTuyenSinh_NhapHoc(HoSoTuyenSinhUpdate)

                    ' Only inserted rows are added to the log text; duplicates are not.
                    Noidung &= "," & HoSoTuyenSinh.Ma_sinh_vien
                End If
            Next
            ' Written once after the loop, and the success message appears even when every row was
            ' a duplicate.
            SaveLog(LoaiSuKien.Them, Noidung)
            Thongbao("Đã nhập thành công hồ sơ tuyển sinh", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            If dtbTrung.Rows.Count > 0 Then
                ' Duplicates are shown in grdViewTrung and exported from that grid to Excel.
                grdViewTrung.DataSource = dtbTrung.DefaultView
                Dim export As New ExportToExcel
                export.ExportFromDataGridViewToExcel(grdViewTrung, Nothing, 1, 1, "Times New Roman", 12, "", False)
            End If
        Catch ex As Exception
            ' The exception leaves the click handler without a message box, and rows inserted
            ' before the failure remain.
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Reads the admission-place list each time it is called and copies its first row, with the
    ''' current user's name, onto a new entity carrying ID_ho_so. An empty list returns an entity
    ''' with only the ID set.
    ''' </summary>
    Private Function Get_Update_HoSoTuyenSinh(ByVal ID_ho_so As Integer) As HoSoTuyenSinhKDCN
        Dim Hoso As New HoSoTuyenSinhKDCN
        Dim HoSoTuyenSinh_KDCN_BLL As New HoSoTuyenSinhKDCN_BLL
        Dim DiaDiemNhapHoc As DataTable
        DiaDiemNhapHoc = HoSoTuyenSinh_KDCN_BLL.Load_DiaDiemNhapHoc_KDCN_List
        Hoso.ID_ho_so = ID_ho_so
        If DiaDiemNhapHoc.Rows.Count > 0 Then
            Hoso.ModifyUserName = gobjUser.UserName
            Hoso.Thoi_gian_nhap_hoc = DiaDiemNhapHoc.Rows(0)("Thoi_gian_nhap_hoc").ToString
            Hoso.Dia_diem_nhap_hoc = DiaDiemNhapHoc.Rows(0)("Dia_diem_nhap_hoc").ToString
            Hoso.Dia_chi_nhap_hoc = DiaDiemNhapHoc.Rows(0)("Dia_chi_nhap_hoc").ToString
        End If
        Return Hoso
    End Function
    ''' <summary>
    ''' Checks that a sheet and a year are chosen. oControl keeps the first failing control so focus
    ''' goes there after the message; on failure it returns False.
    ''' </summary>
    Private Function Check_valid() As Boolean

        Dim oControl As System.Windows.Forms.Control = Nothing
        If Me.ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()

        If Me.cmbChonFile.SelectedIndex < 0 Then
            SetErrPro(Me.cmbChonFile, Me.ErrorProvider1, "Bạn phải chọn Sheet ", ErrorIconAlignment.MiddleLeft)
            If oControl Is Nothing Then
                oControl = Me.cmbChonFile
            End If
        End If
        If Me.cmbNam_tuyen_sinh.SelectedIndex < 0 Then
            SetErrPro(Me.cmbNam_tuyen_sinh, Me.ErrorProvider1, "Bạn phải chọn năm tuyển sinh", ErrorIconAlignment.MiddleLeft)
            If oControl Is Nothing Then
                oControl = Me.cmbNam_tuyen_sinh
            End If
        End If

        If Not oControl Is Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            Check_valid = False
            oControl.Focus()
            Exit Function
        End If
        '*** End of validating
        Return True
    End Function

    ''' <summary>
    ''' Recomputes the intake value as the year's characters 3–4 plus 5 when the user changes the
    ''' year. It is skipped while Load is still filling the combo.
    ''' </summary>
    Private Sub cmbNam_tuyen_sinh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNam_tuyen_sinh.SelectedIndexChanged
        If Not Loader Then Exit Sub
        txtKhoa_nhap_hoc.Text = (CInt(cmbNam_tuyen_sinh.Text.Substring(2, 2)) + 5).ToString
    End Sub


End Class
