''' <summary>
''' Imports the class attendance log of the semester and year chosen in frmNhatKyDiemDanhLop from
''' an Excel file. Reading the sheet and saving the rows belong to the class-list part (issue 7).
''' </summary>
Public Class frmNhatKyDiemDanhLop_Excel
    Public mHoc_ky As String = ""
    Public mNam_hoc As String = ""

    Private Sub frmNhatKyDiemDanhLop_Excel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblHoc_ky_value.Text = mHoc_ky
        lblNam_hoc_value.Text = mNam_hoc
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Try
            Using dlg As New OpenFileDialog
                dlg.Filter = "Excel (*.xlsx)|*.xlsx"
                If dlg.ShowDialog() = DialogResult.OK Then
                    txtFile.Text = dlg.FileName
                    Load_Excel(dlg.FileName)
                End If
            End Using
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Load_Excel(ByVal FileName As String)
        Throw New NotImplementedException()
    End Sub

    Private Sub Import_data()
        Throw New NotImplementedException()
    End Sub

    Private Sub cmdImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImport.Click
        Try
            Import_data()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
