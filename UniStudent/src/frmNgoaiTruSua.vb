' Edits one existing stay record for a student. The ShowDialog overload stores the student id, the
' name and the record, then opens the form modally. On load, the ward combo is filled and setValua
' copies the record into the controls. On save, Check_value gates the input, getValua writes the
' controls back into the same object, and Update_NoiNgoaiTru receives that object, the student id
' and the start date the record had before editing.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity

Public Class frmNgoaiTruSua

    ''' <summary>
    ''' These defaults stay in place only if the plain ShowDialog is called, in which case the form
    ''' edits a new, empty NoiNgoaiTru for student id 0.
    ''' </summary>
    Dim mID_sv As Integer = 0
    Dim mHo_ten As String = ""
    Dim mNoiNgoaiTru As New Entity.NoiNgoaiTru

    Dim clsNoiNgoaiTru As New NoiNgoaiTru_BLL

    ''' <summary>
    ''' The fields are set before Me.ShowDialog because the Load handler, raised when the form is
    ''' shown, reads them.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal ID_sv As Integer, ByVal Ho_ten As String, ByVal objNoiNgoaiTru As Entity.NoiNgoaiTru)
        mID_sv = ID_sv
        mHo_ten = Ho_ten
        mNoiNgoaiTru = objNoiNgoaiTru
        Me.ShowDialog()
    End Sub

    Private Sub frmNgoaiTru_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim lsql As String = "select id_phuong, ten_phuong from svphuong"
            Dim objDM As New DanhMuc_BLL
            Dim dt As DataTable = objDM.LoadDanhMuc(lsql)
            ' The combo must be filled before setValua runs, so that the SelectedValue assignment
            ' can match an existing item.
            FillCombo(cmbID_phuong, dt)

            lblTen.Text = "Họ và Tên : " & mHo_ten

            setValua()

            SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    '' End load
    Private Sub frmNgoaiTru_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim gBrush As Drawing.Brush
        Dim gRect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 makes the gradient run vertically across the whole client rectangle, and
        ' a new brush is created and disposed on every paint.
        gBrush = New System.Drawing.Drawing2D.LinearGradientBrush(gRect, gBgColor1, _
                           gBgColor2, 90)
        e.Graphics.FillRectangle(gBrush, 0, 0, Me.Width, Me.Height)
        gBrush.Dispose()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If Check_value() = False Then Exit Sub
            ' The stay is found by the start date it had before getValua takes the edited one.
            Dim Tu_ngay_cu As Date = mNoiNgoaiTru.Tu_ngay

            getValua()

            clsNoiNgoaiTru.Update_NoiNgoaiTru(mNoiNgoaiTru, mID_sv, Tu_ngay_cu)

            Me.Close()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub txtDien_thoai_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDien_thoai.KeyPress
        ' Setting Handled to the HandleNumberKey result lets that helper decide which keystrokes
        ' are swallowed.
        e.Handled = HandleNumberKey(e.KeyChar, "")
    End Sub

#Region "Check_value"
    Private Function Check_value() As Boolean
        Try

            If dtmTu_ngay.Checked = False Then
                Thongbao("Bạn phải chọn từ ngày nào !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            End If

            ' The Text test catches an empty combo and the SelectedValue test typed text with no
            ' matching item; getValua converts SelectedValue with CInt.
            If cmbID_phuong.Text = "" OrElse cmbID_phuong.SelectedValue Is Nothing Then
                Thongbao("Bạn phải chọn Phường nơi ngoại trú !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            End If

            If txtDia_chi.Text.Trim = "" Then
                Thongbao("Bạn nhập địa chỉ !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            End If

            If TxtTen_chu_ho.Text.Trim = "" Then
                Thongbao("Bạn nhập tên chủ hộ!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            End If

            Return True

        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

    Private Sub setValua()

        ' The start date is required, so its picker is always shown checked.
        dtmTu_ngay.Checked = True
        dtmTu_ngay.Value = mNoiNgoaiTru.Tu_ngay
        ' Den_ngay is held as text, and an empty string means no end date, which leaves the picker
        ' unchecked; any other value is parsed back with CDate.
        If mNoiNgoaiTru.Den_ngay.ToString = "" Then
            dtmDen_ngay.Checked = False
        Else
            dtmDen_ngay.Checked = True
            dtmDen_ngay.Value = CDate(mNoiNgoaiTru.Den_ngay)
        End If
        cmbID_phuong.SelectedValue = mNoiNgoaiTru.ID_phuong
        txtDia_chi.Text = mNoiNgoaiTru.Dia_chi
        txtDien_thoai.Text = mNoiNgoaiTru.Dien_thoai
        TxtTen_chu_ho.Text = mNoiNgoaiTru.Ten_chu_ho
        txtGhi_chu.Text = mNoiNgoaiTru.Ghi_chu

    End Sub
    Private Sub getValua()

        mNoiNgoaiTru.Tu_ngay = dtmTu_ngay.Value
        If dtmDen_ngay.Checked = True Then
            ' The end date is stored as the picker value's ToString text, which is the form CDate
            ' reads back in setValua.
            mNoiNgoaiTru.Den_ngay = dtmDen_ngay.Value.ToString
        Else
            mNoiNgoaiTru.Den_ngay = ""
        End If

        ' Check_value has already rejected an empty or Nothing selection before this conversion.
        mNoiNgoaiTru.ID_phuong = CInt(cmbID_phuong.SelectedValue)
        mNoiNgoaiTru.Dia_chi = txtDia_chi.Text
        mNoiNgoaiTru.Dien_thoai = txtDien_thoai.Text
        mNoiNgoaiTru.Ten_chu_ho = TxtTen_chu_ho.Text
        mNoiNgoaiTru.Ghi_chu = txtGhi_chu.Text

    End Sub
End Class
