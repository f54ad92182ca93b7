''' <summary>
''' Report designer opened from frmReportView: it gets the report name, its data and the four
''' title lines, and leaves the edited layout in report, which the viewer then previews. The
''' editing itself belongs to the reports part (issue 4).
''' </summary>
Public Class frmReportDesigner
    Public mdtData As Object
    Public report As New C1.C1Report.C1Report
    Private mTen_bao_cao As String = ""
    Private mReportName As String = ""
    Private mRecordset As Object

    Public Overloads Function ShowDialog(ByVal Ten_bao_cao As String, ByVal Recordset As Object, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tieu_de4 As String, ByVal ReportName As String) As DialogResult
        mTen_bao_cao = Ten_bao_cao
        mRecordset = Recordset
        mReportName = ReportName
        txtTen_bao_cao.Text = Ten_bao_cao
        txtTieu_de1.Text = Tieu_de1
        txtTieu_de2.Text = Tieu_de2
        txtTieu_de3.Text = Tieu_de3
        txtTieu_de4.Text = Tieu_de4
        Return MyBase.ShowDialog()
    End Function

    Private Sub frmReportDesigner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Load_report()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Load_report()
        Throw New NotImplementedException()
    End Sub

    Private Sub Save_report()
        Throw New NotImplementedException()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Save_report()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
