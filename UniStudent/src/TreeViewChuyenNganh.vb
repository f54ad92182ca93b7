Imports GarviLin.Machine

''' <summary>
''' Tree of the user's classes by system, faculty, cohort and specialisation (no class level), for
''' frmLopList. Load_TreeView(Ra_truong) shows the classes still studying, or with True the
''' graduated ones. A node's Tag is "he#khoa#khoa_hoc#chuyen_nganh", cut at its level; selecting
''' a node fills the IDs and ID_lop_list with the classes under it, then raises TreeNodeSelected_.
''' </summary>
Public Class TreeViewChuyenNganh
    ''' <summary>
    ''' Rows are sorted by system, faculty, cohort and specialisation; Build_tree depends on that
    ''' order.
    ''' </summary>
    Private mdtLop As DataTable
    Private mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh As Integer
    ''' <summary>
    ''' "0" keeps an IN list valid before any node has been selected.
    ''' </summary>
    Private mID_lop_list As String = "0", mID_dt_list As String = "0"
    ''' <summary>
    ''' Starts as a detached node so the first selection can reset its colour without a Nothing
    ''' check.
    ''' </summary>
    Private mNode As New TreeNode
    ''' <summary>
    ''' Raised only after the IDs and both ID lists have been updated.
    ''' </summary>
    Public Event TreeNodeSelected_()

    Public Sub Load_TreeView(ByVal Ra_truong As Boolean)
        Dim sql As String = "SELECT l.ID_lop, l.ID_dt, l.ID_he, h.Ten_he, l.ID_khoa, k.Ten_khoa, l.Khoa_hoc, l.ID_chuyen_nganh, c.Chuyen_nganh" _
            & " FROM svLop l LEFT JOIN svHe h ON l.ID_he = h.ID_he LEFT JOIN svKhoa k ON l.ID_khoa = k.ID_khoa" _
            & " LEFT JOIN svChuyenNganh c ON l.ID_chuyen_nganh = c.ID_chuyen_nganh" _
            & " WHERE l.Ra_truong = @Ra_truong"
        ' dsID_lop_sql is the program's own SELECT of the user's classes.
        Dim dsID_lop As String = gobjUser.dsID_lop_sql
        ' A Nothing or blank filter loads every class with the given Ra_truong value.
        If dsID_lop IsNot Nothing AndAlso dsID_lop.Trim <> "" Then sql &= " AND l.ID_lop IN (" & dsID_lop & ")"
        ' Names are sorted together with their IDs, so rows for two groups that share a name are
        ' not interleaved and each group gets its own node.
        sql &= " ORDER BY h.Ten_he, l.ID_he, k.Ten_khoa, l.ID_khoa, l.Khoa_hoc, c.Chuyen_nganh, l.ID_chuyen_nganh"
        ' Ra_truong is passed as a parameter, not joined into the SQL text.
        mdtLop = UDB.SelectTable(sql, "@Ra_truong", Ra_truong)
        Build_tree()
    End Sub

    ''' <summary>
    ''' Builds the tree in one pass, adding a node at a level only when a row's key differs from the
    ''' previous row's key at that level.
    ''' </summary>
    Private Sub Build_tree()
        trvLop.BeginUpdate()
        trvLop.Nodes.Clear()
        Dim ndHe As TreeNode = Nothing, ndKhoa As TreeNode = Nothing, ndKhoa_hoc As TreeNode = Nothing, ndChuyen_nganh As TreeNode = Nothing
        Dim sHe As String = Nothing, sKhoa As String = Nothing, sKhoa_hoc As String = Nothing, sChuyen_nganh As String = Nothing
        For Each dr As DataRow In mdtLop.Rows
            ' Val turns an empty or null ID into 0, so a row with no specialisation gets a key
            ' such as "1#2#2020#0".
            Dim tHe As String = Val(dr("ID_he").ToString).ToString
            ' Each key includes its parents' parts, so the same faculty ID under two systems still
            ' gives two different keys.
            Dim tKhoa As String = tHe & "#" & Val(dr("ID_khoa").ToString).ToString
            Dim tKhoa_hoc As String = tKhoa & "#" & Val(dr("Khoa_hoc").ToString).ToString
            Dim tChuyen_nganh As String = tKhoa_hoc & "#" & Val(dr("ID_chuyen_nganh").ToString).ToString
            If tHe <> sHe Then
                ndHe = trvLop.Nodes.Add("Hệ: " & dr("Ten_he").ToString)
                ndHe.Tag = tHe : sHe = tHe : sKhoa = Nothing
                ' Only the system-level nodes are expanded at load.
                ndHe.Expand()
            End If
            If tKhoa <> sKhoa Then
                ndKhoa = ndHe.Nodes.Add("Khoa: " & dr("Ten_khoa").ToString)
                ndKhoa.Tag = tKhoa : sKhoa = tKhoa : sKhoa_hoc = Nothing
            End If
            If tKhoa_hoc <> sKhoa_hoc Then
                ndKhoa_hoc = ndKhoa.Nodes.Add("Khoá: " & dr("Khoa_hoc").ToString)
                ndKhoa_hoc.Tag = tKhoa_hoc : sKhoa_hoc = tKhoa_hoc : sChuyen_nganh = Nothing
            End If
            If tChuyen_nganh <> sChuyen_nganh Then
                ndChuyen_nganh = ndKhoa_hoc.Nodes.Add("CN: " & dr("Chuyen_nganh").ToString)
                ndChuyen_nganh.Tag = tChuyen_nganh : sChuyen_nganh = tChuyen_nganh
            End If
        Next
        trvLop.EndUpdate()
    End Sub

    Private Sub trvLop_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvLop.AfterSelect
        ' Selections made before Load_TreeView are ignored.
        If e.Node Is Nothing OrElse mdtLop Is Nothing Then Exit Sub
        ' Restores the previous node's background before highlighting the new one.
        mNode.BackColor = trvLop.BackColor
        mNode = e.Node
        mNode.BackColor = Color.DeepSkyBlue
        ' The number of tag parts gives the node's level, from 1 for a system to 4 for a
        ' specialisation.
        Dim sTemp() As String = Split(CStr(e.Node.Tag), "#")
        mID_he = CInt(sTemp(0))
        mID_khoa = If(sTemp.Length >= 2, CInt(sTemp(1)), 0)
        mKhoa_hoc = If(sTemp.Length >= 3, CInt(sTemp(2)), 0)
        mID_chuyen_nganh = If(sTemp.Length >= 4, CInt(sTemp(3)), 0)
        Dim lstLop As New List(Of String), lstDt As New List(Of String)
        For Each dr As DataRow In mdtLop.Rows
            ' Rows are filtered only on the levels that the tag contains; for example, a cohort
            ' node "1#2#2020" ignores the specialisation.
            If Val(dr("ID_he").ToString) <> mID_he Then Continue For
            If sTemp.Length >= 2 AndAlso Val(dr("ID_khoa").ToString) <> mID_khoa Then Continue For
            If sTemp.Length >= 3 AndAlso Val(dr("Khoa_hoc").ToString) <> mKhoa_hoc Then Continue For
            If sTemp.Length >= 4 AndAlso Val(dr("ID_chuyen_nganh").ToString) <> mID_chuyen_nganh Then Continue For
            lstLop.Add(dr("ID_lop").ToString)
            ' ID_dt values repeat across classes, so each one is added only once.
            If Not lstDt.Contains(dr("ID_dt").ToString) Then lstDt.Add(dr("ID_dt").ToString)
        Next
        ' "0" keeps an IN (...) list valid when no class is under the node.
        mID_lop_list = If(lstLop.Count = 0, "0", String.Join(",", lstLop.ToArray()))
        mID_dt_list = If(lstDt.Count = 0, "0", String.Join(",", lstDt.ToArray()))
        RaiseEvent TreeNodeSelected_()
    End Sub

    ''' <summary>
    ''' Setting this replaces the table without rebuilding the tree; later selections filter against
    ''' the new table.
    ''' </summary>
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
End Class
