Imports GarviLin.BLL.Business

''' <summary>
''' Function 262, and the prompt after sign-in when the password is unsafe: the signed-in user
''' gives the old password and the new one twice. Users_BLL.ChangePassword checks the old one and
''' saves the new one; False means the old password did not match.
''' </summary>
Public Class frmChangePassword

    Private Sub frmChangePassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            lblUserName_value.Text = gobjUser.UserName
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The checks run in order and stop at the first failure, each one focusing its box. A
    ''' mismatched confirmation is therefore reported before the safety rule, and the safety rule
    ''' before the same-as-old test.
    ''' </summary>
    Private Function Check_value() As Boolean
        If txtOldPass.Text = "" Then
            Thongbao("Bạn phải nhập mật khẩu cũ !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            txtOldPass.Focus()
            Return False
        End If
        If txtNewPass.Text = "" Then
            Thongbao("Bạn phải nhập mật khẩu mới !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            txtNewPass.Focus()
            Return False
        End If
        If txtNewPass.Text <> txtConfirmPass.Text Then
            Thongbao("Mật khẩu mới nhập lại không khớp, hãy nhập lại !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' Only the confirmation box is cleared. The new password stays for the user to retype
            ' against.
            txtConfirmPass.Text = ""
            txtConfirmPass.Focus()
            Return False
        End If
        If EvreNiaSecurity.ValidatePasswordSafe(txtNewPass.Text) = False Then
            Thongbao("Mật khẩu mới chưa an toàn: cần ít nhất 8 ký tự, có chữ hoa, chữ thường, chữ số và ký tự đặc biệt !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            txtNewPass.Focus()
            Return False
        End If
        If txtNewPass.Text = txtOldPass.Text Then
            Thongbao("Mật khẩu mới phải khác mật khẩu cũ !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            txtNewPass.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Every rule is checked on the form before any database call, so an invalid entry
            ' never reaches ChangePassword.
            If Check_value() = False Then Exit Sub
            Dim objUser As New Users_BLL
            ' An exception from ChangePassword goes to the Catch. The message is shown, the form
            ' stays open, and gobjUser keeps its old password.
            If objUser.ChangePassword(gobjUser.UserID, txtOldPass.Text, txtNewPass.Text) Then
                ' After sign-in the user carries the plain password, which frmMain judges for safety.
                gobjUser.PassWord = txtNewPass.Text
                Thongbao("Đã đổi mật khẩu thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                ' The form closes only after a successful change.
                Me.Close()
            Else
                Thongbao("Mật khẩu cũ không đúng, hãy nhập lại !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                ' Only the old-password box is cleared. The new password and its confirmation stay
                ' filled for the next attempt.
                txtOldPass.Text = ""
                txtOldPass.Focus()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
