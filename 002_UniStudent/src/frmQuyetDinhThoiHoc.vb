''' <summary>
''' One decision (stop, expel, transfer, continue) with its students, opened by
''' frmQuyetDinhThoiHocList. The list fills cmbLoai_qd and shows or hides the new-class boxes
''' before ShowDialog; the students come in the DataView/DataTable given to ShowDialog. Loading
''' and saving the decision belong to the policies part (issue 8).
''' </summary>
Public Class frmQuyetDinhThoiHoc
    Public mEdit As Boolean = False
    Public mID_he As Integer = 0
    Private mID_lops As String = ""
    Private mSo_qd As String = ""
    Private mID_qd As Integer = 0
    Private mHoc_ky As Integer = 0
    Private mNam_hoc As String = ""
    Private mdvSinhVien As DataView = Nothing

    Public Sub New(ByVal ID_lops As String, ByVal So_qd As String, ByVal ID_qd As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Edit As Boolean)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        mID_lops = ID_lops
        mSo_qd = So_qd
        mID_qd = ID_qd
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        mEdit = Edit
        txtSo_qd.Text = So_qd
    End Sub

    Public Overloads Function ShowDialog(ByVal dvSinhVien As DataView) As DialogResult
        mdvSinhVien = dvSinhVien
        Return MyBase.ShowDialog()
    End Function

    Public Overloads Function ShowDialog(ByVal dtSinhVien As DataTable) As DialogResult
        mdvSinhVien = dtSinhVien.DefaultView
        Return MyBase.ShowDialog()
    End Function

    Private Sub frmQuyetDinhThoiHoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If Not mdvSinhVien Is Nothing Then grdViewSinhVien.DataSource = mdvSinhVien
            Load_data()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Load_data()
        Throw New NotImplementedException()
    End Sub

    Private Sub Add_SinhVien()
        Throw New NotImplementedException()
    End Sub

    Private Sub Delete_SinhVien()
        Throw New NotImplementedException()
    End Sub

    Private Sub Save_data()
        Throw New NotImplementedException()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            Add_SinhVien()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            Delete_SinhVien()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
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
