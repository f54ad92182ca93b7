''' <summary>
''' The shared report library opened from frmReportImport (mInsert = True: pick a layout to add
''' under the given report name). Listing and taking the layouts belong to the reports part
''' (issue 4).
''' </summary>
Public Class frmReportShare
    Public mInsert As Boolean = False
    Private mTen_bao_cao As String = ""
    Private mdtData As DataTable
    Private mTieu_de1, mTieu_de2, mTieu_de3, mTieu_de4 As String

    Public Overloads Function ShowDialog(ByVal Ten_bao_cao As String, ByVal dtData As DataTable, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tieu_de4 As String) As DialogResult
        mTen_bao_cao = Ten_bao_cao
        mdtData = dtData
        mTieu_de1 = Tieu_de1 : mTieu_de2 = Tieu_de2 : mTieu_de3 = Tieu_de3 : mTieu_de4 = Tieu_de4
        txtTen_bao_cao.Text = Ten_bao_cao
        Return MyBase.ShowDialog()
    End Function

    Private Sub frmReportShare_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
