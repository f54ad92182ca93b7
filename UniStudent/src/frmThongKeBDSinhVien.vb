' Builds statistics reports from a class selection and a set of filters. The user picks classes in
' the HeKhoaKhoaLop1 selector, plus a semester, an academic year and an optional cohort range.
' Each print button sends these to a TongHopThongKe_BLL query and shows the returned DataTable in
' frmReportView under a named report layout. The selector's Selected event stores the chosen class
' list in dsID_lop, which every print handler reads, so until a selection is made the initial
' empty string is sent. Filter parsing is repeated in each handler; only the query, report name
' and heading text differ.
Imports GarviLin.BLL.Business, GarviLin.Entity

Public Class frmThongKeBDSinhVien


    Dim Loader As Boolean = False
    ''' <summary>
    ''' Class ID list copied from the selector. It starts empty, becomes "0" when the selector
    ''' returns Nothing, and is passed unchanged as the first argument of every BLL query.
    ''' </summary>
    Dim dsID_lop As String = ""

    Private Sub frmThongKeBDSinhVien_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The selector is loaded before the combos are filled, and Loader is set only after both
        ' steps finish.
        Me.HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        Fill_Combo()
        Loader = True
    End Sub

    Private Sub frmDanhHieuThiDuaTapThe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' A Delete press goes first to the selector's own handler and then to HandleCombo_Delkey
        ' for the whole form; both run on the same key event.
        If e.KeyCode = Keys.Delete Then HeKhoaKhoaLop1.HeKhoaKhoaLop_KeyDown(sender, e)
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub

    Private Sub frmThongKeBDSinhVien_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim gBrush As System.Drawing.Brush
        ' The rectangle covers the whole form, and the 90-degree angle makes the gradient run top
        ' to bottom, from gBgColor1 to gBgColor2.
        Dim gRec As New Rectangle(0, 0, Me.Width, Me.Height)
        gBrush = New System.Drawing.Drawing2D.LinearGradientBrush(gRec, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(gBrush, 0, 0, Me.Width, Me.Height)
        ' A new brush is created on every paint, so it is disposed here to release its GDI+
        ' resources.
        gBrush.Dispose()
    End Sub


    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub trvLop_Select() Handles HeKhoaKhoaLop1.HeKhoaKhoaChuyenNganhLop_Selected_
        Try
            ' Nothing is mapped to "0" so the queries always receive a non-null string after a
            ' selection event.
            If (HeKhoaKhoaLop1.ID_lop_list) IsNot Nothing Then
                dsID_lop = HeKhoaKhoaLop1.ID_lop_list
            Else
                dsID_lop = "0"
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPrint_BDSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_BDSV.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim BLL As New TongHopThongKe_BLL()
            Dim hoc_ky As Integer = 0
            Dim nam_hoc As String = ""
            ' SelectedValue is an Object compared late-bound; only a positive value is taken as
            ' the semester, otherwise 0 is sent.
            If (cmbHoc_ky.SelectedValue > 0) Then
                hoc_ky = cmbHoc_ky.SelectedValue
            End If
            If (Not cmbNam_hoc.Text = "") Then
                nam_hoc = cmbNam_hoc.Text
            End If
            Dim tu_khoa, den_khoa As Integer
            tu_khoa = 0
            den_khoa = 0
            ' IsNumeric keeps non-numeric text from throwing on the Integer conversion, and blank
            ' or non-numeric input leaves 0. Numeric text outside the Integer range still throws
            ' here and ends in the Catch below.
            If (txtTu_khoa.Text <> "" AndAlso IsNumeric(txtTu_khoa.Text)) Then
                tu_khoa = txtTu_khoa.Text
            End If
            If (txtDen_khoa.Text <> "" AndAlso IsNumeric(txtDen_khoa.Text)) Then
                den_khoa = txtDen_khoa.Text
            End If
            ' Only this report's query receives both the semester and the year.
            Dim dt As DataTable = BLL.ThongKe_BienDong_SinhVien_NEW(dsID_lop, hoc_ky, nam_hoc, tu_khoa, den_khoa)
            ' The heading is built from raw control values, so semester 1 with year text Y gives
            ' "Học kỳ 1 Năm học Y".
            Dim tittledsSV As String = "Học kỳ " & cmbHoc_ky.SelectedValue & " Năm học " & cmbNam_hoc.Text
            Dim tittle As String = ""
            ' The selector's Tieu_de becomes the report's main title, shown in both branches
            ' below.
            tittle += HeKhoaKhoaLop1.Tieu_de
            Dim f As New frmReportView
            ' The semester/year heading is passed only when both are set; otherwise an empty
            ' heading is sent. And evaluates both sides.
            If (cmbHoc_ky.SelectedValue > 0 And Not cmbNam_hoc.Text = "") Then
                f.ShowDialog("ThongKeBienDongSinhVien_A4Ngang", dt, "", tittledsSV, tittle, "", False)
            Else
                f.ShowDialog("ThongKeBienDongSinhVien_A4Ngang", dt, "", "", tittle, "", False)
            End If

            ' The cursor is reset on the success path and again in the Catch, so a failed query
            ' does not leave the wait cursor showing.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try

    End Sub

    Private Sub Fill_Combo()
        ' The semester and year combos are filled from shared helpers, and the print handlers read
        ' their SelectedValue and Text.
        Add_Hocky(Me.cmbHoc_ky)
        Add_Namhoc(Me.cmbNam_hoc)
    End Sub

    Private Sub cmdPrint_he_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_he.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim BLL As New TongHopThongKe_BLL()
            Dim hoc_ky As Integer = 0
            Dim nam_hoc As String = ""
            If (cmbHoc_ky.SelectedValue > 0) Then
                hoc_ky = cmbHoc_ky.SelectedValue
            End If
            If (Not cmbNam_hoc.Text = "") Then
                nam_hoc = cmbNam_hoc.Text
            End If
            Dim tu_khoa, den_khoa As Integer
            tu_khoa = 0
            den_khoa = 0
            If (txtTu_khoa.Text <> "" AndAlso IsNumeric(txtTu_khoa.Text)) Then
                tu_khoa = txtTu_khoa.Text
            End If
            If (txtDen_khoa.Text <> "" AndAlso IsNumeric(txtDen_khoa.Text)) Then
                den_khoa = txtDen_khoa.Text
            End If
            ' This query takes the year and the cohort range but no semester.
            Dim dt As DataTable = BLL.ThongKe_Siso_TheoHe(dsID_lop, nam_hoc, tu_khoa, den_khoa)
            ' With year text Y the heading is "NĂM HỌC Y".
            Dim tittledsSV As String = "NĂM HỌC " + cmbNam_hoc.Text
            Dim tittle As String = ""
            tittle += HeKhoaKhoaLop1.Tieu_de
            Dim f As New frmReportView
            ' The heading is still shown only when a semester is chosen as well, even though it
            ' displays only the year.
            If (cmbHoc_ky.SelectedValue > 0 And Not cmbNam_hoc.Text = "") Then
                f.ShowDialog("ThongKeSisoSinhVienTheoHe", dt, "", tittledsSV, tittle, "", False)
            Else
                f.ShowDialog("ThongKeSisoSinhVienTheoHe", dt, "", "", tittle, "", False)
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub


    Private Sub cmdPrint_khoa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_khoa.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim BLL As New TongHopThongKe_BLL()
            Dim hoc_ky As Integer = 0
            Dim nam_hoc As String = ""
            If (cmbHoc_ky.SelectedValue > 0) Then
                hoc_ky = cmbHoc_ky.SelectedValue
            End If
            If (Not cmbNam_hoc.Text = "") Then
                nam_hoc = cmbNam_hoc.Text
            End If
            Dim tu_khoa, den_khoa As Integer
            tu_khoa = 0
            den_khoa = 0
            If (txtTu_khoa.Text <> "" AndAlso IsNumeric(txtTu_khoa.Text)) Then
                tu_khoa = txtTu_khoa.Text
            End If
            If (txtDen_khoa.Text <> "" AndAlso IsNumeric(txtDen_khoa.Text)) Then
                den_khoa = txtDen_khoa.Text
            End If
            ' cmbNam_hoc.Text is passed directly. That is the same value nam_hoc would hold:
            ' nam_hoc copies the text when it is non-empty and stays "" otherwise.
            Dim dt As DataTable = BLL.ThongKe_Siso(dsID_lop, cmbNam_hoc.Text, tu_khoa, den_khoa)
            ' The heading names the semester even though this query receives only the year and
            ' cohort range.
            Dim tittledsSV As String = "Học kỳ " & cmbHoc_ky.SelectedValue & " Năm học " & cmbNam_hoc.Text
            Dim tittle As String = ""
            tittle += HeKhoaKhoaLop1.Tieu_de
            Dim f As New frmReportView
            If (cmbHoc_ky.SelectedValue > 0 And Not cmbNam_hoc.Text = "") Then
                f.ShowDialog("ThongKeSisoSinhVien", dt, "", tittledsSV, tittle, "", False)
            Else
                f.ShowDialog("ThongKeSisoSinhVien", dt, "", "", tittle, "", False)
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub cmdPrint_nganh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_nganh.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim BLL As New TongHopThongKe_BLL()
            Dim hoc_ky As Integer = 0
            Dim nam_hoc As String = ""
            If (cmbHoc_ky.SelectedValue > 0) Then
                hoc_ky = cmbHoc_ky.SelectedValue
            End If
            If (Not cmbNam_hoc.Text = "") Then
                nam_hoc = cmbNam_hoc.Text
            End If
            Dim tu_khoa, den_khoa As Integer
            tu_khoa = 0
            den_khoa = 0
            If (txtTu_khoa.Text <> "" AndAlso IsNumeric(txtTu_khoa.Text)) Then
                tu_khoa = txtTu_khoa.Text
            End If
            If (txtDen_khoa.Text <> "" AndAlso IsNumeric(txtDen_khoa.Text)) Then
                den_khoa = txtDen_khoa.Text
            End If
            ' The query and arguments are the same as in cmdPrint_khoa_Click; only the report
            ' layout name below differs.
            Dim dt As DataTable = BLL.ThongKe_Siso(dsID_lop, cmbNam_hoc.Text, tu_khoa, den_khoa)
            Dim tittledsSV As String = "Học kỳ " & cmbHoc_ky.SelectedValue & " Năm học " & cmbNam_hoc.Text
            Dim tittle As String = ""
            tittle += HeKhoaKhoaLop1.Tieu_de
            Dim f As New frmReportView
            If (cmbHoc_ky.SelectedValue > 0 And Not cmbNam_hoc.Text = "") Then
                f.ShowDialog("ThongKeSisoSinhVienTheoNganh", dt, "", tittledsSV, tittle, "", False)
            Else
                f.ShowDialog("ThongKeSisoSinhVienTheoNganh", dt, "", "", tittle, "", False)
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try

    End Sub

    Private Sub cmdPrint_lop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_lop.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim BLL As New TongHopThongKe_BLL()
            Dim hoc_ky As Integer = 0
            Dim nam_hoc As String = ""
            If (cmbHoc_ky.SelectedValue > 0) Then
                hoc_ky = cmbHoc_ky.SelectedValue
            End If
            If (Not cmbNam_hoc.Text = "") Then
                nam_hoc = cmbNam_hoc.Text
            End If
            Dim tu_khoa, den_khoa As Integer
            tu_khoa = 0
            den_khoa = 0
            If (txtTu_khoa.Text <> "" AndAlso IsNumeric(txtTu_khoa.Text)) Then
                tu_khoa = txtTu_khoa.Text
            End If
            If (txtDen_khoa.Text <> "" AndAlso IsNumeric(txtDen_khoa.Text)) Then
                den_khoa = txtDen_khoa.Text
            End If
            ' Unlike the two handlers above, this one passes the parsed nam_hoc, which holds the
            ' same value as the combo text.
            Dim dt As DataTable = BLL.ThongKe_Siso(dsID_lop, nam_hoc, tu_khoa, den_khoa)
            ' The heading uses the short "NH " prefix, so year text Y gives "NH Y".
            Dim tittledsSV As String = "NH " + cmbNam_hoc.Text
            Dim tittle As String = ""
            tittle += HeKhoaKhoaLop1.Tieu_de
            Dim f As New frmReportView
            If (cmbHoc_ky.SelectedValue > 0 And Not cmbNam_hoc.Text = "") Then
                f.ShowDialog("ThongKeSisoSinhVienDungHoc", dt, "", tittledsSV, tittle, "", False)
            Else
                f.ShowDialog("ThongKeSisoSinhVienDungHoc", dt, "", "", tittle, "", False)
            End If

            ' The cursor is restored here and in the Catch, mirroring the other print handlers.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub
End Class
