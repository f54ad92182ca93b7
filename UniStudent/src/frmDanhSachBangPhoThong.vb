Imports GarviLin.BLL.Business

''' <summary>
''' Function 2296: the upper-secondary diplomas (school, graduation year, grade) of the students of
''' the classes chosen above the list; the list goes to Excel as shown.
''' </summary>
Public Class frmDanhSachBangPhoThong
    ''' <summary>
    ''' mLoaded stays False until the class selector has filled its lists, so selection events
    ''' raised inside Load_HeKhoaKhoa do not query the list early; the Load handler then does the
    ''' first load itself.
    ''' </summary>
    Private mLoaded As Boolean = False

    Private Sub frmDanhSachBangPhoThong_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetUpDataGridView(grdViewDanhSach)
            HeKhoaKhoaLop1.Load_HeKhoaKhoa()
            mLoaded = True
            Load_data()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmDanhSachBangPhoThong_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim br As Brush = New Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
    End Sub

    Private Sub HeKhoaKhoaLop1_Selected() Handles HeKhoaKhoaLop1.HeKhoaKhoaChuyenNganhLop_Selected_
        Try
            If mLoaded Then Load_data()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Load_data()
        ' With no classes chosen, the grid is cleared rather than left showing the rows of the
        ' previous selection.
        If HeKhoaKhoaLop1.ID_lop_list Is Nothing Then
            grdViewDanhSach.DataSource = Nothing
            Exit Sub
        End If
        Dim objDanhSach As New DanhSachSinhVien_BLL(HeKhoaKhoaLop1.ID_lop_list, False)
        ' Binding the table's DefaultView rather than the table lets the grid sort and filter
        ' through the view.
        grdViewDanhSach.DataSource = objDanhSach.DanhSachBangPhoThong().DefaultView
    End Sub

    Private Sub Export_Excel()
        ' Both checks are needed: DataSource is Nothing after an empty selection, while a bound
        ' result with no students has a source but zero rows.
        If grdViewDanhSach.DataSource Is Nothing OrElse grdViewDanhSach.Rows.Count = 0 Then
            Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        Dim objExport As New ExportToExcel
        ' The grid itself is passed, so the export reads its current columns and rows rather than
        ' querying again.
        objExport.ExportFromDataGridViewToExcel(grdViewDanhSach, Nothing, 1, 1, "Times New Roman", 12)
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
