' Lets a user choose which fields are shown for one field group and in what order. The choice is
' stored either as the shared default set or as a per-user set, depending on the global
' gTruong_he_thong flag. A tree lists the available fields under group nodes, and a list view
' shows the chosen ones. The DataTable mdtDaChon holds the chosen rows and is the one state both
' views are redrawn from. Tree checks add or remove rows in it, Up and Down swap neighbouring
' rows, and Save replaces the stored set with its rows.
Imports GarviLin.BLL.Business

Public Class frmHienThiTruong
    ''' <summary>
    ''' Position of the list item last clicked; Up and Down move the row at this position, and
    ''' Lsv_Selected writes a clamped value back here through its ByRef parameter.
    ''' </summary>
    Private Indx As Integer
    ''' <summary>
    ''' Chosen fields with columns Stt, FieldID, FieldName, FieldGroup and FieldSize; Stt is the
    ''' order that Save writes for each field.
    ''' </summary>
    Private mdtDaChon As DataTable
    ''' <summary>
    ''' Key used to load, delete and insert the chosen set, both for the default set and for the
    ''' user's own set.
    ''' </summary>
    Private mFieldGroup As Integer = 0
    Private mFieldGroup_List As String = ""
    ''' <summary>
    ''' Stays False until Load has finished, so the CheckedChanged events raised while Load sets the
    ''' radio buttons do not reload the data a second time.
    ''' </summary>
    Private Loader As Boolean = False

#Region "Yeu cau implement"
    Public Sub New(ByVal FieldGroup As Integer, ByVal FieldGroup_List As String)
        MyBase.New()
        mFieldGroup = FieldGroup
        mFieldGroup_List = FieldGroup_List

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub
#End Region

#Region "Su kien load va paint"
    ''' <summary>
    ''' Builds the hidden-column list, fills the tree, loads the chosen set and ticks the matching
    ''' tree nodes, then locks editing when the default set is shown to a non-supervisor.
    ''' </summary>
    Private Sub frmHienThiTruong_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            LsvFields(lsvDanh_sach)

            Dim dt As New DataTable
            Dim objBLL As New HienThiTruong_BLL

            dt = objBLL.Load_NhomTruongHienThi(4, mFieldGroup_List)
            dt.AcceptChanges()
            Fields_list(trvFields, dt)

            If gTruong_he_thong Then
                ' Outside default mode the user's own set is tried first; an empty result falls
                ' back to the default set, so a user with no saved choice starts from the
                ' defaults.
                mdtDaChon = objBLL.Load_TruongHienThiMacDinh(mFieldGroup)
            Else
                mdtDaChon = objBLL.Load_TruongHienThiNguoiDung(mFieldGroup, gobjUser.UserID)
                If mdtDaChon.Rows.Count = 0 Then
                    mdtDaChon = objBLL.Load_TruongHienThiMacDinh(mFieldGroup)
                End If
            End If

            Display_list(lsvDanh_sach, mdtDaChon, trvFields)
            If gTruong_he_thong And Not gobjUser.Supervisor Then
                cmdSave.Enabled = False
                trvFields.Enabled = False
                lsvDanh_sach.Enabled = False
                cmdUp.Enabled = False
                cmdDown.Enabled = False
            Else
                cmdSave.Enabled = True
                trvFields.Enabled = True
                lsvDanh_sach.Enabled = True
                cmdUp.Enabled = True
                cmdDown.Enabled = True
            End If
            If gTruong_he_thong Then
                ' Setting Checked here raises CheckedChanged, which returns at once because Loader
                ' is still False.
                radTruong_he_thong.Checked = True
            Else
                radTruong_nguoi_dung.Checked = True
            End If
            Loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmHienThiTruong_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' An angle of 90 degrees runs the gradient from top to bottom, from gBgColor1 to
        ' gBgColor2, across the whole form.
        Dim objBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), mdlCommon.gBgColor1, mdlCommon.gBgColor2, 90)
        e.Graphics.FillRectangle(objBrush, 0, 0, Me.Width, Me.Height)
        objBrush.Dispose()
    End Sub

#End Region

#Region "Su kien control"
    Private Sub trvFields_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvFields.AfterCheck
        ' Only user actions are handled; CheckNode, Checked_Node and UnCheck_All change Checked in
        ' code, which raises AfterCheck with another action, and handling those would cascade
        ' again and add rows twice.
        If e.Action = TreeViewAction.ByKeyboard Or e.Action = TreeViewAction.ByMouse Then
            CheckNode(e.Node, e.Node.Checked)
            Dim strTag() As String = Split(e.Node.Tag, "$#")
            ' Only field nodes carry a tag of the form "group$#field$#size"; a group node's tag
            ' has no separator and splits into one part, so its fields are handled by CheckChild
            ' inside CheckNode instead.
            If strTag.Length > 1 Then
                If e.Node.Checked = False Then
                    UnCheckNode_deleted(strTag(1))
                Else
                    CheckNode_Added(strTag(1), e.Node.Text, strTag(0), strTag(2))
                End If
            End If
            ' Redrawn without the tree, because the tree's checks already match the change the
            ' user just made.
            Display_list(lsvDanh_sach, mdtDaChon)
            ' Up and Down stay disabled until a list item is clicked again, since Indx may now
            ' point at a different row.
            SetButton(False)
        End If
    End Sub

    Private Sub LsvDanh_sach_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvDanh_sach.Click
        Try
            ' FocusedItem can be Nothing when no item has focus; the exception that follows is
            ' caught and reported.
            Indx = lsvDanh_sach.FocusedItem.Index
            SetButton(True)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Handles both radio buttons, so one switch raises this twice, once for the button losing its
    ''' check and once for the one gaining it, and each call reloads from the new gTruong_he_thong
    ''' value.
    ''' </summary>
    Private Sub radTruong_he_thong_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radTruong_he_thong.CheckedChanged, radTruong_nguoi_dung.CheckedChanged
        Try
            If Loader = False Then Exit Sub
            If radTruong_he_thong.Checked = True Then
                gTruong_he_thong = True
            Else
                cmdFieldDefault.Visible = False
                gTruong_he_thong = False
            End If
            If gTruong_he_thong And Not gobjUser.Supervisor Then
                cmdSave.Enabled = False
                trvFields.Enabled = False
                lsvDanh_sach.Enabled = False
                cmdUp.Enabled = False
                cmdDown.Enabled = False
            Else
                cmdSave.Enabled = True
                trvFields.Enabled = True
                lsvDanh_sach.Enabled = True
                cmdUp.Enabled = True
                cmdDown.Enabled = True
            End If
            Dim ObjBLL As New HienThiTruong_BLL
            If gTruong_he_thong Then
                mdtDaChon = ObjBLL.Load_TruongHienThiMacDinh(mFieldGroup)
            Else
                mdtDaChon = ObjBLL.Load_TruongHienThiNguoiDung(mFieldGroup, gobjUser.UserID)
                If mdtDaChon.Rows.Count = 0 Then
                    mdtDaChon = ObjBLL.Load_TruongHienThiMacDinh(mFieldGroup)
                End If
            End If
            ' Every node is cleared first so that only the fields of the newly loaded set end up
            ' ticked by Display_list.
            UnCheck_All(trvFields.Nodes)
            Display_list(lsvDanh_sach, mdtDaChon, trvFields)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If lsvDanh_sach.Items.Count <= 0 Then
                Thongbao("Bạn phải chọn ít nhất một trường hiển thị", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The stored set is replaced in full: the old rows for this group are deleted, then
            ' one row is inserted per row of mdtDaChon in table order, with its FieldID and STT.
            If mdtDaChon.Rows.Count = 0 Then Exit Sub
            Dim ObjBLL As New HienThiTruong_BLL
            'Xóa dữ liệu cũ
            If gTruong_he_thong Then
                ObjBLL.Delete_FielDefaul(mFieldGroup)
            Else
                ObjBLL.Delete_FielUser(mFieldGroup, gobjUser.UserID)
            End If

            'Lưu dữ liệu mới
            Dim objrowView As DataRow
            For i As Integer = 0 To mdtDaChon.Rows.Count - 1
                objrowView = mdtDaChon.Rows(i)
                If gTruong_he_thong Then
                    ObjBLL.Insert_FieldDefault(mFieldGroup, objrowView.Item("FieldID"), objrowView.Item("STT"))
                Else
                    ObjBLL.Insert_FieldUser(gobjUser.UserID, objrowView.Item("FieldID"), mFieldGroup, objrowView.Item("STT"))
                End If
                objrowView = Nothing
            Next
            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdFieldDefault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFieldDefault.Click
        Try

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUp.Click
        ' Indx is decremented even when MoveUp does nothing, for example from -1 at the top row;
        ' Lsv_Selected then clamps it back to 0.
        MoveUp(Indx)
        Indx -= 1
        Display_list(lsvDanh_sach, mdtDaChon)
        Lsv_Selected(lsvDanh_sach, Indx)
    End Sub

    Private Sub cmdDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDown.Click
        MoveDown(Indx)
        Indx += 1
        Display_list(lsvDanh_sach, mdtDaChon)
        Lsv_Selected(lsvDanh_sach, Indx)
    End Sub

    Private Sub Lsv_Selected(ByVal lsv As ListView, ByRef Ind As Integer)
        ' Keeps Ind within the list's items; since it is passed ByRef, the caller's Indx also
        ' takes the clamped value.
        If Ind < 0 Then
            Ind = 0
        ElseIf Ind > lsv.Items.Count - 1 Then
            Ind = lsv.Items.Count - 1
        End If
        lsv.Items(Ind).Selected = True
        lsv.Select()
    End Sub

    Private Sub UnCheck_All(ByVal Nodes As TreeNodeCollection)
        For Each nd As TreeNode In Nodes
            nd.Checked = False
            UnCheck_All(nd.Nodes)
        Next
    End Sub

    Private Sub SetButton(ByVal Trangthai As Boolean)
        cmdUp.Enabled = Trangthai
        cmdDown.Enabled = Trangthai

    End Sub
#End Region

#Region "Cac ham su dung chung"
    ''' <summary>
    ''' The FieldID and FieldSize columns have width 0, so they are hidden but keep each item's
    ''' field id and size.
    ''' </summary>
    Public Sub LsvFields(ByVal lsv As ListView)
        lsv.Clear()
        lsv.Columns.Add("FieldID", 0, HorizontalAlignment.Right)
        Dim objcolhead As ColumnHeader
        objcolhead = lsv.Columns.Add("STT", 40, HorizontalAlignment.Center)
        objcolhead.TextAlign = HorizontalAlignment.Center
        lsv.Columns.Add("Tên trường được chọn", 183, HorizontalAlignment.Left)
        lsv.Columns.Add("FieldSize", 0, HorizontalAlignment.Center)
    End Sub

    ''' <summary>
    ''' Rows must arrive with equal FieldGroup values next to each other: each change of FieldGroup
    ''' from the previous row opens a new group node. For example, groups 5, 5, 7 give two group
    ''' nodes holding two fields and one field.
    ''' </summary>
    Public Sub Fields_list(ByVal trvFields As TreeView, ByVal dt As DataTable)
        Try
            trvFields.Nodes.Clear()
            If dt Is Nothing Then Exit Sub
            If dt.Rows.Count <= 0 Then Exit Sub
            Dim objrowView As DataRow
            Dim KTra As Integer = 0
            Dim Lvl1 As Integer = -1
            Dim Lvl2 As Integer = 0
            Dim tvn As New TreeNode
            For Each objrowView In dt.Rows
                If KTra <> objrowView.Item("FieldGroup") Then
                    Lvl1 += 1
                    trvFields.Nodes.Add(objrowView.Item("GroupName"))
                    trvFields.Nodes(Lvl1).Tag = objrowView.Item("FieldGroup").ToString
                    Lvl2 = 0
                End If
                trvFields.Nodes(Lvl1).Nodes.Add(objrowView.Item("FieldName"))
                ' Field tag layout "FieldGroup$#FieldID$#FieldSize", for example "5$#12$#3";
                ' AfterCheck, CheckChild and Checked_Node all split or search on this form.
                trvFields.Nodes(Lvl1).Nodes.Item(Lvl2).Tag = objrowView.Item("FieldGroup") & "$#" & objrowView.Item("FieldID") & "$#" & objrowView.Item("FieldSize")
                trvFields.Nodes(Lvl1).Nodes.Item(Lvl2).ImageIndex = 1
                trvFields.Nodes(Lvl1).Nodes.Item(Lvl2).SelectedImageIndex = 1
                Lvl2 += 1
                KTra = CType(objrowView.Item("FieldGroup"), Integer)
            Next
            dt.Dispose()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the list from dt in row order. The STT column shows the position i + 1 rather than
    ''' the row's Stt value; when a tree is passed, the matching nodes are also ticked.
    ''' </summary>
    Public Sub Display_list(ByVal lsv As ListView, ByVal dt As DataTable, Optional ByVal trv As TreeView = Nothing)
        Dim i As Integer = 0
        lsv.Items.Clear()
        If dt.Rows.Count <= 0 Then Exit Sub
        Dim objrowView As DataRow
        Do While i < dt.Rows.Count
            objrowView = dt.Rows(i)
            lsv.Items.Add(objrowView.Item("FieldID").ToString)
            lsv.Items(i).SubItems.Add(i + 1)
            lsv.Items(i).SubItems.Add(objrowView.Item("FieldName").ToString)
            lsv.Items(i).SubItems.Add(objrowView.Item("FieldSize").ToString)
            If Not (trv Is Nothing) Then
                Checked_Node(trv.Nodes, objrowView.Item("FieldGroup"), objrowView.Item("FieldID"))
            End If
            objrowView = Nothing
            i += 1
        Loop
    End Sub

    ''' <summary>
    ''' A group node matches when its tag equals the group id, and a field node matches when its tag
    ''' contains "group$#field$#". The trailing separator keeps field 1 from matching a tag for
    ''' field 12.
    ''' </summary>
    Private Sub Checked_Node(ByVal Nodes As TreeNodeCollection, ByVal GroupID As Long, ByVal FieldID As String)
        For Each nd As TreeNode In Nodes
            If nd.Tag = GroupID.ToString Or InStr(CType(nd.Tag, String), GroupID.ToString & "$#" & FieldID & "$#") > 0 Then
                nd.Checked = True
                nd.Expand()
            End If
            Checked_Node(nd.Nodes, GroupID, FieldID)
        Next
    End Sub

    ''' <summary>
    ''' Checking a node ticks all its descendants and its ancestors. Unchecking clears its
    ''' descendants, and clears the parent only when no other node under that parent is still
    ''' checked.
    ''' </summary>
    Public Sub CheckNode(ByVal node As TreeNode, ByVal blnCheck As Boolean)
        If Not node Is Nothing Then
            If blnCheck Then
                ' Trường hợp check
                CheckChild(node, True)
                CheckParent(node, True)
            Else
                ' Trường hợp uncheck 
                CheckChild(node, False)

                If Not HasChildCheck(node.Parent) Then
                    CheckParent(node, False)
                End If
            End If
        End If
    End Sub

    ' Check các node con của nó
    Private Sub CheckChild(ByVal Node As TreeNode, ByVal blnCheck As Boolean)
        If Not Node Is Nothing Then
            Dim nodChild As TreeNode = Node.FirstNode
            If blnCheck Then
                ' Trường hợp check
                Do While (nodChild Is Node.LastNode Or nodChild IsNot Node.LastNode) And nodChild IsNot Nothing
                    Dim strTag() As String = Split(nodChild.Tag, "$#")
                    If strTag.Length > 2 Then
                        ' Each field child of a checked group node is added to mdtDaChon here,
                        ' because AfterCheck only adds the node the user clicked.
                        CheckNode_Added(strTag(1), nodChild.Text, strTag(0), strTag(2))
                    End If
                    nodChild.Checked = True
                    CheckChild(nodChild, blnCheck)
                    nodChild = nodChild.NextNode
                Loop
            Else
                ' Trường hợp uncheck 
                Do While (nodChild Is Node.LastNode Or nodChild IsNot Node.LastNode) And nodChild IsNot Nothing
                    Dim strTag() As String = Split(nodChild.Tag, "$#")
                    If strTag.Length > 1 Then
                        UnCheckNode_deleted(strTag(1))
                    End If
                    nodChild.Checked = False
                    CheckChild(nodChild, blnCheck)
                    nodChild = nodChild.NextNode
                Loop
            End If

        End If
    End Sub
    ' Check nút cha 
    Private Sub CheckParent(ByVal Node As TreeNode, ByVal blnCheck As Boolean)
        If Not Node Is Nothing Then
            Dim nodparent As TreeNode = Node.Parent
            If blnCheck Then
                ' Trường hợp check
                If Not nodparent Is Nothing Then
                    nodparent.Checked = True
                    CheckParent(nodparent, True)
                End If
            Else
                ' Trường hợp uncheck
                If Not nodparent Is Nothing Then
                    nodparent.Checked = False
                    If Not HasChildCheck(nodparent.Parent) Then
                        CheckParent(nodparent, False)
                    End If
                End If
            End If
        End If
    End Sub

    ' Kiểm tra node cha có checked hay không
    Private Function HasChildCheck(ByVal Node As TreeNode) As Boolean
        If Not Node Is Nothing Then
            Dim tmp As TreeNode
            tmp = Node.FirstNode
            Do While tmp IsNot Nothing
                If tmp.Checked Then
                    Return True
                ElseIf HasChildCheck(tmp) Then
                    Return True
                End If
                tmp = tmp.NextNode
            Loop
            Return False
        End If
    End Function


    ''' <summary>
    ''' Finds the row by FieldID text, deletes it, and renumbers the rows after it starting from the
    ''' removed row's Stt. For example, with Stt 1, 2, 3, 4, removing the second row gives 1, 2, 3.
    ''' </summary>
    Private Sub UnCheckNode_deleted(ByVal FieldID As String)
        If mdtDaChon.Rows.Count <= 0 Then Exit Sub

        Dim blnKT As Boolean = False
        Dim i As Integer = 0
        'Kiếm tra xem có trong tập đã chọn hay không
        While i < mdtDaChon.Rows.Count
            If mdtDaChon.Rows(i).Item("FieldID").ToString = FieldID Then
                blnKT = True
                Exit While
            End If
            i += 1
        End While
        If Not blnKT Then Exit Sub
        'xóa và sắp xếp lại thứ tự của tập dữ liệu đã chọn
        Dim dr As DataRow
        Dim STT As Integer = mdtDaChon.Rows(i).Item("Stt")
        mdtDaChon.Rows(i).Delete()
        If i <> mdtDaChon.Rows.Count - 1 Then
            For k As Integer = i To mdtDaChon.Rows.Count - 1
                dr = mdtDaChon.Rows(k)
                ' A row deleted but not yet accepted stays in Rows with state Deleted, so it is
                ' skipped here; AcceptChanges below then removes it.
                If Not (dr.RowState = DataRowState.Deleted) Then
                    dr.Item("Stt") = STT
                    STT += 1
                End If
                dr = Nothing
            Next
        End If

        mdtDaChon.AcceptChanges()
    End Sub

    Private Sub CheckNode_Added(ByVal FieldID As String, Optional ByVal FieldName As String = "", Optional ByVal FieldGroup As Long = 0, Optional ByVal FieldSize As Double = 1)
        ' The new row's Stt is one more than the last row's Stt, or 1 for an empty table; for
        ' example, a last Stt of 4 gives 5.
        Dim i As Integer = 1
        If mdtDaChon.Rows.Count > 0 Then
            i = mdtDaChon.Rows(mdtDaChon.Rows.Count - 1).Item("Stt") + 1
        End If
        Dim dr As DataRow = mdtDaChon.NewRow
        With dr
            .Item("Stt") = i
            .Item("FieldID") = FieldID
            .Item("FieldName") = FieldName
            .Item("FieldGroup") = FieldGroup
            .Item("FieldSize") = FieldSize
        End With
        mdtDaChon.Rows.Add(dr)
        ' Accepting at once makes later Delete calls work on committed rows, the same state
        ' UnCheckNode_deleted relies on.
        mdtDaChon.AcceptChanges()
    End Sub

    Private Sub MoveUp(ByVal Indx As Integer)
        Try
            ' Swaps the whole row with the one above and then repairs STT, since ItemArray moves
            ' the Stt values too. For example, with A at Stt 2 above B at Stt 3, after the swap B
            ' has 3 - 1 = 2 and A has 2 + 1 = 3.
            If Indx <= 0 Or Indx >= mdtDaChon.Rows.Count Then Exit Sub
            Dim TempObj() As Object
            TempObj = mdtDaChon.Rows(Indx).ItemArray
            mdtDaChon.Rows(Indx).ItemArray = mdtDaChon.Rows(Indx - 1).ItemArray
            mdtDaChon.Rows(Indx)("STT") += 1
            mdtDaChon.Rows(Indx - 1).ItemArray = TempObj
            mdtDaChon.Rows(Indx - 1)("STT") -= 1
            mdtDaChon.AcceptChanges()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub MoveDown(ByVal Indx As Integer)
        Try
            ' Mirror of MoveUp: the row must have one below it. After the swap the moved-up row's
            ' STT drops by one and the moved-down row's rises by one.
            If Indx < 0 Or Indx >= mdtDaChon.Rows.Count - 1 Then Exit Sub
            Dim TempObj() As Object
            TempObj = mdtDaChon.Rows(Indx).ItemArray
            mdtDaChon.Rows(Indx).ItemArray = mdtDaChon.Rows(Indx + 1).ItemArray
            mdtDaChon.Rows(Indx)("STT") -= 1
            mdtDaChon.Rows(Indx + 1).ItemArray = TempObj
            mdtDaChon.Rows(Indx + 1)("STT") += 1
            mdtDaChon.AcceptChanges()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


#End Region

End Class
