''' <summary>
''' Function 263: the report titles (heading lines printed on the reports). The screen opens;
''' loading and saving the titles belong to the reports part (issue 4).
''' </summary>
Public Class frmTieuDeBaoCao

    Private Sub frmTieuDeBaoCao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Load_data()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Load_data()
        Throw New NotImplementedException()
    End Sub

    Private Sub Save_data()
        Throw New NotImplementedException()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Save_data()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
