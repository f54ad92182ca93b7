' Shows the documents a student has submitted, sorted by document name, and records which ones are
' handed back. The caller passes the student ID through the ShowDialog overload, which must set it
' before Load runs because loading the grid uses it. Saving walks the grid's view and writes each
' newly ticked row with the current user's name. It then reloads the grid, logs the event and sets
' Rut_ho_so.
Imports GarviLin.Entity.Entity
Imports GarviLin.BLL.Business
Public Class frmThiSinhRutHoSo
    Private mID_sv As Integer
    ''' <summary>
    ''' Set to True once any row is written in cmdSave_Click and never reset, so the caller can read
    ''' it after the dialog closes.
    ''' </summary>
    Public Rut_ho_so As Boolean = False
    Private Sub LoadHoSoNop()
        Try
            Dim objHoSoNop_BLL As New HoSoNop_BLL(CStr(mID_sv))
            ' Load dữ liêu trên grid
            Dim dv As DataView = objHoSoNop_BLL.Load_HoSoNop_SinhVien_List(mID_sv).DefaultView
            dv.Sort = "Ten_giay_to"
            grdHoSoNop.DataSource = dv

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Overloads Sub ShowDialog(ByVal ID_sv As Integer)
        mID_sv = ID_sv
        ShowDialog()
    End Sub
    Private Sub frmThiSinhRutHoSo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set up cột

        ' Load dữ liêu trên grid

        SetUpDataGridView(grdHoSoNop)
        SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing, Nothing)

        LoadHoSoNop()
    End Sub

    Private Sub frmThiSinhRutHoSo_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        '    Background màu xanh sáng
        Using flBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New System.Drawing.Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(flBrush, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub


    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try

            Dim obj As New HoSoNop_BLL(CStr(mID_sv))
            ' This one object is reused for every row, and each field is overwritten before each
            ' update.
            Dim objHoSoNop As New HoSoNop
            ' Thu tuc luu

            ' Load dữ liêu trên grid
            Dim dv As DataView
            ' The user's ticks live in this same DataView, which LoadHoSoNop bound to the grid.
            dv = CType(grdHoSoNop.DataSource, DataView)
            Dim Str_log As String = "Trả giấy tờ sinh viên ID " & mID_sv.ToString
            For i As Integer = 0 To dv.Count - 1

                ' Nếu đã trả sinh viên
                If dv(i).Item("Da_tra").ToString <> "" Then
                    ' A row is written only if it is ticked and has no Nguoi_tra yet, so documents
                    ' already returned are not written again.
                    If CBool(dv(i).Item("Da_tra").ToString) AndAlso dv(i).Item("Nguoi_tra").ToString = "" Then
                        objHoSoNop.Da_tra = CBool(dv(i).Item("Da_tra"))
                        objHoSoNop.ID_sv = mID_sv
                        objHoSoNop.ID_giay_to = CInt(dv(i).Item("ID_giay_to"))
                        objHoSoNop.Ten_giay_to = dv(i).Item("Ten_giay_to").ToString
                        If CBool(dv(i).Item("Da_tra")) Then
                            objHoSoNop.Ghi_chu_tra = dv(i).Item("Ghi_chu_tra").ToString
                        Else
                            objHoSoNop.Ghi_chu_tra = ""
                        End If


                        ' Ghi lai nguoi tra ho so
                        objHoSoNop.Nguoi_tra = gobjUser.FullName

                        obj.Update_HoSoTraGiayTo(objHoSoNop)
                        Rut_ho_so = True
                    End If
                End If
            Next
            ' Reloading shows the saved Nguoi_tra values, so a second save skips those rows.
            LoadHoSoNop()
            SaveLog(LoaiSuKien.Sua, Str_log)
            Thongbao("Bạn đã trả hồ sơ thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            ' Rows updated before a failure stay written.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
