' Builds a five-level tree from a DataTable: one level per change in ID_he, ID_khoa, Khoa_hoc and
' ID_chuyen_nganh, then one leaf per row. Each node's Tag holds the ids of its path joined by "#",
' so the selection handler can tell the level by counting fields and scan the stored table for
' matching rows. Load_TreeView must run first: it fills mdtLop, which AfterSelect scans. A
' selection sets the fields behind the read-only properties and then raises TreeNodeSelected_. The
' title properties work from the selected node's FullPath.
Imports GarviLin.BLL.Business
Imports GarviLin.MarkCore.Entity
Public Class TreeViewLop
    ''' <summary>
    ''' Rows behind the tree, set by Load_TreeView or the dtLop setter and scanned again on every
    ''' selection.
    ''' </summary>
    Private mdtLop As DataTable
    Private mID_he, mID_khoa, mKhoa_hoc As Integer, mID_chuyen_nganh As Integer
    Private mNien_khoa As String = ""
    ''' <summary>
    ''' Comma-separated id lists for the current selection; they read "0" until the first node is
    ''' selected.
    ''' </summary>
    Private mID_lop_list As String = "0", mID_dt_list As String = "0"
    ''' <summary>
    ''' Last highlighted node; it starts as a detached node so the first selection has a node whose
    ''' colour it can reset.
    ''' </summary>
    Private mNode As New TreeNode
    ''' <summary>
    ''' Raised at the end of every selection, after all fields are updated, so handlers can read the
    ''' properties at once.
    ''' </summary>
    Public Event TreeNodeSelected_()
    ''' <summary>
    ''' Walks the subtree under Parent and appends field 4 (ID_lop) and field 5 (ID_dt) of each leaf
    ''' Tag, each followed by a comma. Unlike the lists built on selection, these results keep the
    ''' trailing comma.
    ''' </summary>
    Public Sub Get_ID_lops(ByVal Parent As TreeNode, ByRef ID_lops As String, ByRef ID_dts As String)
        Dim sTemp() As String
        If Parent.Level = 4 Then
            sTemp = Split(Parent.Tag.ToString, "#")
            ID_lops = sTemp(4).ToString & ","
            ID_dts = ID_dts & sTemp(5).ToString & ","
        End If
        For Each nod As TreeNode In Parent.Nodes
            If nod.Level = 4 Then
                sTemp = Split(nod.Tag.ToString, "#")
                ID_lops = ID_lops & sTemp(4).ToString & ","
                ' Wrapping both sides in commas matches whole ids only: with ID_dts "5,19," a new
                ' 9 searches ",9," in ",5,19," and is still appended.
                If ("," & ID_dts).IndexOf("," & sTemp(5).ToString & ",") < 0 Then
                    ID_dts = ID_dts & sTemp(5).ToString & ","
                End If
            Else
                ' Nodes below level 4 are recursed into, so any ancestor collects every leaf
                ' beneath it.
                Get_ID_lops(nod, ID_lops, ID_dts)
            End If
        Next
    End Sub
    Private Sub trvLop_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvLop.AfterSelect
        Dim sTemp() As String
        Dim i, j, g, k, l As Integer
        If e.Node Is Nothing Then : Exit Sub
        End If
        ' The field count tells the level: 1 for a he node, 2 for khoa, 3 for Khoa_hoc, 4 for
        ' chuyen_nganh and 6 for a leaf, which reaches the Else branch.
        sTemp = Split(CStr(e.Node.Tag), "#")
        ' Clears the previous highlight before the new node replaces mNode.
        mNode.BackColor = trvLop.BackColor
        mNode = e.Node
        mNode.BackColor = Color.DeepSkyBlue
        e.Node.BackColor = Color.FromArgb(100, 0, 102, 204)
        ' Levels above the leaf zero the finer ids and rebuild both lists from every row whose ids
        ' match the selected prefix.
        If sTemp.Length <= 1 Then
            If sTemp.Length >= 1 Then mID_he = sTemp(0)
            mID_khoa = 0 : mKhoa_hoc = 0 : mID_chuyen_nganh = 0
            mID_lop_list = "" : mID_dt_list = ""
            For i = 0 To dtLop.Rows.Count - 1
                If dtLop.Rows(i)("ID_he").ToString = mID_he Then
                    ' Each match overwrites mNien_khoa, so it ends as the value of the last
                    ' matching row.
                    mNien_khoa = dtLop.Rows(i)("Nien_khoa").ToString
                    mID_lop_list = mID_lop_list & dtLop.Rows(i)("ID_lop").ToString & ","
                    ' The commas in the search keep each ID_dt once, in first-seen order.
                    If InStr("," & mID_dt_list, "," & dtLop.Rows(i)("ID_dt").ToString & ",") <= 0 Then
                        mID_dt_list = mID_dt_list & dtLop.Rows(i)("ID_dt").ToString & ","
                    End If
                End If
            Next
            ' Drops the trailing comma, so "12,15," becomes "12,15"; an empty list stays empty.
            If mID_lop_list <> "" Then mID_lop_list = Mid(mID_lop_list, 1, Len(mID_lop_list) - 1)
            If mID_dt_list <> "" Then mID_dt_list = Mid(mID_dt_list, 1, Len(mID_dt_list) - 1)
        ElseIf sTemp.Length <= 2 Then
            If sTemp.Length >= 1 Then mID_he = sTemp(0)
            ' For Tag "3#7" this sets mID_he = 3 and mID_khoa = 7, and rows must match both.
            If sTemp.Length >= 2 Then mID_khoa = sTemp(1) Else mID_khoa = 0
            mKhoa_hoc = 0 : mID_chuyen_nganh = 0
            mID_lop_list = "" : mID_dt_list = ""
            For j = 0 To dtLop.Rows.Count - 1
                If dtLop.Rows(j)("ID_he").ToString = mID_he And dtLop.Rows(j)("ID_khoa").ToString = mID_khoa Then
                    mNien_khoa = dtLop.Rows(j)("Nien_khoa").ToString
                    mID_lop_list = mID_lop_list & dtLop.Rows(j)("ID_lop").ToString & ","
                    If InStr("," & mID_dt_list, "," & dtLop.Rows(j)("ID_dt").ToString & ",") <= 0 Then
                        mID_dt_list = mID_dt_list & dtLop.Rows(j)("ID_dt").ToString & ","
                    End If
                End If
            Next
            If mID_lop_list <> "" Then mID_lop_list = Mid(mID_lop_list, 1, Len(mID_lop_list) - 1)
            If mID_dt_list <> "" Then mID_dt_list = Mid(mID_dt_list, 1, Len(mID_dt_list) - 1)
        ElseIf sTemp.Length <= 3 Then
            mID_he = sTemp(0)
            mID_khoa = sTemp(1)
            mKhoa_hoc = sTemp(2)
            mID_chuyen_nganh = 0
            mID_lop_list = "" : mID_dt_list = ""
            For k = 0 To dtLop.Rows.Count - 1
                If dtLop.Rows(k)("ID_he").ToString = mID_he And dtLop.Rows(k)("ID_khoa").ToString = mID_khoa _
                    And dtLop.Rows(k)("Khoa_hoc").ToString = mKhoa_hoc Then
                    mNien_khoa = dtLop.Rows(k)("Nien_khoa").ToString
                    mID_lop_list = mID_lop_list & dtLop.Rows(k)("ID_lop").ToString & ","
                    If InStr("," & mID_dt_list, "," & dtLop.Rows(k)("ID_dt").ToString & ",") <= 0 Then
                        mID_dt_list = mID_dt_list & dtLop.Rows(k)("ID_dt").ToString & ","
                    End If
                End If
            Next
            If mID_lop_list <> "" Then mID_lop_list = Mid(mID_lop_list, 1, Len(mID_lop_list) - 1)
            If mID_dt_list <> "" Then mID_dt_list = Mid(mID_dt_list, 1, Len(mID_dt_list) - 1)
        ElseIf sTemp.Length <= 4 Then
            mID_he = sTemp(0)
            mID_khoa = sTemp(1)
            mKhoa_hoc = sTemp(2)
            mID_chuyen_nganh = sTemp(3)
            mID_lop_list = "" : mID_dt_list = ""
            For g = 0 To dtLop.Rows.Count - 1
                ' A chuyen_nganh node matches on all four ids.
                If dtLop.Rows(g)("ID_he").ToString = mID_he And dtLop.Rows(g)("Khoa_hoc").ToString = mKhoa_hoc _
                    And dtLop.Rows(g)("ID_khoa").ToString = mID_khoa And dtLop.Rows(g)("ID_chuyen_nganh").ToString = mID_chuyen_nganh Then
                    mNien_khoa = dtLop.Rows(g)("Nien_khoa").ToString
                    mID_lop_list = mID_lop_list & dtLop.Rows(g)("ID_lop").ToString & ","
                    If InStr("," & mID_dt_list, "," & dtLop.Rows(g)("ID_dt").ToString & ",") <= 0 Then
                        mID_dt_list = mID_dt_list & dtLop.Rows(g)("ID_dt").ToString & ","
                    End If
                End If
            Next
            If mID_lop_list <> "" Then mID_lop_list = Mid(mID_lop_list, 1, Len(mID_lop_list) - 1)
            If mID_dt_list <> "" Then mID_dt_list = Mid(mID_dt_list, 1, Len(mID_dt_list) - 1)
        Else
            ' A leaf carries its own ID_lop and ID_dt, so the lists are single ids and the table
            ' is scanned only to fill the other fields from that row.
            mID_lop_list = sTemp(4).ToString
            mID_dt_list = sTemp(5).ToString
            For l = 0 To dtLop.Rows.Count - 1
                If dtLop.Rows(l)("ID_lop").ToString = sTemp(4).ToString Then
                    mNien_khoa = dtLop.Rows(l)("Nien_khoa").ToString
                    mID_he = dtLop.Rows(l)("ID_he").ToString
                    mID_khoa = dtLop.Rows(l)("ID_khoa").ToString
                    mKhoa_hoc = dtLop.Rows(l)("Khoa_hoc").ToString
                    mID_chuyen_nganh = dtLop.Rows(l)("ID_chuyen_nganh").ToString
                End If
            Next
        End If
        RaiseEvent TreeNodeSelected_()

    End Sub

    Public Sub Load_TreeView()
        If trvLop IsNot Nothing Then
            ' Loads the rows through Lop_BLL, keeps them in mdtLop for later selections, then
            ' draws the tree.
            Dim objLop As New Lop_BLL(gobjUser.dsID_lop_sql)
            mdtLop = objLop.Danh_sach_lop_dang_hoc
            TreeView_Lop(trvLop, mdtLop, False)
        End If
    End Sub
    Private Sub TreeView_Lop(ByVal trvLop As TreeView, ByVal dtLop As DataTable, Optional ByVal SelectAll As Boolean = False)
        ' Rows must arrive grouped by ID_he, ID_khoa, Khoa_hoc and ID_chuyen_nganh in that order,
        ' since a new node opens whenever a value differs from the previous row; a value met again
        ' later opens a second node.
        trvLop.Nodes.Clear()
        Dim ID_he As Integer = 0, ID_khoa As Integer = 0, Khoa_hoc As Integer = 0, ID_chuyen_nganh As Integer = 0
        Dim n, i, j As Integer
        n = -1
        i = -1
        j = -1
        Dim k, k1 As Integer
        k = -1
        k1 = -1
        Dim bCC As Boolean = False
        Dim bn As TreeNode = Nothing
        ' n, i, j and k index the current node at each level, and k1 the next leaf under the
        ' current chuyen_nganh node.
        For Each dr As DataRow In dtLop.Rows
            If ID_he <> dr("ID_he") Then
                n = n + 1
                trvLop.Nodes.Add(My.Resources.ResourceManager.GetString("He") & dr("Ten_he"))
                trvLop.Nodes(n).Tag = dr("ID_he")
                trvLop.Nodes(n).ImageIndex = 0
                trvLop.Nodes(n).SelectedImageIndex = 0
                trvLop.Nodes(n).Expand()
                ' Zeroing the next id forces every finer level to open a new node under the new
                ' parent, even when its id equals the last one.
                i = -1 : ID_khoa = 0
            End If
            If ID_khoa <> dr("ID_khoa") Then
                i = i + 1
                trvLop.Nodes(n).Nodes.Add(My.Resources.ResourceManager.GetString("Khoa") & dr("Ten_khoa"))
                trvLop.Nodes(n).Nodes(i).Tag = dr("ID_he") & "#" & dr("ID_khoa")
                trvLop.Nodes(n).Nodes(i).ImageIndex = 1
                trvLop.Nodes(n).Nodes(i).SelectedImageIndex = 1
                trvLop.Nodes(n).Nodes(i).Expand()
                j = -1 : Khoa_hoc = 0
            End If
            If Khoa_hoc <> dr("Khoa_hoc") Then
                j = j + 1
                trvLop.Nodes(n).Nodes(i).Nodes.Add(My.Resources.ResourceManager.GetString("Khoa_hoc") & dr("Khoa_hoc"))
                trvLop.Nodes(n).Nodes(i).Nodes(j).Tag = dr("ID_he") & "#" & dr("ID_khoa") & "#" & dr("Khoa_hoc")
                trvLop.Nodes(n).Nodes(i).Nodes(j).ImageIndex = 2
                trvLop.Nodes(n).Nodes(i).Nodes(j).SelectedImageIndex = 2
                k = -1
                ID_chuyen_nganh = 0
            End If
            If ID_chuyen_nganh <> dr("ID_chuyen_nganh") Then
                k = k + 1
                trvLop.Nodes(n).Nodes(i).Nodes(j).Nodes.Add(My.Resources.ResourceManager.GetString("Chuyen_nganh_viet_tat") & dr("Chuyen_nganh"))
                trvLop.Nodes(n).Nodes(i).Nodes(j).Nodes(k).Tag = dr("ID_he") & "#" & dr("ID_khoa") & "#" & dr("Khoa_hoc") & "#" & dr("ID_chuyen_nganh")
                trvLop.Nodes(n).Nodes(i).Nodes(j).Nodes(k).ImageIndex = 3
                trvLop.Nodes(n).Nodes(i).Nodes(j).Nodes(k).SelectedImageIndex = 3
                ' A new chuyen_nganh node starts its leaf count at 0.
                k1 = 0
            End If
            ' Every row adds one leaf, and its Tag carries all six ids that AfterSelect splits.
            trvLop.Nodes(n).Nodes(i).Nodes(j).Nodes(k).Nodes.Add(dr("Ten_lop"))
            trvLop.Nodes(n).Nodes(i).Nodes(j).Nodes(k).Nodes(k1).Tag = dr("ID_he") & "#" & dr("ID_khoa") & "#" & dr("Khoa_hoc") & "#" & dr("ID_chuyen_nganh") & "#" & dr("ID_lop") & "#" & dr("ID_dt")
            trvLop.Nodes(n).Nodes(i).Nodes(j).Nodes(k).Nodes(k1).ImageIndex = 4
            trvLop.Nodes(n).Nodes(i).Nodes(j).Nodes(k).Nodes(k1).SelectedImageIndex = 4
            k1 = k1 + 1
            ' Remembers this row's ids so the next row can see which levels changed.
            ID_he = dr("ID_he")
            ID_khoa = dr("ID_khoa")
            Khoa_hoc = dr("khoa_hoc")
            ID_chuyen_nganh = dr("ID_chuyen_nganh")
        Next

    End Sub
    Public Property dtLop() As DataTable
        Get
            Return mdtLop
        End Get
        Set(ByVal value As DataTable)
            mdtLop = value
        End Set
    End Property
    Public ReadOnly Property ID_he() As Integer
        Get
            Return mID_he
        End Get
    End Property
    Public ReadOnly Property ID_khoa() As Integer
        Get
            Return mID_khoa
        End Get
    End Property
    Public ReadOnly Property Khoa_hoc() As Integer
        Get
            Return mKhoa_hoc
        End Get
    End Property
    Public ReadOnly Property ID_chuyen_nganh() As Integer
        Get
            Return mID_chuyen_nganh
        End Get
    End Property
    Public ReadOnly Property Nien_khoa() As String
        Get
            Return mNien_khoa
        End Get
    End Property
    Public ReadOnly Property ID_lop_list() As String
        Get
            Return mID_lop_list
        End Get
    End Property
    Public ReadOnly Property ID_dt_list() As String
        Get
            Return mID_dt_list
        End Get
    End Property
    Public ReadOnly Property Tieu_de() As String
        Get
            Dim sTemp() As String, Tempp As String = ""
            ' FullPath uses the tree's separator; a leaf gives five parts, and part 4 is the leaf
            ' text.
            sTemp = Split(trvLop.SelectedNode.FullPath, "\")
            If sTemp.Length > 4 Then
                Tempp = " Lớp: " & sTemp(4)
            Else
                For g As Integer = 0 To sTemp.Length - 1
                    Tempp = Tempp & sTemp(g) & ", "
                Next
                If Tempp <> "" Then
                    ' Cuts the last ", " from the joined path.
                    Tempp = Mid(Tempp, 1, Len(Tempp) - 2)
                End If
            End If

            Tieu_de = Tempp
        End Get
    End Property
    Public ReadOnly Property Tieu_de_full() As String
        Get
            Dim sTemp() As String, Tempp As String = ""
            sTemp = Split(trvLop.SelectedNode.FullPath, "\")
            ' Joins every part except the selected node's own text, so a non-leaf selection
            ' returns its ancestors, each followed by ", ".
            For g As Integer = 0 To sTemp.Length - 2
                Tempp = Tempp & sTemp(g) & ", "
            Next
            If sTemp.Length > 4 Then
                Tempp = Tempp & "Lớp: " & sTemp(4)
            End If
            Tieu_de_full = Tempp
        End Get
    End Property
    Public ReadOnly Property Tieu_de_Lop() As String
        Get
            Dim sTemp() As String, Tempp As String = ""
            sTemp = Split(trvLop.SelectedNode.FullPath, "\")
            If sTemp.Length > 4 Then
                ' Part 2 is the Khoa_hoc node's text.
                Tempp = " Lớp: " & sTemp(4) & " " & sTemp(2)
            End If
            Tieu_de_Lop = Tempp
        End Get
    End Property
    Public ReadOnly Property Ten_Lop() As String
        Get
            Dim sTemp() As String, Tempp As String = ""
            sTemp = Split(trvLop.SelectedNode.FullPath, "\")
            If sTemp.Length > 4 Then
                ' Ten_Lop stays empty unless a leaf is selected.
                Tempp = sTemp(4)
            End If
            Ten_Lop = Tempp
        End Get
    End Property
    Public ReadOnly Property objLop() As Lop
        Get
            ' A new Lop is built on each read from the current selection, with the comma-separated
            ' ID_lop list as dsID_lop.
            objLop = New Lop
            objLop.ID_he = ID_he
            objLop.ID_khoa = ID_khoa
            objLop.Khoa_hoc = Khoa_hoc
            objLop.dsID_lop = ID_lop_list
        End Get
    End Property
End Class
