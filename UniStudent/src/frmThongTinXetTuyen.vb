Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary
Public Class frmThongTinXetTuyen

    Private Sub frmThongTinXetTuyen_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Grid setup runs before binding so the loaded table arrives in a prepared grid; a
            ' failure in setup, loading or binding is caught and its message passed to Thongbao,
            ' and the form stays open.
            SetUpDataGridView(grdThongTinXetTuyen)
            Dim bus As New HoSoTuyenSinh_BLL
            Dim tblHSTS As DataTable
            tblHSTS = bus.Load_XetTuyenSinh_List()
            ' Binding the table's DefaultView rather than the table lets the grid sort through
            ' that view.
            grdThongTinXetTuyen.DataSource = tblHSTS.DefaultView
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdExportExcel_Click(sender As System.Object, e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' DataSource is still Nothing if loading failed at form load, so export stops with a
            ' message instead of running on an unbound grid.
            If grdThongTinXetTuyen.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If


            Dim objExportExcel As New ExportToExcel
            ' The grid itself is passed, so the export works from its current contents.
            objExportExcel.ExportFromDataGridViewToExcel(grdThongTinXetTuyen, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
End Class
