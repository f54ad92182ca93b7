' Builds a report of month-by-month student counts per class, working backwards from each class's
' current size. The class picker raises a selection event, and trvLop_Select stores the chosen
' system, faculty, intake and specialisation IDs. The summary button then passes those IDs to
' DanhSachSinhVien_BLL. It walks each class's count back one month at a time, using the increases
' and decreases recorded in the decision list, and binds the widened table to dg. FormatDataView
' then rebuilds the grid columns, one per month between the from and to boxes, so the grid shows
' only that range.
Imports GarviLin.BLL.Business
Public Class frmThongKeBienDongSinhVien
    ''' <summary>
    ''' Set from cmbDenNam in the summary click before FormatDataView runs, because FormatDataView
    ''' reads it to find the last year whose months are capped by cmbDenThang.
    ''' </summary>
    Dim mDen_nam As Integer = 0
    Dim mTu_nam As Integer = 0
    Private loader As Boolean = False
    ''' <summary>
    ''' Fills the whole form with a vertical gradient, because 90 degrees runs from gBgColor1 at the
    ''' top to gBgColor2 at the bottom; the brush is disposed after each paint.
    ''' </summary>
    Private Sub frmGoiNhapHoc_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim br As Brush
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        br = New Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Exports only after a summary has bound a DataView with at least one row; otherwise it shows
    ''' a message and stops.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            If dg.DataSource Is Nothing Then
                Thongbao("Bạn phải tổng hợp trước !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim dv As DataView = CType(dg.DataSource, DataView)
            If dv Is Nothing Or dv.Count <= 0 Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim exp As New GarviLin.UniLibrary.ExportToExcel
            ' The grid itself is exported rather than the table, so the export follows the columns
            ' FormatDataView created.
            exp.ExportFromDataGridViewToExcel(dg, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Clears all columns and recreates seven frozen, read-only descriptive columns plus one column
    ''' per month, named like the table columns built in the summary click so that DataPropertyName
    ''' binds them.
    ''' </summary>
    Private Sub FormatDataView()
        Try
            dg.Columns.Clear()
            Dim colTen_he As New DataGridViewTextBoxColumn
            With colTen_he
                .Name = "Ten_he"
                .DataPropertyName = "Ten_he"
                .HeaderText = "Tên hệ"
                .Width = 120
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .Frozen = True
                .ReadOnly = True
            End With
            dg.Columns.Add(colTen_he)

            Dim colTen_khoa As New DataGridViewTextBoxColumn
            With colTen_khoa
                .Name = "Ten_khoa"
                .DataPropertyName = "Ten_khoa"
                .HeaderText = "Tên khoa"
                .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Frozen = True
            End With
            dg.Columns.Add(colTen_khoa)

            Dim colKhoa_hoc As New DataGridViewTextBoxColumn
            With colKhoa_hoc
                .Name = "Khoa_hoc"
                .DataPropertyName = "Khoa_hoc"
                .HeaderText = "Khóa học"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Frozen = True
            End With
            dg.Columns.Add(colKhoa_hoc)

            Dim colTen_nganh As New DataGridViewTextBoxColumn
            With colTen_nganh
                .Name = "Ten_nganh"
                .DataPropertyName = "Ten_nganh"
                .HeaderText = "Ngành học"
                .Width = 120
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Frozen = True
            End With
            dg.Columns.Add(colTen_nganh)

            Dim colChuyen_nganh As New DataGridViewTextBoxColumn
            With colChuyen_nganh
                .Name = "Chuyen_nganh"
                .DataPropertyName = "Chuyen_nganh"
                .HeaderText = "Chuyên ngành"
                .Width = 160
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Frozen = True
            End With
            dg.Columns.Add(colChuyen_nganh)


            Dim colTen_lop As New DataGridViewTextBoxColumn
            With colTen_lop
                .Name = "Ten_lop"
                .DataPropertyName = "Ten_lop"
                .HeaderText = "Tên lớp"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Frozen = True
            End With
            dg.Columns.Add(colTen_lop)

            Dim colNien_khoa As New DataGridViewTextBoxColumn
            With colNien_khoa
                .Name = "Nien_khoa"
                .DataPropertyName = "Nien_khoa"
                .HeaderText = "Niên khóa"
                .Width = 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Frozen = True
            End With
            dg.Columns.Add(colNien_khoa)

            Dim t1, t2 As Integer
            Dim th1, th2 As Integer
            ' Throws if either year box is not numeric; the catch turns that into a message box.
            ' If the from-year is greater than the to-year, no month columns are added.
            t1 = CInt(cmbTuNam.Text)
            t2 = CInt(cmbDenNam.Text)
            For tt As Integer = t1 To t2
                th1 = 1 : th2 = 12
                ' Only the from-year starts at the chosen from-month and only the to-year stops at
                ' the chosen to-month. For example, from 9/2019 to 3/2020 gives columns 9–12/2019
                ' and 1–3/2020.
                If tt = cmbTuNam.Text And Not cmbTuThang.Text = "" Then th1 = CInt(cmbTuThang.Text)
                If tt = mDen_nam And Not cmbDenThang.Text = "" Then th2 = CInt(cmbDenThang.Text)
                For t As Integer = th1 To th2

                    Dim cot As New DataGridViewTextBoxColumn
                    With cot
                        .Name = "So_sv_thang_" & t & "_nam_" & tt
                        .DataPropertyName = "So_sv_thang_" & t & "_nam_" & tt
                        .HeaderText = "Tháng " & t & "/" & tt
                        .Width = 60
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                    End With
                    dg.Columns.Add(cot)
                Next
            Next

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub


    ''' <summary>
    ''' Both year boxes are filled before the month boxes get default indexes, and the grid is set
    ''' up last.
    ''' </summary>
    Private Sub frmTongHopNopTienNhapHoc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        Add_Nam(cmbDenNam)
        Add_Nam(cmbTuNam)

        cmbTuThang.SelectedIndex = 1
        ' Index 12 requires cmbDenThang to hold at least 13 items, or the load throws.
        cmbDenThang.SelectedIndex = 12
        SetUpDataGridView(dg)
        loader = True
    End Sub

    ''' <summary>
    ''' Delete is passed to the class picker and then to HandleCombo_Delkey for this form; both run
    ''' on the same key press.
    ''' </summary>
    Private Sub frmDanhHieuThiDuaTapThe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HeKhoaKhoaLop1.HeKhoaKhoaLop_KeyDown(sender, e)
        End If
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
    Dim ID_lops As String = ""
    Dim mID_he As Integer = 0
    Dim mID_khoa As Integer = 0
    Dim mKhoa_hoc As Integer = 0
    Dim mID_chuyen_nganh As Integer = 0
    ''' <summary>
    ''' Runs when the class picker reports a selection. It keeps the picker's IDs, which the summary
    ''' click passes to the BLL calls. Until the first selection they stay 0.
    ''' </summary>
    Private Sub trvLop_Select() Handles HeKhoaKhoaLop1.HeKhoaKhoaChuyenNganhLop_Selected_
        If HeKhoaKhoaLop1.ID_lop_list Is Nothing Then Exit Sub
        If Not HeKhoaKhoaLop1.ID_lop_list Is Nothing Then

            Dim sFillter As String = "where ra_truong=0"
            ' A combo value of 0 or less adds no condition, so that level is left unrestricted.
            If HeKhoaKhoaLop1.cmbID_he.SelectedValue > 0 Then sFillter += " And l.ID_he=" & HeKhoaKhoaLop1.cmbID_he.SelectedValue
            If HeKhoaKhoaLop1.cmbID_khoa.SelectedValue > 0 Then sFillter += " And l.ID_khoa=" & HeKhoaKhoaLop1.cmbID_khoa.SelectedValue
            If HeKhoaKhoaLop1.cmbKhoa_hoc.SelectedValue > 0 Then sFillter += " And l.Khoa_hoc=" & HeKhoaKhoaLop1.cmbKhoa_hoc.SelectedValue
            If HeKhoaKhoaLop1.cmbID_chuyen_nganh.SelectedValue > 0 Then sFillter += " And l.ID_chuyen_nganh=" & HeKhoaKhoaLop1.cmbID_chuyen_nganh.SelectedValue

            If HeKhoaKhoaLop1.cmbID_lop.SelectedValue > 0 Then sFillter += " And l.ID_lop=" & HeKhoaKhoaLop1.cmbID_lop.SelectedValue

            ID_lops = "select distinct ID_lop from svLop l " & sFillter
            mID_he = HeKhoaKhoaLop1.ID_he
            mID_khoa = HeKhoaKhoaLop1.ID_khoa
            mKhoa_hoc = HeKhoaKhoaLop1.Khoa_hoc
            mID_chuyen_nganh = HeKhoaKhoaLop1.ID_chuyen_nganh
        End If
    End Sub

    Private Sub cmbTongHopThu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTongHopThu.Click
        Try
            ' Both years must be chosen; the months are optional and default to the full year.
            If cmbDenNam.Text = "" Or cmbTuNam.Text = "" Then
                Thongbao("Bạn phải chọn từ năm nào đến năm nào để thống kê !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                cmbTuNam.Focus()
                Exit Sub
            End If
            mDen_nam = CInt(cmbDenNam.Text)
            Dim dB As New DanhMuc_BLL
            Dim o As New DanhSachSinhVien_BLL
            ' Each row of dl holds one class's current count So_sv for its Thang and Nam. dv_QD
            ' holds Giam and Tang counts per class, year and month.
            Dim dl As DataTable = o.ThongKeBienDongSV_SiSo_Lop_HienTai_Load_List(mID_he, mID_khoa, mKhoa_hoc, 0, mID_chuyen_nganh)
            Dim dv_QD As DataView = o.ThongKeBienDongSV_QuyetDinh_ThoiHoc_Load_List(mID_he, mID_khoa, mKhoa_hoc, 0, mID_chuyen_nganh).DefaultView
            '---Neu khong co du lieu thi thoat----
            If dl.Rows.Count <= 0 Then Exit Sub
            For Each r As DataRow In dl.Rows
                ' Columns are added on demand, so rows share one column per month and year, and a
                ' row that never reaches a column leaves it empty.
                If Not dl.Columns.Contains("So_sv_thang_" & r("Thang") & "_nam_" & r("Nam")) Then
                    dl.Columns.Add("So_sv_thang_" & r("Thang") & "_nam_" & r("Nam"))
                End If
                r("So_sv_thang_" & r("Thang") & "_nam_" & r("Nam")) = r("So_sv")

                ' The decision counts for the row's own month are captured here and added only on
                ' the first step back, then cleared.
                Dim So_sv_giam As Integer = 0, So_sv_tang As Integer = 0
                dv_QD.RowFilter = "Nam=" & r("Nam") & "  and Thang=" & r("Thang") & " and ID_lop=" & r("ID_lop")
                If dv_QD.Count > 0 Then So_sv_giam = CInt(dv_QD(0)("Giam")) : So_sv_tang = CInt(dv_QD(0)("Tang"))

                ' The walk runs from the row's year down to the from-year; a row dated before the
                ' from-year gets only its own month filled.
                For Nam As Integer = CInt(r("Nam")) To CInt(cmbTuNam.Text) Step -1
                    Dim th2 As Integer
                    Dim thang As Integer
                    If Nam = r("nam") Then
                        ' In the row's own year the walk starts one month before the row's month.
                        ' Every other year starts at December. The from-year stops at the
                        ' from-month (January when the box is empty) and every other year stops
                        ' at January. If nothing lies in between, nothing runs for that year.
                        th2 = CInt(r("Thang") - 1)
                    Else
                        th2 = 12
                    End If
                    thang = 1
                    If Nam = CInt(cmbTuNam.Text) And Not cmbTuThang.Text = "" Then thang = CInt(cmbTuThang.Text)
                    For th As Integer = th2 To thang Step -1

                        Dim thang1, nam1 As Integer
                        ' December takes its starting value from January of the following year;
                        ' every other month takes it from the next month of the same year.
                        If th = 12 Then thang1 = 1 : nam1 = Nam + 1 Else thang1 = th + 1 : nam1 = Nam
                        If Not dl.Columns.Contains("So_sv_thang_" & th & "_nam_" & Nam) Then dl.Columns.Add("So_sv_thang_" & th & "_nam_" & Nam)
                        dv_QD.RowFilter = "Nam=" & Nam & "  and Thang=" & th & " and ID_lop=" & r("ID_lop")
                        If dv_QD.Count > 0 Then
                            ' Each earlier month equals the following month minus that month's
                            ' Giam plus its Tang. Example: May = 40, May decisions Tang 1 and Giam
                            ' 2, April Giam 3 gives April = 40 − 3 + 0 + 1 − 2 = 36.
                            r("So_sv_thang_" & th & "_nam_" & Nam) = r("So_sv_thang_" & thang1 & "_nam_" & nam1) - dv_QD(0)("Giam") + dv_QD(0)("Tang")
                        Else
                            r("So_sv_thang_" & th & "_nam_" & Nam) = r("So_sv_thang_" & thang1 & "_nam_" & nam1)
                        End If
                        r("So_sv_thang_" & th & "_nam_" & Nam) = r("So_sv_thang_" & th & "_nam_" & Nam) + So_sv_tang - So_sv_giam
                        ' Clearing here ensures the row's own month decision affects only the
                        ' first earlier month; later months carry it through the chained values.
                        So_sv_tang = 0 : So_sv_giam = 0
                    Next

                Next

            Next

            ' The data is bound before the columns are rebuilt, and FormatDataView then decides
            ' which month columns are visible.
            dg.DataSource = dl.DefaultView
            FormatDataView()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
