' Lets the user pick which fields are displayed for a field group by checking nodes in a two-level
' tree of groups and fields. Load_Truong_HienThi builds the tree with Fields_list, loads the
' current selection into mdtDaChon and marks it with Display_list. Check changes made by the user
' cascade through CheckNode and keep mdtDaChon in step through CheckNode_Added and
' UnCheckNode_deleted. The stored list is then rewritten in full before
' TreeNodeTruongHienThiSelected_ is raised. gTruong_he_thong decides throughout whether the
' default list or the current user's list is read and written.
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Imports C1.Win.C1FlexGrid
Public Class TruongHienThi
    Dim mFieldGroup As Integer = 102
    Dim mFieldGroup_List As String = ""

    ''' <summary>
    ''' Working copy of the selected fields in display order, with columns Stt, FieldID, FieldName,
    ''' FieldGroup and FieldSize; every tree handler reads and edits it, so Load_Truong_HienThi must
    ''' run first.
    ''' </summary>
    Dim mdtDaChon As DataTable
    Public Delegate Sub TreeNodeTruongHienThiSelected_EventHandler()
    ''' <summary>
    ''' Raised after the stored selection is rewritten and after the order dialog closes, so
    ''' listeners can reload what they display.
    ''' </summary>
    Public Event TreeNodeTruongHienThiSelected_ As TreeNodeTruongHienThiSelected_EventHandler

    Public Sub Load_Truong_HienThi(ByVal FieldGroup As Integer, ByVal FieldGroup_List As String)
        mFieldGroup = FieldGroup
        mFieldGroup_List = FieldGroup_List

        Try
            Dim mdtTruong As New DataTable
            Dim objFieldBLL As New HienThiTruong_BLL
            mdtTruong = objFieldBLL.Load_NhomTruongHienThi(4, mFieldGroup_List)
            mdtTruong.AcceptChanges()
            ' The tree must be built before the selection is marked, because Display_list only
            ' checks nodes that already exist.
            Fields_list(trvFields, mdtTruong)
            If gTruong_he_thong = True Then
                mdtDaChon = objFieldBLL.Load_TruongHienThiMacDinh(mFieldGroup)
            Else
                ' The user's own list is used when it has rows; an empty one falls back to the
                ' default list of the group.
                mdtDaChon = objFieldBLL.Load_TruongHienThiNguoiDung(mFieldGroup, gobjUser.UserID)
                If mdtDaChon.Rows.Count = 0 Then
                    mdtDaChon = objFieldBLL.Load_TruongHienThiMacDinh(mFieldGroup)
                End If
            End If

            Display_list(mdtDaChon, trvFields)
            ' Editing the default list is locked unless the user is a supervisor; per-user lists
            ' stay editable.
            If gTruong_he_thong = True And gobjUser.Supervisor = False Then
                trvFields.Enabled = False
            Else
                trvFields.Enabled = True
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdTruongSTT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTruongSTT.Click
        ' The dialog is modal, so the selection is reloaded from storage only after it closes;
        ' Display_list only adds checks and never clears existing ones.
        Dim mFormField As New frmHienThiTruong(mFieldGroup, mFieldGroup_List)
        mFormField.ShowDialog()
        mFormField.Dispose()
        Dim objFieldBLL As New HienThiTruong_BLL

        If gTruong_he_thong = True Then
            mdtDaChon = objFieldBLL.Load_TruongHienThiMacDinh(mFieldGroup)
        Else
            mdtDaChon = objFieldBLL.Load_TruongHienThiNguoiDung(mFieldGroup, gobjUser.UserID)
            If mdtDaChon.Rows.Count = 0 Then
                mdtDaChon = objFieldBLL.Load_TruongHienThiMacDinh(mFieldGroup)
            End If
        End If
        Display_list(mdtDaChon, trvFields)
        If gTruong_he_thong = True And gobjUser.Supervisor = False Then
            trvFields.Enabled = False
        Else
            trvFields.Enabled = True
        End If
        RaiseEvent TreeNodeTruongHienThiSelected_()
    End Sub
    Private Sub trvFields_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvFields.AfterCheck

        ' Only user clicks and keys are handled; checks set from code in CheckChild, CheckParent
        ' and Checked_Node arrive with another action and are ignored here, which stops the
        ' cascade from re-entering this handler.
        If ((e.Action = TreeViewAction.ByKeyboard) Or _
                               (e.Action = TreeViewAction.ByMouse)) Then
            CheckNode(e.Node, e.Node.Checked)

            ' Field node tags hold group, FieldID and FieldSize joined by "$#"; a group node tag
            ' has no separator, so it yields one element and skips this branch.
            Dim ArrField As String() = Split(e.Node.Tag, "$#")

            If ArrField.Length > 1 Then

                If e.Node.Checked = False Then
                    UnCheckNode_deleted(ArrField(1))
                Else
                    CheckNode_Added(ArrField(1), e.Node.Text, ArrField(0), ArrField(2))
                End If
            End If


            ' Returns before touching storage when no field is selected.
            If mdtDaChon.Rows.Count = 0 Then Exit Sub

            Dim objFieldBLL As New HienThiTruong_BLL
            ' The stored list is deleted and re-inserted row by row in the order of mdtDaChon, so
            ' its Stt values become the saved order.
            If gTruong_he_thong = True Then
                objFieldBLL.Delete_FielDefaul(mFieldGroup)
            Else
                objFieldBLL.Delete_FielUser(mFieldGroup, gobjUser.UserID)
            End If

            For i As Integer = 0 To mdtDaChon.Rows.Count - 1
                Dim drCur As DataRow = mdtDaChon.Rows(i)
                If gTruong_he_thong = True Then
                    objFieldBLL.Insert_FieldDefault(mFieldGroup, drCur("FieldID"), drCur("STT"))
                Else
                    objFieldBLL.Insert_FieldUser(gobjUser.UserID, drCur("FieldID"), mFieldGroup, drCur("STT"))
                End If
                drCur = Nothing
            Next
            RaiseEvent TreeNodeTruongHienThiSelected_()

        End If
    End Sub

#Region "Menu_ListView"

    Private Sub Lsv_Selected(ByVal lsv As System.Windows.Forms.ListView, ByRef Ind As Integer)
        ' Clamps Ind into the item range and passes it back by reference; with an empty list it
        ' becomes -1 and the indexing fails, so at least one item is expected.
        If Ind < 0 Then
            Ind = 0
        ElseIf Ind > lsv.Items.Count - 1 Then
            Ind = lsv.Items.Count - 1
        End If
        lsv.Items(Ind).Selected = True
        lsv.Select()
    End Sub

    ''' <summary>
    ''' Rebuilds the columns of a list view for selected fields; the FieldID and FieldSize columns
    ''' have zero width, so they carry values without being shown.
    ''' </summary>
    Sub LsvFields(ByVal lsv As ListView)
        ' Clear the columns.
        lsv.Clear()
        '---------
        lsv.Columns.Add("FieldID", 0, HorizontalAlignment.Right)
        lsv.Columns.Add("STT", 40, HorizontalAlignment.Center).TextAlign = HorizontalAlignment.Center
        lsv.Columns.Add("Tên trường được chọn", 183, HorizontalAlignment.Left)
        lsv.Columns.Add("FieldSize", 0, HorizontalAlignment.Center)
    End Sub
#End Region
#Region "TreeView"
    ''' <summary>
    ''' fields_list
    ''' Nạp tên các trường trong bảng vào treeview
    ''' </summary>
    Public Sub Fields_list(ByVal trvFields As TreeView, ByVal dt As DataTable)
        Try
            trvFields.Nodes.Clear()

            'Tháng 5 loading dữ liệu thay đổi phương thức load
            If dt Is Nothing Then Exit Sub
            ' Rows must be sorted by FieldGroup, since a new group node is started whenever the
            ' group differs from the previous row; an unsorted group would appear as several
            ' nodes.
            If dt.Rows.Count <= 0 Then Exit Sub

            Dim mNodeIndex As Integer = 0
            Dim tndT As TreeNode

            ' LastGroup starts at 0, so the first row opens a group node only when its FieldGroup
            ' is non-zero.
            Dim LastGroup As Integer = 0
            Dim LastNodeIndex As Integer = -1

            tndT = New TreeNode()
            For Each drF As DataRow In dt.Rows
                If gLang_tran Then
                    ' With gLang_tran set, non-empty English names overwrite GroupName and
                    ' FieldName in the passed table itself.
                    If dt.Columns.Contains("GroupNameEn") AndAlso drF("GroupNameEn").ToString() <> "" Then
                        drF("GroupName") = drF("GroupNameEn").ToString()
                    End If
                    If dt.Columns.Contains("FieldNameEn") AndAlso drF("FieldNameEn").ToString() <> "" Then
                        drF("FieldName") = drF("FieldNameEn").ToString()
                    End If
                End If
                If LastGroup <> drF("FieldGroup") Then
                    LastNodeIndex += 1
                    'add nhóm vào treeviews
                    trvFields.Nodes.Add(drF("GroupName"))

                    trvFields.Nodes(LastNodeIndex).Tag = drF("FieldGroup").ToString()
                    mNodeIndex = 0
                End If

                'add trường vào nhóm có tên là LastGroup với stt là mNodeIndex
                trvFields.Nodes(LastNodeIndex).Nodes.Add(drF("FieldName"))

                ' This tag format is read back by trvFields_AfterCheck, CheckChild and
                ' Checked_Node; for example group 3, field 17 and size 120 give "3$#17$#120".
                trvFields.Nodes(LastNodeIndex).Nodes(mNodeIndex).Tag = drF("FieldGroup") & "$#" & drF("FieldID") & "$#" & drF("FieldSize")
                trvFields.Nodes(LastNodeIndex).Nodes(mNodeIndex).ImageIndex = 1
                trvFields.Nodes(LastNodeIndex).Nodes(mNodeIndex).SelectedImageIndex = 1

                mNodeIndex += 1
                LastGroup = drF("FieldGroup")

            Next drF

            ' The caller's table is disposed here, so it should not be used after the call.
            dt.Dispose()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub


    Public Sub Display_list(ByVal dt As DataTable, Optional ByVal trv As TreeView = Nothing)

        Dim i As Integer = 0
        If dt.Rows.Count <= 0 Then Exit Sub
        For i = 0 To dt.Rows.Count - 1
            Dim drF As DataRow = dt.Rows(i)
            If Not trv Is Nothing Then
                ' Only checks nodes: fields absent from dt keep their current state, and nothing
                ' is marked when trv is omitted.
                Checked_Node(trv.Nodes, CLng(drF("FieldGroup")), CStr(drF("FieldID")))
            End If
            drF = Nothing
        Next
    End Sub

    Private Sub Checked_Node(ByVal Nodes As TreeNodeCollection, ByVal GroupID As Long, ByVal FieldID As String)
        For Each Node As TreeNode In Nodes
            ' A group node matches when its tag equals the group id, and a field node matches when
            ' its tag contains group and field each followed by "$#", e.g. "3$#17$#". The search
            ' recurses into every level.
            If Node.Tag = CStr(GroupID) Or (InStr(Node.Tag, CStr(GroupID) & "$#" & FieldID & "$#") > 0) Then
                Node.Checked = True
                Node.Expand()
            End If
            Checked_Node(Node.Nodes, GroupID, FieldID)
        Next
    End Sub
    ''' <summary>
    ''' Checking spreads to all descendants and all ancestors; unchecking clears descendants and
    ''' clears ancestors only while the parent has no other checked descendant.
    ''' </summary>
    Sub CheckNode(ByVal node As TreeNode, ByVal blnCheck As Boolean)
        If node Is Nothing Then Exit Sub
        If blnCheck Then
            CheckChild(node, True)
            CheckParent(node, True)
        Else
            CheckChild(node, False)
            If HasChildCheck(node.Parent) = False Then
                CheckParent(node, False)
            End If
        End If
    End Sub

    Private Sub CheckChild(ByVal Node As TreeNode, ByVal blnCheck As Boolean)
        If Not Node Is Nothing Then
            Dim NodeTemp As TreeNode = Node.FirstNode
            If blnCheck Then
                ' The condition reduces to NodeTemp not being Nothing, so siblings are walked
                ' until NextNode runs out.
                Do While (NodeTemp Is Node.LastNode Or Not NodeTemp Is Node.LastNode) And Not NodeTemp Is Nothing
                    Dim ArrFieldTemp As String() = Split(NodeTemp.Tag, "$#")

                    ' Only three-part tags, which belong to field nodes, are added to mdtDaChon;
                    ' group nodes are just checked.
                    If ArrFieldTemp.Length > 2 Then
                        CheckNode_Added(ArrFieldTemp(1), NodeTemp.Text, ArrFieldTemp(0), ArrFieldTemp(2))
                    End If
                    NodeTemp.Checked = True
                    CheckChild(NodeTemp, blnCheck)

                    NodeTemp = NodeTemp.NextNode
                Loop
            Else
                Do While (NodeTemp Is Node.LastNode Or Not NodeTemp Is Node.LastNode) And Not NodeTemp Is Nothing
                    Dim ArrFieldTemp As String() = Split(NodeTemp.Tag, "$#")

                    ' Any tag with a FieldID part removes that field from mdtDaChon before the
                    ' node is unchecked.
                    If ArrFieldTemp.Length > 1 Then
                        UnCheckNode_deleted(ArrFieldTemp(1))
                    End If
                    NodeTemp.Checked = False
                    CheckChild(NodeTemp, blnCheck)
                    NodeTemp = NodeTemp.NextNode
                Loop
            End If
        End If
    End Sub


    Private Sub CheckParent(ByVal Node As TreeNode, ByVal blnCheck As Boolean)
        If Not Node Is Nothing Then
            Dim NodeTemp As TreeNode = Node.Parent
            If blnCheck Then
                If Not NodeTemp Is Nothing Then
                    NodeTemp.Checked = True
                    CheckParent(NodeTemp, True)
                End If
            Else
                If Not NodeTemp Is Nothing Then
                    NodeTemp.Checked = False
                    ' The climb stops at the first ancestor whose parent still has a checked
                    ' descendant.
                    If HasChildCheck(NodeTemp.Parent) = False Then
                        CheckParent(NodeTemp, False)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Depth-first search over all descendants that returns True at the first checked one; a
    ''' Nothing node yields the default False.
    ''' </summary>
    Private Function HasChildCheck(ByVal Node As TreeNode) As Boolean
        If Not Node Is Nothing Then
            Dim Temp As TreeNode = Node.FirstNode
            Do While Not Temp Is Nothing
                If Temp.Checked Then Return True
                If HasChildCheck(Temp) Then Return True
                Temp = Temp.NextNode
            Loop
            Return False
        End If
    End Function

#End Region
    Private Sub UnCheckNode_deleted(ByVal FieldID As String)
        If mdtDaChon.Rows.Count <= 0 Then Exit Sub

        Dim Found As Boolean = False
        Dim i As Integer
        For i = 0 To mdtDaChon.Rows.Count - 1
            If mdtDaChon.Rows(i)("FieldID").ToString = FieldID Then
                Found = True
                Exit For
            End If
        Next

        If Found = False Then Exit Sub

        ' Delete only marks the row, so Rows.Count stays the same until AcceptChanges and the loop
        ' below skips the marked row while renumbering.
        Dim Stt As Integer = mdtDaChon.Rows(i)("Stt")
        mdtDaChon.Rows(i).Delete()
        'Sua Stt
        If i <> mdtDaChon.Rows.Count - 1 Then
            ' Following rows are renumbered from the deleted row's Stt; e.g. Stt 1,2,3,4 with the
            ' second removed become 1,2,3. When the deleted row was last, no renumbering is
            ' needed.
            For iRow As Integer = i To mdtDaChon.Rows.Count - 1
                Dim drF As DataRow = mdtDaChon.Rows(iRow)
                If drF.RowState <> DataRowState.Deleted Then
                    drF("Stt") = Stt
                    Stt = Stt + 1
                End If

                drF = Nothing
            Next
        End If
        mdtDaChon.AcceptChanges()
    End Sub

    Private Sub CheckNode_Added(ByVal FieldID As String, Optional ByVal FieldName As String = "", Optional ByVal FieldGroup As Long = 0, Optional ByVal FieldSize As Double = 1)
        Dim i As Integer = 1

        ' The filter looks for an existing FieldID, with quotes doubled for filter syntax, so a
        ' field is never added twice; the filter is cleared again at the end.
        mdtDaChon.DefaultView.RowFilter = "FieldID='" & FieldID.ToString().Replace("'", "''") & "'"
        If mdtDaChon.DefaultView.Count = 0 Then
            If mdtDaChon.Rows.Count > 0 Then
                ' The new Stt is one more than the last row's, e.g. 6 after a last Stt of 5, or 1
                ' when the table is empty.
                i = mdtDaChon.Rows(mdtDaChon.Rows.Count - 1)("Stt") + 1
            End If

            Dim drFields As DataRow = mdtDaChon.NewRow
            With drFields
                .Item("Stt") = i
                .Item("FieldID") = FieldID
                .Item("FieldName") = FieldName
                .Item("FieldGroup") = FieldGroup
                .Item("FieldSize") = FieldSize
            End With
            mdtDaChon.Rows.Add(drFields)
            mdtDaChon.AcceptChanges()
        End If
        mdtDaChon.DefaultView.RowFilter = ""
    End Sub


    ''' <summary>
    '''  move up
    ''' </summary>
    ''' <param name="Indx"></param>
    ''' <remarks></remarks>
    Private Sub MoveUp(ByVal Indx As Integer)
        Try
            ' Valid indexes are 1 to Count-1.
            If Indx <= 0 Or Indx >= mdtDaChon.Rows.Count Then Exit Sub
            Dim ind As Integer = Indx
            Dim ItemCopy As Object() = mdtDaChon.Rows(ind).ItemArray

            ' The rows swap their values, then STT is corrected so the numbering still follows row
            ' position; e.g. rows at 1 and 2 with STT 2 and 3 end with the moved row at index 1
            ' with STT 2 and the other at index 2 with STT 3.
            mdtDaChon.Rows(ind).ItemArray = mdtDaChon.Rows(ind - 1).ItemArray
            mdtDaChon.Rows(ind)("STT") += 1

            mdtDaChon.Rows(ind - 1).ItemArray = ItemCopy
            mdtDaChon.Rows(ind - 1)("STT") -= 1

            mdtDaChon.AcceptChanges()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    '''  move down
    ''' </summary>
    ''' <param name="Indx"></param>
    ''' <remarks></remarks>
    Private Sub MoveDown(ByVal Indx As Integer)
        Try
            ' Valid indexes are 0 to Count-2; the swap mirrors MoveUp and keeps STT in step with
            ' row position.
            If Indx < 0 Or Indx >= mdtDaChon.Rows.Count - 1 Then Exit Sub
            Dim ind As Integer = Indx
            Dim ItemCopy As Object() = mdtDaChon.Rows(ind).ItemArray

            mdtDaChon.Rows(ind).ItemArray = mdtDaChon.Rows(ind + 1).ItemArray
            mdtDaChon.Rows(ind)("STT") -= 1

            mdtDaChon.Rows(ind + 1).ItemArray = ItemCopy
            mdtDaChon.Rows(ind + 1)("STT") += 1

            mdtDaChon.AcceptChanges()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
