' A dialog that sends one message per student row by push notification, by e-mail, or both.
' ShowDialog(DataView) must be the entry point: it stores the view, adds the working columns and
' marks device rows before the form loads. Load then reads the API and mail settings and binds the
' grid to that same view. CapNhatDuLieu fills each row's Noi_dung from the body text, and
' cmdSMS_Click sends it. The filter, select-all and delete handlers all act on the grid's view,
' which is mdvSinhVien, so their filtering and deletions change which rows get sent.
Imports GarviLin.UniLibrary.UniLibrary

Public Class frmSendSMS

    ''' <summary>
    ''' The caller's view; the grid, the filters and the sending code all share this object and its
    ''' underlying table.
    ''' </summary>
    Private mdvSinhVien As DataView
    Public Tieu_de_mac_dinh As String = ""
    Public Noi_dung_mac_dinh As String = ""
    Public UserName As String = ""
    Private Ma_truong As String = ""
    Private URL_API As String = ""
    Private mFrom_email As String = ""
    Private mMail_server_host As String = ""
    Private mMail_server_port As String = ""
    Private mMail_server_username As String = ""
    Private mMail_server_password As String = ""
    Private Loader As Boolean = False
    Private Sub frmSendSMS_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            'Lay cac tham so
            Dim clsThamSo As New GarviLin.BLL.Business.ThamSoHeThong_BLL
            URL_API = clsThamSo.Doc_tham_so("URL_API")
            Ma_truong = clsThamSo.Doc_tham_so("Ma_truong_API")
            mFrom_email = clsThamSo.Doc_tham_so("From_email")
            mMail_server_host = clsThamSo.Doc_tham_so("Mail_server_host")
            mMail_server_port = clsThamSo.Doc_tham_so("Mail_server_port")
            mMail_server_username = clsThamSo.Doc_tham_so("Mail_server_username")
            mMail_server_password = clsThamSo.Doc_tham_so("Mail_server_password")

            ' Load fills every Noi_dung with an empty string here, because the body box has just
            ' been cleared.
            mdlCommon.SetUpDataGridView(grdDanhSachSinhVien)
            txtTieu_de.Text = Tieu_de_mac_dinh
            txtNoi_dung.Text = ""

            Me.CapNhatDuLieu()
            grdDanhSachSinhVien.DataSource = mdvSinhVien
            lblSo_sv.Text = mdvSinhVien.Count
            Loader = True

            ' Index 2 clears the row filter, so every student is shown at first.
            Me.cmbHien_thi.SelectedIndex = 2
            Me.cmbHien_thi.SelectedIndex = 2
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmSendSMS_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' The 90-degree angle makes a top-to-bottom gradient over the whole form. The brush is
        ' disposed after each paint.
        Dim bg_fill As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), mdlCommon.gBgColor1, mdlCommon.gBgColor2, 90)
        e.Graphics.FillRectangle(bg_fill, 0, 0, Me.Width, Me.Height)
        bg_fill.Dispose()
    End Sub
    Public Sub ShowDialog(ByVal dvSinhVien As DataView)
        mdvSinhVien = dvSinhVien
        ' These columns are added to the caller's table itself. The checks keep a second call from
        ' adding them twice.
        If Not dvSinhVien.Table.Columns.Contains("Chon") Then dvSinhVien.Table.Columns.Add("Chon", GetType(Boolean))
        If Not dvSinhVien.Table.Columns.Contains("Noi_dung") Then dvSinhVien.Table.Columns.Add("Noi_dung")
        If Not dvSinhVien.Table.Columns.Contains("DeviceID") Then dvSinhVien.Table.Columns.Add("DeviceID")
        Dim sSelect As String = "SELECT ID_sv FROM svHoSoSinhVien WHERE DeviceID=1"
        Dim dvTemp As DataView = GarviLin.Machine.UDB.SelectTable(sSelect).DefaultView
        ' The row filter is used below to find each matching student. It is saved here and
        ' restored afterwards so the caller's filtering is kept.
        Dim sFilter As String = mdvSinhVien.RowFilter
        For i As Integer = 0 To dvTemp.Count - 1
            mdvSinhVien.RowFilter = "ID_sv=" & dvTemp(i)("ID_sv").ToString
            If mdvSinhVien.Count > 0 Then
                ' Only the first matching row is marked. Rows without a match keep DBNull, which
                ' the "DeviceID IS NULL" filter relies on.
                mdvSinhVien(0)("DeviceID") = 1
            End If
        Next
        mdvSinhVien.RowFilter = sFilter
        MyBase.ShowDialog()
    End Sub

    ''' <summary>
    ''' Fills in placeholders: every table column whose name appears in brackets in the body is
    ''' collected. For example, the body "Hi [Ho_ten] ([Ma_sv])" gives the list "Ho_ten,Ma_sv,".
    ''' Splitting it leaves an empty last entry, which is skipped.
    ''' </summary>
    Public Sub CapNhatDuLieu()
        Dim sNoiDung As String = txtNoi_dung.Text.Trim
        Dim sTruong_du_lieu As String
        Dim sTruong_de_gui As String = ""
        If sNoiDung <> "" Then
            For j As Integer = 0 To mdvSinhVien.Table.Columns.Count - 1
                sTruong_du_lieu = mdvSinhVien.Table.Columns(j).ColumnName
                If txtNoi_dung.Text.Contains("[" & sTruong_du_lieu & "]") Then sTruong_de_gui = sTruong_de_gui & sTruong_du_lieu & ","
            Next
        End If
        If sTruong_de_gui <> "" Then
            Dim sTemp() As String = sTruong_de_gui.Split(",")
            ' Only rows visible through the current RowFilter are updated. Hidden rows keep their
            ' earlier Noi_dung.
            For k As Integer = 0 To mdvSinhVien.Count - 1
                Dim sNoiDung_sv As String = sNoiDung
                For i As Integer = 0 To sTemp.Length - 1
                    If sTemp(i) <> "" Then
                        sTruong_du_lieu = sTemp(i)
                        ' Concatenating with "" turns a DBNull value into an empty string instead
                        ' of throwing.
                        sNoiDung_sv = sNoiDung_sv.Replace("[" & sTruong_du_lieu & "]", mdvSinhVien(k)(sTruong_du_lieu) & "")
                    End If
                Next
                mdvSinhVien(k)("Noi_dung") = sNoiDung_sv
            Next
        Else
            ' With no placeholders, or an empty body, every visible row gets the same trimmed
            ' text.
            For k As Integer = 0 To mdvSinhVien.Count - 1
                mdvSinhVien(k)("Noi_dung") = txtNoi_dung.Text.Trim
            Next
        End If
    End Sub

    Private Sub cmbHien_thi_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHien_thi.SelectedIndexChanged
        Try
            Dim dvSinhVien As DataView = grdDanhSachSinhVien.DataSource
            Dim sFilter As String = "1=1"
            ' Index 0 shows students marked with a device, index 1 shows those without one, and
            ' any other index shows all rows.
            If cmbHien_thi.SelectedIndex = 0 Then
                dvSinhVien.RowFilter = "DeviceID=1"
            ElseIf cmbHien_thi.SelectedIndex = 1 Then
                dvSinhVien.RowFilter = "DeviceID IS NULL"
            Else
                dvSinhVien.RowFilter = ""
            End If
            lblSo_sv.Text = dvSinhVien.Count
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub chkAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim dvSinhVien As DataView = grdDanhSachSinhVien.DataSource
            If dvSinhVien.Count <= 0 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            For i As Integer = 0 To dvSinhVien.Count - 1
                ' Only rows visible under the current filter are ticked or cleared.
                dvSinhVien(i)("Chon") = chkAll.Checked
            Next
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub cmdSMS_Click(sender As Object, e As EventArgs) Handles cmdSMS.Click
        Try
            ' Refreshing first makes the content match the current body text and filter before it
            ' is sent.
            Me.CapNhatDuLieu()
            If chkMessge.Checked = True Then
                Dim lstMessages As New List(Of GarviLin.UniLibrary.Entity.Message)()
                Dim mMessage As GarviLin.UniLibrary.Entity.Message
                ' One message goes to every row in the view, whatever its Chon tick. The row's
                ' Ma_sv is used as the recipient.
                For i As Integer = 0 To mdvSinhVien.Count - 1
                    mMessage = New GarviLin.UniLibrary.Entity.Message()
                    mMessage.Code = Ma_truong
                    mMessage.UserName = UserName
                    mMessage.Title = txtTieu_de.Text
                    mMessage.Content = mdvSinhVien(i)("Noi_dung").ToString
                    mMessage.FromUser = UserName
                    mMessage.ToUser = mdvSinhVien(i)("Ma_sv").ToString
                    mMessage.ID_sv = mdvSinhVien(i)("ID_sv").ToString
                    mMessage.SendDate = Now()
                    lstMessages.Add(mMessage)
                Next
                Dim clsPush As New PushNotification()
                ' Without a configured API address the messages are built but never posted.
                If URL_API <> "" Then
                    clsPush.postDataSendTinNhan(URL_API, lstMessages)
                End If
            End If
            If chkEmail.Checked Then
                Try
                    Me.Cursor = Cursors.WaitCursor
                    Dim sTieu_de As String = txtTieu_de.Text
                    ' A missing sender address, or one without "@", is replaced with a fixed
                    ' default.
                    If mFrom_email.Trim = "" Or mFrom_email.Trim.Contains("@") = False Then mFrom_email = "admin@mailserver.example"
                    clsClient = New GarviLin.Client.EvreNiaClient(mMail_server_host, mMail_server_port, mMail_server_username, mMail_server_password)
                    For i As Integer = 0 To mdvSinhVien.Count - 1
                        ' Rows with an empty Email value, or one with no "@", are skipped.
                        If mdvSinhVien(i)("Email").ToString <> "" Then
                            If mdvSinhVien(i)("Email").ToString.Contains("@") Then
                                Dim sNoi_dung_email As String = txtNoi_dung.Text
                                For k As Integer = 0 To mdvSinhVien.Table.Columns.Count - 1
                                    ' E-mail text is rebuilt from the untrimmed body, with every
                                    ' column name tried as a placeholder. The result overwrites
                                    ' the row's Noi_dung.
                                    sNoi_dung_email = sNoi_dung_email.Replace("[" & mdvSinhVien.Table.Columns(k).ColumnName & "]", mdvSinhVien(i)(mdvSinhVien.Table.Columns(k).ColumnName).ToString)
                                Next
                                mdvSinhVien(i)("Noi_dung") = sNoi_dung_email
                                clsClient.SendEmail(mFrom_email, mdvSinhVien(i)("Email").ToString, sTieu_de, mdvSinhVien(i)("Noi_dung").ToString)
                            End If
                        End If
                    Next
                    Me.Cursor = Cursors.Default
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    MsgBox(ex.Message)
                End Try

            End If
            mdlMsg.Thongbao("Đã gửi đi thành công !")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdDelSinhVien_Click(sender As Object, e As EventArgs) Handles cmdDelSinhVien.Click
        Try
            ' A ticked box is still in the grid's editor when a toolbar button is clicked.
            grdDanhSachSinhVien.EndEdit()
            Dim dvSinhVien As DataView = grdDanhSachSinhVien.DataSource
            If dvSinhVien.Count <= 0 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            ' The loop runs backwards because a deleted row drops out of the view and shifts the
            ' indexes after it. A DBNull Chon means the row was never ticked.
            For i As Integer = dvSinhVien.Count - 1 To 0 Step -1
                If Not IsDBNull(dvSinhVien(i)("Chon")) AndAlso CBool(dvSinhVien(i)("Chon")) Then dvSinhVien(i).Delete()
            Next
            ' AcceptChanges removes the deleted rows from the shared table for good, so later
            ' sends no longer see them.
            dvSinhVien.Table.AcceptChanges()
            Me.Cursor = Cursors.Default
            mdlMsg.Thongbao("Đã xóa dữ liệu thành công !")
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub cmdViewData_Click(sender As Object, e As EventArgs) Handles cmdViewData.Click
        Dim frm As New frmXemCacTruongDuLieu
        ' The viewer gets the same view, so it sees the current filter and the added columns.
        frm.data = mdvSinhVien
        frm.ShowDialog()
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
