' Lets the user narrow students through cascading combo boxes for he, khoa, Khoa_hoc, major and
' class, and turns that choice into comma lists of ID_lop and ID_dt values plus SQL subqueries
' over SVLOP. Load_HeKhoaKhoa must run first. It builds the Lop_BLL from the user's class list,
' fills the upper combos, restores the last choice from the g-prefixed globals and enables
' cascading through flag. Each selection change refills the combos below it, copies the choice
' into the globals and the m-fields, and rebuilds the lists. It then raises
' HeKhoaKhoaChuyenNganhLop_Selected_ so the host screen can read the read-only properties.
Imports GarviLin.BLL.Business
Public Class HeKhoaKhoaLop
#Region "Pubic variables"
    ''' <summary>
    ''' Class rows from Danh_sach_lop_dang_hoc (or from the dtLop setter); GetDanhSachID_lop and the
    ''' class handler scan them for ID_lop, ID_dt and Nien_khoa.
    ''' </summary>
    Dim mdtLop As DataTable
    Dim mID_he As Integer = 0
    Dim mID_khoa As Integer = 0
    Dim mKhoa_hoc As Integer = 0
    Dim mID_chuyen_nganh As Integer = 0
    Dim mNganh_dao_tao As String = 0
    Dim mNien_khoa As String = ""
    ''' <summary>
    ''' The ID lists are comma-joined strings that start at "0": with no matching row they stay "0",
    ''' otherwise each found ID is appended after a comma, e.g. "0,5,7".
    ''' </summary>
    Dim mID_lop_list As String = "0"
    Dim mID_dt_list As String = "0"
    Dim mdsID_lop As String = "0"
    ''' <summary>
    ''' The "WHERE 1 = 1" prefix lets every criterion be appended as " AND ..." without checking
    ''' whether it is the first.
    ''' </summary>
    Dim mID_lop_list_new As String = "SELECT DISTINCT ID_LOP FROM SVLOP WHERE 1 = 1 "
    Dim mID_dt_list_new As String = "SELECT DISTINCT ID_DT FROM SVLOP WHERE 1 = 1 "
    ''' <summary>
    ''' While False, the he/khoa/Khoa_hoc handler does nothing and the major handler falls back to
    ''' the saved globals; cmbID_he1_SelectedIndexChanged clears it around its refill and
    ''' Load_HeKhoaKhoa sets it.
    ''' </summary>
    Dim flag As Boolean = False
#End Region

#Region "Properties"
    Dim clsLop As New Lop_BLL
    Public Event HeKhoaKhoaChuyenNganhLop_Selected_()

    ''' <summary>
    ''' Rebuilds both SQL strings from the m-fields and the class combo, then rebuilds both comma
    ''' lists from mdtLop; a zero field means "any" in both.
    ''' </summary>
    Private Sub GetDanhSachID_lop()
        mID_lop_list_new = "SELECT DISTINCT ID_LOP FROM SVLOP WHERE 1=1 "
        mID_dt_list_new = "SELECT DISTINCT ID_DT FROM SVLOP WHERE 1 = 1 "
        If mID_he > 0 Then
            mID_lop_list_new += " AND ID_HE= " + mID_he.ToString
        End If
        If mID_khoa > 0 Then
            mID_lop_list_new += " AND ID_khoa= " + mID_khoa.ToString
        End If
        If mKhoa_hoc > 0 Then
            mID_lop_list_new += " AND Khoa_hoc= " + mKhoa_hoc.ToString
        End If
        If mID_chuyen_nganh > 0 Then
            mID_lop_list_new += " AND ID_chuyen_nganh= " + mID_chuyen_nganh.ToString
        End If

        If cmbID_lop.SelectedValue > 0 Then
            mID_lop_list_new += " AND ID_Lop= " + cmbID_lop.SelectedValue.ToString
        End If
        ' The ID_dt query nests the whole class query as an IN subquery, so it carries the same
        ' criteria, including a chosen class.
        mID_dt_list_new += " And ID_LOP IN (" + mID_lop_list_new.ToString + ")"
        'Các khoa học trong trường hợp chưa chọn các thành phần 

        mID_lop_list = "0"
        mID_dt_list = "0"
        ' Unlike the SQL, this scan ignores the class combo, so the lists cover every class
        ' matching the four fields.
        For i As Integer = 0 To mdtLop.Rows.Count - 1
            'Lấy ra các ID_lop theo từng các tiêu chí đã chọn, tiêu chí tìm kiếm được
            If ((mdtLop.Rows(i)("ID_he") = mID_he) Or (mID_he = 0)) And ((mdtLop.Rows(i)("ID_khoa") = mID_khoa) Or (mID_khoa = 0)) And ((mdtLop.Rows(i)("Khoa_hoc") = mKhoa_hoc) Or (mKhoa_hoc = 0)) And ((mdtLop.Rows(i)("ID_chuyen_nganh") = mID_chuyen_nganh) Or (mID_chuyen_nganh = 0)) Then
                ' Wrapping both sides in commas makes the search match whole IDs only: with list
                ' "0,5", ",15," is not found in "0,5," and is added, while ",5," is found and
                ' skipped. InStr returns 0 when absent, which equals Nothing.
                If InStr(mID_lop_list + ",", "," + mdtLop.Rows(i)("ID_lop").ToString + ",") = Nothing Then
                    mID_lop_list += "," + mdtLop.Rows(i)("ID_lop").ToString
                    ' Nien_khoa ends up as that of the last newly added class in row order.
                    mNien_khoa = mdtLop.Rows(i)("Nien_khoa").ToString
                End If
                If InStr(mID_dt_list + ",", "," + mdtLop.Rows(i)("ID_dt").ToString + ",") = Nothing Then
                    mID_dt_list += "," + mdtLop.Rows(i)("ID_dt").ToString
                End If
            End If

        Next
    End Sub

    ''' <summary>
    ''' Any exception here is swallowed, leaving the combos as far as they were filled.
    ''' </summary>
    Sub Load_HeKhoaKhoa()
        Try
            mdsID_lop = gobjUser.dsID_lop_sql
            clsLop = New Lop_BLL(mdsID_lop)
            Dim dvHe, dvKhoa_hoc As DataView
            dvHe = clsLop.He_dao_tao.DefaultView
            mdtLop = clsLop.Danh_sach_lop_dang_hoc
            FillCombo(cmbID_he, dvHe, "ID_he", "Ten_he")
            FillCombo(cmbID_khoa, clsLop.Khoa.DefaultView, "ID_khoa", "Ten_khoa")
            ' With a he already selected, the course list is restricted to that he; otherwise all
            ' courses are offered, newest first after the sort below.
            If cmbID_he.SelectedValue > 0 Then
                dvKhoa_hoc = clsLop.Khoa_hoc1(cmbID_he.SelectedValue, 0).DefaultView
            Else
                dvKhoa_hoc = clsLop.Khoa_hoc.DefaultView
            End If
            dvKhoa_hoc.Sort = "Khoa_hoc DESC"
            FillCombo(cmbKhoa_hoc, dvKhoa_hoc, "Khoa_hoc", "Khoa_hoc1")
            ' A saved he wins; failing that, a single available he is picked automatically.
            If gID_he > 0 Then
                cmbID_he.SelectedValue = gID_he
            ElseIf dvHe.Count = 1 Then
                cmbID_he.SelectedIndex = 0
            End If
            cmbID_khoa.SelectedValue = gID_khoa
            cmbKhoa_hoc.SelectedValue = gKhoa_hoc
            If gobjUser.ID_khoa > 0 Then cmbID_khoa.SelectedValue = gobjUser.ID_khoa
            ' A user bound to a faculty with no Bomon is locked to that faculty.
            If gobjUser.ID_khoa > 0 And gobjUser.ID_Bomon = 0 Then cmbID_khoa.Enabled = False
            mID_he = cmbID_he.SelectedValue
            mID_khoa = cmbID_khoa.SelectedValue
            mKhoa_hoc = cmbKhoa_hoc.SelectedValue
            Dim sFilter As String = "1=1"
            If mID_he > 0 Then sFilter += " AND ID_he=" + mID_he.ToString
            If mID_khoa > 0 Then sFilter += " AND ID_khoa=" + mID_khoa.ToString
            ' The major combo is only bound after a cascade has run, so the filter and saved major
            ' apply only when a DataSource already exists.
            If Not cmbID_chuyen_nganh.DataSource Is Nothing Then
                cmbID_chuyen_nganh.DataSource.RowFilter = sFilter
                cmbID_chuyen_nganh.SelectedValue = gID_chuyen_nganh
            End If

            ' From here selection changes cascade; with a saved course the cascade is run once by
            ' hand to fill majors and classes.
            flag = True
            If gKhoa_hoc > 0 Then cmbID_he_SelectedIndexChanged(Nothing, Nothing)
        Catch ex As Exception

        End Try
    End Sub
    Sub HeKhoaKhoaLop_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
    ''' <summary>
    ''' Shares cmbID_he's event with the cascading handler below; flag is cleared during the refill
    ''' so the cmbKhoa_hoc change it causes does not cascade.
    ''' </summary>
    Private Sub cmbID_he1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged
        flag = False
        Dim dvKhoa_hoc As DataView
        If cmbID_he.SelectedValue > 0 Then
            dvKhoa_hoc = clsLop.Khoa_hoc_By_He.DefaultView
            dvKhoa_hoc.RowFilter = "ID_he=" + cmbID_he.SelectedValue.ToString
        Else
            dvKhoa_hoc = clsLop.Khoa_hoc.DefaultView
        End If
        dvKhoa_hoc.Sort = "Khoa_hoc DESC"
        FillCombo(cmbKhoa_hoc, dvKhoa_hoc, "Khoa_hoc", "Khoa_hoc1")
        flag = True
    End Sub

    ''' <summary>
    ''' Main cascade for the three upper combos: refills majors for the current he, khoa and course,
    ''' saves the choice globally and in the m-fields, clears the major and rebuilds the lists.
    ''' </summary>
    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged, cmbID_khoa.SelectedIndexChanged, cmbKhoa_hoc.SelectedIndexChanged
        ' Captured before any refill, since refilling and raising the event can move focus; calls
        ' with Nothing as sender never refocus.
        Dim focused As Boolean = TypeOf sender Is Control AndAlso sender.Focused
        If flag = True Then
            FillCombo(cmbID_chuyen_nganh, clsLop.Chuyen_nganh_dao_tao(cmbID_he.SelectedValue, cmbID_khoa.SelectedValue, cmbKhoa_hoc.SelectedValue).DefaultView, "ID_chuyen_nganh", "Ten_chuyen_nganh")
            gID_he = cmbID_he.SelectedValue
            gID_khoa = cmbID_khoa.SelectedValue
            gKhoa_hoc = cmbKhoa_hoc.SelectedValue
            gID_chuyen_nganh = cmbID_chuyen_nganh.SelectedValue
            gID_lop = cmbID_lop.SelectedValue
            mID_he = cmbID_he.SelectedValue
            mID_khoa = cmbID_khoa.SelectedValue
            mKhoa_hoc = cmbKhoa_hoc.SelectedValue
            mID_chuyen_nganh = cmbID_chuyen_nganh.SelectedValue
            ' Overwritten by GetDanhSachID_lop a few lines below.
            mID_lop_list = cmbID_lop.SelectedValue
            'Update RowFilter cho đủ bộ lọc
            Dim sFilter As String = "1=1"
            If mID_he > 0 Then sFilter += " AND ID_he=" + mID_he.ToString
            If mID_khoa > 0 Then sFilter += " AND ID_khoa=" + mID_khoa.ToString
            cmbID_chuyen_nganh.DataSource.RowFilter = sFilter
            ' Mono leaves the box at -1 after the RowFilter without raising the event (the setting
            ' below then raises none either), so the classes are refilled for no major here.
            If cmbID_chuyen_nganh.SelectedIndex = -1 Then cmbID_chuyen_nganh_SelectedIndexChanged(Nothing, Nothing)
            ' Clearing the major leaves mID_chuyen_nganh at 0 through the major handler, so the
            ' lists rebuilt next are not limited by a previous major.
            cmbID_chuyen_nganh.SelectedIndex = -1
            GetDanhSachID_lop()
            RaiseEvent HeKhoaKhoaChuyenNganhLop_Selected_()
            ' Mono's grid that the screen filters on this event takes the focus: the combo picked from gets it back, here and below.
            If focused Then sender.Focus()
        End If
    End Sub

    ''' <summary>
    ''' With flag on, the classes follow the four combos and the major's Ten_nganh is recorded; with
    ''' flag off they follow the saved globals and the saved class is reselected.
    ''' </summary>
    Private Sub cmbID_chuyen_nganh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_chuyen_nganh.SelectedIndexChanged
        Dim focused As Boolean = TypeOf sender Is Control AndAlso sender.Focused
        If flag = True Then
            FillCombo(cmbID_lop, clsLop.Lop_hoc(cmbID_he.SelectedValue, cmbID_khoa.SelectedValue, cmbKhoa_hoc.SelectedValue, cmbID_chuyen_nganh.SelectedValue), "ID_lop", "Ten_lop")
            mID_chuyen_nganh = cmbID_chuyen_nganh.SelectedValue
            gID_chuyen_nganh = cmbID_chuyen_nganh.SelectedValue
            Dim dv As DataView = cmbID_chuyen_nganh.DataSource
            ' The combo is bound to this DataView, so SelectedIndex addresses the same row of its
            ' filtered view.
            If Not dv Is Nothing AndAlso cmbID_chuyen_nganh.SelectedIndex >= 0 Then
                mNganh_dao_tao = dv(cmbID_chuyen_nganh.SelectedIndex)("Ten_nganh")
            End If
            GetDanhSachID_lop()
            RaiseEvent HeKhoaKhoaChuyenNganhLop_Selected_()
        Else
            ' Fallback path: the globals still hold the last confirmed choice while the upper
            ' combos are being refilled.
            FillCombo(cmbID_lop, clsLop.Lop_hoc(gID_he, gID_khoa, gKhoa_hoc, gID_chuyen_nganh), "ID_lop", "Ten_lop")
            GetDanhSachID_lop()
            RaiseEvent HeKhoaKhoaChuyenNganhLop_Selected_()
            cmbID_lop.SelectedValue = gID_lop
        End If
        If focused Then sender.Focus()
    End Sub
    ''' <summary>
    ''' A chosen class narrows both SQL strings and both lists to that class alone; choosing none
    ''' restores the wider lists from the other four fields.
    ''' </summary>
    Private Sub cmbID_lop_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_lop.SelectedIndexChanged
        If cmbID_lop.SelectedValue > 0 Then

            mID_lop_list_new = "SELECT ID_LOP FROM SVLOP WHERE 1=1 "
            mID_lop_list_new += " AND ID_Lop= " + cmbID_lop.SelectedValue.ToString
            'Chỉ có duy nhất một lớp
            mID_lop_list = cmbID_lop.SelectedValue
            gID_lop = cmbID_lop.SelectedValue

            mID_dt_list_new = "SELECT DISTINCT ID_DT FROM SVLOP WHERE 1=1 "
            mID_dt_list_new += " AND ID_Lop= " + cmbID_lop.SelectedValue.ToString
            mID_dt_list = "0"
            ' Only rows of this class are read, so Nien_khoa and the ID_dt list come from it
            ' alone.
            If Not mdtLop Is Nothing Then
                For Each r As DataRow In mdtLop.Rows
                    If r("ID_lop").ToString = cmbID_lop.SelectedValue.ToString Then
                        mNien_khoa = r("Nien_khoa").ToString
                        If InStr(mID_dt_list + ",", "," + r("ID_dt").ToString + ",") = Nothing Then
                            mID_dt_list += "," + r("ID_dt").ToString
                        End If
                    End If
                Next
            End If
        Else
            GetDanhSachID_lop()
        End If
        RaiseEvent HeKhoaKhoaChuyenNganhLop_Selected_()
    End Sub

    ''' <summary>
    ''' Builds a new entity on each read from the current m-field values; the local clsLop hides the
    ''' Lop_BLL field of the same name only inside this getter.
    ''' </summary>
    ReadOnly Property objLop() As GarviLin.MarkCore.Entity.Lop
        Get
            Dim clsLop As New GarviLin.MarkCore.Entity.Lop
            'Update các tham số đang sử dụng từ giao diện
            clsLop.ID_he = ID_he
            clsLop.ID_khoa = ID_khoa
            clsLop.Khoa_hoc = Khoa_hoc
            clsLop.dsID_lop = ID_lop_list
            clsLop.Nien_khoa = Nien_khoa
            Return clsLop
        End Get
    End Property

    ''' <summary>
    ''' Same values as objLop, packed into the other Lop entity type.
    ''' </summary>
    ReadOnly Property objLop1() As GarviLin.Entity.Entity.Lop
        Get
            Dim clsLop As New GarviLin.Entity.Entity.Lop
            'Update các tham số đang sử dụng từ giao diện
            clsLop.ID_he = ID_he
            clsLop.ID_khoa = ID_khoa
            clsLop.Khoa_hoc = Khoa_hoc
            clsLop.dsID_lop = ID_lop_list
            clsLop.Nien_khoa = Nien_khoa
            Return clsLop
        End Get
    End Property

    ReadOnly Property ID_dt_list_new() As String
        Get
            Return mID_dt_list_new
        End Get
    End Property


    ''' <summary>
    ''' A table set here is what the next list rebuild scans.
    ''' </summary>
    Property dtLop() As DataTable
        Get
            Return mdtLop
        End Get
        Set(ByVal Value As DataTable)
            mdtLop = Value
        End Set
    End Property
    ReadOnly Property ID_he() As Integer
        Get
            Return mID_he
        End Get
    End Property
    ReadOnly Property ID_khoa() As Integer
        Get
            Return mID_khoa
        End Get
    End Property
    ReadOnly Property Khoa_hoc() As Integer
        Get
            Return mKhoa_hoc
        End Get
    End Property

    ReadOnly Property ID_chuyen_nganh() As Integer
        Get
            Return mID_chuyen_nganh
        End Get
    End Property
    ReadOnly Property Nganh_dao_tao() As String
        Get
            Return mNganh_dao_tao
        End Get
    End Property

    ReadOnly Property Nien_khoa() As String
        Get
            Return mNien_khoa
        End Get
    End Property

    ''' <summary>
    ''' Either a "0"-led comma list or a single class ID, depending on which handler ran last.
    ''' </summary>
    ReadOnly Property ID_lop_list() As String
        Get
            Return mID_lop_list
        End Get
    End Property
    ReadOnly Property ID_dt_list() As String
        Get
            Return mID_dt_list
        End Get
    End Property

    ReadOnly Property ID_lop_list_new() As String
        Get
            Return mID_lop_list_new
        End Get
    End Property

    ''' <summary>
    ''' Joins the label of each chosen combo with " - "; when no he is chosen the first part starts
    ''' with " - ", which is cut off, so only khoa and class give "Khoa... - Lop...".
    ''' </summary>
    ReadOnly Property Tieu_de() As String
        Get
            Dim s As String = ""
            If cmbID_he.SelectedValue > 0 Then s = My.Resources.Resources.He + cmbID_he.Text
            If cmbID_khoa.SelectedValue > 0 Then s += " - " + My.Resources.Resources.Khoa + cmbID_khoa.Text
            If cmbKhoa_hoc.SelectedValue > 0 Then s += " - " + My.Resources.Resources.Khoa_hoc + cmbKhoa_hoc.Text
            If cmbID_chuyen_nganh.SelectedValue > 0 Then s += " - " + My.Resources.Resources.Chuyen_nganh_viet_tat + cmbID_chuyen_nganh.Text
            If cmbID_lop.SelectedValue > 0 Then s += " - " + My.Resources.Resources.Lop + cmbID_lop.Text
            If s.StartsWith(" - ") Then s = s.Substring(3)
            Return s.Trim
        End Get
    End Property
    ReadOnly Property Tieu_de_he() As String
        Get
            Dim s As String = ""
            If cmbID_he.SelectedValue > 0 Then s = My.Resources.Resources.He + cmbID_he.Text
            Return s.Trim
        End Get
    End Property
    ReadOnly Property Tieu_de_khoa() As String
        Get
            Dim s As String = ""
            If cmbID_khoa.SelectedValue > 0 Then s += My.Resources.Resources.Khoa + cmbID_khoa.Text
            Return s.Trim
        End Get
    End Property
    ReadOnly Property Tieu_de_khoa_hoc() As String
        Get
            Dim s As String = ""
            If cmbKhoa_hoc.SelectedValue > 0 Then s += My.Resources.Resources.Khoa_hoc + cmbKhoa_hoc.Text
            Return s.Trim
        End Get
    End Property
    ReadOnly Property Tieu_de_chuyen_nganh() As String
        Get
            Dim s As String = ""
            If cmbID_chuyen_nganh.SelectedValue > 0 Then s += My.Resources.Resources.Chuyen_nganh_viet_tat + cmbID_chuyen_nganh.Text
            Return s.Trim
        End Get
    End Property
    ReadOnly Property Tieu_de_lop() As String
        Get
            Dim s As String = ""
            If cmbID_lop.SelectedValue > 0 Then s += My.Resources.Resources.Lop + cmbID_lop.Text
            Return s.Trim
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Creates the five combos that every handler and property reads.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
