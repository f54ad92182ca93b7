Imports GarviLin.Entity.Entity

''' <summary>
''' Edit box of one residence room for frmPhongHocList, which shows the same instance again after
''' a duplicate number. setValueToUI is called before ShowDialog; Thoat is True unless the user
''' saved; getValueFromUI returns the room with the values entered. Filling the campus, building
''' and floor lists belongs to the class-list part (issue 7).
''' </summary>
Public Class frmPhongHoc
    Public Thoat As Boolean = True
    Private mPhongKTX As New PhongKyTucXa

    Public Sub setValueToUI(ByVal objPhongKTX As PhongKyTucXa)
        mPhongKTX = objPhongKTX
        Show_data()
    End Sub

    Public Function getValueFromUI() As PhongKyTucXa
        If cmbID_co_so.SelectedValue IsNot Nothing Then mPhongKTX.ID_co_so = cmbID_co_so.SelectedValue
        If cmbID_nha_ktx.SelectedValue IsNot Nothing Then mPhongKTX.ID_nha_ktx = cmbID_nha_ktx.SelectedValue
        If cmbID_tang.SelectedValue IsNot Nothing Then mPhongKTX.ID_tang = cmbID_tang.SelectedValue
        mPhongKTX.So_phong_ktx = txtSo_phong_ktx.Text.Trim
        Return mPhongKTX
    End Function

    Private Sub Show_data()
        If cmbID_co_so.DataSource IsNot Nothing Then cmbID_co_so.SelectedValue = mPhongKTX.ID_co_so
        If cmbID_nha_ktx.DataSource IsNot Nothing Then cmbID_nha_ktx.SelectedValue = mPhongKTX.ID_nha_ktx
        If cmbID_tang.DataSource IsNot Nothing Then cmbID_tang.SelectedValue = mPhongKTX.ID_tang
        txtSo_phong_ktx.Text = mPhongKTX.So_phong_ktx
    End Sub

    Private Sub Load_DanhMuc()
        Throw New NotImplementedException()
    End Sub

    Private Sub frmPhongHoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Load_DanhMuc()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Show_data()
    End Sub

    Private Sub frmPhongHoc_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Each showing starts as a cancel until the user saves.
        If Me.Visible Then Thoat = True
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If txtSo_phong_ktx.Text.Trim = "" Then
            Thongbao("Bạn phải nhập số phòng !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            txtSo_phong_ktx.Focus()
            Exit Sub
        End If
        Thoat = False
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Thoat = True
        Me.Close()
    End Sub
End Class
