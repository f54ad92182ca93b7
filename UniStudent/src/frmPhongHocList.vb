' Lists dormitory rooms in a grid that a tree of campuses, buildings and floors filters, and lets
' the user add, edit or delete rooms through a frmPhongHoc dialog. On load the tree is built from
' the room list first. The grid is then bound to a DataView of that list, and only after that does
' Loader let tree selections filter it. Each tree node's Tag holds the '#'-joined IDs of its
' position, which both LoadPhongHoc's filter and cmdAdd_Click's prefill split apart. After any
' change Reload rebuilds tree and grid and reapplies the filter of the last selected node kept in
' mNode.
Imports GarviLin.Catalogue
Imports GarviLin.Entity.Entity
Imports GarviLin.BLL.Business
Public Class frmPhongHocList
    ''' <summary>
    ''' Stays False until Load has given the grid its DataView. Tree selections before that are
    ''' ignored, because LoadPhongHoc casts the grid's DataSource to a DataView.
    ''' </summary>
    Dim Loader As Boolean = False

    ''' <summary>
    ''' ID of the room taken from the current grid row by the edit and delete handlers.
    ''' </summary>
    Dim mID_phong As Integer = 0

    ''' <summary>
    ''' Last tree node selected after Load. Reload reapplies its filter, and cmdAdd_Click prefills
    ''' the new room's location from its Tag.
    ''' </summary>
    Dim mNode As TreeNode = Nothing

    ''' <summary>
    ''' Business object for the data calls. Reload replaces it with a new instance before rebinding
    ''' the grid.
    ''' </summary>
    Dim objPhongKTX_bll As New PhongKyTucXa_BLL

    Private Sub trvPhongHoc_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvPhongHoc.AfterSelect
        If e.Node IsNot Nothing AndAlso CStr(e.Node.Tag) <> "" And Loader Then
            mNode = trvPhongHoc.SelectedNode
            LoadPhongHoc(e.Node)
        End If
    End Sub
    ''' <summary>
    ''' Builds three node levels (campus, building, floor) by walking the rows in order. It adds a
    ''' node whenever the campus, building or floor ID differs from the previous row's, so it relies
    ''' on rows arriving grouped by those IDs. nNodeLevel0 to nNodeLevel2 hold the index of the last
    ''' node added at each level. Each new parent resets the child index to -1, so the next Add
    ''' lands at index 0. Rooms themselves get no node.
    ''' </summary>
    Private Sub FillTreeview(ByVal trvPhong As TreeView)
        Dim objPhong As New PhongKyTucXa_BLL
        Dim dt As DataTable = objPhong.DanhSachPhongKTX
        Dim objPhong_row As DataRow = Nothing
        Dim nID_co_so As Integer = 0
        Dim nID_nha As Integer = 0
        Dim nID_tang As Integer = 0
        Dim nNodeLevel0 As Integer = -1
        Dim nNodeLevel1 As Integer = -1
        Dim nNodeLevel2 As Integer = 0
        Dim nNodeLevel3 As Integer = 0
        Dim bExistGiamthi As Boolean = False
        If dt Is Nothing Then Exit Sub
        For Each objPhong_row In dt.Rows
            ' When the campus changes, the Else branch adds a campus node and jumps back to
            ' CHECK_NHA. That then falls through to add the building and floor for the same row.
            If nID_co_so = objPhong_row("ID_co_so") Then
CHECK_NHA:
                If nID_nha = objPhong_row("ID_nha_ktx") Then
CHECK_TANG:
                    If nID_tang = objPhong_row("ID_tang") Then
NEXT_PHONG:
                        nNodeLevel3 += 1
                    Else
                        nNodeLevel2 += 1
                        trvPhong.Nodes(nNodeLevel0).Nodes(nNodeLevel1).Nodes.Add("Tầng: " & objPhong_row("ID_tang"))
                        ' A floor tag joins all three IDs, e.g. campus 1, building 3, floor 2
                        ' gives "1#3#2". Building tags carry two IDs and campus tags one.
                        trvPhong.Nodes(nNodeLevel0).Nodes(nNodeLevel1).Nodes(nNodeLevel2).Tag = objPhong_row("ID_co_so") & "#" & objPhong_row("ID_nha_ktx") & "#" & objPhong_row("ID_tang")
                        trvPhong.Nodes(nNodeLevel0).Nodes(nNodeLevel1).Nodes(nNodeLevel2).ImageIndex = 2
                        trvPhong.Nodes(nNodeLevel0).Nodes(nNodeLevel1).Nodes(nNodeLevel2).SelectedImageIndex = 2
                        nNodeLevel3 = -1
                        GoTo NEXT_PHONG
                    End If
                Else
                    nNodeLevel1 += 1
                    trvPhong.Nodes(nNodeLevel0).Nodes.Add("Nhà: " & objPhong_row("Ten_nha"))
                    trvPhong.Nodes(nNodeLevel0).Nodes(nNodeLevel1).Tag = objPhong_row("ID_co_so") & "#" & objPhong_row("ID_nha_ktx")
                    trvPhong.Nodes(nNodeLevel0).Nodes(nNodeLevel1).ImageIndex = 1
                    nNodeLevel2 = -1
                    ' Clearing the remembered floor ID makes the floor comparison differ for the
                    ' new building, so its first floor gets a node.
                    nID_tang = 0
                    GoTo CHECK_TANG
                End If
            Else
                nNodeLevel0 += 1
                trvPhong.Nodes.Add("Cơ sở đào tạo: " & objPhong_row("Ten_co_so"))
                trvPhong.Nodes(nNodeLevel0).Tag = objPhong_row("ID_co_so")
                trvPhong.Nodes(nNodeLevel0).ImageIndex = 0
                nNodeLevel1 = -1
                ' Clearing the remembered building ID makes the building comparison differ under
                ' the new campus, so its first building gets a node.
                nID_nha = 0
                GoTo CHECK_NHA
            End If
            ' Remember this row's IDs so the next row is compared against them.
            nID_co_so = objPhong_row("ID_co_so")
            nID_nha = objPhong_row("ID_nha_ktx")
            nID_tang = objPhong_row("ID_tang")
        Next
    End Sub

    ''' <summary>
    ''' Order matters here. The tree and grid must exist, and the grid must hold a DataView, before
    ''' Loader lets selections filter it.
    ''' </summary>
    Private Sub frmPhongHocList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillTreeview(trvPhongHoc)
        SetUpDataGridView(dgvPhongHoc)
        dgvPhongHoc.DataSource = objPhongKTX_bll.DanhSachPhongKTX.DefaultView
        Loader = True
        SetQuyenTruyCap(Nothing, cmdAdd, cmdEdit, cmdDelete)
    End Sub
    Private Sub frmPhongHocList_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim r As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        ' Paints a vertical gradient across the whole form, and the brush is disposed after each
        ' paint.
        Dim b As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(r, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            Dim objPhongKTX_entity As New PhongKyTucXa
            Dim frm As New frmPhongHoc
            Dim arrAll_infor() As String
            ' Repeats the dialog until a room is inserted or the user cancels (Thoat True). A
            ' duplicate room number shows a message and loops back.
            While True
                If mNode IsNot Nothing Then
                    If mNode.Tag IsNot Nothing AndAlso CStr(mNode.Tag) <> "" And Loader Then
                        ' The number of '#' parts tells how deep the selected node is: one part
                        ' sets only the campus, two add the building, three add the floor. On a
                        ' retry this overwrites the location in the entity returned by the dialog
                        ' while keeping its other values.
                        arrAll_infor = CStr(mNode.Tag).Split("#")
                        objPhongKTX_entity.ID_co_so = arrAll_infor(0)
                        If arrAll_infor.Length >= 2 Then objPhongKTX_entity.ID_nha_ktx = arrAll_infor(1)
                        If arrAll_infor.Length >= 3 Then
                            objPhongKTX_entity.ID_tang = arrAll_infor(2)
                        End If
                        frm.setValueToUI(objPhongKTX_entity)
                        GoTo LOAD_FORM
                    End If
                End If
LOAD_FORM:
                frm.ShowDialog()
                If frm.Thoat = False Then
                    objPhongKTX_entity = frm.getValueFromUI()
                    ' A room counts as a duplicate when campus, building, floor and room number
                    ' all match an existing one.
                    If objPhongKTX_bll.CheckExist_TenPhongKyTucXa(objPhongKTX_entity.ID_co_so, objPhongKTX_entity.ID_nha_ktx, objPhongKTX_entity.ID_tang, objPhongKTX_entity.So_phong_ktx) = False Then
                        objPhongKTX_bll.Insert_PhongKyTucXa(objPhongKTX_entity)
                        ThongBao("Đã cập nhật thành công !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                        Reload()
                        Exit While
                    Else
                        ThongBao("Số phòng này đã tồn tại !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                Else
                    Exit While
                End If
            End While
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            Dim objPhongKTX_entity As New PhongKyTucXa
            Dim frm As New frmPhongHoc
            Dim sSo_phong As String = ""
            Dim objcurrRow As DataGridViewRow = dgvPhongHoc.CurrentRow
            If objcurrRow IsNot Nothing Then
                mID_phong = objcurrRow.Cells("ID_phong_ktx").Value
                sSo_phong = objcurrRow.Cells("So_phong_ktx").Value
                objPhongKTX_entity = objPhongKTX_bll.GetPhongKyTucXa(mID_phong)
            Else
                ThongBao("Bạn hãy chọn 1 phòng để sửa !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' Each pass refills the dialog with the last entered values, so after a rejected entry
            ' the user sees what they typed.
            While True

                frm.setValueToUI(objPhongKTX_entity)
                frm.ShowDialog()
                If frm.Thoat = False Then
                    objPhongKTX_entity = frm.getValueFromUI()
                    ' The ID from the selected row is put back on the entity. When it is positive
                    ' the update runs without the duplicate check, which only runs for a
                    ' non-positive ID.
                    objPhongKTX_entity.ID_phong_ktx = mID_phong
                    If objPhongKTX_entity.ID_phong_ktx > 0 Then
                        objPhongKTX_bll.Update_PhongHocKyTucXa(objPhongKTX_entity, mID_phong)
                        ThongBao("Đã cập nhật thành công !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                        Reload()
                        Exit While
                    ElseIf objPhongKTX_bll.CheckExist_TenPhongKyTucXa(objPhongKTX_entity.ID_co_so, objPhongKTX_entity.ID_nha_ktx, objPhongKTX_entity.ID_tang, objPhongKTX_entity.So_phong_ktx) = False Then
                        objPhongKTX_bll.Update_PhongHocKyTucXa(objPhongKTX_entity, mID_phong)
                        ThongBao("Đã cập nhật thành công !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                        Reload()
                        Exit While
                    Else
                        ThongBao("Mã bộ môn này đã tồn tại !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                Else
                    Exit While
                End If
            End While
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            Dim objcurrRow As DataGridViewRow = dgvPhongHoc.CurrentRow
            If objcurrRow IsNot Nothing Then
                mID_phong = objcurrRow.Cells("ID_phong_ktx").Value
            Else
                ThongBao("Bạn hãy chọn 1 phòng để sửa !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Deletes only after the user answers Yes. Any exception ends the handler with no
            ' message.
            If ThongBao("Bạn có muốn xóa không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                objPhongKTX_bll.Delete_PhongKyTucXa(mID_phong)
                ThongBao("Đã cập nhật thành công !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Reload()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' mNode belongs to the tree about to be cleared, but its Tag string survives, so LoadPhongHoc
    ''' can still rebuild the filter from it. The rebuilt tree has no selection.
    ''' </summary>
    Private Sub Reload()
        trvPhongHoc.Nodes.Clear()
        FillTreeview(trvPhongHoc)
        objPhongKTX_bll = New PhongKyTucXa_BLL
        ' A new DataView replaces the old one, so the previous RowFilter is gone until
        ' LoadPhongHoc sets it again.
        dgvPhongHoc.DataSource = objPhongKTX_bll.DanhSachPhongKTX.DefaultView
        LoadPhongHoc(mNode)
    End Sub
    ''' <summary>
    ''' Turns a node's Tag into a RowFilter on the grid's DataView, e.g. "1#3#2" gives "ID_co_so=1
    ''' AND ID_nha_ktx=3 AND ID_tang=2". It then shows the number of visible rooms and their total
    ''' capacity.
    ''' </summary>
    Private Sub LoadPhongHoc(ByVal Node As TreeNode)
        If Node IsNot Nothing AndAlso Node.Tag IsNot Nothing Then
            Dim arrAllInfor() As String = CStr(Node.Tag).Split("#")
            Dim sFilter As String = "ID_co_so=" & arrAllInfor(0)
            If arrAllInfor.Length >= 2 Then sFilter += " AND ID_nha_ktx=" & arrAllInfor(1)
            If arrAllInfor.Length >= 3 Then sFilter += " AND ID_tang=" & arrAllInfor(2)
            Dim dv As DataView = dgvPhongHoc.DataSource
            dv.RowFilter = sFilter
            txtSucChua.Text = "0"
            ' The running total is kept in the text box and reparsed for each row. Rooms with
            ' capacity 4 and 6 give "10", and txtSoPhong shows 2.
            For i As Integer = 0 To dv.Count - 1
                txtSucChua.Text = CInt(txtSucChua.Text) + CInt(dv.Item(i).Item("Suc_chua"))
            Next
            txtSoPhong.Text = dv.Count.ToString
        End If
    End Sub
End Class
