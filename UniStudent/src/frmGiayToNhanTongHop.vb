' Shows, for a chosen intake year, the two catalogue combo selections and the class picked in
' HeKhoaKhoaLop1, a grid of students with their submitted documents, and lets the user filter,
' print or export that grid. Load fills the selectors first; the list button then binds a DataView
' from GiayToNhanTongHop, re-applies the search text and adds one column per required document.
' Filtering, printing and Excel export all work on whatever DataView is currently bound, so they
' have nothing to act on until a list has been loaded.
Imports GarviLin.BLL.DataAccess
Imports GarviLin.BLL.Utility
Imports GarviLin.BLL.Business
Imports GarviLin.BLL
Imports GarviLin.Entity
Imports Janus.Windows.GridEX
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports GarviLin.UniLibrary
Imports GarviLin.MarkCore.Business

Public Class frmGiayToNhanTongHop

#Region "Khai báo biến"
    ''' <summary>
    ''' Set to True only at the end of a load that threw nothing.
    ''' </summary>
    Dim Loader As Boolean = False
#End Region

#Region "Load Form"
    ''' <summary>
    ''' DanhMuc_Load takes a table name, its ID column and its display column; the year combo is
    ''' filled by Add_Nam_HienTai instead of from a table.
    ''' </summary>
    Private Sub LoadComboBox()
        Dim objBLL As New DanhMuc_BLL
        Dim dt As DataTable

        dt = objBLL.DanhMuc_Load("svHe", "ID_he", "Ten_he")
        FillCombo(cmbID_he_tuyen_sinh, dt)

        dt = objBLL.DanhMuc_Load("svNganh", "ID_nganh", "Ten_nganh")
        FillCombo(cmbID_nganh_tuyen_sinh, dt)

        Add_Nam_HienTai(cmbNam_tuyen_sinh)
    End Sub
    ''' <summary>
    ''' Each required-document row becomes a read-only, unsortable column bound to "GT" plus its ID,
    ''' so ID 5 gives "GT5". The bound data must carry columns with those names. A final note column
    ''' is appended after them.
    ''' </summary>
    Private Sub FormatDataView(ByVal dvGiayTo As DataView)
        Try
            grdDanhSachSinhVien.AllowUserToOrderColumns = True
            For i As Integer = 0 To dvGiayTo.Count - 1
                Dim AddCol As New DataGridViewTextBoxColumn
                With AddCol
                    .Name = "GT" + dvGiayTo(i).Item("ID_giay_to").ToString
                    .DataPropertyName = "GT" + dvGiayTo(i).Item("ID_giay_to").ToString
                    .HeaderText = dvGiayTo(i).Item("Ten_giay_to").ToString
                    .Width = 60
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End With
                ' Clicking the list button again adds no duplicate column for a document ID
                ' already shown.
                If Not grdDanhSachSinhVien.Columns.Contains(AddCol.Name) Then grdDanhSachSinhVien.Columns.Add(AddCol)
            Next
            Dim TGhiChu As New DataGridViewTextBoxColumn
            With TGhiChu
                .Name = "Ghi_chu_giay_to"
                .DataPropertyName = "Ghi_chu_giay_to"
                .HeaderText = "Ghi chú nộp"
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            If Not grdDanhSachSinhVien.Columns.Contains(TGhiChu.Name) Then grdDanhSachSinhVien.Columns.Add(TGhiChu)
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Works only when DataSource is a DataView, since it is cast to one. The filtered row count
    ''' goes to lblSoSV.
    ''' </summary>
    Private Sub FillterData()
        If Not grdDanhSachSinhVien.DataSource Is Nothing Then
            Dim dvData As DataView
            dvData = grdDanhSachSinhVien.DataSource
            If txtHo_ten.Text <> "" Then
                ' Quotes are doubled for the RowFilter literal, so O'Ha becomes 'O''Ha'. The text
                ' matches part of Ho_ten or all of Ma_sv.
                Dim strTimKiem As String = txtHo_ten.Text.Replace("'", "''")
                dvData.RowFilter = "Ho_ten Like '%" & strTimKiem & "%' OR Ma_sv='" & strTimKiem & "'"
            Else
                ' Empty search text clears the filter and shows every row.
                dvData.RowFilter = ""
            End If
            lblSoSV.Text = dvData.Count
        End If
    End Sub

    ''' <summary>
    ''' Only the value "ALLEREX" shows the Canh_bao_xet_tuyen column. For any other value its
    ''' visibility is left as designed.
    ''' </summary>
    Private Sub TuyBienTheoDonViSuDung()
        Select Case gDon_vi_su_dung
            Case "ALLEREX"
                grdDanhSachSinhVien.Columns("Canh_bao_xet_tuyen").Visible = True
        End Select
    End Sub
    ''' <summary>
    ''' Steps run in order. An exception skips the rest, shows the message and leaves Loader False.
    ''' </summary>
    Private Sub frmGiayToNhanTongHop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetUpDataGridView(grdDanhSachSinhVien)

            HeKhoaKhoaLop1.Load_HeKhoaKhoa()
            LoadComboBox()
            TuyBienTheoDonViSuDung()
            Loader = True
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmGiayToNhanTongHop_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub frmGoiNhapHoc_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' The 90-degree angle runs the gradient from gBgColor1 at the top to gBgColor2 at the
        ' bottom over the whole form. Using disposes the brush after each paint.
        Using brush As Brush = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub
#End Region

    ''' <summary>
    ''' Refilters on every keystroke. Before the first listing DataSource is Nothing, so nothing
    ''' happens.
    ''' </summary>
    Private Sub txtHo_ten_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHo_ten.TextChanged
        Try
            FillterData()
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdLietKeDanhSach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLietKeDanhSach.Click
        Try
            Dim objGiayTo As New GiayToNhanTongHop
            ' The data is bound before FillterData runs, so search text typed earlier applies to
            ' the new list. The document columns are added after binding, from dvGiayToYeuCau read
            ' once the load call has returned.
            grdDanhSachSinhVien.DataSource = objGiayTo.Load_DanhSachSinhVien_GiayToNop_TongHop(cmbNam_tuyen_sinh.SelectedValue, cmbID_he_tuyen_sinh.SelectedValue, cmbID_nganh_tuyen_sinh.SelectedValue, HeKhoaKhoaLop1.objLop)
            FillterData()
            Dim dvDanhSachSinhVienGiayTo As DataView = objGiayTo.dvGiayToYeuCau
            FormatDataView(dvDanhSachSinhVienGiayTo)
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdThemGiayTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThemGiayTo.Click
        Try
            Dim objfrm As New frmGiayToNhan
            objfrm.ShowDialog()
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all three print buttons and picks the report by the sender's Name. Any
    ''' sender other than the first two falls through to template 3. The bound DataView is passed on
    ''' together with its current RowFilter.
    ''' </summary>
    Private Sub cmdPrintDanhSachGiayToNopMau1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintDanhSachGiayToNopMau1.Click, cmdPrintDanhSachGiayToNopMau2.Click, cmdPrintDanhSachGiayToNopMau3.Click
        Try
            Dim dvDanhSachSinhVienGiayTo As DataView = grdDanhSachSinhVien.DataSource
            Dim objfrm As New frmReportView
            Dim ReportName As String = ""
            If sender.Name = "cmdPrintDanhSachGiayToNopMau1" Then
                ReportName = "DanhSachTongHopGiayToNopMau1"
            ElseIf sender.Name = "cmdPrintDanhSachGiayToNopMau2" Then
                ReportName = "DanhSachTongHopGiayToNopMau2"
            Else
                ReportName = "DanhSachTongHopGiayToNopMau3"
            End If
            objfrm.ShowDialog(ReportName, dvDanhSachSinhVienGiayTo, "", "", "", "", False)
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            ' Exports the grid only when a list has been bound; otherwise a no-data message is
            ' shown.
            If Not grdDanhSachSinhVien.DataSource Is Nothing Then
                Dim Export As ExportToExcel = New ExportToExcel
                Export.ExportFromDataGridViewToExcel(grdDanhSachSinhVien, Nothing, 1, 1, "Times New Roman", 12, "", False)
            Else
                ThongBao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdT.Click
        Me.Close()
    End Sub
End Class
