''' <summary>
''' Function 2296: the list of students' upper-secondary diplomas. The screen opens; the list and
''' its export belong to the policies part (issue 8).
''' </summary>
Public Class frmDanhSachBangPhoThong

    Private Sub frmDanhSachBangPhoThong_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Load_data()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Load_data()
        Throw New NotImplementedException()
    End Sub

    Private Sub Export_Excel()
        Throw New NotImplementedException()
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            Export_Excel()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
