' A form that lists the students of the credit class or course picked in the trvLopTinChi tree,
' and can print or export that list. Selecting a tree node copies the node's term, course and
' class details into the form's fields and rebinds the grid through DanhSachLopTinChi_BLL. The
' print and Excel handlers read the grid's bound data and those same fields for their headings.
' Until a node with a course ID above zero is selected, the grid has no data and both handlers do
' nothing useful.
Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary

Public Class frmDanhSachSinhVienLopTinChi
    Dim Loader As Boolean = False
    ''' <summary>
    ''' These fields are refreshed on each tree selection, and the print and Excel handlers reuse
    ''' them for their headings.
    ''' </summary>
    Dim mHoc_ky As Integer = 0
    Dim mNam_hoc As String = ""
    Dim mLan_thi As Integer = 1
    Dim mID_mon_tc As Integer = 0
    Dim mID_lop_tc As Integer = 0
    Dim mID_mon As Integer = 0
    Dim mTen_mon As String = ""
    Dim mSo_tc As Integer = 0
    Dim mTen_lop_tc As String = ""
    Dim mPhong_hoc As String = ""
    Dim clsLopTC As DanhSachLopTinChi_BLL
    
    Private Sub frmDanhSachSinhVienLopTinChi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpDataGridView(grdViewDanhSachSinhVien)
        ' Read-only makes the grid a display of the list, with no editing.
        grdViewDanhSachSinhVien.ReadOnly = True
        trvLopTinChi.trvLop.Nodes.Clear()
    End Sub

    Private Sub frmDanhSachSinhVienLopTinChi_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim gradientRectangle As New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 degrees runs the gradient vertically, from gBgColor1 at the top to
        ' gBgColor2 at the bottom.
        Dim backgroundBrush As System.Drawing.Brush = New System.Drawing.Drawing2D.LinearGradientBrush(gradientRectangle, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(backgroundBrush, 0, 0, Me.Width, Me.Height)
        ' A new brush is made on every paint, so it is disposed here to release its GDI resources.
        backgroundBrush.Dispose()
    End Sub
    Private Sub trvLopTinChi_Select() Handles trvLopTinChi.TreeNodeSelected_
        Me.Cursor = Cursors.WaitCursor
        Try
            mHoc_ky = trvLopTinChi.Hoc_ky
            mNam_hoc = trvLopTinChi.Nam_hoc
            mID_mon_tc = trvLopTinChi.ID_mon_tc
            mID_lop_tc = trvLopTinChi.ID_lop_tc
            mTen_mon = trvLopTinChi.Ten_mon
            mTen_lop_tc = trvLopTinChi.Ten_lop_tc
            ' CInt throws if the tree's credit value cannot convert; the Catch below reports it
            ' and keeps the form open.
            mSo_tc = CInt(trvLopTinChi.So_tin_chi)
            mPhong_hoc = trvLopTinChi.Phong_hoc
            ' Nothing loads without a course ID above zero, so the grid is cleared instead.
            If mID_mon_tc > 0 Then
                Dim Ma_dv As String = gobjUser.ID_dv
                Dim Ky_hieu As String = ""
                ' A new BLL object is built on each selection from the chosen course and class
                ' IDs; the other arguments are fixed.
                clsLopTC = New DanhSachLopTinChi_BLL(mID_mon_tc, mID_lop_tc, False, 0, 0, "", "")
                Dim dtLopTinChi As DataTable = clsLopTC.Danh_sach_sinh_vien()
                ' Binding DefaultView is what lets cmdPrint_Click cast DataSource back to a
                ' DataView.
                grdViewDanhSachSinhVien.DataSource = dtLopTinChi.DefaultView
            Else
                grdViewDanhSachSinhVien.DataSource = Nothing
            End If
            ' The cursor is reset in both the Try and Catch paths because there is no Finally
            ' block.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            If grdViewDanhSachSinhVien.DataSource IsNot Nothing Then
                ' This relies on DataSource being the DataView set by the selection handler.
                Dim dv As DataView = grdViewDanhSachSinhVien.DataSource
                If dv.Count > 0 Then
                    ' Working on a copy keeps the extra heading columns out of the table bound to
                    ' the grid.
                    Dim dt As DataTable = dv.Table.Copy
                    Dim rpt As New frmReportView
                    ' Only row 0 gets values in these heading columns; the rest stay empty.
                    dt.Columns.Add("Tieu_de_ten_bo")
                    dt.Columns.Add("Tieu_de_Ten_truong")
                    dt.Columns.Add("Tieu_de")
                    dt.Columns.Add("Ten_mon")
                    dt.Columns.Add("So_tin_chi")
                    dt.Columns.Add("Phong_hoc")
                    Dim clsBaoCaoTieuDe As BaoCaoTieuDe_BLL = New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
                    ' With no stored title record, the headings are set to empty strings instead
                    ' of being left null.
                    If clsBaoCaoTieuDe.Count > 0 Then
                        dt.Rows(0).Item("Tieu_de_ten_bo") = clsBaoCaoTieuDe.get_BaoCaoTieuDe.Tieu_de_ten_bo
                        dt.Rows(0).Item("Tieu_de_Ten_truong") = clsBaoCaoTieuDe.get_BaoCaoTieuDe.Tieu_de_Ten_truong
                    Else
                        dt.Rows(0).Item("Tieu_de_ten_bo") = ""
                        dt.Rows(0).Item("Tieu_de_Ten_truong") = ""
                    End If
                    ' A class ID above zero gives a class heading; otherwise the course heading is
                    ' used. For example, ID 0 gives "MÔN TÍN CHỈ: " plus the upper-cased course
                    ' name, read from the tree's current values.
                    If mID_lop_tc > 0 Then
                        dt.Rows(0).Item("Tieu_de") = "LỚP TÍN CHỈ: " & trvLopTinChi.Ten_lop_tc.ToUpper
                    Else
                        dt.Rows(0).Item("Tieu_de") = "MÔN TÍN CHỈ: " & trvLopTinChi.Ten_mon.ToUpper
                    End If
                    dt.Rows(0).Item("Ten_mon") = mTen_mon
                    dt.Rows(0).Item("So_tin_chi") = mSo_tc
                    dt.Rows(0).Item("Phong_hoc") = mPhong_hoc
                    rpt.ShowDialog("DS sinhvien LopTC", dt)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If grdViewDanhSachSinhVien.DataSource Is Nothing = False Then
                Dim xls As New ExportToExcel
                Dim arr As New ArrayList
                ' Three title rows go in rows 1 to 3, each spanning columns B to F, and the grid
                ' is exported below them.
                Dim title1 As New Xls_title("B1", "F1", "DANH SÁCH SINH VIÊN LỚP TÍN CHỈ", New Font("Arial", 14, FontStyle.Regular), Color.Black)
                arr.Add(title1)
                Dim title2 As New Xls_title("B2", "F2", ("TÊN MÔN :" & mTen_mon & "-Số tín chỉ :" & mSo_tc & "-Phòng học : " & mPhong_hoc), New Font("Arial", 12, FontStyle.Regular), Color.Black)
                arr.Add(title2)
                Dim title3 As New Xls_title("B3", "F3", "Tên Lớp tín chỉ :" & trvLopTinChi.Ten_lop_tc, New Font("Arial", 12, FontStyle.Regular), Color.Black)
                arr.Add(title3)
                xls.ExportFromDataGridViewToExcel(grdViewDanhSachSinhVien, arr, 4, 1, "Times New Roman", 12)
            Else
                Thongbao("Chưa có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        ' This line sits after the Try block, so the cursor is reset after both success and error.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
