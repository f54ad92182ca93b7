' Shows one student's grade table in a grid on a form with a vertical gradient background.
' LoadBangDiem builds a fresh grade object from the training-system, student and program ids, and
' asks it for a semester, school-year or whole-course table. It fills the summary labels from that
' object's totals, binds the table to grdViewDiem, and then calls FormatDataView. FormatDataView
' rebuilds the grid columns and reads the regulation from the same object, so it depends on the
' object set by LoadBangDiem. Errors in either method are shown through Thongbao and are not
' thrown on.
Imports System.Drawing

Public Class BangDiemSinhVien

    ''' <summary>
    ''' Shared by LoadBangDiem and FormatDataView. Each call to LoadBangDiem replaces this default
    ''' instance, so the grid columns always follow the regulation of the most recently loaded
    ''' student.
    ''' </summary>
    Dim clsDiemCore As New GarviLin.MarkCore.Business.DiemSinhVien

    Private Sub frmBangDiem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid is set up once when the form opens, before any data is bound to it.
        SetUpDataGridView(grdViewDiem)
    End Sub

    ''' <summary>
    ''' The 90-degree angle runs the gradient top to bottom, from gBgColor1 at the top edge to
    ''' gBgColor2 at the bottom, across the form's full current size.
    ''' </summary>
    Private Sub frmBangDiem_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim gradientRectangle As Rectangle = _
            New Rectangle(0, 0, Width, Height)
        Dim b As Brush = New Drawing2D.LinearGradientBrush _
            (gradientRectangle, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(b, 0, 0, Width, Height)
        ' A new brush is made on every paint, so it is disposed here to free its drawing
        ' resources.
        b.Dispose()
    End Sub

    ''' <summary>
    ''' Loai_bang_diem chooses the table: 0 for one semester, which uses Hoc_ky and Nam_hoc; 1 for
    ''' one school year, which uses Nam_hoc only; 2 and 3 both load the whole course and ignore both
    ''' values. For any other value grdView stays Nothing, so the grid is bound to nothing while the
    ''' labels are still filled.
    ''' </summary>
    Public Sub LoadBangDiem(ByVal ID_sv As Integer, ByVal ID_dt As Integer, ByVal Id_he As Integer, ByVal Loai_bang_diem As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String)
        Dim grdView As DataView
        Try
            ' A new instance per call keeps the previous student's totals and regulation from
            ' carrying over into this load.
            clsDiemCore = New GarviLin.MarkCore.Business.DiemSinhVien(Id_he, ID_sv, ID_dt)

            If Loai_bang_diem = 0 Then
                grdView = clsDiemCore.Load_BangDiemHocKy(Hoc_ky, Nam_hoc)
            ElseIf Loai_bang_diem = 1 Then
                grdView = clsDiemCore.Load_BangDiemNamHoc(Nam_hoc)
            ElseIf Loai_bang_diem = 2 Then
                grdView = clsDiemCore.Load_BangDiemToanKhoa()
            ElseIf Loai_bang_diem = 3 Then
                grdView = clsDiemCore.Load_BangDiemToanKhoa()
            End If

            ' The totals are read after the table has been requested. Each property is converted
            ' implicitly to the label's text.
            With clsDiemCore.DiemTongKet
                lblTBCHT4.Text = .TBCHT4
                lblTBCHT10.Text = .TBCHT10
                lblTBC_tich_luy.Text = .TBCHT4_tich_luy
                lblXep_loai_hoc_tap10.Text = .Xep_loai10
                lblXep_loai_hoc_tap4.Text = .Xep_loai4
                lblSo_mon_hoc_lai.Text = .Tong_so_mon_hoc_lai
                lblSo_mon_thi_lai.Text = .Tong_so_mon_thi_lai
                lblSo_tin_chi_tich_luy.Text = .Tong_so_hoc_trinh_tich_luy
            End With
            ' The data is bound before the columns are built. Any columns already in the grid at
            ' this point are removed by FormatDataView's Clear and replaced with the fixed set.
            grdViewDiem.DataSource = grdView
            FormatDataView()

        Catch ex As Exception
            ' On failure the message is shown. The labels and grid keep whatever this call had set
            ' before the exception.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Every column is read-only and not sortable, and shows an empty cell for a null value. Each
    ''' column's DataPropertyName equals its Name, so it binds to the field of that name in the
    ''' bound view.
    ''' </summary>
    Private Sub FormatDataView()
        Try
            grdViewDiem.AllowUserToOrderColumns = False
            ' Clearing first stops repeated loads from adding duplicate columns.
            grdViewDiem.Columns.Clear()
            ' The tall header leaves room for multi-word captions to wrap inside the narrow
            ' 60-pixel columns.
            grdViewDiem.ColumnHeadersHeight = 60

            Dim Ky_hieu As New DataGridViewTextBoxColumn
            With Ky_hieu
                .Name = "Ky_hieu"
                .DataPropertyName = "Ky_hieu"
                .HeaderText = My.Resources.Ky_hieu
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Ky_hieu)

            Dim Ten_mon As New DataGridViewTextBoxColumn
            With Ten_mon
                .Name = "Ten_mon"
                .DataPropertyName = "Ten_mon"
                .HeaderText = My.Resources.Ten_mon
                .Width = 200
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Ten_mon)


            Dim So_tin_chi As New DataGridViewTextBoxColumn
            With So_tin_chi
                .Name = "So_tin_chi"
                .DataPropertyName = "So_tin_chi"
                .HeaderText = "Số tín chỉ"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(So_tin_chi)

            Dim Hoc_ky As New DataGridViewTextBoxColumn
            With Hoc_ky
                .Name = "Hoc_ky"
                .DataPropertyName = "Hoc_ky"
                .HeaderText = "Học kỳ"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Hoc_ky)

            Dim Nam_hoc As New DataGridViewTextBoxColumn
            With Nam_hoc
                .Name = "Nam_hoc"
                .DataPropertyName = "Nam_hoc"
                .HeaderText = "Năm học"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Nam_hoc)

            Dim TBCMH_lan1 As New DataGridViewTextBoxColumn
            With TBCMH_lan1
                .Name = "TBCMH_lan1"
                .DataPropertyName = "TBCMH_lan1"
                .HeaderText = "Điểm lần 1"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(TBCMH_lan1)

            ' Under regulation 43 or 81, four score columns go between the first-attempt score and
            ' the highest score. For example, Quy_che 43 gives 11 columns: Ky_hieu, Ten_mon,
            ' So_tin_chi, Hoc_ky, Nam_hoc, TBCMH_lan1, Diem_so_lan1, Diem_chu_lan1, Diem_so_max,
            ' Diem_chu_max and TBCMH_max. Any other value gives the 7 columns without the four
            ' middle ones. Or evaluates both comparisons.
            If clsDiemCore.QuyChe.Quy_che = 43 Or clsDiemCore.QuyChe.Quy_che = 81 Then
                Dim Diem_so_lan1 As New DataGridViewTextBoxColumn
                With Diem_so_lan1
                    .Name = "Diem_so_lan1"
                    .DataPropertyName = "Diem_so_lan1"
                    .HeaderText = "Điểm số lần 1"
                    .Width = 60
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                grdViewDiem.Columns.Add(Diem_so_lan1)

                Dim Diem_chu_lan1 As New DataGridViewTextBoxColumn
                With Diem_chu_lan1
                    .Name = "Diem_chu_lan1"
                    .DataPropertyName = "Diem_chu_lan1"
                    .HeaderText = "Điểm chữ lần 1"
                    .Width = 60
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                grdViewDiem.Columns.Add(Diem_chu_lan1)

                Dim Diem_so_max As New DataGridViewTextBoxColumn
                With Diem_so_max
                    .Name = "Diem_so_max"
                    .DataPropertyName = "Diem_so_max"
                    .HeaderText = "Điểm số cao nhất"
                    .Width = 60
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                grdViewDiem.Columns.Add(Diem_so_max)

                Dim Diem_chu_max As New DataGridViewTextBoxColumn
                With Diem_chu_max
                    .Name = "Diem_chu_max"
                    .DataPropertyName = "Diem_chu_max"
                    .HeaderText = "Điểm chữ cao nhất"
                    .Width = 60
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                grdViewDiem.Columns.Add(Diem_chu_max)
            End If

            ' Added after the conditional block, so this column is last in the grid under every
            ' regulation.
            Dim TBCMH_max As New DataGridViewTextBoxColumn
            With TBCMH_max
                .Name = "TBCMH_max"
                .DataPropertyName = "TBCMH_max"
                .HeaderText = "Điểm cao nhất"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(TBCMH_max)

        Catch ex As Exception
            ' A failure here leaves only the columns added before the error. The message is shown
            ' the same way as in LoadBangDiem.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
