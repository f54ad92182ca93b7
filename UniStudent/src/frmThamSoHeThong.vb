' A form that shows the system parameters for gID_ph in a grid, lets the user narrow them by
' parameter group and saves any edited values. On load it fills the group list, binds the grid
' through Load_data and then passes cmdSave to SetQuyenTruyCap. Load_data binds the grid to a
' DataView, which both the filter handler and the save handler cast back from DataSource.
Imports GarviLin.BLL.Business
Public Class frmThamSoHeThong
    Private clsTS As New ThamSoHeThong_BLL
    Dim Loaded As Boolean = False
    Private Sub frmThamSoHeThong_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SetUpDataGridView(grdThamSoHeThong)
        FillCombo(cmbNhomThamso, clsTS.Load_NhomThamSoHeThong(gID_ph))
        Load_data()
        Loaded = True
        SetQuyenTruyCap(Nothing, cmdSave, Nothing, Nothing)
    End Sub
   

    Private Sub cmbNhomThamso_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNhomThamso.SelectedIndexChanged
        Try
            If grdThamSoHeThong.DataSource IsNot Nothing Then
                Dim DT As DataView = CType(grdThamSoHeThong.DataSource, DataView)
                Dim s As String = "1=1"
                ' An empty group leaves "1=1", so all rows show. Apostrophes are doubled so a
                ' group such as O'Neil becomes Nhom_tham_so='O''Neil' and still parses as a filter
                ' expression.
                If Not cmbNhomThamso.Text = "" Then s = s & " AND Nhom_tham_so='" & cmbNhomThamso.Text.Replace("'", "''") & "'"
                DT.RowFilter = s
                ' Each row left visible after filtering is set to height 40, matching Load_data.
                For i As Integer = 0 To grdThamSoHeThong.Rows.Count - 1
                    grdThamSoHeThong.Rows(i).Height = 40
                Next
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim nRowUpdate As Integer = 0
            Dim DV As DataView
            DV = CType(grdThamSoHeThong.DataSource, DataView)
            For i As Integer = 0 To DV.Table.Rows.Count - 1
                ' Only rows edited since the last load count, in every group, whether or not
                ' visible under the current filter.
                If DV.Table.Rows(i).RowState = DataRowState.Modified Then
                    ' The value is trimmed before saving and is recorded with the current user's
                    ' name.
                    clsTS.Update_ThamSoHeThong(CStr(DV.Table.Rows(i).Item("ID_tham_so")), DV.Table.Rows(i).Item("Gia_tri").ToString.Trim, gobjUser.UserName)
                    nRowUpdate += 1
                End If
            Next
            If nRowUpdate > 0 Then
                SaveLog(LoaiSuKien.Sua, "Cập nhật " & nRowUpdate.ToString & " tham số hệ thống")
                ' Reloading gives a fresh view, so saved rows are no longer marked Modified; the
                ' selected group filter is then applied again to the new view.
                Load_data()
                cmbNhomThamso_SelectedIndexChanged(cmbNhomThamso, EventArgs.Empty)
                Thongbao("Đã cập nhật " & nRowUpdate.ToString & " tham số hệ thống thành công !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn hãy sửa giá trị tham số để cập nhật !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub Load_data()
        ' A new business object is created on every reload.
        clsTS = New ThamSoHeThong_BLL
        Dim DT As DataTable = clsTS.Load_ThamSoHeThong(gID_ph)
        ' Binding to DefaultView makes DataSource a DataView, so the RowFilter set by the group
        ' combo applies to this view.
        grdThamSoHeThong.DataSource = DT.DefaultView
        For i As Integer = 0 To grdThamSoHeThong.Rows.Count - 1
            grdThamSoHeThong.Rows(i).Height = 40
        Next

    End Sub
End Class
