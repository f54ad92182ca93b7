' Provides a dialog that adds a new social activity record for a student or edits an existing one,
' choosing the mode from the constructor used. Load fills the controls from the entity only in
' edit mode, and the search button copies a chosen student's identity into the entity. On save,
' Check_value runs first; then control values are copied into the entity and passed to the BLL
' update or insert call. The shared entity and the mEdit flag link all these steps.
Imports GarviLin.Entity
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Imports System.Drawing.Drawing2D

Public Class frmHoatDongDoanTheXaHoi

#Region "Khai bao bien du lieu"
    ''' <summary>
    ''' Only the edit constructor copies the record id here; the one-argument constructor leaves it
    ''' at 0.
    ''' </summary>
    Private mID_hd_xh As Integer = 0
    ''' <summary>
    ''' Holds the record being built or edited; search, load and save all read or write this one
    ''' field.
    ''' </summary>
    Private mHoatDongXH As New GarviLin.Entity.Entity.HoatDongXaHoi
    ''' <summary>
    ''' Chooses update versus insert on save, whether controls are prefilled, and whether the
    ''' student can be changed.
    ''' </summary>
    Private mEdit As Boolean = False
    Private clsHoatDongXH As New HoatDongXaHoi_BLL
#End Region

#Region "Khoi tao gia tri"
    ''' <summary>
    ''' Leaves mEdit False, so the form opens in insert mode with empty controls until a student is
    ''' picked.
    ''' </summary>
    Public Sub New(ByVal HoatDongXH As GarviLin.Entity.Entity.HoatDongXaHoi)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        mHoatDongXH = HoatDongXH
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' The fields are set before InitializeComponent; reading HoatDongXH.ID_hd_xh here throws if
    ''' the argument is Nothing.
    ''' </summary>
    Public Sub New(ByVal HoatDongXH As GarviLin.Entity.Entity.HoatDongXaHoi, ByVal Edit As Boolean)
        ' This call is required by the Windows Form Designer.
        mEdit = Edit
        mID_hd_xh = HoatDongXH.ID_hd_xh
        mHoatDongXH = HoatDongXH
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region

#Region "Load du lieu"
    Private Sub frmHoatDongDoanTheXaHoi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' In insert mode the controls keep their designer defaults.
            If mEdit Then
                Load_data()
            End If
            Set_Buttons()
            mdlCommon.SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)

        Catch ex As Exception
            mdlMsg.Thongbao(ex.ToString, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub frmHoatDongDoanTheXaHoi_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Covers the whole form with a vertical gradient (90 degrees) from gBgColor1 to gBgColor2;
        ' the Using block disposes the brush after each paint.
        Dim oRectangle As New Rectangle(0, 0, Me.Width, Me.Height)
        Using oBrush As Brush = New LinearGradientBrush(oRectangle, gBgColor1, gBgColor2, 90)
            e.Graphics.FillRectangle(oBrush, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub
#End Region

#Region "Nut lenh click"
    Private Sub cmdTim_sv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTim_sv.Click
        Try
            Using frmSearchSV As New frmSearchSinhVien
                ' The search dialog is flagged with HoatDongXH = 1 and reports a selection by
                ' setting its Tag to 1; any other Tag leaves the entity untouched.
                frmSearchSV.HoatDongXH = 1
                frmSearchSV.ShowDialog()
                If frmSearchSV.Tag = 1 Then
                    Dim HoatDongXH As New GarviLin.Entity.Entity.HoatDongXaHoi
                    HoatDongXH = frmSearchSV.objHoatDongXH
                    ' Only the four student fields are copied, so the date, result and other
                    ' values already on the entity stay as they were.
                    mHoatDongXH.ID_sv = HoatDongXH.ID_sv
                    mHoatDongXH.Ma_sv = HoatDongXH.Ma_sv
                    mHoatDongXH.Ho_ten = HoatDongXH.Ho_ten
                    mHoatDongXH.Ten_lop = HoatDongXH.Ten_lop
                    Load_data_after()
                End If
            End Using
        Catch ex As Exception
            mdlMsg.Thongbao(ex.ToString, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If mEdit Then
                ' Validation comes before any copy, so a rejected save leaves the entity unchanged
                ' and the form open.
                If Check_value() = False Then Return
                mHoatDongXH.Ngay_thang = dtmNgay_thang.Value
                mHoatDongXH.Ket_qua = txtKet_qua.Text

                ' A blank bonus keeps the entity's existing value. CInt rounds half to even, so
                ' "2.5" is stored as 2 and "3.5" as 4.
                If txtDiem_thuong.Text.Trim <> "" Then
                    mHoatDongXH.Diem_thuong = CInt(txtDiem_thuong.Text.Trim)
                End If
                ' Content is stored untrimmed, unlike the bonus; a blank box keeps the existing
                ' value.
                If txtNoi_dung.Text.Trim <> "" Then
                    mHoatDongXH.Noi_dung = txtNoi_dung.Text
                End If
                clsHoatDongXH.Update_HoatDongXaHoi(mHoatDongXH)

            Else
                If Check_value() = False Then Return
                mHoatDongXH.Ngay_thang = dtmNgay_thang.Value
                mHoatDongXH.Ket_qua = txtKet_qua.Text

                If txtDiem_thuong.Text.Trim <> "" Then
                    mHoatDongXH.Diem_thuong = CInt(txtDiem_thuong.Text.Trim)
                End If
                If txtNoi_dung.Text.Trim <> "" Then
                    mHoatDongXH.Noi_dung = txtNoi_dung.Text
                End If
                clsHoatDongXH.Insert_HoatDongXaHoi(mHoatDongXH)
            End If
            ' The form closes only after the BLL call returns; any failure is rethrown to the
            ' caller instead of being shown here.
            Me.Close()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "Chi nhe nhap gia tri la so"
    Private Sub txtDiem_thuong_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiem_thuong.KeyPress
        ' Setting Handled to True discards the key, so the returned value decides which keystrokes
        ' reach the box.
        e.Handled = HandleNumberKey(e.KeyChar, ".")
    End Sub

#End Region

#Region "Cac ham tu viet"

    ''' <summary>
    ''' Refreshes only the student identity controls after a search, leaving the date and result
    ''' inputs alone.
    ''' </summary>
    Private Sub Load_data_after()
        Try
            txtMa_sv.Text = mHoatDongXH.Ma_sv
            lblHo_ten.Text = mHoatDongXH.Ho_ten
            lblLop_hoc.Text = mHoatDongXH.Ten_lop
        Catch ex As Exception
            mdlMsg.Thongbao(ex.ToString, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Load_data()
        Try
            txtMa_sv.Text = mHoatDongXH.Ma_sv
            ' Checked is set before Value, so Check_value's date rule passes for a loaded record.
            dtmNgay_thang.Checked = True
            dtmNgay_thang.Value = mHoatDongXH.Ngay_thang
            lblHo_ten.Text = mHoatDongXH.Ho_ten
            lblLop_hoc.Text = mHoatDongXH.Ten_lop
            txtKet_qua.Text = mHoatDongXH.Ket_qua
            txtDiem_thuong.Text = CStr(mHoatDongXH.Diem_thuong)
            txtNoi_dung.Text = mHoatDongXH.Noi_dung
        Catch ex As Exception
            mdlMsg.Thongbao(ex.ToString, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The student code box is never editable, and in edit mode the search button is off, so an
    ''' existing record's student cannot change.
    ''' </summary>
    Private Sub Set_Buttons()
        'Enable button 
        txtMa_sv.Enabled = False
        If mEdit = True Then
            cmdTim_sv.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Shows a message and returns False at the first failed rule, in this order: student chosen,
    ''' no duplicate, date set, result filled, bonus numeric. The first two rules run only in insert
    ''' mode.
    ''' </summary>
    Private Function Check_value() As Boolean
        Try
            If Not mEdit Then
                ' A student is chosen through the search button, which also fills the name.
                If lblHo_ten.Text = "" Then
                    mdlMsg.Thongbao("Bạn chưa chọn sinh viên", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                    Return False
                End If
                ' At this point the entity holds the searched student's fields, not yet the form's
                ' date or result.
                If clsHoatDongXH.CheckExist_svHoatDongXaHoi(mHoatDongXH) Then
                    mdlMsg.Thongbao("Đã có quá trình hoạt động của sinh viên này rồi", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                    Return False
                End If
            End If

            If dtmNgay_thang.Checked = False Then
                mdlMsg.Thongbao("Bạn chưa chọn ngày tháng", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            End If

            If txtKet_qua.Text.Trim = "" Then
                mdlMsg.Thongbao("Bạn chưa nhập kết quả", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            End If

            If txtDiem_thuong.Text.Trim <> "" Then
                ' This rejects text such as "abc" before the save's CInt call, which would
                ' otherwise throw on it.
                If IsNumeric(txtDiem_thuong.Text.Trim) = False Then
                    mdlMsg.Thongbao("Bạn phải nhập điểm thưởng là số", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                    Return False
                End If
            End If

            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

End Class
