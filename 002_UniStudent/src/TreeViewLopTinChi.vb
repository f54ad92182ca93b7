''' <summary>
''' Tree of the credit classes of the semester and year chosen in the two boxes: one node per
''' course, under it one node per credit class. Each node's Tag is the DataRow it stands for
''' (course columns ID_mon_tc, Ten_mon, So_tin_chi; a class row adds ID_lop_tc, Ten_lop_tc,
''' Phong_hoc). Selecting a node fills the properties and raises TreeNodeSelected_. Loading the
''' years and the classes belongs to the class-list part (issue 7).
''' </summary>
Public Class TreeViewLopTinChi
    Private mHoc_ky As Integer = 0
    Private mNam_hoc As String = ""
    Private mID_mon_tc As Integer = 0
    Private mID_lop_tc As Integer = 0
    Private mID_mon_tc_thi As Integer = 0
    Private mTen_mon As String = ""
    Private mTen_lop_tc As String = ""
    Private mSo_tin_chi As String = "0"
    Private mPhong_hoc As String = ""
    Private mLoader As Boolean = False
    Public Event TreeNodeSelected_()

    Private Sub TreeViewLopTinChi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Me.DesignMode Then Exit Sub
        Try
            Load_NamHoc()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        mLoader = True
    End Sub

    Private Sub Load_NamHoc()
        Throw New NotImplementedException()
    End Sub

    Public Sub Load_TreeView()
        Throw New NotImplementedException()
    End Sub

    Private Sub cmbHoc_ky_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        If Not mLoader Then Exit Sub
        If cmbHoc_ky.SelectedIndex < 0 Or cmbNam_hoc.Text = "" Then Exit Sub
        Try
            mHoc_ky = CInt(cmbHoc_ky.Text)
            mNam_hoc = cmbNam_hoc.Text
            Load_TreeView()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Function Row_value(ByVal dr As DataRow, ByVal Column As String) As String
        If dr.Table.Columns.Contains(Column) Then Return dr(Column).ToString
        Return ""
    End Function

    Private Sub trvLop_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvLop.AfterSelect
        If e.Node Is Nothing OrElse Not TypeOf e.Node.Tag Is DataRow Then Exit Sub
        Dim dr As DataRow = CType(e.Node.Tag, DataRow)
        mID_mon_tc = Val(Row_value(dr, "ID_mon_tc"))
        mTen_mon = Row_value(dr, "Ten_mon")
        mSo_tin_chi = Row_value(dr, "So_tin_chi")
        If mSo_tin_chi = "" Then mSo_tin_chi = "0"
        ' A course node selects all its classes: ID_lop_tc is 0.
        mID_lop_tc = Val(Row_value(dr, "ID_lop_tc"))
        mTen_lop_tc = Row_value(dr, "Ten_lop_tc")
        mPhong_hoc = Row_value(dr, "Phong_hoc")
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
