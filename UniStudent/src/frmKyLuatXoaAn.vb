Public Class frmKyLuatXoaAn
    ''' <summary>
    ''' Both IDs are set only by the constructor and are passed unchanged to Update_KyLuatSinhvien
    ''' when the user saves.
    ''' </summary>
    Private mID_ky_luat As Integer = 0
    Private mID_sv As Integer = 0

    Public Sub New(ByVal ID_sv As Integer, ByVal ID_ky_luat As Integer)
        mID_ky_luat = ID_ky_luat
        mID_sv = ID_sv
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmKyLuatXoaAn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
    End Sub

    Private Sub frmKyLuatXoaAn_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' The 90-degree gradient runs from gBgColor1 at the top to gBgColor2 at the bottom across
        ' the whole form, and Using disposes the brush after each repaint.
        Using brush2 As Brush = New Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(brush2, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim nguyen_nhan As String
        Dim ngay_xoa As Date
        Dim so_quyet_dinh As Integer
        Try
            ' Validation runs before the confirmation prompt, so a form with missing input never
            ' asks the user to confirm.
            If Not CheckInputData() Then
                Exit Sub
            End If
            so_quyet_dinh = 0

            nguyen_nhan = ""
            If Thongbao("Bạn có muốn xóa án kỷ luật không?", _
                vbOKCancel, "Thông báo", ContentAlignment.MiddleCenter) _
            = MsgBoxResult.Ok Then
                ' CheckInputData has already required both controls to be checked, so at this
                ' point so_quyet_dinh becomes 1 and ngay_xoa takes the picker's value.
                If chkXoa.Checked = True Then so_quyet_dinh = 1
                If dtmNgay_xoa.Checked = True Then ngay_xoa = dtmNgay_xoa.Value
                ' A reason that is blank or only spaces is saved as an empty string.
                If txtLy_do.Text.Trim <> "" Then nguyen_nhan = txtLy_do.Text.Trim


                Dim _bll = New GarviLin.BLL.Business.KyLuat_BLL
                ' The update runs only after the user answers OK; choosing Cancel leaves the form
                ' open and saves nothing.
                _bll.Update_KyLuatSinhvien(mID_sv, mID_ky_luat, so_quyet_dinh, ngay_xoa, nguyen_nhan)


                Thongbao("Đã xóa án kỷ luật thành công", vbOKOnly, "Thông báo", ContentAlignment.MiddleCenter)

                Me.Close()


            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Function CheckInputData() As Boolean
        Dim ctl As Control = Nothing
        If Not (ErrorProvider1 Is Nothing) Then ErrorProvider1.Dispose()
        If Not chkXoa.Checked Then
            SetErrPro(chkXoa, Me.ErrorProvider1, "Bạn phải chọn vào ô xóa án kỷ luật !", ErrorIconAlignment.MiddleLeft)
            ' ctl keeps only the first failing control, so when both checks fail the focus goes to
            ' the checkbox rather than the date picker.
            If ctl Is Nothing Then ctl = chkXoa
        End If
        If Not dtmNgay_xoa.Checked Then
            SetErrPro(dtmNgay_xoa, Me.ErrorProvider1, "Bạn phải chọn ngày xóa án kỷ luật !", ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then ctl = dtmNgay_xoa
        End If
        If ctl IsNot Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", vbCritical, "Thông báo", ContentAlignment.MiddleCenter)
            ' The function name is assigned here, so Exit Function returns False.
            CheckInputData = False
            ctl.Focus()
            Exit Function
        End If
        Return True
    End Function
End Class
