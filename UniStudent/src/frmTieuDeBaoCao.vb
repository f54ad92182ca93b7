Imports GarviLin.BLL.Business

''' <summary>
''' Function 263: the report titles (heading lines printed on the reports): ministry, school,
''' signers' titles and names, place of signing. One line per title in the grid; the row edited is
''' the one the reports print for the user's unit (BaoCaoTieuDe_BLL(gobjUser.ID_dv, UserID)), or a
''' new common row of the unit when it has none yet.
''' </summary>
Public Class frmTieuDeBaoCao
    Private mTieuDe As GarviLin.Entity.Entity.BaoCaoTieuDe
    ''' <summary>
    ''' One row per title; Ma_tieu_de holds the exact property name on BaoCaoTieuDe, which
    ''' CallByName uses both to fill Noi_dung and to write it back on save.
    ''' </summary>
    Private dtTieuDe As DataTable

    Private Sub frmTieuDeBaoCao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetQuyenTruyCap(cmdSave)
            Load_data()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Load_data()
        Dim objBCTD As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
        ' The new entity gets the user's unit first, so both the copied-common case and the no-row
        ' case save under this unit.
        mTieuDe = New GarviLin.Entity.Entity.BaoCaoTieuDe
        mTieuDe.ID_dv = gobjUser.ID_dv
        If objBCTD.Count > 0 Then
            Dim obj As GarviLin.Entity.Entity.BaoCaoTieuDe = objBCTD.BaoCaoTieuDe(0)
            ' A row of another unit (the common one) is copied into a new row of this unit.
            If obj.ID_dv = gobjUser.ID_dv Then
                mTieuDe = obj
            Else
                mTieuDe.Tieu_de_ten_bo = obj.Tieu_de_ten_bo : mTieuDe.Tieu_de_Ten_truong = obj.Tieu_de_Ten_truong
                mTieuDe.Tieu_de_chuc_danh1 = obj.Tieu_de_chuc_danh1 : mTieuDe.Tieu_de_chuc_danh2 = obj.Tieu_de_chuc_danh2
                mTieuDe.Tieu_de_chuc_danh3 = obj.Tieu_de_chuc_danh3 : mTieuDe.Tieu_de_chuc_danh4 = obj.Tieu_de_chuc_danh4
                mTieuDe.Tieu_de_nguoi_ky1 = obj.Tieu_de_nguoi_ky1 : mTieuDe.Tieu_de_nguoi_ky2 = obj.Tieu_de_nguoi_ky2
                mTieuDe.Tieu_de_nguoi_ky3 = obj.Tieu_de_nguoi_ky3 : mTieuDe.Tieu_de_nguoi_ky4 = obj.Tieu_de_nguoi_ky4
                mTieuDe.Tieu_de_noi_ky = obj.Tieu_de_noi_ky
            End If
        Else
            ' With no title row at all, only the school name is prefilled from gTen_truong, and
            ' every other line starts from the entity's own default.
            mTieuDe.Tieu_de_Ten_truong = gTen_truong
        End If

        dtTieuDe = New DataTable
        dtTieuDe.Columns.Add("Ma_tieu_de", GetType(String))
        dtTieuDe.Columns.Add("Ten_tieu_de", GetType(String))
        dtTieuDe.Columns.Add("Noi_dung", GetType(String))
        dtTieuDe.Rows.Add("Tieu_de_ten_bo", "Tên bộ, cơ quan chủ quản", mTieuDe.Tieu_de_ten_bo)
        dtTieuDe.Rows.Add("Tieu_de_Ten_truong", "Tên trường", mTieuDe.Tieu_de_Ten_truong)
        ' Signer titles and names interleave. For example, i = 2 adds Tieu_de_chuc_danh2 and then
        ' Tieu_de_nguoi_ky2, which gives 11 rows in all with the three fixed lines.
        For i As Integer = 1 To 4
            dtTieuDe.Rows.Add("Tieu_de_chuc_danh" & i.ToString, "Chức danh người ký " & i.ToString, CallByName(mTieuDe, "Tieu_de_chuc_danh" & i.ToString, CallType.Get))
            dtTieuDe.Rows.Add("Tieu_de_nguoi_ky" & i.ToString, "Họ tên người ký " & i.ToString, CallByName(mTieuDe, "Tieu_de_nguoi_ky" & i.ToString, CallType.Get))
        Next
        dtTieuDe.Rows.Add("Tieu_de_noi_ky", "Nơi ký (địa danh)", mTieuDe.Tieu_de_noi_ky)
        ' Marks the loaded values as the unchanged baseline before the grid is bound.
        dtTieuDe.AcceptChanges()

        SetUpDataGridView(grdTieuDe)
        ' Columns are built only when the grid has none, so a second load does not add the pair
        ' again.
        If grdTieuDe.Columns.Count = 0 Then
            Dim colTen As New DataGridViewTextBoxColumn With {.Name = "Ten_tieu_de", .DataPropertyName = "Ten_tieu_de", .HeaderText = "Tiêu đề", .ReadOnly = True, .Width = 220}
            Dim colNoiDung As New DataGridViewTextBoxColumn With {.Name = "Noi_dung", .DataPropertyName = "Noi_dung", .HeaderText = "Nội dung in trên báo cáo", .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill}
            grdTieuDe.Columns.AddRange(New DataGridViewColumn() {colTen, colNoiDung})
        End If
        grdTieuDe.DataSource = dtTieuDe.DefaultView
    End Sub

    Private Sub Save_data()
        ' Commits the cell being typed in and the current binding row; without this the last edit
        ' would not yet be in dtTieuDe when it is read.
        grdTieuDe.EndEdit()
        Me.BindingContext(grdTieuDe.DataSource).EndCurrentEdit()
        For Each dr As DataRow In dtTieuDe.Rows
            ' Every row is written back by name, trimmed. A DBNull Noi_dung becomes an empty
            ' string through ToString.
            CallByName(mTieuDe, dr("Ma_tieu_de").ToString, CallType.Let, dr("Noi_dung").ToString.Trim)
        Next
        ' The school name is the only required line. It is checked after write-back, so spaces
        ' alone count as empty, and on failure mTieuDe keeps the edits but nothing is saved.
        If mTieuDe.Tieu_de_Ten_truong = "" Then
            Thongbao("Bạn phải nhập tên trường !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        Dim objBCTD As New BaoCaoTieuDe_BLL
        objBCTD.Update_BaoCaoTieuDe(mTieuDe)
        SaveLog(LoaiSuKien.Sua, "Cập nhật tiêu đề báo cáo")
        ' Resets the baseline to the saved values, so the table again matches what was stored.
        dtTieuDe.AcceptChanges()
        Thongbao("Đã cập nhật tiêu đề báo cáo thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Save_data()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
