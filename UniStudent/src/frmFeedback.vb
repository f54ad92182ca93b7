''' <summary>
''' Builds and sends a feedback email from this form. On load it fills the school, sender, email and
''' department boxes from the licensed client and the logged-in user. On click it builds an HTML
''' body from whatever the boxes hold at that moment and passes it to clsClient.SendEmail.
''' </summary>
Public Class frmFeedback

    ''' <summary>
    ''' These reads rely on the shared gobjUser and clsClient values already being set when the form
    ''' opens.
    ''' </summary>
    Private Sub frmFeedback_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtTen_truong.Text = clsClient.Licensed_To
        txtNguoi_gui.Text = gobjUser.FullName
        txtEmail.Text = gobjUser.Email
        txtPhong_su_dung.Text = gobjUser.Phong_ban

        txtTieu_de.Focus()

    End Sub
    Private Sub frmFeedback_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rectGradient As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 runs the gradient vertically, from gBgColor1 at the top to gBgColor2 at
        ' the bottom, and Using disposes the brush after each repaint.
        Using br As Brush = New Drawing2D.LinearGradientBrush(rectGradient, gBgColor1, gBgColor2, 90)
            e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    Private Sub btnSendMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendMail.Click
        Try
            Dim ssender, sbody, ssubject As String
            Me.Cursor = Cursors.WaitCursor
            ssubject = "Feedback EvreNia: " & txtTieu_de.Text
            ' The body is HTML, so the school name is bold, breaks are br tags, and the typed
            ' content is appended unescaped.
            sbody = "Trường: <b>" & txtTen_truong.Text & "</b>"
            sbody &= "<br><br>Phòng sử dụng " & txtPhong_su_dung.Text & " Người gửi: " & txtNguoi_gui.Text & " Email: " & txtEmail.Text & "<br>"
            sbody &= txtNoi_dung.Text
            ' The address check only tests that "@" and "." are present, so "a@b." passes while an
            ' empty box fails.
            If txtEmail.Text <> "" And txtEmail.Text.Contains("@") And txtEmail.Text.Contains(".") Then
                ' Only the subject is required here; an empty content box still sends.
                If txtTieu_de.Text <> "" Then
                    ssender = "feedback@vendor.example"
                    If clsClient.SendEmail(txtEmail.Text, ssender, ssubject, sbody) = True Then
                        mdlMsg.Thongbao("Đã gửi đi thành công, xin cảm ơn quý khách hàng đã phản hồi thông tin sản phẩm về cho chúng tôi !", vbInformation, "Thông báo")
                    Else
                        mdlMsg.Thongbao("Lỗi không gửi thư đi được, bạn kiểm tra đường truyền internet hoặc tài khoản email của bạn", vbInformation, "Thông báo")
                    End If
                Else
                    Thongbao("Bạn phải nhập tiêu đề và nội dung mới gửi thư đi được ! ", vbInformation, "Thông báo")
                    txtTieu_de.Focus()
                End If
            Else
                mdlMsg.Thongbao("Bạn phải nhập địa chỉ email của bạn chính xác mới gửi thư đi được ! ", vbInformation, "Thông báo")
            End If
            ' The Catch also resets the cursor, because an exception skips this line.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            mdlMsg.Thongbao(ex.Message, vbInformation, "Thông báo")
        End Try
    End Sub
End Class
