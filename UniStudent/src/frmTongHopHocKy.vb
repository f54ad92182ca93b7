' Loads a semester grade summary for the classes picked in HeKhoaKhoaLop1, keeps only the students
' found in the chosen scholarship-review list, binds the result to fgTongHopKy and lays out its
' headers, then sorts, searches, prints or exports it. Both the load button and the recompute
' button rebuild clsDiemCore, fetch a DataTable from it, remove unlisted students, bind the
' table's DefaultView and pick one of three formatting routines from cmbLoai_diem and
' chkHien_thi_diem_TP. The formatting, highlighting and print handlers all read clsDiemCore and
' the bound DataView, so they reflect whichever load ran last. Set_Style relies on the
' "ThiLai_Style" cell style that Flexgrid_setup adds during form load.
Imports GarviLin.MarkCore.Entity
Imports GarviLin.MarkCore.Business
Imports C1.Win.C1FlexGrid
Imports GarviLin.BLL.Business
Public Class frmTongHopHocKy
    ''' <summary>
    ''' Both start as "0". They are set from HeKhoaKhoaLop1 when its selection event fires and again
    ''' before each recompute.
    ''' </summary>
    Private dsID_lop As String = "0", dsID_dt As String = "0"
    Dim mdtDanhSachSinhVien As New DataTable
    ''' <summary>
    ''' Unit code filled by Doc_tham_so_he_thong. The detailed A4 print compares its upper-cased
    ''' value to choose between two report layouts.
    ''' </summary>
    Dim Don_vi_su_dung As String = ""
    ''' <summary>
    ''' Replaced with a fresh instance, built from the chosen system and the user name, on every
    ''' load or recompute. The layout routines read its QuyChe, MonHoc and ThanhPhanDiem, and the
    ''' print handlers read its DanhSachMonHoc and classification summaries, so all of these reflect
    ''' the last load.
    ''' </summary>
    Dim clsDiemCore As New DiemTongHop


    ''' <summary>
    ''' Fills Don_vi_su_dung from the system parameter of that name. Any failure is rethrown to the
    ''' caller, and the form's Load handler has no Try block of its own around this call.
    ''' </summary>
    Sub Doc_tham_so_he_thong()
        Try
            Dim objTS As New GarviLin.BLL.Business.ThamSoHeThong_BLL
            Don_vi_su_dung = objTS.Doc_tham_so("Don_vi_su_dung")
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Fills the semester and year combos through the shared module. A failure only shows a
    ''' message, so Load carries on with whatever was filled.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            mdlCommon.Add_Hocky(cmbHoc_ky)
            mdlCommon.Add_Namhoc(cmbNam_hoc)


        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Lays out the grid with two header rows, used when neither the three-scale score type nor
    ''' component scores are selected. Data rows start at row 2. Each fixed column gets the same
    ''' caption in rows 0 and 1, so the merge rules from Allow_merge join them into one tall header
    ''' cell. Subject columns get a name or code in row 0 and the credit value in row 1.
    ''' </summary>
    Private Sub FormatFlexGrid(ByVal fg As C1FlexGrid)
        fg.Cols.Fixed = 1
        fg.Rows.Fixed = 2
        fg.Rows.DefaultSize = 20
        fg.Rows(0).Height = 60
        fg.Cols(0).Width = 30
        Format_fix_region(fg)

        ' Works on a copy of the bound table only to read its column names and row count, so
        ' hiding columns and setting captions never touch the data behind the view. fg.DataSource
        ' is the DataView bound by the load handlers, reached late-bound through its Table.
        Dim dtGridSource As DataTable = CType(fg.DataSource.Table, DataTable).Copy
        Dim i As Integer
        ' Merging is configured only when there is at least one row. With an empty result the
        ' header cells stay unmerged.
        If dtGridSource.Rows.Count > 0 Then Allow_merge(fg, dtGridSource.Columns.Count)
        ' Every data column is hidden first, so only the columns explicitly re-shown below appear,
        ' whatever extra columns the loaded table carries.
        For i = 0 To dtGridSource.Columns.Count - 1
            fg.Cols(dtGridSource.Columns(i).ColumnName.ToString).Visible = False
        Next
        fg.Cols(0).Visible = True ' An cot chi so
        fg(0, 0) = "TT"
        fg(1, 0) = "TT"
        fg.Cols(0).Width = 30
        fg.Cols(0).TextAlign = TextAlignEnum.CenterCenter
        fg.Cols(0).AllowMerging = True

        'So thu tu
        Dim dtGrid_datasource As DataView = CType(fgTongHopKy.DataSource, DataView)
        For i = 0 To dtGrid_datasource.Count - 1
            fg(i + 2, 0) = i + 1
        Next

        'Ma sinh vien
        fg.Cols("Ma_sv").Visible = True
        fg(0, "Ma_sv") = "Mã sinh viên"
        fg(1, "Ma_sv") = "Mã sinh viên"
        fg.Cols("Ma_sv").Width = 80
        fg.Cols("Ma_sv").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Ma_sv").AllowMerging = True

        ' Ho ten
        fg.Cols("Ho_ten").Visible = True
        fg(0, "Ho_ten") = "Họ tên"
        fg(1, "Ho_ten") = "Họ tên"
        fg.Cols("Ho_ten").Width = 160
        fg.Cols("Ho_ten").TextAlign = TextAlignEnum.LeftCenter
        fg.Cols("Ho_ten").AllowMerging = True

        'Ngay sinh
        fg.Cols("Ngay_sinh").Visible = True
        fg(0, "Ngay_sinh") = "Ngày sinh"
        fg(1, "Ngay_sinh") = "Ngày sinh"
        fg.Cols("Ngay_sinh").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Ngay_sinh").Width = 70
        fg.Cols("Ngay_sinh").AllowMerging = True

        ' Noi sinh
        fg.Cols("Noi_sinh").Visible = True
        fg(0, "Noi_sinh") = "Nơi sinh"
        fg(1, "Noi_sinh") = "Nơi sinh"
        fg.Cols("Noi_sinh").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Noi_sinh").Width = 120
        fg.Cols("Noi_sinh").AllowMerging = True
        ' Birthplace is hidden for one specific unit code. That code is read from clsDiemCore, not
        ' from this form's Don_vi_su_dung field.
        If clsDiemCore.Don_vi_su_dung = "DHSPHN" Then
            fg.Cols("Noi_sinh").Visible = False
        End If
        ' ten lop
        fg.Cols("Ten_lop").Visible = True
        fg(0, "Ten_lop") = "Tên lớp"
        fg(1, "Ten_lop") = "Tên lớp"
        fg.Cols("Ten_lop").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Ten_lop").Width = 70
        fg.Cols("Ten_lop").AllowMerging = True

        '--------------Tong hop factor theo ket qua tich luy
        If clsDiemCore.QuyChe.Quy_che = enumQuyChe.DACHE2 Or clsDiemCore.QuyChe.Quy_che = enumQuyChe.THEOHOCTRINH Then
            fg.Cols("TBCHT4").Visible = True
        Else
            fg.Cols("TBCHT4").Visible = False
        End If

        fg(0, "TBCHT4") = "TBC HT4"
        fg(1, "TBCHT4") = "TBC HT4"
        fg.Cols("TBCHT4").Width = 40
        fg.Cols("TBCHT4").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("TBCHT4").AllowMerging = True
        fg.Cols("TBCHT4").AllowMerging = True

        fg.Cols("TBCHT10").Visible = True
        fg(0, "TBCHT10") = "TBC HT10"
        fg(1, "TBCHT10") = "TBC HT10"
        fg.Cols("TBCHT10").Width = 45
        fg.Cols("TBCHT10").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("TBCHT10").AllowMerging = True

        fg.Cols("Xep_loai10").Visible = True
        fg(0, "Xep_loai10") = "Xếp loại thang 10"
        fg(1, "Xep_loai10") = "Xếp loại thang 10"
        fg.Cols("Xep_loai10").Width = 80
        fg.Cols("Xep_loai10").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Xep_loai10").AllowMerging = True

        ' In this layout the scale-4 classification shows only under DACHE2, while the scale-4
        ' average above also shows under THEOHOCTRINH.
        If clsDiemCore.QuyChe.Quy_che = enumQuyChe.DACHE2 Then
            fg.Cols("Xep_loai4").Visible = True
        Else
            fg.Cols("Xep_loai4").Visible = False
        End If

        fg(0, "Xep_loai4") = "Xếp loại thang 4"
        fg(1, "Xep_loai4") = "Xếp loại thang 4"
        fg.Cols("Xep_loai4").Width = 80
        fg.Cols("Xep_loai4").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Xep_loai4").AllowMerging = True

        fg.Cols("So_mon_no").Visible = True
        fg(0, "So_mon_no") = "Số HP nợ"
        fg(1, "So_mon_no") = "Số HP nợ"
        fg.Cols("So_mon_no").Width = 30
        fg.Cols("So_mon_no").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("So_mon_no").AllowMerging = True

        fg.Cols("So_tin_chi_no").Visible = True
        ' The same column is captioned as owed credits or as owed study units depending on the
        ' regulation. Only the header text changes, not the data.
        If clsDiemCore.QuyChe.Quy_che = enumQuyChe.DACHE2 Or clsDiemCore.QuyChe.Quy_che = enumQuyChe.THEOHOCTRINH Then
            fg(0, "So_tin_chi_no") = "Số tín chỉ nợ"
            fg(1, "So_tin_chi_no") = "Số tín chỉ nợ"
        Else
            fg(0, "So_tin_chi_no") = "Số học trình nợ"
            fg(1, "So_tin_chi_no") = "Số học trình nợ"
        End If
        fg.Cols("So_tin_chi_no").Width = 30
        fg.Cols("So_tin_chi_no").Format = "###,###0"
        fg.Cols("So_tin_chi_no").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("So_tin_chi_no").AllowMerging = True
        Dim intIndex As Integer
        Dim arrChuongTrinhDaoTao As ChuongTrinhDaoTaoChiTiet
        Dim strResult As String
        ' Each curriculum subject maps to a column named "M", the subject ID, "_" and its credit
        ' value, with commas and dots turned into underscores. For example, ID 12 with 2.5 credits
        ' becomes "M12_2_5" whichever decimal separator the culture uses, and 3 credits gives
        ' "M12_3".
        For intIndex = 0 To clsDiemCore.MonHoc.Count - 1
            arrChuongTrinhDaoTao = clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(intIndex)
            strResult = "M" & arrChuongTrinhDaoTao.ID_mon.ToString & "_" & arrChuongTrinhDaoTao.So_hoc_trinh.ToString.Replace(",", "_").Replace(".", "_")

            ' A subject is shown only when its column exists both in the loaded table and in the
            ' grid. Subjects without such a column are skipped silently.
            If dtGridSource.Columns.Contains(strResult) = True Then
                If fg.Cols.IndexOf(strResult) <> -1 Then
                    'Hiển thị diem mon
                    fg.Cols(strResult).Visible = True

                    ' When chkMonhoc is checked the header shows the full subject name; otherwise
                    ' it shows the short code.
                    If chkMonhoc.Checked = True Then
                        fg(0, strResult) = arrChuongTrinhDaoTao.Ten_mon
                    Else
                        fg(0, strResult) = arrChuongTrinhDaoTao.Ky_hieu
                    End If
                    ' Encode appends a carriage return for odd subject indexes. Neighbouring
                    ' subject columns with equal credit values then get different header text, so
                    ' row 1's horizontal merging does not fuse them. For example, indexes 0, 1 and
                    ' 2 with 3 credits give "3", "3" plus CR, and "3".
                    fg(1, strResult) = arrChuongTrinhDaoTao.So_hoc_trinh.ToString() & Encode(intIndex)
                    fg.Cols(strResult).Width = 60
                    fg.Cols(strResult).TextAlign = TextAlignEnum.CenterCenter

                End If
            End If
            arrChuongTrinhDaoTao = Nothing
        Next
        fg.Cols("Ngay_tong_hop").Visible = True
        fg(0, "Ngay_tong_hop") = "Ngày tổng hợp"
        fg(1, "Ngay_tong_hop") = "Ngày tổng hợp"
        fg.Cols("Ngay_tong_hop").Width = 90
        fg.Cols("Ngay_tong_hop").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Ngay_tong_hop").AllowMerging = True

        fg.Cols("Nguoi_tong_hop").Visible = True
        fg(0, "Nguoi_tong_hop") = "Người tổng hợp"
        fg(1, "Nguoi_tong_hop") = "Người tổng hợp"
        fg.Cols("Nguoi_tong_hop").Width = 90
        fg.Cols("Nguoi_tong_hop").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Nguoi_tong_hop").AllowMerging = True
        ' Only the last assignment remains: 11 columns after the fixed index column stay in place
        ' during horizontal scrolling. This is the same boundary Set_Style uses when it starts at
        ' column 12.
        fg.Cols.Frozen = 0
        fg.Cols.Frozen = 1
        fg.Cols.Frozen = 2
        fg.Cols.Frozen = 3
        fg.Cols.Frozen = 4
        fg.Cols.Frozen = 5
        fg.Cols.Frozen = 6
        fg.Cols.Frozen = 7
        fg.Cols.Frozen = 8
        fg.Cols.Frozen = 9
        fg.Cols.Frozen = 10
        fg.Cols.Frozen = 11

        ' Highlighting runs last because it needs the grid bound with its final fixed-row count.
        ' It starts from the first non-fixed row.
        Set_Style(fg)

    End Sub

    ''' <summary>
    ''' Layout for score type index 3, with three header rows. Each subject is spread over three
    ''' columns: the base column for the scale-10 score, "_4" for scale 4 and "_C" for the letter
    ''' grade. Rows 0 and 1 carry the same subject caption and credit text across the three columns
    ''' so they merge into one header, and row 2 labels each scale.
    ''' </summary>
    Private Sub FormatFlexGridThangDiem(ByVal fg As C1FlexGrid)
        fg.Cols.Fixed = 1
        fg.Rows.Fixed = 3
        fg.Rows.DefaultSize = 20
        ' Rows 0 and 1 are allowed to merge horizontally here in addition to what Allow_merge
        ' sets. Row 2 is taller to hold the scale labels.
        fg.Rows(0).AllowMerging = True
        fg.Rows(1).AllowMerging = True
        fg.Rows(0).Height = 20
        fg.Rows(1).Height = 20
        fg.Rows(2).Height = 40

        fg.Cols(0).Width = 30
        Format_fix_region(fg)

        Dim dtGridSource As DataTable = CType(fg.DataSource.Table, DataTable).Copy
        Dim i As Integer
        If dtGridSource.Rows.Count > 0 Then Allow_merge(fg, dtGridSource.Columns.Count)
        For i = 0 To dtGridSource.Columns.Count - 1
            fg.Cols(dtGridSource.Columns(i).ColumnName.ToString).Visible = False
        Next
        fg.Cols(0).Visible = True ' An cot chi so
        fg(0, 0) = "TT"
        fg(1, 0) = "TT"
        fg(2, 0) = "TT"
        fg.Cols(0).Width = 30
        fg.Cols(0).TextAlign = TextAlignEnum.CenterCenter
        fg.Cols(0).AllowMerging = True
        'So thu tu
        Dim dtGrid_datasource As DataView = CType(fgTongHopKy.DataSource, DataView)
        For i = 0 To dtGrid_datasource.Count - 1
            ' With three fixed rows, the first student is at grid row 3 and numbered 1.
            fg(i + 3, 0) = i + 1
        Next

        'Ma sinh vien
        fg.Cols("Ma_sv").Visible = True
        fg(0, "Ma_sv") = "Mã sinh viên"
        fg(1, "Ma_sv") = "Mã sinh viên"
        fg(2, "Ma_sv") = "Mã sinh viên"
        fg.Cols("Ma_sv").Width = 80
        fg.Cols("Ma_sv").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Ma_sv").AllowMerging = True

        ' Ho ten
        fg.Cols("Ho_ten").Visible = True
        fg(0, "Ho_ten") = "Họ tên"
        fg(1, "Ho_ten") = "Họ tên"
        fg(2, "Ho_ten") = "Họ tên"
        fg.Cols("Ho_ten").Width = 160
        fg.Cols("Ho_ten").TextAlign = TextAlignEnum.LeftCenter
        fg.Cols("Ho_ten").AllowMerging = True

        'Ngay sinh
        fg.Cols("Ngay_sinh").Visible = True
        fg(0, "Ngay_sinh") = "Ngày sinh"
        fg(1, "Ngay_sinh") = "Ngày sinh"
        fg(2, "Ngay_sinh") = "Ngày sinh"
        fg.Cols("Ngay_sinh").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Ngay_sinh").Width = 70
        fg.Cols("Ngay_sinh").AllowMerging = True

        ' Noi sinh
        fg.Cols("Noi_sinh").Visible = True
        fg(0, "Noi_sinh") = "Nơi sinh"
        fg(1, "Noi_sinh") = "Nơi sinh"
        fg(2, "Noi_sinh") = "Nơi sinh"
        fg.Cols("Noi_sinh").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Noi_sinh").Width = 120
        fg.Cols("Noi_sinh").AllowMerging = True
        If clsDiemCore.Don_vi_su_dung = "DHSPHN" Then
            fg.Cols("Noi_sinh").Visible = False
        End If
        ' ten lop
        fg.Cols("Ten_lop").Visible = True
        fg(0, "Ten_lop") = "Tên lớp"
        fg(1, "Ten_lop") = "Tên lớp"
        fg(2, "Ten_lop") = "Tên lớp"
        fg.Cols("Ten_lop").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Ten_lop").Width = 70
        fg.Cols("Ten_lop").AllowMerging = True
        '--------------Tong hop factor theo ket qua tich luy
        If clsDiemCore.QuyChe.Quy_che = enumQuyChe.DACHE2 Then
            fg.Cols("TBCHT4").Visible = True
        Else
            fg.Cols("TBCHT4").Visible = False
        End If

        fg(0, "TBCHT4") = "TBC HT4"
        fg(1, "TBCHT4") = "TBC HT4"
        fg(2, "TBCHT4") = "TBC HT4"
        fg.Cols("TBCHT4").Width = 40
        fg.Cols("TBCHT4").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("TBCHT4").AllowMerging = True
        fg.Cols("TBCHT4").AllowMerging = True

        fg.Cols("TBCHT10").Visible = True
        fg(0, "TBCHT10") = "TBC HT10"
        fg(1, "TBCHT10") = "TBC HT10"
        fg(2, "TBCHT10") = "TBC HT10"
        fg.Cols("TBCHT10").Width = 45
        fg.Cols("TBCHT10").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("TBCHT10").AllowMerging = True

        fg.Cols("Xep_loai10").Visible = True
        fg(0, "Xep_loai10") = "Xếp loại thang 10"
        fg(1, "Xep_loai10") = "Xếp loại thang 10"
        fg(2, "Xep_loai10") = "Xếp loại thang 10"
        fg.Cols("Xep_loai10").Width = 80
        fg.Cols("Xep_loai10").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Xep_loai10").AllowMerging = True

        If clsDiemCore.QuyChe.Quy_che = enumQuyChe.DACHE2 Or clsDiemCore.QuyChe.Quy_che = enumQuyChe.THEOHOCTRINH Then
            fg.Cols("Xep_loai4").Visible = True
        Else
            fg.Cols("Xep_loai4").Visible = False
        End If

        fg(0, "Xep_loai4") = "Xếp loại thang 4"
        fg(1, "Xep_loai4") = "Xếp loại thang 4"
        fg(2, "Xep_loai4") = "Xếp loại thang 4"
        fg.Cols("Xep_loai4").Width = 80
        fg.Cols("Xep_loai4").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Xep_loai4").AllowMerging = True

        fg.Cols("So_mon_no").Visible = True
        fg(0, "So_mon_no") = "Số HP nợ"
        fg(1, "So_mon_no") = "Số HP nợ"
        fg(2, "So_mon_no") = "Số HP nợ"
        fg.Cols("So_mon_no").Width = 30
        fg.Cols("So_mon_no").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("So_mon_no").AllowMerging = True

        fg.Cols("So_tin_chi_no").Visible = True
        ' In this layout the owed-credits caption switches only on DACHE2.
        If clsDiemCore.QuyChe.Quy_che = enumQuyChe.DACHE2 Then
            fg(0, "So_tin_chi_no") = "Số tín chỉ nợ"
            fg(1, "So_tin_chi_no") = "Số tín chỉ nợ"
            fg(2, "So_tin_chi_no") = "Số tín chỉ nợ"
        Else
            fg(0, "So_tin_chi_no") = "Số học trình nợ"
            fg(1, "So_tin_chi_no") = "Số học trình nợ"
            fg(2, "So_tin_chi_no") = "Số học trình nợ"
        End If
        fg.Cols("So_tin_chi_no").Width = 30
        fg.Cols("So_tin_chi_no").Format = "###,###0"
        fg.Cols("So_tin_chi_no").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("So_tin_chi_no").AllowMerging = True
        Dim intIndex As Integer
        Dim arrChuongTrinhDaoTao As ChuongTrinhDaoTaoChiTiet
        Dim strResult As String
        For intIndex = 0 To clsDiemCore.MonHoc.Count - 1
            arrChuongTrinhDaoTao = clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(intIndex)
            strResult = "M" & arrChuongTrinhDaoTao.ID_mon.ToString & "_" & arrChuongTrinhDaoTao.So_hoc_trinh.ToString.Replace(",", "_").Replace(".", "_")

            If dtGridSource.Columns.Contains(strResult) = True Then
                ' Only the base column's presence is checked. The "_4" and "_C" columns are
                ' addressed directly, so the loaded table is expected to include them whenever the
                ' base column is there.
                If fg.Cols.IndexOf(strResult) <> -1 Then
                    'Hiển thị diem mon
                    fg.Cols(strResult).Visible = True
                    fg.Cols(strResult & "_4").Visible = True
                    fg.Cols(strResult & "_C").Visible = True

                    If chkMonhoc.Checked = True Then
                        fg(0, strResult) = arrChuongTrinhDaoTao.Ten_mon
                        fg(0, strResult & "_4") = arrChuongTrinhDaoTao.Ten_mon
                        fg(0, strResult & "_C") = arrChuongTrinhDaoTao.Ten_mon
                    Else
                        fg(0, strResult) = arrChuongTrinhDaoTao.Ky_hieu
                        fg(0, strResult & "_4") = arrChuongTrinhDaoTao.Ky_hieu
                        fg(0, strResult & "_C") = arrChuongTrinhDaoTao.Ky_hieu
                    End If
                    ' The same credit text plus Encode goes into row 1 of all three columns. They
                    ' therefore merge with each other but not with the next subject's columns.
                    fg(1, strResult) = arrChuongTrinhDaoTao.So_hoc_trinh.ToString() & Encode(intIndex)
                    fg(1, strResult & "_4") = arrChuongTrinhDaoTao.So_hoc_trinh.ToString() & Encode(intIndex)
                    fg(1, strResult & "_C") = arrChuongTrinhDaoTao.So_hoc_trinh.ToString() & Encode(intIndex)

                    ' Distinct labels in row 2 keep the three scale columns from merging at that
                    ' level.
                    fg(2, strResult) = "Thang 10"
                    fg(2, strResult & "_4") = "Thang 4"
                    fg(2, strResult & "_C") = "Điểm chữ"

                    fg.Cols(strResult).Width = 48
                    fg.Cols(strResult & "_4").Width = 48
                    fg.Cols(strResult & "_C").Width = 45
                    fg.Cols(strResult).TextAlign = TextAlignEnum.CenterCenter
                    fg.Cols(strResult & "_4").TextAlign = TextAlignEnum.CenterCenter
                    fg.Cols(strResult & "_C").TextAlign = TextAlignEnum.CenterCenter
                End If

            End If
            arrChuongTrinhDaoTao = Nothing
        Next
        fg.Cols("Ngay_tong_hop").Visible = True
        fg(0, "Ngay_tong_hop") = "Ngày tổng hợp"
        fg(1, "Ngay_tong_hop") = "Ngày tổng hợp"
        fg(2, "Ngay_tong_hop") = "Ngày tổng hợp"
        fg.Cols("Ngay_tong_hop").Width = 90
        fg.Cols("Ngay_tong_hop").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Ngay_tong_hop").AllowMerging = True

        fg.Cols("Nguoi_tong_hop").Visible = True
        fg(0, "Nguoi_tong_hop") = "Người tổng hợp"
        fg(1, "Nguoi_tong_hop") = "Người tổng hợp"
        fg(2, "Nguoi_tong_hop") = "Người tổng hợp"
        fg.Cols("Nguoi_tong_hop").Width = 90
        fg.Cols("Nguoi_tong_hop").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Nguoi_tong_hop").AllowMerging = True
        fg.Cols.Frozen = 0
        fg.Cols.Frozen = 1
        fg.Cols.Frozen = 2
        fg.Cols.Frozen = 3
        fg.Cols.Frozen = 4
        fg.Cols.Frozen = 5
        fg.Cols.Frozen = 6
        fg.Cols.Frozen = 7
        fg.Cols.Frozen = 8
        fg.Cols.Frozen = 9
        fg.Cols.Frozen = 10
        fg.Cols.Frozen = 11

        Set_Style(fg)
    End Sub


    ''' <summary>
    ''' Layout used when component scores are displayed, with three header rows. Row 0 holds the
    ''' subject name, row 1 the kind of score (TBC HP, TBCBP, Thi, Thi TH or a component's code) and
    ''' row 2 the credits. Identical subject names in row 0 merge across a subject's columns, so one
    ''' header spans its overall, partial, exam and component columns.
    ''' </summary>
    Private Sub FormatFlexGrid_MainSub(ByVal fg As C1FlexGrid)
        fg.Cols.Fixed = 1
        fg.Rows.Fixed = 3
        fg.Rows.DefaultSize = 20
        fg.Rows(0).Height = 40
        fg.Rows(1).Height = 35
        fg.Cols(0).Width = 20
        Format_fix_region(fg)

        ' Unlike the other two layouts, this reads the bound table directly rather than a copy,
        ' and it sets merging even when there are no rows.
        Dim dtGridSource As DataTable = CType(fg.DataSource.Table, DataTable)
        Allow_merge(fg, dtGridSource.Columns.Count)
        Dim i As Integer
        For i = 0 To dtGridSource.Columns.Count - 1
            fg.Cols(dtGridSource.Columns(i).ColumnName.ToString).Visible = False
        Next
        fg.Cols(0).Visible = True ' An cot chi so
        fg(0, 0) = "TT"
        fg(1, 0) = "TT"
        fg(2, 0) = "TT"
        fg.Cols(0).Width = 30
        fg.Cols(0).TextAlign = TextAlignEnum.CenterCenter
        fg.Cols(0).AllowMerging = True
        'So thu tu
        Dim dtGrid_datasource As DataView = CType(fgTongHopKy.DataSource, DataView)
        For i = 0 To dtGrid_datasource.Count - 1
            ' The offset uses the fixed-row count, so with three fixed rows the first student
            ' lands in row 3 and is numbered 1.
            fg(i + fg.Rows.Fixed, 0) = i + 1
        Next
        'Ma sinh vien
        fg.Cols("Ma_sv").Visible = True
        fg(0, "Ma_sv") = "Mã sinh viên"
        fg(1, "Ma_sv") = "Mã sinh viên"
        fg(2, "Ma_sv") = "Mã sinh viên"
        fg.Cols("Ma_sv").Width = 80
        fg.Cols("Ma_sv").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Ma_sv").AllowMerging = True
        ' Ho ten
        fg.Cols("Ho_ten").Visible = True
        fg(0, "Ho_ten") = "Họ tên"
        fg(1, "Ho_ten") = "Họ tên"
        fg(2, "Ho_ten") = "Họ tên"
        fg.Cols("Ho_ten").Width = 160
        fg.Cols("Ho_ten").TextAlign = TextAlignEnum.LeftCenter
        fg.Cols("Ho_ten").AllowMerging = True

        'Ngay sinh
        fg.Cols("Ngay_sinh").Visible = True
        fg(0, "Ngay_sinh") = "Ngày sinh"
        fg(1, "Ngay_sinh") = "Ngày sinh"
        fg(2, "Ngay_sinh") = "Ngày sinh"
        fg.Cols("Ngay_sinh").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Ngay_sinh").Width = 70
        fg.Cols("Ngay_sinh").AllowMerging = True
        ' Noi sinh
        fg.Cols("Noi_sinh").Visible = True
        fg(0, "Noi_sinh") = "Nơi sinh"
        fg(1, "Noi_sinh") = "Nơi sinh"
        fg(2, "Noi_sinh") = "Nơi sinh"
        fg.Cols("Noi_sinh").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Noi_sinh").Width = 120
        fg.Cols("Noi_sinh").AllowMerging = True
        If clsDiemCore.Don_vi_su_dung = "DHSPHN" Then
            fg.Cols("Noi_sinh").Visible = False
        End If
        ' ten lop
        fg.Cols("Ten_lop").Visible = True
        fg(0, "Ten_lop") = "Tên lớp"
        fg(1, "Ten_lop") = "Tên lớp"
        fg(2, "Ten_lop") = "Tên lớp"
        fg.Cols("Ten_lop").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Ten_lop").Width = 70
        fg.Cols("Ten_lop").AllowMerging = True
        '--------------Tong hop factor theo ket qua tich luy
        If clsDiemCore.QuyChe.Quy_che = enumQuyChe.DACHE2 Then
            fg.Cols("TBCHT4").Visible = True
        Else
            fg.Cols("TBCHT4").Visible = False
        End If

        fg(0, "TBCHT4") = "TBC HT4"
        fg(1, "TBCHT4") = "TBC HT4"
        fg(2, "TBCHT4") = "TBC HT4"
        fg.Cols("TBCHT4").Width = 40
        fg.Cols("TBCHT4").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("TBCHT4").AllowMerging = True
        fg.Cols("TBCHT4").AllowMerging = True

        fg.Cols("TBCHT10").Visible = True
        fg(0, "TBCHT10") = "TBC HT10"
        fg(1, "TBCHT10") = "TBC HT10"
        fg(2, "TBCHT10") = "TBC HT10"
        fg.Cols("TBCHT10").Width = 45
        fg.Cols("TBCHT10").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("TBCHT10").AllowMerging = True

        fg.Cols("Xep_loai10").Visible = True
        fg(0, "Xep_loai10") = "Xếp loại thang 10"
        fg(1, "Xep_loai10") = "Xếp loại thang 10"
        fg(2, "Xep_loai10") = "Xếp loại thang 10"
        fg.Cols("Xep_loai10").Width = 80
        fg.Cols("Xep_loai10").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Xep_loai10").AllowMerging = True

        ' This layout also shows the scale-4 classification under QCHANHVU, and below it uses the
        ' credit wording under QCHANHVU too.
        If clsDiemCore.QuyChe.Quy_che = enumQuyChe.DACHE2 Or clsDiemCore.QuyChe.Quy_che = enumQuyChe.QCHANHVU Or clsDiemCore.QuyChe.Quy_che = enumQuyChe.THEOHOCTRINH Then
            fg.Cols("Xep_loai4").Visible = True
        Else
            fg.Cols("Xep_loai4").Visible = False
        End If

        fg(0, "Xep_loai4") = "Xếp loại thang 4"
        fg(1, "Xep_loai4") = "Xếp loại thang 4"
        fg(2, "Xep_loai4") = "Xếp loại thang 4"
        fg.Cols("Xep_loai4").Width = 80
        fg.Cols("Xep_loai4").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Xep_loai4").AllowMerging = True

        fg.Cols("So_mon_no").Visible = True
        fg(0, "So_mon_no") = "Số HP nợ"
        fg(1, "So_mon_no") = "Số HP nợ"
        fg(2, "So_mon_no") = "Số HP nợ"
        fg.Cols("So_mon_no").Width = 30
        fg.Cols("So_mon_no").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("So_mon_no").AllowMerging = True

        fg.Cols("So_tin_chi_no").Visible = True
        If clsDiemCore.QuyChe.Quy_che = enumQuyChe.DACHE2 Or clsDiemCore.QuyChe.Quy_che = enumQuyChe.QCHANHVU Or clsDiemCore.QuyChe.Quy_che = enumQuyChe.THEOHOCTRINH Then
            fg(0, "So_tin_chi_no") = "Số tín chỉ nợ"
            fg(1, "So_tin_chi_no") = "Số tín chỉ nợ"
            fg(2, "So_tin_chi_no") = "Số tín chỉ nợ"
        Else
            fg(0, "So_tin_chi_no") = "Số học trình nợ"
            fg(1, "So_tin_chi_no") = "Số học trình nợ"
            fg(2, "So_tin_chi_no") = "Số học trình nợ"
        End If
        fg.Cols("So_tin_chi_no").Width = 30
        fg.Cols("So_tin_chi_no").Format = "###,###0"
        fg.Cols("So_tin_chi_no").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("So_tin_chi_no").AllowMerging = True
        Dim intIndex As Integer
        Dim arrChuongTrinhDaoTao As ChuongTrinhDaoTaoChiTiet
        Dim strResult, strTen_mon_TBCBP, strTen_mon_Thi, strTen_mon_Thi_TH, strTen_mon_thanhphan As String
        For intIndex = 0 To clsDiemCore.MonHoc.Count - 1
            arrChuongTrinhDaoTao = clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(intIndex)
            strResult = "M" & arrChuongTrinhDaoTao.ID_mon.ToString & "_" & arrChuongTrinhDaoTao.So_hoc_trinh.ToString.Replace(",", "_").Replace(".", "_")
            ' Here only the loaded table is checked for the subject column, not the grid.
            If dtGridSource.Columns.Contains(strResult) = True Then
                'Hiển thị diem mon
                fg.Cols(strResult).Visible = True
                ' Row 0 always uses the full subject name in this layout. chkMonhoc is not
                ' consulted.
                fg(0, strResult) = arrChuongTrinhDaoTao.Ten_mon
                fg(1, strResult) = "TBC HP"
                fg(2, strResult) = arrChuongTrinhDaoTao.So_hoc_trinh.ToString() & Encode(intIndex)
                fg.Cols(strResult).Width = 45
                fg.Cols(strResult).TextAlign = TextAlignEnum.CenterCenter
                'TBCBP
                strTen_mon_TBCBP = strResult & "_TBCBP"
                If dtGridSource.Columns.Contains(strTen_mon_TBCBP) = True Then
                    fg.Cols(strTen_mon_TBCBP).Visible = True
                    fg(0, strTen_mon_TBCBP) = arrChuongTrinhDaoTao.Ten_mon
                    fg(1, strTen_mon_TBCBP) = "TBCBP"
                    fg(2, strTen_mon_TBCBP) = arrChuongTrinhDaoTao.So_hoc_trinh.ToString() & Encode(intIndex)
                    fg.Cols(strTen_mon_TBCBP).Width = 40
                    fg.Cols(strTen_mon_TBCBP).TextAlign = TextAlignEnum.CenterCenter
                End If
                'Diem thi
                strTen_mon_Thi = strResult & "_Thi"
                If dtGridSource.Columns.Contains(strTen_mon_Thi) = True Then
                    fg.Cols(strTen_mon_Thi).Visible = True
                    fg(0, strTen_mon_Thi) = arrChuongTrinhDaoTao.Ten_mon
                    fg(1, strTen_mon_Thi) = "Thi"
                    fg(2, strTen_mon_Thi) = arrChuongTrinhDaoTao.So_hoc_trinh.ToString() & Encode(intIndex)
                    fg.Cols(strTen_mon_Thi).Width = 40
                    fg.Cols(strTen_mon_Thi).TextAlign = TextAlignEnum.CenterCenter
                End If
                ' The practical-exam column is looked for only on subjects flagged as having
                ' theory and practice.
                If arrChuongTrinhDaoTao.Mon_ly_thuyet_thuc_hanh Then
                    'Diem thi thuc hanh
                    strTen_mon_Thi_TH = strResult & "_Thi_TH"
                    If dtGridSource.Columns.Contains(strTen_mon_Thi_TH) = True Then
                        fg.Cols(strTen_mon_Thi_TH).Visible = True
                        fg(0, strTen_mon_Thi_TH) = arrChuongTrinhDaoTao.Ten_mon
                        fg(1, strTen_mon_Thi_TH) = "Thi TH"
                        fg(2, strTen_mon_Thi_TH) = arrChuongTrinhDaoTao.So_hoc_trinh.ToString() & Encode(intIndex)
                        fg.Cols(strTen_mon_Thi_TH).Width = 40
                        fg.Cols(strTen_mon_Thi_TH).TextAlign = TextAlignEnum.CenterCenter
                    End If
                End If

                'Diem thanh phan
                Dim indexthanhphan As Integer
                ' Component columns are named from the subject key and the component ID, for
                ' example "M12_3_5" for component 5 of a 3-credit subject 12. Only components
                ' marked Checked in clsDiemCore are considered, and row 1 shows the component's
                ' own code.
                For indexthanhphan = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                    If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(indexthanhphan).Checked = True Then
                        strTen_mon_thanhphan = strResult & "_" & clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(indexthanhphan).ID_thanh_phan.ToString
                        If dtGridSource.Columns.Contains(strTen_mon_thanhphan) = True Then
                            fg.Cols(strTen_mon_thanhphan).Visible = True
                            fg(0, strTen_mon_thanhphan) = arrChuongTrinhDaoTao.Ten_mon
                            fg(1, strTen_mon_thanhphan) = clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(indexthanhphan).Ky_hieu
                            fg(2, strTen_mon_thanhphan) = arrChuongTrinhDaoTao.So_hoc_trinh.ToString() & Encode(intIndex)
                            fg.Cols(strTen_mon_thanhphan).Width = 40
                            fg.Cols(strTen_mon_thanhphan).TextAlign = TextAlignEnum.CenterCenter
                        End If
                    End If
                Next
            End If
            arrChuongTrinhDaoTao = Nothing
        Next

        ' As in the other layouts, only the final value 11 is kept.
        fg.Cols.Frozen = 0
        fg.Cols.Frozen = 1
        fg.Cols.Frozen = 2
        fg.Cols.Frozen = 3
        fg.Cols.Frozen = 4
        fg.Cols.Frozen = 5
        fg.Cols.Frozen = 6
        fg.Cols.Frozen = 7
        fg.Cols.Frozen = 8
        fg.Cols.Frozen = 9
        fg.Cols.Frozen = 10
        fg.Cols.Frozen = 11

        Set_Style(fg)
    End Sub

    ''' <summary>
    ''' Returns a carriage return for odd indexes and an empty string for even ones: 0 gives "", 1
    ''' gives CR, 2 gives "". Appended to credit captions, it alternates the text of neighbouring
    ''' subject headers so that merging cannot join them.
    ''' </summary>
    Private Function Encode(ByVal i As Integer) As String
        If i Mod 2 <> 0 Then
            Return vbCr
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Restricts merging to fixed cells. With component scores shown, rows 0 to 2 merge
    ''' horizontally and columns 0 to Column_count - 1 merge vertically; otherwise only row 1 merges
    ''' horizontally and the column loop starts at 1. Cells join only where neighbouring captions
    ''' are equal, which is why captions are repeated down the header rows and why Encode varies the
    ''' credit texts.
    ''' </summary>
    Private Sub Allow_merge(ByVal fg As C1FlexGrid, ByVal Column_count As Integer)
        fg.AllowMerging = AllowMergingEnum.FixedOnly
        Dim i As Integer
        If chkHien_thi_diem_TP.Checked = True Then
            fg.Rows(0).AllowMerging = True
            fg.Rows(1).AllowMerging = True
            fg.Rows(2).AllowMerging = True
            For i = 0 To Column_count - 1
                fg.Cols(i).AllowMerging = True
            Next
        Else
            fg.Rows(1).AllowMerging = True
            For i = 1 To Column_count - 1
                fg.Cols(i).AllowMerging = True
            Next
        End If

    End Sub
    ''' <summary>
    ''' Sets the fixed-cell and normal-cell styles of fg. Header cells get a system control
    ''' background, a bold 10 pt serif font and centred text; normal cells get a white background,
    ''' flat sandy-brown borders and an 11 pt regular font. It also sets the default row height to
    ''' 25, replacing any value set before the call.
    ''' </summary>
    Private Sub Format_fix_region(ByVal fg As C1FlexGrid)
        'Fix thuoc tinh cua vung fix tren fg
        'Hàng
        fg.Rows.DefaultSize = 25
        fg.Styles.Fixed.BackColor = Color.FromName("Control")
        fg.Styles.Fixed.Border.Color = Color.SandyBrown
        fg.Styles.Fixed.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        fg.Styles.Fixed.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        'Cot
        'Set dac tinh cho cac o thuong
        fg.Styles.Normal.BackColor = Color.White
        fg.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Flat
        fg.Styles.Normal.Border.Color = Color.SandyBrown
        fg.Styles.Normal.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Regular)
        fg.Styles.Normal.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

    End Sub
    ''' <summary>
    ''' Scans every data row and every column from 12 onward, the first column after the frozen
    ''' block. A cell gets the "ThiLai_Style" style when its column name starts with "M" and its
    ''' text is "F" or "0"; every other scanned cell has its custom style cleared. For example, a
    ''' "M12_3_C" cell holding "F" is shaded, while the same column holding "D" is reset. The style
    ''' must already exist, which Flexgrid_setup ensures at form load.
    ''' </summary>
    Private Sub Set_Style(ByVal fg As C1FlexGrid)
        Dim intcolIndex, introwIndex As Integer
        For introwIndex = fg.Rows.Fixed To fg.Rows.Count - 1
            For intcolIndex = 12 To fg.Cols.Count - 1
                ' The first group uses And, so both the name test and the non-empty test are
                ' evaluated. AndAlso then skips the value comparison when that group is false.
                If (Mid(fg.Cols(intcolIndex).Name, 1, 1) = "M" And fg(introwIndex, intcolIndex).ToString() <> "") AndAlso _
                (fg(introwIndex, intcolIndex).ToString() = "F" Or fg(introwIndex, intcolIndex).ToString() = "0") Then
                    fg.SetCellStyle(introwIndex, intcolIndex, fg.Styles("ThiLai_Style"))
                Else
                    ' Passing Nothing removes a style set by an earlier run, so cells that no
                    ' longer qualify after a re-sort lose their shading.
                    fg.SetCellStyle(introwIndex, intcolIndex, CType(Nothing, CellStyle))
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Adds the named cell style that Set_Style applies: light grey background, grey border, red 11
    ''' pt text, centred. Because it is Shared it takes the grid as a parameter; Load calls it once
    ''' for fgTongHopKy before any data is bound.
    ''' </summary>
    Public Shared Sub Flexgrid_setup(ByVal fg As C1FlexGrid)
        Dim font As System.Drawing.Font
        font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Dim Style As CellStyle
        Style = fg.Styles.Add("ThiLai_Style")
        Style.BackColor = Color.LightGray
        Style.Border.Color = Color.Gray
        Style.ForeColor = Color.Red
        Style.Font = font
        Style.TextAlign = TextAlignEnum.CenterCenter
    End Sub

    ''' <summary>
    ''' Checks the inputs in order and stops at the first failure, showing a message and focusing
    ''' the offending control. The first test fails only when system, faculty and course are all
    ''' unset together, because the three conditions are joined with And; for example, system 0 with
    ''' faculty 5 passes. After that a semester must be selected, the year text must be non-empty,
    ''' and a cmbPA_xet_hoc_bong entry must be selected.
    ''' </summary>
    Private Function CheckValidate() As Boolean
        If HeKhoaKhoaLop1.ID_he <= 0 And HeKhoaKhoaLop1.ID_khoa <= 0 And HeKhoaKhoaLop1.Khoa_hoc = 0 Then
            mdlMsg.Thongbao("Bạn phải chọn học hệ đào tạo, khoa và khóa học trước khi tổng hợp", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            HeKhoaKhoaLop1.cmbID_he.Focus()
            Return False
        End If
        If cmbHoc_ky.SelectedIndex < 0 Then
            mdlMsg.Thongbao("Bạn phải chọn học kỳ trước khi tổng hợp hoặc in", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            cmbHoc_ky.Focus()
            Return False
        End If

        If cmbNam_hoc.Text = "" Then
            mdlMsg.Thongbao("Bạn phải chọn năm học trước khi tổng hợp hoặc in", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            cmbNam_hoc.Focus()
            Return False
        End If

        ' The chosen index plus one is later passed as the option number when loading the
        ' scholarship-review list.
        If cmbPA_xet_hoc_bong.SelectedIndex < 0 Then
            mdlMsg.Thongbao("Bạn phải chọn lần thi trước khi tổng hợp hoặc in", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            cmbPA_xet_hoc_bong.Focus()
            Return False
        End If

        Return True
    End Function


    ''' <summary>
    ''' Appends a total row to dt_main and returns the same table. Tong_so is summed over all rows,
    ''' every column whose name contains "SL" gets its column total, and every column containing
    ''' "PT" gets a percentage computed from the column just before it. On any exception a message
    ''' is shown and the function returns Nothing.
    ''' </summary>
    Private Function Tinh_tong_cong_data(ByVal dt_main As DataTable) As DataTable

        Try
            Dim dr_new_row As DataRow = dt_main.NewRow
            ' The "Tổng số" label goes into Ten_mon if that column exists, else into Ten_lop; if
            ' neither exists, no label is written.
            If dt_main.Columns.Contains("Ten_mon") Then
                dr_new_row("Ten_mon") = "Tổng số"
            ElseIf dt_main.Columns.Contains("Ten_lop") Then
                dr_new_row("Ten_lop") = "Tổng số"
            End If
            Dim tongso As Integer = 0
            ' Declared as a 2 by (column count + 1) array, but only row 0 is used, holding one
            ' running total per column index.
            Dim arrValues(1, dt_main.Columns.Count) As Integer
            For i As Integer = 0 To dt_main.Rows.Count - 1
                tongso += dt_main.Rows(i)("Tong_so") 'Cong don tong so
                Dim stt As Integer = 0 'Dùng để đánh số thứ tự trong mảng arrValues
                Dim j As Integer
                Dim PhanTramSinhVien As Double = 0.0
                'Bắt đầu tính cột Sinh viên và Phần trăm
                For j = 0 To dt_main.Columns.Count - 1
                    If dt_main.Columns(j).ColumnName.Contains("SL") Or dt_main.Columns(j).ColumnName.Contains("PT") Then
                        ' Empty cells count as 0. Columns containing "PT" are summed here as well,
                        ' but those totals are replaced by the percentage below.
                        arrValues(0, j) += IIf(dt_main.Rows(i)(dt_main.Columns(j).ColumnName).ToString() = "", 0, dt_main.Rows(i)(dt_main.Columns(j).ColumnName))
                    End If
                Next
            Next

            dr_new_row("Tong_so") = tongso
            For i As Integer = 0 To dt_main.Columns.Count - 1
                If dt_main.Columns(i).ColumnName.Contains("SL") Then
                    dr_new_row(dt_main.Columns(i).ColumnName) = arrValues(0, i)
                End If
                If dt_main.Columns(i).ColumnName.Contains("PT") Then
                    ' The percentage uses the total of the column immediately to its left, so each
                    ' PT column must follow its SL column. For example, 10 out of a Tong_so of 40
                    ' gives 10 / 40 * 100 + 0.000001 = 25.000001, rounded to 25. The small addend
                    ' makes exact midpoints such as 12.345 round up instead of following
                    ' Math.Round's default round-to-even.
                    dr_new_row(dt_main.Columns(i).ColumnName) = Math.Round(arrValues(0, i - 1) / tongso * 100 + 0.000001, 2)
                End If
            Next
            dt_main.Rows.Add(dr_new_row)
            Return dt_main
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Function


    ''' <summary>
    ''' The order of steps matters: the parameter is read, the combos are filled, the highlight
    ''' style is created before any data can be bound, and the class selector is loaded before the
    ''' defaults are chosen. Setting cmbOrder to index 2 fires its handler, which does nothing yet
    ''' because the grid has no data source. The index then stays set, so the first load sorts by
    ''' scale-10 average, highest first.
    ''' </summary>
    Private Sub frmTongHopHocKy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '----Doc tham so he thong----
        Call Doc_tham_so_he_thong()


        '----Khoi tao control----
        Call LoadComboBox()
        Flexgrid_setup(Me.fgTongHopKy)
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()

        '-----Thiet lap hien thi cac nut phan quyen bao cao----
        cmbPA_xet_hoc_bong.SelectedIndex = 0
        cmbLoai_diem.SelectedIndex = 0
        cmbOrder.SelectedIndex = 2

        ' The shared module decides whether cmdPrint is visible.
        mdlCommon.ThietLapHienThiBaoCao(cmdPrint, Nothing)
    End Sub
    ''' <summary>
    ''' Paints the whole form with a vertical linear gradient between the two global background
    ''' colours and disposes the brush after each paint.
    ''' </summary>
    Private Sub frmTongHopHocKy_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim gDrawingBrush As Drawing.Brush ' giu vai tro la  co giai to lien tuc

        Dim gBounds As New Rectangle(0, 0, Me.Width, Me.Height)
        gDrawingBrush = New Drawing2D.LinearGradientBrush(gBounds, gBgColor1, gBgColor2, 90)

        e.Graphics.FillRectangle(gDrawingBrush, 0, 0, Me.Width, Me.Height)
        gDrawingBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Delete is passed to the shared combo-clearing helper for this form, and Escape closes the
    ''' form.
    ''' </summary>
    Private Sub frmTongHopHocKy_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' Stores the selector's current ID lists. Errors are shown as a message instead of propagating
    ''' out of the event.
    ''' </summary>
    Private Sub HeKhoaKhoaLop1_HeKhoaKhoaChuyenNganhLop_Selected_() Handles HeKhoaKhoaLop1.HeKhoaKhoaChuyenNganhLop_Selected_
        Try
            dsID_dt = HeKhoaKhoaLop1.ID_dt_list
            dsID_lop = HeKhoaKhoaLop1.ID_lop_list
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the stored summary without recomputing it. The steps are: check inputs, replace
    ''' clsDiemCore, load the summary, drop students missing from the scholarship-review list, then
    ''' bind, format and sort. The wait cursor is reset both on success and in the error path.
    ''' </summary>
    Private Sub cmdLocDiemTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLocDiemTongHop.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            If CheckValidate() = True Then
                Dim ID_he As Integer = HeKhoaKhoaLop1.ID_he, ID_hocky As Integer = cmbHoc_ky.SelectedValue, Nam_hoc As String = cmbNam_hoc.Text
                'Thuc hien bao cao

                clsDiemCore = New GarviLin.MarkCore.Business.DiemTongHop(HeKhoaKhoaLop1.ID_he, gobjUser.UserName)

                'Kiem tra ngay hoc bong
                Dim dt_tonghop_diem As DataTable = clsDiemCore.Load_DiemTongHopHocKy_XetHocBong(ID_hocky, Nam_hoc, HeKhoaKhoaLop1.objLop, cmbLoai_diem.SelectedIndex, chkGhi_chu.Checked, chkHien_thi_hp_khong_tinh_TBC.Checked, chkHien_thi_diem_TP.Checked, False)

                Dim objXetHocBong As New GarviLin.BLL.Business.DanhSachHocBong_BLL
                ' The scholarship-review list is loaded with option number cmbPA_xet_hoc_bong
                ' index + 1 and the selector's second class object, objLop1.
                Dim Dv As DataView = objXetHocBong.Load_DanhSachSV_DaXet_HocBong(ID_hocky, Nam_hoc, cmbPA_xet_hoc_bong.SelectedIndex + 1, HeKhoaKhoaLop1.objLop1).DefaultView


                ' Rows are walked from last to first, so deleting one never shifts the index of a
                ' row not yet visited. Each row's ID_sv is matched through a RowFilter such as
                ' "ID_sv=1024", and the row is deleted when the list has no match.
                For i As Integer = dt_tonghop_diem.Rows.Count - 1 To 0 Step -1
                    Dv.RowFilter = "ID_sv=" & dt_tonghop_diem.Rows(i)("ID_sv").ToString
                    If Dv.Count = 0 Then
                        dt_tonghop_diem.Rows(i).Delete()
                    End If

                Next

                ' Committing the deletions leaves only kept students in the table, so the bound
                ' view, the record count and the formatting routines all see the same rows.
                dt_tonghop_diem.AcceptChanges()


                ' Binding the table's DefaultView means the later sorting and searching act on
                ' this same view object.
                Me.fgTongHopKy.DataSource = dt_tonghop_diem.DefaultView
                labSo_ban_ghi.Text = dt_tonghop_diem.DefaultView.Count
                ' Score type index 3 always gets the three-scale layout, even when component
                ' scores are checked. For other types, the component checkbox chooses between the
                ' component layout and the plain one.
                If cmbLoai_diem.SelectedIndex = 3 Then
                    Call FormatFlexGridThangDiem(Me.fgTongHopKy)
                Else
                    If chkHien_thi_diem_TP.Checked = True Then
                        Call FormatFlexGrid_MainSub(Me.fgTongHopKy)
                    Else
                        Call FormatFlexGrid(Me.fgTongHopKy)
                    End If
                End If
                ' The sort handler is called directly to apply the chosen order to the new view
                ' and re-run the highlighting.
                Call cmbOrder_SelectedIndexChanged(Nothing, Nothing)

            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Same sequence as cmdLocDiemTongHop_Click, except that the system parameter is re-read, the
    ''' selector's new ID lists are stored, and the summary is recomputed through clsDiemCore before
    ''' it is loaded.
    ''' </summary>
    Private Sub cmdTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTongHop.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If CheckValidate() = True Then
                Call Doc_tham_so_he_thong()
                Dim ID_he As Integer = HeKhoaKhoaLop1.ID_he, ID_hocky As Integer = cmbHoc_ky.SelectedValue, Nam_hoc As String = cmbNam_hoc.Text
                Dim loaiDiem As Integer = 0
                If cmbLoai_diem.SelectedIndex = 2 Then
                    loaiDiem = 0
                ElseIf cmbLoai_diem.SelectedIndex = 1 Then
                    loaiDiem = 1
                Else
                    loaiDiem = 2
                End If

                'Thuc hien bao cao
                dsID_lop = HeKhoaKhoaLop1.ID_lop_list_new
                dsID_dt = HeKhoaKhoaLop1.ID_dt_list_new
                clsDiemCore = New GarviLin.MarkCore.Business.DiemTongHop(HeKhoaKhoaLop1.ID_he, gobjUser.UserName)

                ' The recompute must come before the load so that the load returns the freshly
                ' computed values.
                clsDiemCore.TongHopDiemHocKy_XetHocBong(ID_hocky, Nam_hoc, HeKhoaKhoaLop1.objLop)
                Dim dt_tonghop_diem As DataTable = clsDiemCore.Load_DiemTongHopHocKy_XetHocBong(ID_hocky, Nam_hoc, HeKhoaKhoaLop1.objLop, cmbLoai_diem.SelectedIndex, chkGhi_chu.Checked, chkHien_thi_hp_khong_tinh_TBC.Checked, chkHien_thi_diem_TP.Checked, False)
                Dim dv As New GarviLin.BLL.Business.DanhSachHocBong_BLL
                ' Filtered against the scholarship-review list exactly as in the load handler:
                ' walked backwards, unmatched ID_sv rows deleted, then committed.
                Dim dvFilter As DataView = dv.Load_DanhSachSV_DaXet_HocBong(ID_hocky, Nam_hoc, cmbPA_xet_hoc_bong.SelectedIndex + 1, HeKhoaKhoaLop1.objLop1).DefaultView
                For i As Integer = dt_tonghop_diem.Rows.Count - 1 To 0 Step -1
                    dvFilter.RowFilter = "ID_sv=" & dt_tonghop_diem.Rows(i)("ID_sv").ToString
                    If dvFilter.Count = 0 Then
                        dt_tonghop_diem.Rows(i).Delete()
                    End If

                Next
                dt_tonghop_diem.AcceptChanges()
                Me.fgTongHopKy.DataSource = dt_tonghop_diem.DefaultView
                labSo_ban_ghi.Text = dt_tonghop_diem.DefaultView.Count
                If cmbLoai_diem.SelectedIndex = 3 Then
                    Call FormatFlexGridThangDiem(Me.fgTongHopKy)
                Else
                    If chkHien_thi_diem_TP.Checked = True Then
                        Call FormatFlexGrid_MainSub(Me.fgTongHopKy)
                    Else
                        Call FormatFlexGrid(Me.fgTongHopKy)
                    End If
                End If
                Call cmbOrder_SelectedIndexChanged(Nothing, Nothing)

            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        ' The cursor is also reset after the Try block, so it returns to normal whether or not an
        ' error was shown.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Index 0 sorts by Hoten_Order, 1 by student code and 2 by scale-10 average, highest first;
    ''' any other index leaves the current sort. Nothing happens while no view is bound.
    ''' </summary>
    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Try
            Dim dvResult As DataView = CType(Me.fgTongHopKy.DataSource, DataView)
            If Not dvResult Is Nothing Then
                If cmbOrder.SelectedIndex = 0 Then
                    dvResult.Sort = "Hoten_Order"
                ElseIf cmbOrder.SelectedIndex = 1 Then
                    dvResult.Sort = "Ma_sv"
                ElseIf cmbOrder.SelectedIndex = 2 Then
                    dvResult.Sort = "TBCHT10 DESC"
                End If

                ' Highlighting is recomputed because the rows have moved to new grid positions.
                Set_Style(fgTongHopKy)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Filters the bound view to rows whose code equals the typed text or whose name contains it.
    ''' Single quotes are doubled, so input a'b becomes the literal 'a''b' in the filter expression.
    ''' An empty box sets an empty filter, which shows all rows again.
    ''' </summary>
    Private Sub txtMa_ho_ten_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMa_ho_ten.TextChanged
        Try
            Dim dvResult As DataView = CType(Me.fgTongHopKy.DataSource, DataView)
            If dvResult Is Nothing Then Exit Sub
            Dim strsearch As String = ""
            If txtMa_ho_ten.Text <> "" Then
                Dim strValue As String = txtMa_ho_ten.Text.Replace("'", "''")
                strsearch = "Ma_sv='" & strValue & "' Or Ho_ten Like '%" & strValue & "%'"
            End If
            dvResult.RowFilter = strsearch

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' Needs a bound view; without one only a message is shown. The title's semester number is the
    ''' combo index plus one, except index 3, which prints as 1; for example, index 1 prints 2. The
    ''' classification summary uses the scale-10 method only for score type 0 and the scale-4 method
    ''' for every other type.
    ''' </summary>
    Private Sub cmdInBangDiemChiTiet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInBangDiemChiTiet.Click
        Me.Cursor = Cursors.WaitCursor
        Try

            If Not Me.fgTongHopKy.DataSource Is Nothing Then
                Dim tieudebaocao As String, tieude2 As String
                tieudebaocao = "KẾT QUẢ HỌC TẬP HỌC KỲ " & CType(IIf(cmbHoc_ky.SelectedIndex = 3, 1, cmbHoc_ky.SelectedIndex + 1), String) & " NĂM HỌC " & cmbNam_hoc.Text
                tieude2 = HeKhoaKhoaLop1.Tieu_de

                Dim dt_DanhSachMonHoc As DataTable = clsDiemCore.DanhSachMonHoc
                Dim Dv As DataView = CType(Me.fgTongHopKy.DataSource, DataView)
                Dim str_result As String
                If cmbLoai_diem.SelectedIndex = 0 Then
                    str_result = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang10(Dv)
                Else
                    str_result = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang4(Dv)
                End If

                ' Re-reads the unit code so the report choice below uses the current parameter
                ' value.
                Call Doc_tham_so_he_thong()
                If chkHien_thi_diem_TP.Checked = True Then
                    Dim mReportName As String = ""
                    ' With component scores, one of two report names is chosen by the unit code.
                    ' The plain printout always uses the standard landscape A4 report.
                    If Don_vi_su_dung.ToUpper = "DHNVHN" Then
                        mReportName = "TongHopKetQuaDiemTheoHocKyA4Ngang_HienThiDiem_QuaTrinh_NoiVu"
                    Else
                        mReportName = "TongHopKetQuaDiemTheoHocKyA4Ngang_HienThiDiem_QuaTrinh"
                    End If
                    ' The component report receives both the view and its underlying table,
                    ' together with clsDiemCore and the score type index.
                    mdlBaoCaoTongHop.TaoBaoCaoTongHopDiem_Hoc_Ky_HienThiDiem_QuaTrinh(C1Report1, mReportName, Dv, chkMonhoc.Checked, str_result, tieudebaocao, tieude2, "", cmbLoai_diem.SelectedIndex, clsDiemCore, CType(Dv, DataView).Table)
                    Dim frm As New frmReportView()
                    With frm
                        .mReportName = mReportName
                        .mdtData = Dv
                        .ShowDialog(C1Report1)
                    End With
                Else
                    mdlBaoCaoTongHop.TaoBaoCaoTongHopDiem_Hoc_Ky(C1Report1, "TongHopKetQuaDiemTheoHocKyA4Ngang", Dv, dt_DanhSachMonHoc, chkMonhoc.Checked, str_result, tieudebaocao, tieude2, " ", " ", cmbLoai_diem.SelectedIndex)
                    Dim frm As New frmReportView()
                    With frm
                        .mReportName = "TongHopKetQuaDiemTheoHocKyA4Ngang"
                        .mdtData = Dv
                        .ShowDialog(C1Report1)
                    End With
                End If
            Else
                mdlMsg.Thongbao("Không có dữ liệu, Bạn phải tổng hợp dữ liệu điểm trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Copies the bound table and adds TBCHT and Xep_loai columns if missing. They are filled from
    ''' the scale-10 columns for score type 0 and from the scale-4 columns otherwise, and the result
    ''' is shown sorted by class and student code. Working on a copy keeps these extra columns out
    ''' of the grid's table. With no rows a message is shown instead; with no bound view, the
    ''' late-bound Table access fails and the error message is shown.
    ''' </summary>
    Private Sub cmdInBangDiemTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Try
            If CheckValidate() = True Then
                Dim dtTongHopDiemTheoNgayThang As DataTable = fgTongHopKy.DataSource.Table.Copy
                If dtTongHopDiemTheoNgayThang.Rows.Count > 0 Then
                    Dim tieudebaocao As String, tieude2 As String
                    ' Here the semester number is simply index plus one, with no special case for
                    ' index 3.
                    tieudebaocao = "KẾT QUẢ HỌC TẬP HỌC KỲ " & (cmbHoc_ky.SelectedIndex + 1).ToString() & " NĂM HỌC " & cmbNam_hoc.Text
                    tieude2 = HeKhoaKhoaLop1.Tieu_de
                    If Not dtTongHopDiemTheoNgayThang.Columns.Contains("TBCHT") Then dtTongHopDiemTheoNgayThang.Columns.Add("TBCHT")
                    If Not dtTongHopDiemTheoNgayThang.Columns.Contains("Xep_loai") Then dtTongHopDiemTheoNgayThang.Columns.Add("Xep_loai")

                    For Each drw As DataRow In dtTongHopDiemTheoNgayThang.Rows
                        If cmbLoai_diem.SelectedIndex = 0 Then
                            drw("TBCHT") = drw("TBCHT10")
                            drw("Xep_loai") = drw("Xep_loai10")
                        Else
                            drw("TBCHT") = drw("TBCHT4")
                            drw("Xep_loai") = drw("Xep_loai4")
                        End If
                    Next
                    Dim frm As New frmReportView
                    ' The sort is set on the copy's own view, which is the view passed to the
                    ' report.
                    dtTongHopDiemTheoNgayThang.DefaultView.Sort = "Ten_lop, Ma_sv"
                    frm.mReportName = "TongHopKetQuaTongHopTheoHocKy"
                    frm.ShowDialog("TongHopKetQuaTongHopTheoHocKy", dtTongHopDiemTheoNgayThang.DefaultView, tieudebaocao, tieude2, "", "", False)
                Else
                    mdlMsg.Thongbao("Bạn hãy chọn khoa để in tổng hợp", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Exports the grid as currently laid out. The first two title lines come from the first header
    ''' record and are added only when at least one record exists. The third title, spanning A3 to
    ''' BA3, holds the semester and year text from the combos.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim xlsReport As New GarviLin.UniLibrary.ExportToExcel
            Dim TieuDe As New GarviLin.BLL.Business.BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            Dim ArrTieuDe As New ArrayList
            If TieuDe.Count > 0 Then
                ArrTieuDe.Add(New GarviLin.UniLibrary.Xls_title("A1", "F1", TieuDe.BaoCaoTieuDe(0).Tieu_de_ten_bo, New Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
                ArrTieuDe.Add(New GarviLin.UniLibrary.Xls_title("A2", "F2", TieuDe.BaoCaoTieuDe(0).Tieu_de_Ten_truong, New Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
            End If
            ArrTieuDe.Add(New GarviLin.UniLibrary.Xls_title("A3", "BA3", "KẾT QUẢ HỌC TẬP HỌC KỲ " & cmbHoc_ky.Text & " NĂM HỌC " & cmbNam_hoc.Text, New Font("Times New Roman", 14, FontStyle.Bold), Color.Black))

            xlsReport.ExportFromC1flexgridToExcel(fgTongHopKy, ArrTieuDe, 5, 1, False, "Times New Roman", 12, "", "")
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prints the A3 report. With component scores checked it uses the component report; otherwise
    ''' score type index 3 gets the all-scales whole-course report and every other type the standard
    ''' one. The classification summary follows the same scale-10 or scale-4 rule as the A4 print.
    ''' </summary>
    Private Sub cmdPrintA3ngang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintA3ngang.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim tieudebaocao As String, tieude2 As String, mota As String
            tieudebaocao = "KẾT QUẢ HỌC TẬP HỌC KỲ: " & cmbHoc_ky.Text & " - NĂM HỌC: " & cmbNam_hoc.Text
            tieude2 = HeKhoaKhoaLop1.Tieu_de
            mota = "Số học trình"

            Dim dt_DanhSachMonHoc As DataTable = clsDiemCore.DanhSachMonHoc
            Dim Dv As DataView = CType(Me.fgTongHopKy.DataSource, DataView)

            Dim str_result As String = ""
            If cmbLoai_diem.SelectedIndex = 0 Then
                str_result = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang10(Dv)
            Else
                str_result = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang4(Dv)
            End If

            If chkHien_thi_diem_TP.Checked = True Then
                mdlBaoCaoTongHop.TaoBaoCaoTongHopDiem_Hoc_Ky_HienThiDiem_QuaTrinh_A3_Ngang(C1Report1, "TongHopKetQuaDiemTheoHocKyA3_Ngang_HienThiDiem_QuaTrinh", Dv, chkMonhoc.Checked, str_result, tieudebaocao, tieude2, "", cmbLoai_diem.SelectedIndex, clsDiemCore, CType(Dv, DataView).Table)
                Dim frm As New frmReportView()
                With frm
                    .mReportName = "TongHopKetQuaDiemTheoHocKyA3_Ngang_HienThiDiem_QuaTrinh"
                    .mdtData = Dv
                    .ShowDialog(C1Report1)
                End With
            Else
                Dim frm As New frmReportView()
                If cmbLoai_diem.SelectedIndex = 3 Then
                    ' Both whole-course A3 reports receive the curriculum list and a trailing 0.
                    mdlBaoCaoTongHop.TaoBaoCaoTongHopDiem_Toan_Khoa_A3_3ThangDiem(C1Report1, "TongHopKetQuaDiemTheoToanKhoaA3_CacDauDiem", Dv, dt_DanhSachMonHoc, chkMonhoc.Checked, str_result, tieudebaocao, tieude2, "", 0)
                    frm.mReportName = "TongHopKetQuaDiemTheoToanKhoaA3_CacDauDiem"
                Else
                    mdlBaoCaoTongHop.TaoBaoCaoTongHopDiem_Toan_Khoa_A3(C1Report1, "TongHopKetQuaDiemTheoToanKhoaA3", Dv, dt_DanhSachMonHoc, chkMonhoc.Checked, str_result, tieudebaocao, tieude2, "", 0)
                    frm.mReportName = "TongHopKetQuaDiemTheoToanKhoaA3"
                End If

                frm.mdtData = Dv
                frm.ShowDialog(C1Report1)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Counts the subjects that have at least one non-empty score, then sets the split values
    ''' passed to the report. Above 8 such subjects, sodau is half the curriculum list rounded to a
    ''' whole number and soDuoi is 0; otherwise both stay 0. With 9 listed subjects, 9 / 2 + 0.01 =
    ''' 4.51 rounds to 5; with 10, 5.01 rounds to 5.
    ''' </summary>
    Private Sub cmdBangDiemKiemTraTo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBangDiemKiemTraTo1.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim tieudebaocao As String, tieude2 As String, mota As String
            tieudebaocao = "KẾT QUẢ HỌC TẬP HỌC KỲ "
            tieude2 = HeKhoaKhoaLop1.Tieu_de
            mota = "Số học trình"

            Dim dt_DanhSachMonHoc As DataTable = clsDiemCore.DanhSachMonHoc
            Dim countHocphan As Integer = 0

            Dim Dv As DataView = CType(Me.fgTongHopKy.DataSource, DataView)
            Dim dtDanhSachSV As DataTable = Dv.Table.Copy
            Dim i As Integer = 0

            For i = 0 To Dv.Table.Columns.Count - 1
                Dim k As Integer
                For k = 0 To clsDiemCore.MonHoc.Count - 1
                    Dim colname As String = Dv.Table.Columns(i).ColumnName
                    ' The key is built from the credit value's plain text, for example "M12_3" for
                    ' 3 credits. It is compared with every column name for every subject.
                    Dim Result As String = "M" & clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(k).ID_mon.ToString & "_" & clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(k).So_hoc_trinh.ToString
                    If colname = Result Then
                        Dim dv1 As DataView = dtDanhSachSV.DefaultView
                        dv1.RowFilter = "M" & clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(k).ID_mon.ToString & "_" & clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(k).So_hoc_trinh.ToString & "<>''"
                        ' dv1 and dtDanhSachSV.DefaultView are the same view, so the count
                        ' reflects the filter just set. Filtering the copy leaves the bound view
                        ' untouched.
                        If dtDanhSachSV.DefaultView.Count > 0 Then countHocphan = countHocphan + 1
                    End If
                Next
            Next
            Dim sodau As Integer, soDuoi As Integer
            If countHocphan > 8 Then
                ' The threshold counts subjects that have scores, but the split size comes from
                ' the full curriculum list.
                sodau = CType(Math.Round(dt_DanhSachMonHoc.Rows.Count / 2 + 0.01, 0), Integer)
                soDuoi = 0
            End If

            ' This printout always uses the scale-10 summary, whatever the score type.
            Dim dtDSMonHokc As String = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang10(Dv)

            If chkHien_thi_diem_TP.Checked = True Then
                mdlBaoCaoTongHop.TaoBaoCaoTongHopDiem_Hoc_Ky_HienThiDiem_QuaTrinh_A3_Ngang_DayDu_To1(C1Report1, "TongHopKetQuaDiemTheoHocKyA3_Ngang_HienThiDiem_QuaTrinh", Dv, chkMonhoc.Checked, dtDSMonHokc, tieudebaocao, tieude2, "", cmbLoai_diem.SelectedIndex, clsDiemCore, sodau, soDuoi, CType(Dv, DataView).Table)
                Dim frm As New frmReportView()
                With frm
                    .mReportName = "TongHopKetQuaDiemTheoHocKyA3_Ngang_HienThiDiem_QuaTrinh"
                    .mdtData = Dv
                    .ShowDialog(C1Report1)
                End With
            Else
                mdlBaoCaoTongHop.TaoBaoCaoTongHopDiem_Toan_Khoa_A3(C1Report1, "TongHopKetQuaDiemTheoToanKhoaA3", Dv, dt_DanhSachMonHoc, chkMonhoc.Checked, dtDSMonHokc, tieudebaocao, tieude2, "", 0)
                Dim frm As New frmReportView()
                frm.mReportName = "TongHopKetQuaDiemTheoToanKhoaA3"

                frm.mdtData = Dv
                frm.ShowDialog(C1Report1)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Counts subjects the same way as cmdBangDiemKiemTraTo1_Click; only the split differs. Above 8
    ''' subjects, soDuoi gets the rounded half and sodau the full count: 9 listed subjects give
    ''' soDuoi 5 and sodau 9, against sodau 5 and soDuoi 0 in the first variant.
    ''' </summary>
    Private Sub cmdBangDiemKiemTraTo2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBangDiemKiemTraTo2.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim tieudebaocao As String, tieude2 As String, mota As String
            tieudebaocao = "KẾT QUẢ HỌC TẬP HỌC KỲ "
            tieude2 = HeKhoaKhoaLop1.Tieu_de
            mota = "Số học trình"

            Dim dt_DanhSachMonHoc As DataTable = clsDiemCore.DanhSachMonHoc
            Dim countHocphan As Integer = 0

            Dim Dv As DataView = CType(Me.fgTongHopKy.DataSource, DataView)
            Dim dtDanhSachSV As DataTable = Dv.Table.Copy
            Dim i As Integer = 0
            For i = 0 To Dv.Table.Columns.Count - 1
                Dim k As Integer
                For k = 0 To clsDiemCore.MonHoc.Count - 1

                    Dim colname As String = Dv.Table.Columns(i).ColumnName
                    Dim Result As String = "M" & clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(k).ID_mon.ToString & "_" & clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(k).So_hoc_trinh.ToString

                    If colname = Result Then
                        Dim dv1 As DataView = dtDanhSachSV.DefaultView
                        dv1.RowFilter = "M" & clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(k).ID_mon.ToString & "_" & clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(k).So_hoc_trinh.ToString & "<>''"
                        If dtDanhSachSV.DefaultView.Count > 0 Then countHocphan = countHocphan + 1
                    End If
                Next

            Next
            Dim sodau As Integer, soDuoi As Integer
            If countHocphan > 8 Then
                sodau = CType(Math.Round(dt_DanhSachMonHoc.Rows.Count / 2 + 0.01, 0), Integer)
                soDuoi = sodau
                sodau = dt_DanhSachMonHoc.Rows.Count
            End If

            Dim dtDSMonHokc As String = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang10(Dv)

            If chkHien_thi_diem_TP.Checked = True Then
                mdlBaoCaoTongHop.TaoBaoCaoTongHopDiem_Hoc_Ky_HienThiDiem_QuaTrinh_A3_Ngang_DayDu_To2(C1Report1, "TongHopKetQuaDiemTheoHocKyA3_Ngang_HienThiDiem_QuaTrinh", Dv, chkMonhoc.Checked, dtDSMonHokc, tieudebaocao, tieude2, "", cmbLoai_diem.SelectedIndex, clsDiemCore, sodau, soDuoi, CType(Dv, DataView).Table)
                Dim frm As New frmReportView()
                With frm
                    .mReportName = "TongHopKetQuaDiemTheoHocKyA3_Ngang_HienThiDiem_QuaTrinh"
                    ' In this branch the report form receives the underlying table, while the
                    ' other print handlers pass the view.
                    .mdtData = Dv.Table
                    .ShowDialog(C1Report1)
                End With
            Else
                mdlBaoCaoTongHop.TaoBaoCaoTongHopDiem_Toan_Khoa_A3(C1Report1, "TongHopKetQuaDiemTheoToanKhoaA3", Dv, dt_DanhSachMonHoc, chkMonhoc.Checked, dtDSMonHokc, tieudebaocao, tieude2, "", 0)
                Dim frm As New frmReportView()
                frm.mReportName = "TongHopKetQuaDiemTheoToanKhoaA3"
                frm.mdtData = Dv
                frm.ShowDialog(C1Report1)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
End Class
