' Manages a list of enrollment-location records held in a grid, with text boxes for editing the
' selected one. Load fetches the list from the business layer and binds it. After that, each
' change of selection copies the current row into the text boxes and into mID_dia_diem_nhap_hoc.
' Add and Edit switch the form into editing mode. Save then inserts when the stored ID is 0 and
' updates otherwise, and afterwards reloads the whole list. Cancel returns the form to browse mode
' and restores the fields from the current row.
Imports GarviLin

Public Class frmDiaDiemNhapHoc

    ''' <summary>
    ''' Stays False until Load has bound the grid, so selection events raised during that first
    ''' binding are ignored; Load then calls CheckSelectedGridView itself.
    ''' </summary>
    Dim loaded As Boolean = False
    Private clsHoSo As New BLL.Business.HoSoTuyenSinhKDCN_BLL
    Dim mdtTinh As DataTable
    Dim mdtHuyen As DataTable
    Private mMa_tinh_tim_kiem As String = ""
    ''' <summary>
    ''' Zero marks a new record. Save picks Insert for 0 and Update for any other value; cmdAdd
    ''' resets it and CheckSelectedGridView sets it from the grid.
    ''' </summary>
    Private mID_dia_diem_nhap_hoc As Integer = 0

    Private Sub frmDiaDiemNhapHoc_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, Nothing, Nothing)
            GroupThongTin.Enabled = False
            Visible_cmd(True)
            SetUpDataGridView(grdDanhSachTruongTHPT)
            Dim dt As DataTable = clsHoSo.Load_DiaDiemNhapHoc_KDCN_List()
            grdDanhSachTruongTHPT.DataSource = dt.DefaultView
            loaded = True
            CheckSelectedGridView()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' True is browse mode: Add and Edit are shown while Save and Cancel are hidden. False reverses
    ''' this, so the two pairs are never visible together.
    ''' </summary>
    Sub Visible_cmd(ByVal is_visible As Boolean)
        cmdSave.Visible = Not is_visible
        cmdAdd.Visible = is_visible
        cmdEdit.Visible = is_visible
        cmdCancel.Visible = Not is_visible
    End Sub

    Sub Clear_Controls()
        txtDia_chi_nhap_hoc.Text = ""
        txtDia_diem_nhap_hoc.Text = ""
        txtThoi_gian_nhap_hoc.Text = ""
    End Sub

    Sub Enable_Controls(ByVal is_Enable As Boolean)
        txtDia_chi_nhap_hoc.Enabled = is_Enable
        txtDia_diem_nhap_hoc.Enabled = is_Enable
        txtThoi_gian_nhap_hoc.Enabled = is_Enable
    End Sub

    ''' <summary>
    ''' The bound table must have columns with these exact names. When there is no current row, the
    ''' text boxes and the stored ID keep their previous values.
    ''' </summary>
    Private Sub CheckSelectedGridView()
        Dim iRow As DataGridViewRow = grdDanhSachTruongTHPT.CurrentRow
        If Not iRow Is Nothing Then
            mID_dia_diem_nhap_hoc = CInt(iRow.Cells("ID_dia_diem_nhap_hoc").Value)
            txtDia_chi_nhap_hoc.Text = CStr(iRow.Cells("Dia_chi_nhap_hoc").Value)
            txtDia_diem_nhap_hoc.Text = CStr(iRow.Cells("Dia_diem_nhap_hoc").Value)
            txtThoi_gian_nhap_hoc.Text = CStr(iRow.Cells("Thoi_gian_nhap_hoc").Value)
        End If
    End Sub

    Private Sub grdDanhSachTruongTHPT_SelectionChanged(sender As Object, e As EventArgs) Handles grdDanhSachTruongTHPT.SelectionChanged
        If Not loaded Then Exit Sub
        CheckSelectedGridView()
    End Sub

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdAdd_Click(sender As System.Object, e As System.EventArgs) Handles cmdAdd.Click
        Try
            GroupThongTin.Enabled = True
            Visible_cmd(False)
            Clear_Controls()
            Enable_Controls(True)
            ' Without this reset, Save would update the last selected row instead of inserting a
            ' new one.
            mID_dia_diem_nhap_hoc = 0

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' The ID is not touched here, so Save updates the row that was selected when Edit was pressed.
    ''' </summary>
    Private Sub cmdEdit_Click(sender As System.Object, e As System.EventArgs) Handles cmdEdit.Click
        Try
            GroupThongTin.Enabled = True
            Visible_cmd(False)
            Enable_Controls(True)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Try
            Visible_cmd(True)
            Enable_Controls(False)
            ' Re-running the selection handler reloads the text boxes from the current row, which
            ' throws away anything typed since Add or Edit.
            grdDanhSachTruongTHPT_SelectionChanged(sender, e)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim clsHoSoTS_KDCN As New BLL.Business.HoSoTuyenSinhKDCN_BLL
            ' After Add the ID is 0, so Insert runs; after selecting the row with ID 7 and
            ' pressing Edit, Update runs with 7. Both calls take the location text before the
            ' address text.
            If mID_dia_diem_nhap_hoc = 0 Then

                clsHoSoTS_KDCN.Insert_DiaDiemNhapHoc_KDCN(txtDia_diem_nhap_hoc.Text, txtDia_chi_nhap_hoc.Text, txtThoi_gian_nhap_hoc.Text)
            Else
                clsHoSoTS_KDCN.Update_DiaDiemNhapHoc_KDCN(mID_dia_diem_nhap_hoc, txtDia_diem_nhap_hoc.Text, txtDia_chi_nhap_hoc.Text, txtThoi_gian_nhap_hoc.Text)

                Thongbao("Cập nhật thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            Visible_cmd(True)
            Enable_Controls(False)
            ' Re-binding brings in rows and IDs assigned by the database. The rebind also raises
            ' SelectionChanged, which refreshes the text boxes and the stored ID from the new
            ' current row.
            Dim dt As DataTable = clsHoSoTS_KDCN.Load_DiaDiemNhapHoc_KDCN_List()
            grdDanhSachTruongTHPT.DataSource = dt.DefaultView
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExportExcel_Click(sender As System.Object, e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' Export stops with a message only when nothing is bound; a bound but empty list still
            ' reaches the exporter.
            If grdDanhSachTruongTHPT.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim exc As New UniLibrary.ExportToExcel
            exc.ExportFromDataGridViewToExcel(grdDanhSachTruongTHPT, Nothing, 1, 1, "Times New Roman", 12, "", False)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
