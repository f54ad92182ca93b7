Imports GarviLin.Entity.Entity

''' <summary>
''' Edit box of one residence room for frmPhongHocList, which shows the same instance again after
''' a duplicate number. setValueToUI is called before ShowDialog; Thoat is True unless the user
''' saved; getValueFromUI returns the room with the values entered.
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
        ' Campuses are those of the residence buildings; the floors run from 1 to the most floors of a building.
        Dim cls As New GarviLin.BLL.Business.DanhMuc_BLL
        FillCombo(cmbID_co_so, cls.DanhMuc_Load("SELECT DISTINCT ID_co_so, CONCAT('Cơ sở ', ID_co_so) AS Ten_co_so FROM svToaNhaKyTucXa ORDER BY ID_co_so"))
        FillCombo(cmbID_nha_ktx, cls.DanhMuc_Load("SELECT ID_nha_ktx, Ten_nha FROM svToaNhaKyTucXa ORDER BY Ten_nha"))
        Dim dtTang As New DataTable
        dtTang.Columns.Add("ID_tang", GetType(Integer))
        dtTang.Columns.Add("Ten_tang", GetType(String))
        Dim So_tang As Object = cls.DanhMuc_Load("SELECT IFNULL(MAX(So_tang), 0) AS So_tang FROM svToaNhaKyTucXa").Rows(0)(0)
        For i As Integer = 1 To Math.Max(1, CInt(So_tang))
            dtTang.Rows.Add(i, "Tầng " & i.ToString)
        Next
        FillCombo(cmbID_tang, dtTang)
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
