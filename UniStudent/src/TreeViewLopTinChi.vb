''' <summary>
''' Tree of the credit classes of the semester and year chosen in the two boxes: one node per
''' course, under it one node per credit class. Each node's Tag is the DataRow it stands for
''' (course columns ID_mon_tc, Ten_mon, So_tin_chi; a class row adds ID_lop_tc, Ten_lop_tc,
''' Phong_hoc). Selecting a node fills the properties and raises TreeNodeSelected_.
''' </summary>
Public Class TreeViewLopTinChi
    ''' <summary>
    ''' mHoc_ky and mNam_hoc are the semester and year the tree was last built for. Load_TreeView
    ''' passes them as query parameters, and the Hoc_ky and Nam_hoc properties return them.
    ''' </summary>
    Private mHoc_ky As Integer = 0
    Private mNam_hoc As String = ""
    Private mID_mon_tc As Integer = 0
    Private mID_lop_tc As Integer = 0
    Private mID_mon_tc_thi As Integer = 0
    Private mTen_mon As String = ""
    Private mTen_lop_tc As String = ""
    Private mSo_tin_chi As String = "0"
    Private mPhong_hoc As String = ""
    ''' <summary>
    ''' Stays False while Load_NamHoc sets the combo indexes, so the change handler does not rebuild
    ''' the tree in the middle of loading. Load_NamHoc builds the tree itself at its end. It is set
    ''' True even when loading throws.
    ''' </summary>
    Private mLoader As Boolean = False
    Public Event TreeNodeSelected_()

    Private Sub TreeViewLopTinChi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' In the designer the control must not query the database.
        If Me.DesignMode Then Exit Sub
        Try
            Load_NamHoc()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        mLoader = True
    End Sub

    Private Sub Load_NamHoc()
        ' Học kỳ 1..3; năm học: các năm có môn tín chỉ, mới nhất trước, rồi các năm quanh năm nay.
        Add_Hocky(cmbHoc_ky)
        Dim arrNam As New ArrayList
        ' Years that already have credit courses come first, newest first by descending string
        ' order.
        Dim dt As DataTable = GarviLin.Machine.UDB.SelectTable("SELECT DISTINCT Nam_hoc FROM plMonTinChi WHERE Nam_hoc <> '' ORDER BY Nam_hoc DESC")
        For Each dr As DataRow In dt.Rows
            arrNam.Add(dr("Nam_hoc").ToString)
        Next
        ' The loop then offers seven years around the current one. For current year N it runs from
        ' N+1 down to N-5, and each value i becomes the text i-(i+1).
        For i As Integer = Today.Year + 1 To Today.Year - 5 Step -1
            Dim Nam As String = i.ToString & "-" & (i + 1).ToString
            ' Skips years already read from the table, so no year appears twice. The added years
            ' come after the database years, so the whole list is not strictly sorted.
            If Not arrNam.Contains(Nam) Then arrNam.Add(Nam)
        Next
        ' A bound ComboBox does not allow changes to Items, so the binding is dropped before the
        ' list is cleared.
        cmbNam_hoc.DataSource = Nothing
        cmbNam_hoc.Items.Clear()
        For Each Nam As String In arrNam
            cmbNam_hoc.Items.Add(Nam)
        Next
        If cmbNam_hoc.Items.Count > 0 Then cmbNam_hoc.SelectedIndex = 0
        If cmbHoc_ky.Items.Count > 0 AndAlso cmbHoc_ky.SelectedIndex < 0 Then cmbHoc_ky.SelectedIndex = 0
        ' Val gives 0 for text that does not start with a number. The change handler uses CInt
        ' there, which throws instead.
        mHoc_ky = CInt(Val(cmbHoc_ky.Text))
        mNam_hoc = cmbNam_hoc.Text
        Load_TreeView()
    End Sub

    Public Sub Load_TreeView()
        ' One node per course of the semester, under it one node per credit class.
        trvLop.Nodes.Clear()
        Dim dtMon As DataTable = GarviLin.Machine.UDB.SelectTable("SELECT MT.ID_mon_tc, MT.ID_mon, M.Ky_hieu, M.Ten_mon, M.So_hoc_trinh AS So_tin_chi" &
                                                                  " FROM plMonTinChi MT INNER JOIN mkMonHoc M ON M.ID_mon = MT.ID_mon" &
                                                                  " WHERE MT.Hoc_ky = @Hoc_ky AND MT.Nam_hoc = @Nam_hoc ORDER BY M.Ten_mon",
                                                                  "@Hoc_ky", mHoc_ky, "@Nam_hoc", mNam_hoc)
        ' All classes of the semester come from one query and are grouped in memory per course.
        ' Each class row also carries Ten_mon and So_tin_chi, so selecting a class fills the
        ' course properties too. IFNULL makes a missing room an empty string rather than DBNull.
        Dim dtLop As DataTable = GarviLin.Machine.UDB.SelectTable("SELECT MT.ID_mon_tc, M.Ten_mon, M.So_hoc_trinh AS So_tin_chi, L.ID_lop_tc, L.Ten_lop_tc, IFNULL(L.Phong_hoc, '') AS Phong_hoc" &
                                                                  " FROM plLopTinChi L INNER JOIN plMonTinChi MT ON MT.ID_mon_tc = L.ID_mon_tc INNER JOIN mkMonHoc M ON M.ID_mon = MT.ID_mon" &
                                                                  " WHERE MT.Hoc_ky = @Hoc_ky AND MT.Nam_hoc = @Nam_hoc ORDER BY L.Ten_lop_tc",
                                                                  "@Hoc_ky", mHoc_ky, "@Nam_hoc", mNam_hoc)
        For Each drMon As DataRow In dtMon.Rows
            Dim nodeMon As TreeNode = trvLop.Nodes.Add(drMon("Ten_mon").ToString & " (" & drMon("So_tin_chi").ToString & " TC)")
            nodeMon.Tag = drMon
            ' The filter matches the course's numeric id. A course with no classes keeps a node
            ' with no children.
            For Each drLop As DataRow In dtLop.Select("ID_mon_tc = " & drMon("ID_mon_tc").ToString)
                nodeMon.Nodes.Add(drLop("Ten_lop_tc").ToString).Tag = drLop
            Next
        Next
        trvLop.ExpandAll()
    End Sub

    Private Sub cmbHoc_ky_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        If Not mLoader Then Exit Sub
        If cmbHoc_ky.SelectedIndex < 0 Or cmbNam_hoc.Text = "" Then Exit Sub
        Try
            ' Non-numeric semester text makes CInt throw. The Catch shows the message, and the old
            ' tree stays.
            mHoc_ky = CInt(cmbHoc_ky.Text)
            mNam_hoc = cmbNam_hoc.Text
            Load_TreeView()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Function Row_value(ByVal dr As DataRow, ByVal Column As String) As String
        ' Course rows have no class columns, so a missing column gives an empty string. Val turns
        ' that into 0, which is how a course node gets ID_lop_tc 0.
        If dr.Table.Columns.Contains(Column) Then Return dr(Column).ToString
        Return ""
    End Function

    Private Sub trvLop_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvLop.AfterSelect
        ' A node without a DataRow tag leaves every property at its previous value and raises no
        ' event.
        If e.Node Is Nothing OrElse Not TypeOf e.Node.Tag Is DataRow Then Exit Sub
        Dim dr As DataRow = CType(e.Node.Tag, DataRow)
        ' Val returns a Double, which is converted to Integer when stored.
        mID_mon_tc = Val(Row_value(dr, "ID_mon_tc"))
        mTen_mon = Row_value(dr, "Ten_mon")
        mSo_tin_chi = Row_value(dr, "So_tin_chi")
        If mSo_tin_chi = "" Then mSo_tin_chi = "0"
        ' A course node selects all its classes: ID_lop_tc is 0.
        mID_lop_tc = Val(Row_value(dr, "ID_lop_tc"))
        mTen_lop_tc = Row_value(dr, "Ten_lop_tc")
        mPhong_hoc = Row_value(dr, "Phong_hoc")
        ' Handlers of this event read the properties, which are all set by this point.
        RaiseEvent TreeNodeSelected_()
    End Sub

    Public ReadOnly Property Hoc_ky() As Integer
        Get
            Return mHoc_ky
        End Get
    End Property
    Public ReadOnly Property Nam_hoc() As String
        Get
            Return mNam_hoc
        End Get
    End Property
    Public ReadOnly Property ID_mon_tc() As Integer
        Get
            Return mID_mon_tc
        End Get
    End Property
    Public ReadOnly Property ID_lop_tc() As Integer
        Get
            Return mID_lop_tc
        End Get
    End Property
    ''' <summary>
    ''' The only writable property. Nothing in this class sets or reads the field, so its value
    ''' comes only from callers.
    ''' </summary>
    Public Property ID_mon_tc_thi() As Integer
        Get
            Return mID_mon_tc_thi
        End Get
        Set(ByVal value As Integer)
            mID_mon_tc_thi = value
        End Set
    End Property
    Public ReadOnly Property Ten_mon() As String
        Get
            Return mTen_mon
        End Get
    End Property
    Public ReadOnly Property Ten_lop_tc() As String
        Get
            Return mTen_lop_tc
        End Get
    End Property
    Public ReadOnly Property So_tin_chi() As String
        Get
            Return mSo_tin_chi
        End Get
    End Property
    Public ReadOnly Property Phong_hoc() As String
        Get
            Return mPhong_hoc
        End Get
    End Property
End Class
