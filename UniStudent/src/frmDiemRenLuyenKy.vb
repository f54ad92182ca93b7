' Builds a term summary of ren luyen results for the students picked in the HeKhoaKhoaLop1
' selector, shows it in a grid, and prints or exports it. The summary button loads the student
' table, can merge academic results into it through Load_diem_ht, and passes it to
' DiemRenLuyenTongHop. It then binds a name-sorted view and rebuilds the grid columns with one of
' the two FormatDataView methods. Print and export handlers read the grid's DataSource and the
' clsDiemCore field, so the summary must run before any of them produce output.
Imports C1.C1Report
Imports GarviLin.MarkCore.Business
Imports GarviLin.BLL.Business
Imports GarviLin.BLL.BaoCao

Public Class frmDiemRenLuyenKy

    Dim mdtDanhSachSinhVien As New DataTable
    ''' <summary>
    ''' Replaced by a new instance on every summary run. The print handlers take dtLoaiRenLuyen from
    ''' whichever instance the last run assigned, so their criterion columns match the grid only
    ''' when no new run has happened since.
    ''' </summary>
    Dim clsDiemCore As New DiemRenLuyenTongHop


    ''' <summary>
    ''' Rebuilds every grid column for the layout without academic results, in this order: four
    ''' identity columns, an optional column per row of dtTieuChi, then bonus, total, classification
    ''' and discipline. Each column binds by DataPropertyName to the table column of the same name.
    ''' </summary>
    Private Sub FormatDataView(ByVal dtTieuChi As DataTable)
        Try
            ' This runs after every summary, so without the clear the columns of earlier runs,
            ' including criterion columns from a different criterion set, would pile up.
            grdDanhSachSinhVien.Columns.Clear()
            Dim Ma_sv As New DataGridViewTextBoxColumn
            With Ma_sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(Ma_sv)

            Dim Ho_ten As New DataGridViewTextBoxColumn
            With Ho_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 200
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(Ho_ten)

            Dim Ngay_sinh As New DataGridViewTextBoxColumn
            With Ngay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 90
                ' The dd/MM/yyyy format only takes effect when the bound value is a DateTime; a
                ' text value is shown unchanged.
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(Ngay_sinh)

            Dim Ten_lop As New DataGridViewTextBoxColumn
            With Ten_lop
                .Name = "Ten_lop"
                .DataPropertyName = "Ten_lop"
                .HeaderText = "Tên lớp"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(Ten_lop)

            ' The checkbox is read only when the layout is built, so toggling it later changes
            ' nothing until the next summary run.
            If chkHienThiTieuChi.Checked = True Then
                For i = 0 To dtTieuChi.Rows.Count - 1
                    Dim cell As New DataGridViewTextBoxColumn
                    ' The column name is T followed by ID_loai_rl, so it must match the column of
                    ' that name in the bound table; for example, a criterion with ID_loai_rl 3 and
                    ' Ky_hieu KL gives column T3 headed KL.
                    cell.Name = "T" & dtTieuChi.Rows(i).Item("ID_loai_rl").ToString
                    cell.DataPropertyName = "T" & dtTieuChi.Rows(i).Item("ID_loai_rl").ToString
                    cell.HeaderText = dtTieuChi.Rows(i).Item("Ky_hieu").ToString
                    cell.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    cell.Width = 60
                    ' The comparison ignores case, so nx or Nx also get the wider column and the
                    ' fixed teacher-comment header in place of the symbol.
                    If dtTieuChi.Rows(i).Item("Ky_hieu").ToUpper = "NX" Then
                        cell.Width = 80
                        cell.HeaderText = "Nhận xét của giáo viên"
                    End If
                    cell.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    cell.DefaultCellStyle.NullValue = ""
                    cell.ReadOnly = True
                    Me.grdDanhSachSinhVien.Columns.Add(cell)
                Next
            End If

            Dim Diem_thuong_RL As New DataGridViewTextBoxColumn
            With Diem_thuong_RL
                .Name = "Diem_thuong_RL"
                .DataPropertyName = "Diem_thuong_RL"
                .HeaderText = "Điểm thưởng"
                .Width = 70
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            Me.grdDanhSachSinhVien.Columns.Add(Diem_thuong_RL)

            Dim Tong_diem_rl As New DataGridViewTextBoxColumn
            With Tong_diem_rl
                .Name = "Tong_diem_rl"
                .DataPropertyName = "Tong_diem_rl"
                .HeaderText = "Tổng điểm"
                .Width = 70
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            Me.grdDanhSachSinhVien.Columns.Add(Tong_diem_rl)

            Dim Xep_loai As New DataGridViewTextBoxColumn
            With Xep_loai
                .Name = "Xep_loai"
                .DataPropertyName = "Xep_loai"
                .HeaderText = "Xếp loại RL"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            Me.grdDanhSachSinhVien.Columns.Add(Xep_loai)

            Dim Ky_luat As New DataGridViewTextBoxColumn
            With Ky_luat
                .Name = "Ky_luat"
                .DataPropertyName = "Ky_luat"
                .HeaderText = "Kỷ luật"
                .Width = 100
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            Me.grdDanhSachSinhVien.Columns.Add(Ky_luat)


        Catch ex As Exception
            Thongbao(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Builds the same layout as FormatDataView plus the academic columns: a retake count, one
    ''' TBCHT and classification pair chosen by cmbLoai_diem, and a note column. The So_mon_thi_lai
    ''' column also serves as the marker the landscape print handler uses to choose its academic
    ''' report.
    ''' </summary>
    Private Sub FormatDataView_HocTap(ByVal dtThang As DataTable)
        Try
            grdDanhSachSinhVien.Columns.Clear()

            Dim Ma_sv As New DataGridViewTextBoxColumn
            With Ma_sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(Ma_sv)

            Dim Ho_ten As New DataGridViewTextBoxColumn
            With Ho_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 200
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(Ho_ten)

            Dim Ngay_sinh As New DataGridViewTextBoxColumn
            With Ngay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 90
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(Ngay_sinh)

            Dim Ten_lop As New DataGridViewTextBoxColumn
            With Ten_lop
                .Name = "Ten_lop"
                .DataPropertyName = "Ten_lop"
                .HeaderText = "Tên lớp"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdDanhSachSinhVien.Columns.Add(Ten_lop)

            If chkHienThiTieuChi.Checked = True Then
                For i = 0 To dtThang.Rows.Count - 1
                    Dim cell As New DataGridViewTextBoxColumn
                    cell.Name = "T" & dtThang.Rows(i).Item("ID_loai_rl").ToString
                    cell.DataPropertyName = "T" & dtThang.Rows(i).Item("ID_loai_rl").ToString
                    cell.HeaderText = dtThang.Rows(i).Item("Ky_hieu").ToString
                    cell.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    cell.Width = 60
                    If dtThang.Rows(i).Item("Ky_hieu").ToUpper = "NX" Then
                        cell.Width = 80
                        cell.HeaderText = "Nhận xét của giáo viên"
                    End If

                    cell.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    cell.DefaultCellStyle.NullValue = ""
                    cell.ReadOnly = True
                    Me.grdDanhSachSinhVien.Columns.Add(cell)
                Next
            End If

            Dim Diem_thuong_RL As New DataGridViewTextBoxColumn
            With Diem_thuong_RL
                .Name = "Diem_thuong_RL"
                .DataPropertyName = "Diem_thuong_RL"
                .HeaderText = "Điểm thưởng"
                .Width = 70
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            Me.grdDanhSachSinhVien.Columns.Add(Diem_thuong_RL)

            Dim Tong_diem_rl As New DataGridViewTextBoxColumn
            With Tong_diem_rl
                .Name = "Tong_diem_rl"
                .DataPropertyName = "Tong_diem_rl"
                .HeaderText = "Tổng điểm"
                .Width = 70
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            Me.grdDanhSachSinhVien.Columns.Add(Tong_diem_rl)

            Dim Xep_loai As New DataGridViewTextBoxColumn
            With Xep_loai
                .Name = "Xep_loai"
                .DataPropertyName = "Xep_loai"
                .HeaderText = "Xếp loại"
                .Width = 100
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            Me.grdDanhSachSinhVien.Columns.Add(Xep_loai)

            Dim So_mon_thi_lai As New DataGridViewTextBoxColumn
            With So_mon_thi_lai
                .Name = "So_mon_thi_lai"
                .DataPropertyName = "So_mon_thi_lai"
                .HeaderText = "Số môn thi lại"
                .Width = 60
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            Me.grdDanhSachSinhVien.Columns.Add(So_mon_thi_lai)
            ' Index 0 binds TBCHT10 and Xep_loai10, and any other index binds the 4 columns. This
            ' matches cmdTongHop, which maps index 0 to Hien_thi_loai_diem 2 and index 1 to 1 when
            ' it loads the academic scores.
            If cmbLoai_diem.SelectedIndex = 0 Then


                Dim TBCHT10 As New DataGridViewTextBoxColumn
                With TBCHT10
                    .Name = "TBCHT10"
                    .DataPropertyName = "TBCHT10"
                    .HeaderText = "TBCHT"
                    .Width = 70
                    .ReadOnly = True
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                End With
                Me.grdDanhSachSinhVien.Columns.Add(TBCHT10)

                Dim Xep_loai10 As New DataGridViewTextBoxColumn
                With Xep_loai10
                    .Name = "Xep_loai10"
                    .DataPropertyName = "Xep_loai10"
                    .HeaderText = "Xếp loại HT"
                    .Width = 100
                    .ReadOnly = True
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                End With
                Me.grdDanhSachSinhVien.Columns.Add(Xep_loai10)
            Else
                Dim TBCHT4 As New DataGridViewTextBoxColumn
                With TBCHT4
                    .Name = "TBCHT4"
                    .DataPropertyName = "TBCHT4"
                    .HeaderText = "TBCHT"
                    .Width = 70
                    .ReadOnly = True
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                End With
                Me.grdDanhSachSinhVien.Columns.Add(TBCHT4)

                Dim Xep_loai4 As New DataGridViewTextBoxColumn
                With Xep_loai4
                    .Name = "Xep_loai4"
                    .DataPropertyName = "Xep_loai4"
                    .HeaderText = "Xếp loại HT"
                    .Width = 100
                    .ReadOnly = True
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                End With
                Me.grdDanhSachSinhVien.Columns.Add(Xep_loai4)
            End If


            Dim Ky_luat As New DataGridViewTextBoxColumn
            With Ky_luat
                .Name = "Ky_luat"
                .DataPropertyName = "Ky_luat"
                .HeaderText = "Kỷ luật"
                .Width = 100
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            Me.grdDanhSachSinhVien.Columns.Add(Ky_luat)


            Dim Ghi_chu As New DataGridViewTextBoxColumn
            With Ghi_chu
                .Name = "Ghi_chu"
                .DataPropertyName = "Ghi_chu"
                .HeaderText = "Ghi chú"
                .Width = 100
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            Me.grdDanhSachSinhVien.Columns.Add(Ghi_chu)


        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Merges the academic term results into dtRen_luyen in place and returns that same table.
    ''' First it adds any missing column, then for each student row it copies every column value
    ''' from the first academic row with the same ID_sv. Students with no academic row keep DBNull
    ''' in the added columns.
    ''' </summary>
    Private Function Load_diem_ht(ByVal dtRen_luyen As DataTable, ByVal Hien_thi_loai_diem As Integer) As DataTable
        Try
            Dim clsCoreDiemTH As New DiemTongHop(HeKhoaKhoaLop1.ID_he, gobjUser.UserName)
            Dim dtDiemHT As New DataTable
            ' Lan thi index 0 uses the scholarship-review loader and any other index uses the
            ' plain term loader. Both receive the term from the combo's text through CInt, whereas
            ' the summary call uses SelectedIndex + 1.
            If cmbLan_thi.SelectedIndex = 0 Then
                dtDiemHT = clsCoreDiemTH.Load_DiemTongHopHocKy_XetHocBong(CInt(cmbHoc_ky.Text), cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop, Hien_thi_loai_diem)
            Else
                dtDiemHT = clsCoreDiemTH.Load_DiemTongHopHocKy(CInt(cmbHoc_ky.Text), cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop, Hien_thi_loai_diem)
            End If

            For i As Integer = 0 To dtDiemHT.Columns.Count - 1
                If Not dtRen_luyen.Columns.Contains(dtDiemHT.Columns(i).ColumnName) Then
                    ' Adding a column by name alone gives a String column, so copied values land
                    ' there as text. Columns that the student table already has keep their own
                    ' type.
                    dtRen_luyen.Columns.Add(dtDiemHT.Columns(i).ColumnName)
                End If
            Next
            For Each rowRen_luyen As DataRow In dtRen_luyen.Rows
                ' Builds the filter from the student's ID, so ID_sv 125 gives ID_sv=125. The
                ' filter is reset for every row, and the view then holds only that student's
                ' academic rows.
                dtDiemHT.DefaultView.RowFilter = "ID_sv=" & rowRen_luyen.Item("ID_sv")
                ' When several academic rows share an ID, only the first in the view is copied.
                If dtDiemHT.DefaultView.Count > 0 Then
                    For i = 0 To dtDiemHT.Columns.Count - 1
                        ' Every academic column is copied, including ones the student table
                        ' already had, so those values are overwritten by the academic table's.
                        rowRen_luyen.Item(dtDiemHT.Columns(i).ColumnName) = dtDiemHT.DefaultView(0).Item(dtDiemHT.Columns(i).ColumnName)
                    Next
                End If
            Next
            Return dtRen_luyen

        Catch ex As Exception
            ' The exception goes back to cmdTongHop_Click, whose handler shows the message.
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Fills the term and year combos and loads the selector, then picks index 0 in both option
    ''' combos. Those defaults select the scholarship-review loader and the 10-point TBCHT columns.
    ''' </summary>
    Private Sub frmDiemRenLuyenKy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        SetUpDataGridView(grdDanhSachSinhVien)
        cmbLan_thi.SelectedIndex = 0
        cmbLoai_diem.SelectedIndex = 0
        ThietLapHienThiBaoCao(cmdPrint)
    End Sub

    Private Sub frmDiemRenLuyenKy_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim myRect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' A 90-degree angle makes the gradient run top to bottom across the whole form, and Using
        ' disposes the brush after each paint.
        Using myBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(myRect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(myBrush, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    Private Sub frmDiemRenLuyenKy_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Both handlers see the same Delete press, the selector first and then the combo clearing
        ' helper.
        If e.KeyCode = Keys.Delete Then HeKhoaKhoaLop1.HeKhoaKhoaLop_KeyDown(sender, e)
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub

    ''' <summary>
    ''' Runs the summary in a fixed order: load students, optionally merge academic results, compute
    ''' the ren luyen summary on that table, sort and bind, then rebuild the columns. Columns are
    ''' rebuilt last so they can use the dtLoaiRenLuyen the new summary object holds.
    ''' </summary>
    Private Sub cmdTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTongHop.Click
        Try
            Dim clsDSSinhVien As New DanhSachSinhVien_BLL(HeKhoaKhoaLop1.ID_lop_list)
            Dim dvDanh_sach As DataView = clsDSSinhVien.Danh_sach_sinh_vien.DefaultView
            clsDiemCore = New DiemRenLuyenTongHop(HeKhoaKhoaLop1.ID_he, gobjUser.UserName)
            Dim Quy_che As Integer = clsDiemCore.QuyChe.Quy_che
            Dim Hien_thi_loai_diem As Integer = 0
            ' Both a term selection and a non-empty year are required; otherwise only the message
            ' is shown and the grid keeps its previous contents.
            If cmbHoc_ky.SelectedIndex >= 0 And cmbNam_hoc.Text <> "" Then
                If chkHien_thi_diem_HT.Checked = True Then
                    ' Loai diem index 1 gives 1 and index 0 gives 2; any other index leaves 0.
                    If cmbLoai_diem.SelectedIndex = 1 Then
                        Hien_thi_loai_diem = 1
                    ElseIf cmbLoai_diem.SelectedIndex = 0 Then
                        Hien_thi_loai_diem = 2
                    End If
                    ' The merge runs before the ren luyen summary, so the summary receives a table
                    ' that already holds the academic columns. Because Load_diem_ht returns the
                    ' same table, dvDanh_sach still refers to the student table.
                    dvDanh_sach = Load_diem_ht(dvDanh_sach.Table, Hien_thi_loai_diem).DefaultView

                End If

                ' The term number is the combo position plus one, so the first item gives 1. The
                ' grid is bound to this same table afterwards, so whatever the summary writes into
                ' it is what is displayed.
                clsDiemCore.TongHopDiemRenLuyenHocKy(dvDanh_sach.Table, HeKhoaKhoaLop1.objLop, cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text)

                ' The sort needs a Hoten_Order column in the table; if it is missing, setting Sort
                ' throws and the catch shows the message.
                dvDanh_sach.Sort = "Hoten_Order"
                grdDanhSachSinhVien.DataSource = dvDanh_sach
                lblSo_sv.Text = dvDanh_sach.Count
                ' The layout follows the checkbox as it is now, which matches whether academic
                ' columns were merged above.
                If chkHien_thi_diem_HT.Checked = True Then
                    FormatDataView_HocTap(clsDiemCore.dtLoaiRenLuyen)
                Else
                    FormatDataView(clsDiemCore.dtLoaiRenLuyen)
                End If

            Else
                Thongbao("Bạn phải chọn học kỳ, năm học để tổng hợp !")
            End If

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub cmdPhanLoai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPhanLoai.Click
        Try
            Dim rptThongKeXepLoai As New frmThongKeXepLoaiRenLuyen
            ' Passes the term as SelectedIndex + 1 without checking the selection, so with no term
            ' chosen it passes 0.
            rptThongKeXepLoai.ShowDialog(HeKhoaKhoaLop1.ID_he, cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, 0, False)
            rptThongKeXepLoai.MdiParent = frmMain
            rptThongKeXepLoai.StartPosition = FormStartPosition.CenterScreen
            rptThongKeXepLoai.WindowState = FormWindowState.Maximized

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try

    End Sub

    Private Sub cmdPrintDiemRenLuyenA4Ngang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintDiemRenLuyenA4Ngang.Click
        Try
            ' Both guards leave silently before the cursor changes, so an empty or never-filled
            ' grid prints nothing.
            If grdDanhSachSinhVien.DataSource Is Nothing Then Exit Sub
            Dim rpt As frmReportView
            Dim dvDanh_sach As DataView = grdDanhSachSinhVien.DataSource
            If dvDanh_sach.Count = 0 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor

            Dim Tieu_de As String = "TỔNG HỢP ĐIỂM RÈN LUYỆN THEO KỲ"
            Dim Tieu_de_hoc_ky As String = "HỌC KỲ: " & cmbHoc_ky.Text.Trim & " NĂM HỌC: " & cmbNam_hoc.Text.Trim
            Dim Ten_truong As String = ""
            Dim Thong_tin_khac As String = ""
            ' The school title is uppercased for this report's header.
            Ten_truong = Me.HeKhoaKhoaLop1.Tieu_de.ToUpper
            Dim mReportName As String = "TongHopDiemRenLuyenA4Ngang"

            Dim dv As DataView = Me.grdDanhSachSinhVien.DataSource
            ' This report is chosen from the grid layout built when the grid was filled, not from
            ' the checkbox state at print time.
            If grdDanhSachSinhVien.Columns.Contains("So_mon_thi_lai") Then
                mReportName = "TongHopDiemRenLuyenHTA4Ngang"
                ' Both report builders receive the sorted grid view together with the criterion
                ' table from the last summary object, so the printed criterion columns follow that
                ' run.
                TaoBaoCaoTongHopDiemRenLuyen_HocKy_HT(Me.C1Report1, mReportName, dv, clsDiemCore.dtLoaiRenLuyen, Thong_tin_khac, Tieu_de, Ten_truong, Tieu_de_hoc_ky, "")
            Else
                TaoBaoCaoTongHopDiemRenLuyen_HocKy(Me.C1Report1, mReportName, dv, clsDiemCore.dtLoaiRenLuyen, Thong_tin_khac, Tieu_de, Ten_truong, Tieu_de_hoc_ky, "")

            End If
            rpt = New frmReportView
            rpt.mReportName = mReportName
            ' The cursor is restored only after the preview dialog closes, and the catch restores
            ' it as well when building the report fails.
            rpt.ShowDialog(Me.C1Report1)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Prints the portrait report, which uses one template whether or not the grid holds academic
    ''' columns.
    ''' </summary>
    Private Sub cmdPrintDiemRenLuyenA4Doc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintDiemRenLuyenA4Doc.Click
        Try
            If grdDanhSachSinhVien.DataSource Is Nothing Then Exit Sub
            Dim rpt As frmReportView
            Dim dvDanh_sach As DataView = grdDanhSachSinhVien.DataSource
            If dvDanh_sach.Count = 0 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor

            Dim Tieu_de As String = "TỔNG HỢP ĐIỂM RÈN LUYỆN THEO KỲ"
            Dim Tieu_de_hoc_ky As String = "HỌC KỲ: " & cmbHoc_ky.Text.Trim & " NĂM HỌC: " & cmbNam_hoc.Text.Trim
            Dim Ten_truong As String = Me.HeKhoaKhoaLop1.Tieu_de
            Dim Thong_tin_khac As String = ""
            Ten_truong = Me.HeKhoaKhoaLop1.Tieu_de.ToUpper
            Dim mReportName As String = "TongHopDiemRenLuyenA4Doc"

            Dim dv As DataView = Me.grdDanhSachSinhVien.DataSource
            TaoBaoCaoTongHopDiemRenLuyen_HocKy_A4Doc(Me.C1Report1, mReportName, dv, clsDiemCore.dtLoaiRenLuyen, Thong_tin_khac, Tieu_de, Ten_truong, Tieu_de_hoc_ky, "")
            rpt = New frmReportView
            rpt.mReportName = mReportName
            rpt.ShowDialog(Me.C1Report1)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Hands the whole underlying table to the report instead of the view, so rows reach the report
    ''' in table order rather than the Hoten_Order sort.
    ''' </summary>
    Private Sub cmdPrint_quy_doi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_quy_doi.Click
        Try
            Dim dv As DataView = New DataView
            dv = Me.grdDanhSachSinhVien.DataSource
            ' Covers a grid that has never been filled as well as a summary that found no
            ' students.
            If dv Is Nothing OrElse dv.Count = 0 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            Dim Tieu_de As String = "BẢNG ĐÁNH GIÁ RÈN LUYỆN"
            Dim Tieu_de_hoc_ky As String = "Học kỳ: " & cmbHoc_ky.Text & " -  Năm học: " & cmbNam_hoc.Text
            Dim Ten_truong As String = Me.HeKhoaKhoaLop1.Tieu_de

            Dim rpt As New frmReportView

            Dim mReportName As String = "BangDanhGiaRenLuyenQuyDoiCoDiem"

            rpt.ShowDialog(mReportName, dv.Table, Tieu_de, Tieu_de_hoc_ky, Ten_truong, "", False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the bound view's underlying table to the RpDiemRenLuyenKy report, passing the school
    ''' title in the second title slot and leaving the other titles empty. It does not check the row
    ''' count.
    ''' </summary>
    Private Sub cmdInBangDiemRL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If grdDanhSachSinhVien.DataSource Is Nothing Then Exit Sub
            Dim dv As DataView = Me.grdDanhSachSinhVien.DataSource
            Me.Cursor = Cursors.WaitCursor
            Dim Ten_truong As String = ""
            Ten_truong = Me.HeKhoaKhoaLop1.Tieu_de
            Dim rpt As New frmReportView
            rpt.ShowDialog("RpDiemRenLuyenKy", dv.Table, "", Ten_truong, "", "", False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' CurrentRow is Nothing when the grid has no rows, which covers both an unfilled grid
            ' and an empty summary.
            If grdDanhSachSinhVien.CurrentRow Is Nothing OrElse grdDanhSachSinhVien.CurrentRow.Index < 0 Then
                Thongbao("Không có dữ liệu !")
                Exit Sub
            End If
            Dim clsExcel As New GarviLin.UniLibrary.ExportToExcel
            ' Exports from the grid control itself, so the output follows the columns the last
            ' layout built rather than every column of the table.
            clsExcel.ExportFromDataGridViewToExcel(grdDanhSachSinhVien)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub

End Class
