' Edits one NoiNgoaiTru record for a student in a dialog: it loads the ward list from svphuong
' and, when Edit is set, fills the fields from the record given to the constructor. Callers must
' pass the entity and set Edit before the form loads, because Load reads both. On save,
' Check_value must pass first. Edit mode updates the record in place. Add mode first stamps the
' student's earlier records with the new start date and sets their status to 0, then inserts the
' new one with status 1. Both paths write a log entry and close the form.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity

Public Class frmNgoaiTru
    ''' <summary>
    ''' Keyed by the add path and the existence checks; it stays 0 when the parameterless
    ''' constructor is used.
    ''' </summary>
    Private mID_sv As Integer = 0
    Private mHo_ten As String = ""
    ''' <summary>
    ''' The same object the caller passed in, changed in place on save, so the caller sees the
    ''' edited values after the form closes.
    ''' </summary>
    Private mNoiNgoaiTru As New GarviLin.Entity.Entity.NoiNgoaiTru
    Private clsNoiNgoaiTru As New GarviLin.BLL.Business.NoiNgoaiTru_BLL
    ''' <summary>
    ''' Must be set before Load runs; it chooses prefill and update versus insert.
    ''' </summary>
    Public Edit As Boolean = False


    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal aNoiNgoaiTru As GarviLin.Entity.Entity.NoiNgoaiTru)
        Me.mNoiNgoaiTru = aNoiNgoaiTru
        Me.mID_sv = aNoiNgoaiTru.ID_sv
        Me.mHo_ten = aNoiNgoaiTru.Ho_ten
        InitializeComponent()
    End Sub

    Private Sub frmNgoaiTru_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim clsDanhMucBLL As New GarviLin.BLL.Business.DanhMuc_BLL
            ' The combo's SelectedValue is later read with CInt as the ward id.
            Dim dtbPhuong As DataTable = clsDanhMucBLL.LoadDanhMuc("select id_phuong, ten_phuong from svphuong")
            FillCombo(cmbID_phuong, dtbPhuong)

            lblTen.Text = "Mã Sinh Viên : " & Me.mNoiNgoaiTru.Ma_sv & ", Họ và Tên : " & Me.mHo_ten
            SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
            ' The ward combo is not preselected from the record, so Check_value still makes the
            ' user pick a ward when editing.
            If Edit Then
                With Me.mNoiNgoaiTru
                    Me.TxtTen_chu_ho.Text = .Ten_chu_ho
                    Me.txtDia_chi.Text = .Dia_chi
                    Me.txtDien_thoai.Text = .Dien_thoai
                    Me.txtGhi_chu.Text = .Ghi_chu
                    ' A student with no residence yet has no start date: the picker stays unchecked.
                    If .Tu_ngay <> Nothing Then
                        Me.dtmTu_ngay.Checked = True
                        Me.dtmTu_ngay.Value = .Tu_ngay
                    End If
                End With
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Private Sub frmNgoaiTru_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim re As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 runs the gradient vertically. Using disposes the brush after each
        ' repaint.
        Using bgBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(re, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(bgBrush, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If Edit Then
                If Not Check_value() Then Exit Sub
                ' Built before the fields are overwritten, so the log keeps the old owner, address
                ' and start date.
                Dim mNoiDung As String = "Thêm ngoại trú sinh viên:" & Me.mNoiNgoaiTru.Ma_sv & " - Nội dung cũ: Tên chủ hộ " & Me.mNoiNgoaiTru.Ten_chu_ho & ", Địa chỉ " & Me.mNoiNgoaiTru.Dia_chi & ", Tu_ngay " & Me.mNoiNgoaiTru.Tu_ngay
                With Me.mNoiNgoaiTru
                    .Ten_chu_ho = Me.TxtTen_chu_ho.Text.Trim
                    .Dia_chi = Me.txtDia_chi.Text.Trim
                    ' Check_value has already required a ward, so this branch is always taken
                    ' here.
                    If cmbID_phuong.Text <> "" Then
                        .ID_phuong = CInt(cmbID_phuong.SelectedValue)
                        .Ten_phuong = cmbID_phuong.Text
                    End If
                    ' A blank phone or note keeps the previous value instead of clearing it.
                    If Me.txtDien_thoai.Text.Trim <> "" Then
                        .Dien_thoai = Me.txtDien_thoai.Text.Trim
                    End If
                    If Me.txtGhi_chu.Text.Trim <> "" Then
                        .Ghi_chu = Me.txtGhi_chu.Text.Trim
                    End If
                    .Tu_ngay = Me.dtmTu_ngay.Value
                    .Trang_thai = 1
                    ' The Tu_ngay passed here is already the newly chosen date, not the one loaded
                    ' into the form.
                    Me.clsNoiNgoaiTru.Update_NoiNgoaiTru(Me.mNoiNgoaiTru, Me.mNoiNgoaiTru.ID_sv, Me.mNoiNgoaiTru.Tu_ngay)
                    SaveLog(LoaiSuKien.Sua, mNoiDung)
                End With
            Else
                If Not Check_value() Then Exit Sub
                With Me.mNoiNgoaiTru
                    .Ten_chu_ho = Me.TxtTen_chu_ho.Text.Trim
                    .Dia_chi = Me.txtDia_chi.Text.Trim
                    If cmbID_phuong.Text <> "" Then
                        .ID_phuong = CInt(cmbID_phuong.SelectedValue)
                        .Ten_phuong = cmbID_phuong.Text
                    End If
                    If Me.txtDien_thoai.Text.Trim <> "" Then
                        .Dien_thoai = Me.txtDien_thoai.Text.Trim
                    End If
                    If Me.txtGhi_chu.Text.Trim <> "" Then
                        .Ghi_chu = Me.txtGhi_chu.Text.Trim
                    End If
                    .Tu_ngay = Me.dtmTu_ngay.Value
                    ' The single-argument check asks whether the student has any record at all. If
                    ' so, those records get the new start date through Update_NoiNgoaiTru_DenNgay,
                    ' and all of them are set to status 0.
                    If Me.clsNoiNgoaiTru.CheckExist_svNoiNgoaiTru(Me.mID_sv) = True Then
                        Me.clsNoiNgoaiTru.Update_NoiNgoaiTru_DenNgay(Me.mID_sv, Me.dtmTu_ngay.Value)
                        Me.clsNoiNgoaiTru.Update_NoiNgoaiTru_TrangThaiAll(Me.mID_sv, 0)
                    End If
                    ' Set after the older records were zeroed, so the inserted record carries
                    ' status 1.
                    .Trang_thai = 1
                    Me.clsNoiNgoaiTru.Insert_NgoaiTru(Me.mNoiNgoaiTru)
                End With
                ' Built after the insert, so it holds the new values.
                Dim mNoiDung As String = "Thêm ngoại trú sinh viên:" & Me.mNoiNgoaiTru.Ma_sv & " - Nội dung cũ: Tên chủ hộ " & Me.mNoiNgoaiTru.Ten_chu_ho & ", Địa chỉ " & Me.mNoiNgoaiTru.Dia_chi & ", Tu_ngay " & Me.mNoiNgoaiTru.Tu_ngay
                SaveLog(LoaiSuKien.Them, mNoiDung)
            End If
            Me.Close()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub txtDien_thoai_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDien_thoai.KeyPress
        ' A key for which HandleNumberKey returns True is swallowed and never reaches the box.
        e.Handled = HandleNumberKey(e.KeyChar, "")
    End Sub


    ''' <summary>
    ''' Checks run in a fixed order. The first failure shows its message and returns False, and the
    ''' save is abandoned.
    ''' </summary>
    Private Function Check_value() As Boolean
        Try
            If Me.dtmTu_ngay.Checked = False Then
                Thongbao("Bạn phải chọn từ ngày nào !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            End If

            ' Typed text with no matching item has no SelectedValue, which CInt would save as ward 0.
            If cmbID_phuong.Text = "" OrElse cmbID_phuong.SelectedValue Is Nothing Then
                Thongbao("Bạn phải chọn Phường nơi ngoại trú !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            End If

            If Me.txtDia_chi.Text.Trim = "" Then
                Thongbao("Bạn nhập địa chỉ !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            End If

            If Me.TxtTen_chu_ho.Text.Trim = "" Then
                Thongbao("Bạn nhập tên chủ hộ!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            End If

            ' Only in add mode: the two-argument check with the chosen date blocks the save when
            ' it returns True.
            If Me.dtmTu_ngay.Checked = True And Edit = False Then
                If Me.clsNoiNgoaiTru.CheckExist_svNoiNgoaiTru(mID_sv, Me.dtmTu_ngay.Value) Then
                    Thongbao("Bạn phải chọn từ ngày trước từ ngày nội trú trước !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Return False
                End If
            End If

            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function
End Class
