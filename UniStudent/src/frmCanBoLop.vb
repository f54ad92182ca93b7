' Lets the user assign a role, a start year, an end year and a secondary role text to a list of
' students, and then save or delete those records. The constructor stores the edit flag and the ID
' values. Load_data reads them later to choose its source: existing role records when editing, or
' a student list built from the passed IDs otherwise. Every handler works on the same DataView
' bound to grdDanhSachSinhVien. Save, delete and the add dialog change rows through that view, and
' save and delete then rebind it from Load_data.
Imports GarviLin.Entity.Entity
Imports GarviLin.BLL.Business

Public Class frmCanBoLop
    ''' <summary>
    ''' Student IDs that Load_data uses when not editing. The constructor replaces this empty list
    ''' with the caller's list, and adding students through the search dialog does not extend it.
    ''' </summary>
    Private marrID_sv As New ArrayList()
    ''' <summary>
    ''' Passed with mID_lops to CanBoLop_BLL when editing. mID_lops also goes to the search dialog
    ''' and to DanhSachSinhVien_BLL.
    ''' </summary>
    Private mID_svs As String = ""
    Private mID_lops As String = ""
    ''' <summary>
    ''' Chooses which loader Load_data uses, and whether save first looks up a record by the row's
    ''' own stored start year and role.
    ''' </summary>
    Public mEdit As Boolean = False
    Public mAdd As Boolean = False

    ''' <summary>
    ''' The fields are set before InitializeComponent and are read only in the Load handler and
    ''' later, so they are ready by the time the grid is first filled.
    ''' </summary>
    Public Sub New(ByVal ID_svs As String, ByVal ID_lops As String, ByVal Edit As Boolean, ByVal arrID_sv As ArrayList)

        marrID_sv = arrID_sv
        mID_lops = ID_lops
        mID_svs = ID_svs
        mEdit = Edit
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#Region "Form Load"

    Private Sub frmCanBoLop_Load(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles MyBase.Load
        Add_Nam(cmbTu_nam)
        Add_Nam(cmbDen_nam)

        Dim objDm As New DanhMuc_BLL()
        Dim tblChucDanh As DataTable = objDm.DanhMuc_Load("svChucDanh", "ID_chuc_danh", "Chuc_danh")
        Dim tblChucDanhKiem As DataTable = objDm.DanhMuc_Load("svChucDanh", "ID_chuc_danh", "Chuc_danh")

        FillCombo(cmbChucDanh, tblChucDanh)
        FillCombo(cmbChucDanhKiem, tblChucDanhKiem)
        SetQuyenTruyCap(cmdSave, cmdAdd, Nothing, cmdDelete)
        SetUpDataGridView(grdDanhSachSinhVien)
        ' The grid's first contents depend on mEdit through Load_data.
        grdDanhSachSinhVien.DataSource = Load_data()

    End Sub
    Private Sub frmCanBoLop_Paint(ByVal sender As Object, _
                                ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim sRect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' A 90-degree angle gives a top-to-bottom gradient from gBgColor1 to gBgColor2. The brush
        ' is disposed after each fill because Paint runs on every redraw.
        Dim myBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(sRect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(myBrush, 0, 0, Me.Width, Me.Height)
        myBrush.Dispose()

    End Sub
    Private Sub frmCanBoLop_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' The Delete key is passed to HandleCombo_Delkey with the whole form.
            HandleCombo_Delkey(Me)
        End If
    End Sub
#End Region

#Region "Action"
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If Not CheckInputData() Then
                Exit Sub
            End If
            Label4.Focus()
            Dim objCBL As New CanBoLop
            Dim objCBL_BLL As New CanBoLop_BLL()
            Dim i As Integer
            ' The loop goes by the view's Count and indexer, so it visits the rows the view
            ' exposes, in the view's order.
            Dim tblCanBoLop As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)
            ' The log text starts with the chosen role's display text, and each row's Ma_sv is
            ' appended followed by "; ".
            Dim strLog As String = "Thêm cán bộ lớp " & cmbChucDanh.Text & " gồm những sinh viên sau: "
            For i = 0 To tblCanBoLop.Count - 1
                objCBL.ID_sv = CInt(tblCanBoLop(i)("ID_sv"))
                ' Every row gets the same years, role and secondary role from the combos. Only
                ' ID_sv and the note come from the row itself.
                objCBL.Nam_bat_dau = CInt(cmbTu_nam.SelectedValue)
                objCBL.Nam_ket_thuc = CInt(cmbDen_nam.SelectedValue)
                objCBL.ID_chuc_danh = CInt(cmbChucDanh.SelectedValue)
                objCBL.Chuc_danh_kiem = cmbChucDanhKiem.Text
                objCBL.Ghi_chu_can_bo_lop = tblCanBoLop(i)("Ghi_chu_can_bo_lop").ToString
                'kiem tra xem cán bộ lớp này đã tồn tại trong CSDL chưa
                'neu tồn tại rồi thì update, không thì insert
                'dung cho TH edit danh sách cán bộ lớp
                If mEdit AndAlso Not IsDBNull(tblCanBoLop(i)("Nam_bat_dau")) AndAlso Not IsDBNull(tblCanBoLop(i)("ID_chuc_danh")) AndAlso _
                        objCBL_BLL.CheckExist_svCanBoLop(objCBL.ID_sv, CInt(tblCanBoLop(i)("Nam_bat_dau")), CInt(tblCanBoLop(i)("ID_chuc_danh"))) Then
                    ' The row's own ID_chuc_danh and Nam_bat_dau find the stored record, and the role
                    ' and years picked replace them, so an edit can move a student from one role to
                    ' another.
                    objCBL_BLL.Update_CanBoLop(objCBL, objCBL.ID_sv, CInt(tblCanBoLop(i)("Nam_bat_dau")), _
                                                CInt(tblCanBoLop(i)("ID_chuc_danh")), CInt(cmbChucDanh.SelectedValue))
                Else
                    'neu chuc danh cua sv do da ton tai trong csdl roi thi cap nhat
                    'neu khong thi insert
                    If objCBL_BLL.CheckExist_svCanBoLop(objCBL.ID_sv, objCBL.Nam_bat_dau, objCBL.ID_chuc_danh) Then
                        ' Here the stored record is found by the selected start year and role
                        ' rather than the row's. For example, picking 2021 and role 5 for a
                        ' student who already has (2021, 5) updates that record instead of
                        ' inserting a duplicate.
                        objCBL_BLL.Update_CanBoLop(objCBL, objCBL.ID_sv, objCBL.Nam_bat_dau, _
                                                CInt(tblCanBoLop(i)("ID_chuc_danh")), CInt(cmbChucDanh.SelectedValue))
                    Else
                        objCBL_BLL.Insert_CanBoLop(objCBL)
                    End If
                End If

                ' A student is added to the log whichever branch ran.
                strLog &= tblCanBoLop(i)("Ma_sv").ToString & "; "

            Next
            ' The log is written once, after every row has been handled.
            SaveLog(LoaiSuKien.Them, strLog)
            Thongbao("Bạn đã cập nhật chức danh thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' In add mode the reload rebuilds the grid from marrID_sv only.
            grdDanhSachSinhVien.DataSource = Load_data()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            ' Commits a pending cell edit so a checkbox just clicked counts in the Chon test
            ' below.
            grdDanhSachSinhVien.EndEdit()
            Dim tblCanBoLop As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)
            ' An empty view ends the handler with no message.
            If tblCanBoLop.Count <= 0 Then
                Exit Sub
            End If
            Dim objCanBoLop As New CanBoLop_BLL()
            For i As Integer = 0 To tblCanBoLop.Count - 1
                If CBool(tblCanBoLop(i)("Chon")) Then
                    ' Each checked row is deleted by the key of student, start year and role.
                    objCanBoLop.Delete_CanBoLop(CInt(tblCanBoLop(i)("ID_sv")), CInt(tblCanBoLop(i)("Nam_bat_dau")), CInt(tblCanBoLop(i)("ID_chuc_danh")))
                End If
            Next
            Thongbao("Bạn đã xóa chức danh cán bộ lớp thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            grdDanhSachSinhVien.DataSource = Load_data()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim tblSinhVien As DataTable
        Dim tblCanBoLop As DataView = New DataView()
        tblCanBoLop = CType(grdDanhSachSinhVien.DataSource, DataView)
        tblSinhVien = New DataTable()

        Dim xFrmSearchSinhVien As New frmSearchSinhVien()
        xFrmSearchSinhVien.mID_lops = mID_lops
        xFrmSearchSinhVien.ShowDialog()
        ' A Tag of 1 means the user confirmed. Otherwise the current view is bound again
        ' unchanged.
        If (xFrmSearchSinhVien.Tag = 1) Then '1-dong y
            Dim nID_svs As String = xFrmSearchSinhVien.pID_svs
            ' pID_svs holds comma-separated IDs, and each one is converted with CInt; for example
            ' "12,15" becomes 12 and 15.
            Dim arrsplit() As String = nID_svs.Split(","c)
            Dim arrID_sv As New ArrayList()

            For i As Integer = 0 To arrsplit.Length - 1
                arrID_sv.Add(CInt(arrsplit(i)))
            Next
            Dim tbl As DataRow
            Dim objCanBoLop As New DanhSachSinhVien_BLL(mID_lops, False)
            tblSinhVien = objCanBoLop.Danh_sach_sinh_vien_can_bo(arrID_sv, "")
            ' With no source yet, the new table's view becomes the source. Otherwise each row is
            ' copied into the existing table by ItemArray, which relies on both tables having the
            ' same column order. Nothing checks whether a student is already listed, so picking
            ' one again adds another row.
            If tblCanBoLop Is Nothing Then
                tblCanBoLop = tblSinhVien.DefaultView
            Else
                For k As Integer = 0 To tblSinhVien.Rows.Count - 1
                    tbl = tblCanBoLop.Table.NewRow
                    tbl.ItemArray = tblSinhVien.Rows(k).ItemArray
                    tblCanBoLop.Table.Rows.Add(tbl)
                Next
            End If

        End If
        grdDanhSachSinhVien.DataSource = tblCanBoLop
    End Sub
#End Region

#Region "Function Sub"
    Private Function CheckInputData() As Boolean
        Dim objCtrlFocus As Control = Nothing
        ' The error provider is disposed before the checks and is then passed to SetErrPro for
        ' each empty combo.
        If Not ErrorProvider1 Is Nothing Then
            ErrorProvider1.Dispose()
        End If
        If cmbChucDanh.SelectedValue Is Nothing Then
            SetErrPro(cmbChucDanh, ErrorProvider1, "Bạn hãy chọn chức danh !", ErrorIconAlignment.MiddleLeft)
            ' objCtrlFocus keeps only the first failure, in the order role, start year, end year,
            ' so focus lands on the earliest empty combo.
            If objCtrlFocus Is Nothing Then
                objCtrlFocus = cmbChucDanh
            End If
        End If
        If cmbTu_nam.SelectedValue Is Nothing Then
            SetErrPro(cmbTu_nam, ErrorProvider1, "Bạn hãy chọn từ năm  !", ErrorIconAlignment.MiddleLeft)
            If objCtrlFocus Is Nothing Then
                objCtrlFocus = cmbTu_nam
            End If
        End If
        If cmbDen_nam.SelectedValue Is Nothing Then
            SetErrPro(cmbDen_nam, ErrorProvider1, "Bạn hãy chọn đến năm !", ErrorIconAlignment.MiddleLeft)
            If objCtrlFocus Is Nothing Then
                objCtrlFocus = cmbDen_nam
            End If
        End If

        ' All failures share one message box, then focus moves to the first failing control.
        If Not objCtrlFocus Is Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            objCtrlFocus.Focus()
            Return False
        End If
        Return True
    End Function
    Private Function Load_data() As DataView
        Dim tblCanBoLop As DataView
        ' When editing, the list comes from the stored role records for mID_lops and mID_svs.
        ' Otherwise it comes from the student rows for marrID_sv.
        If mEdit Then
            Dim objCanBoLop As New CanBoLop_BLL(mID_lops, mID_svs)
            tblCanBoLop = objCanBoLop.Load_CanBoLop_List().DefaultView()
            Return tblCanBoLop

        Else
            Dim objSinhVien As New DanhSachSinhVien_BLL(mID_lops, False)
            tblCanBoLop = objSinhVien.Danh_sach_sinh_vien_can_bo(marrID_sv, mID_lops).DefaultView
            Return tblCanBoLop
        End If

    End Function
#End Region


    ''' <summary>
    ''' Copies the current row into the combos. The end year is set only when the row has one, and
    ''' the role and secondary role only when their combos are empty, so a choice the user already
    ''' made stays while moving between rows. Any exception, such as there being no current row,
    ''' leaves the combos as they were.
    ''' </summary>
    Private Sub Fill_Form()
        Dim tblCanBoLop As DataView
        Dim intIdx As Integer
        Try

            tblCanBoLop = CType(grdDanhSachSinhVien.DataSource, DataView)
            If tblCanBoLop Is Nothing Then Exit Sub
            If tblCanBoLop.Count <= 0 Then Exit Sub

            intIdx = grdDanhSachSinhVien.CurrentRow.Index

            cmbTu_nam.SelectedValue = tblCanBoLop(intIdx)("Nam_bat_dau")
            If tblCanBoLop(intIdx)("Nam_ket_thuc").ToString <> "" Then
                cmbDen_nam.SelectedValue = tblCanBoLop(intIdx)("Nam_ket_thuc")
            End If
            If cmbChucDanh.Text.ToString = "" Then
                cmbChucDanh.SelectedValue = tblCanBoLop(intIdx)("ID_chuc_danh")
            End If
            If cmbChucDanhKiem.Text.ToString = "" Then
                cmbChucDanhKiem.Text = CStr(tblCanBoLop(intIdx)("Chuc_danh_kiem"))
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs each time the current cell changes, including moves within the same row.
    ''' </summary>
    Private Sub grdDanhSachSinhVien_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDanhSachSinhVien.CurrentCellChanged
        Fill_Form()
    End Sub
End Class
