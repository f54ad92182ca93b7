''' <summary>
''' Lets the user narrow classes by training system, faculty, cohort, major and specialization, and
''' gives the host the matching class IDs, a caption and an academic year. Load_HeKhoaKhoa must run
''' first: it builds a class-access query from the user's access entries, loads the class table and
''' combo lists, restores selections from mdlCommon globals and triggers the first computation. Each
''' filter change writes the selections back to those globals, rebuilds the comma-separated ID list
''' from the in-memory class table and raises HeKhoaKhoaChuyenNganhLop_Selected_. Picking one class
''' replaces the list with that single ID. The flag field keeps combo filling and listeners' own
''' changes from re-entering the filter handlers.
''' </summary>
Public Class HeKhoaKhoaLopVertical
    Private mdtLop As DataTable
    Private mID_he As Integer = 0
    Private mID_khoa As Integer = 0
    Private mKhoa_hoc As Integer = 0
    Private mID_nganh As Integer = 0
    Private mID_chuyen_nganh As Integer = 0
    Private mNien_khoa As String = ""
    Private mID_lop_list As String = ""
    ''' <summary>
    ''' SQL text handed to Lop_BLL to limit which classes load; it stays "0" when the user has no
    ''' access entries.
    ''' </summary>
    Private mdsID_lop As String = "0"

    ''' <summary>
    ''' False until Load_HeKhoaKhoa finishes, so filling the combos does not run the filter
    ''' handlers; also cleared while the event is raised so listeners that change combos cannot
    ''' re-enter.
    ''' </summary>
    Private flag As Boolean = False

    ''' <summary>
    ''' Raised after every filter or class change, once ID_lop_list and the other properties hold
    ''' the new values.
    ''' </summary>
    Public Event HeKhoaKhoaChuyenNganhLop_Selected_()
    Private Sub GetDanhSachID_lop()
        Dim i As Integer
        Dim v As DataView

        'Khởi tạo chuỗi ID lớp
        mID_lop_list = "-1"

        ' Filtering a copy leaves mdtLop's own DefaultView unfiltered for the Nien_khoa lookup and
        ' for other users of dtLop.
        Dim dtLopReView As DataTable = mdtLop.Copy()
        v = dtLopReView.DefaultView

        'Khởi tạo chuỗi bộ lọc
        Dim s As String
        ' The "1 = 1" seed lets every criterion be appended with " AND". A criterion that is 0 or
        ' less adds nothing, so an unselected combo means "any".
        s = "1 = 1"

        If mID_he > 0 Then
            s = s & " AND ID_he = " & mID_he.ToString
        End If

        If mID_khoa > 0 Then
            s = s & " AND ID_khoa = " & mID_khoa.ToString
        End If

        If mKhoa_hoc > 0 Then
            s = s & " AND Khoa_hoc = " & mKhoa_hoc.ToString
        End If

        If mID_nganh > 0 Then
            s = s & " AND ID_nganh = " & mID_nganh.ToString
        End If

        If mID_chuyen_nganh > 0 Then
            s = s & " AND ID_chuyen_nganh = " & mID_chuyen_nganh.ToString
        End If


        If s <> "1 = 1" Then
            ' With no criterion, the view shows every row, so the list holds all loaded classes.
            v.RowFilter = s
        End If

        'Tạo mảng ID_lop từ bộ dữ liệu lớp
        If v.Count > 0 Then
            For i = 0 To v.Count - 1
                ' The list starts at "-1" so it is never empty. For example, ID_he = 2 matching
                ' classes 5 and 7 gives "-1,5,7".
                mID_lop_list = mID_lop_list & "," & v(i).Item("ID_lop").ToString
            Next
        End If

        'Xoa dau , 
        If Mid(mID_lop_list, 1, 1) = "," Then
            mID_lop_list = Mid(mID_lop_list, 2)
        End If
    End Sub

    Public Sub Load_HeKhoaKhoa()
        If mdlCommon.gobjUser.HeAccess.Count > 0 Then
            If mdlCommon.gobjUser.HeAccess.Count > 0 Then
                ' Each access entry becomes a parenthesised condition joined with OR. Two entries
                ' A and B give "SELECT ID_lop FROM svLop WHERE (A) OR (B)".
                mdsID_lop = "SELECT ID_lop FROM svLop WHERE (" & mdlCommon.gobjUser.HeAccess.dsID_lop_access(0) & ")"
                Dim i As Int32
                For i = 1 To mdlCommon.gobjUser.HeAccess.Count - 1
                    mdsID_lop = mdsID_lop & " OR (" & mdlCommon.gobjUser.HeAccess.dsID_lop_access(i) + ")"
                Next
            End If
        End If

        Dim MyComBll As New GarviLin.BLL.Business.Lop_BLL(mdsID_lop)
        mdtLop = MyComBll.Danh_sach_lop_dang_hoc

        mdlCommon.FillCombo(cmbID_he, MyComBll.He_dao_tao)
        mdlCommon.FillCombo(cmbID_khoa, MyComBll.Khoa.DefaultView, "ID_khoa", "Ten_khoa")
        mdlCommon.FillCombo(cmbKhoa_hoc, MyComBll.Khoa_hoc.DefaultView(), "Khoa_hoc", "Khoa_hoc1")
        mdlCommon.FillCombo(cmbID_nganh, MyComBll.Nganh_dao_tao.DefaultView(), "ID_nganh", "Ten_nganh")
        mdlCommon.FillCombo(cmbID_chuyen_nganh, MyComBll.Chuyen_nganh_dao_tao.DefaultView(), "ID_chuyen_nganh", "Ten_chuyen_nganh")

        cmbID_he.SelectedValue = mdlCommon.gID_he
        cmbID_khoa.SelectedValue = mdlCommon.gID_khoa
        cmbKhoa_hoc.SelectedValue = mdlCommon.gKhoa_hoc
        cmbID_nganh.SelectedValue = mdlCommon.gID_nganh
        cmbID_chuyen_nganh.SelectedValue = mdlCommon.gID_chuyen_nganh
        ' The class combo is filtered by system, faculty, cohort and specialization only; the
        ' major does not narrow it.
        mdlCommon.FillCombo(cmbID_lop, MyComBll.Lop_hoc(cmbID_he.SelectedValue, cmbID_khoa.SelectedValue, cmbKhoa_hoc.SelectedValue, cmbID_chuyen_nganh.SelectedValue), "ID_lop", "Ten_lop")
        cmbID_lop.SelectedValue = mdlCommon.gID_lop

        mID_he = CType(cmbID_he.SelectedValue, Integer)
        mID_khoa = CType(cmbID_khoa.SelectedValue, Integer)
        mKhoa_hoc = CType(cmbKhoa_hoc.SelectedValue, Integer)
        mID_chuyen_nganh = CType(cmbID_chuyen_nganh.SelectedValue, Integer)

        ' Set just before the direct handler call so that call is not ignored, computing the
        ' initial list and raising the event once.
        flag = True
        cmbID_he_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    Private Sub HeKhoaKhoaLopVertical_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As System.Drawing.Rectangle = New System.Drawing.Rectangle(0, 0, Me.Width, Me.Height)
        ' A 90-degree angle makes the gradient run vertically from gBgColor1 to gBgColor2 across
        ' the whole control.
        Dim brush As Drawing.Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()
    End Sub

    Public Sub HeKhoaKhoaLop_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
    ''' <summary>
    ''' Shared by four filter combos; specialization has its own handler because it must also refill
    ''' the class combo.
    ''' </summary>
    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged, cmbKhoa_hoc.SelectedIndexChanged, cmbID_khoa.SelectedIndexChanged, cmbID_nganh.SelectedIndexChanged
        If flag = True Then
            gID_he = cmbID_he.SelectedValue
            gID_khoa = cmbID_khoa.SelectedValue
            gKhoa_hoc = cmbKhoa_hoc.SelectedValue
            gID_nganh = cmbID_nganh.SelectedValue

            mID_he = cmbID_he.SelectedValue
            mID_khoa = cmbID_khoa.SelectedValue
            mKhoa_hoc = cmbKhoa_hoc.SelectedValue
            mID_nganh = cmbID_nganh.SelectedValue

            GetDanhSachID_lop()
            ' Listeners may change combos while handling the event; with flag False those changes
            ' do not recompute or re-raise.
            flag = False
            RaiseEvent HeKhoaKhoaChuyenNganhLop_Selected_()
            flag = True
        End If
    End Sub

    ''' <summary>
    ''' Refills the class combo before recomputing. The refill may fire
    ''' cmbID_lop_SelectedIndexChanged, whose single-class list is then replaced by
    ''' GetDanhSachID_lop.
    ''' </summary>
    Private Sub cmbID_chuyen_nganh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_chuyen_nganh.SelectedIndexChanged
        If flag = True Then
            Dim MyclsCommon As New GarviLin.BLL.Business.Lop_BLL(mdsID_lop)
            mdlCommon.FillCombo(cmbID_lop, MyclsCommon.Lop_hoc(cmbID_he.SelectedValue, cmbID_khoa.SelectedValue, cmbKhoa_hoc.SelectedValue, cmbID_chuyen_nganh.SelectedValue), "ID_lop", "Ten_lop")
            mID_chuyen_nganh = cmbID_chuyen_nganh.SelectedValue
            gID_chuyen_nganh = cmbID_chuyen_nganh.SelectedValue

            GetDanhSachID_lop()
            flag = False
            RaiseEvent HeKhoaKhoaChuyenNganhLop_Selected_()
            flag = True
        End If
    End Sub

    ''' <summary>
    ''' Not gated by flag, so it also runs while the class combo is being filled.
    ''' </summary>
    Private Sub cmbID_lop_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_lop.SelectedIndexChanged
        ' A value of 0 or less selects no class, so "-1" is returned.
        If cmbID_lop.SelectedValue > 0 Then
            mID_lop_list = cmbID_lop.SelectedValue.ToString
        Else
            mID_lop_list = "-1"
        End If

        Dim i As Int32
        ' Takes Nien_khoa from the first row with the chosen ID. If no row matches, the previous
        ' value is kept.
        For i = 0 To mdtLop.Rows.Count - 1
            If mdtLop.Rows(i).Item("ID_lop") = cmbID_lop.SelectedValue Then
                mNien_khoa = mdtLop.Rows(i).Item("Nien_khoa").ToString()
                Exit For
            End If
        Next
        RaiseEvent HeKhoaKhoaChuyenNganhLop_Selected_()
    End Sub

    ''' <summary>
    ''' Setting each SelectedIndex to -1 fires the change handlers in turn. Any exception they throw
    ''' is swallowed, so later combos may stay set.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            cmbID_he.SelectedIndex = -1
            cmbID_khoa.SelectedIndex = -1
            cmbKhoa_hoc.SelectedIndex = -1
            cmbID_nganh.SelectedIndex = -1
            cmbID_chuyen_nganh.SelectedIndex = -1
            cmbID_lop.SelectedIndex = -1

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Replacing this table changes what GetDanhSachID_lop filters and where Nien_khoa is looked
    ''' up, but not the combo contents.
    ''' </summary>
    Public Property dtLop() As DataTable
        Get
            Return mdtLop
        End Get
        Set(ByVal Value As DataTable)
            mdtLop = Value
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

    ''' <summary>
    ''' Returns "" only when all six combos are cleared, as after cmdDelete. Otherwise it returns
    ''' the last computed list, even if it is only "-1".
    ''' </summary>
    Public ReadOnly Property ID_lop_list() As String
        Get
            'Sau khi chọn xong lớp rồi thì clean trường chọn lại = null
            If (cmbID_he.SelectedIndex = -1) And _
                (cmbID_khoa.SelectedIndex = -1) And _
                (cmbKhoa_hoc.SelectedIndex = -1) And _
                (cmbID_nganh.SelectedIndex = -1) And _
                (cmbID_chuyen_nganh.SelectedIndex = -1) And _
                (cmbID_lop.SelectedIndex = -1) Then
                Return ""
            Else
                Return mID_lop_list
            End If
        End Get
    End Property

    ''' <summary>
    ''' A chosen class overrides the other parts. Otherwise system, faculty, cohort and
    ''' specialization names are joined; the major is never included. With nothing selected the
    ''' caption reads "Tất cả các hệ".
    ''' </summary>
    Public ReadOnly Property Ten_he_khoa_khoa_nganh_cn_lop() As String
        Get
            Dim sResult As String = ""

            If cmbID_lop.SelectedValue > 0 Then
                sResult = " Lớp: " + cmbID_lop.Text
            Else

                If cmbID_he.SelectedValue > 0 Then
                    sResult = "Hệ: " + cmbID_he.Text
                End If

                If cmbID_khoa.SelectedValue > 0 Then
                    sResult = sResult & " Khoa: " & cmbID_khoa.Text
                End If

                If cmbKhoa_hoc.SelectedValue > 0 Then
                    sResult = sResult & " Khóa: " & cmbKhoa_hoc.Text
                End If
                If cmbID_chuyen_nganh.SelectedValue > 0 Then
                    sResult = sResult & " CN: " & cmbID_chuyen_nganh.Text
                End If
            End If
            If sResult = "" Then
                sResult = "Tất cả các hệ"
            End If

            ' Trim drops the leading space, e.g. " Khoa: X" becomes "Khoa: X".
            Return sResult.Trim
        End Get
    End Property

End Class
