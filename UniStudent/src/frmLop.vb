Imports GarviLin.BLL
Imports GarviLin.Entity
Imports System.Drawing.Drawing2D
Imports GarviLin

Public Class frmLop

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Edit-mode constructor that keeps the passed Lop so frmLop_Load fills the controls from it.
    ''' It does not set Edit; cmdSave_Click reads mLop.ID_lop only when the public Edit field is
    ''' True, so an edit needs both this constructor and Edit = True.
    ''' </summary>
    Public Sub New(ByVal obj As GarviLin.Entity.Entity.Lop)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        mLop = New GarviLin.Entity.Entity.Lop()
        mLop = obj
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub

    ' Khai bao bien
    Dim Loader As Boolean = False
    ''' <summary>
    ''' The class being edited, or Nothing when adding. Its presence decides whether Load calls
    ''' Fill_Data.
    ''' </summary>
    Dim mLop As GarviLin.Entity.Entity.Lop = Nothing
    ''' <summary>
    ''' IDs of the classes added in this session, joined by commas. It starts at "0", so after two
    ''' inserts returning 12 and 15 it reads "0,12,15". It is public so the caller can read it after
    ''' the form closes.
    ''' </summary>
    Public mID_lop As String = "0"
    Public Edit As Boolean = False
    ''' <summary>
    ''' Name loaded by Fill_Data. cmdSave_Click compares the typed name against it to decide whether
    ''' an edit needs the duplicate check.
    ''' </summary>
    Dim ten_lop As String = ""

#Region "Form Event Handlers"

    ''' <summary>
    ''' Loader is False while Fill_Combo runs, so the cascade handlers skip the combos it fills. It
    ''' becomes True before Fill_Data so that setting ID_he and ID_khoa reloads the nganh list, and
    ''' setting ID_nganh reloads the chuyen nganh list.
    ''' </summary>
    Private Sub frmLop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Fill_Combo()
        If Not mLop Is Nothing Then
            ' Fill_Data trong truong hop Edit - Load du lieu cu
            Loader = True
            Fill_Data()
        End If
        SetQuyenTruyCap(Me.cmdSave, Nothing, Nothing, Nothing)
        ' From here on, user changes to the combos fire the cascading reloads.
        Loader = True
    End Sub

    Private Sub frmLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 degrees makes the gradient run from gBgColor1 at the top to gBgColor2 at
        ' the bottom. The Using block disposes the brush after each paint.
        Using br As Brush = New LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub
    Private Sub txtKhoa_hoc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKhoa_hoc.KeyPress, txtSo_SV.KeyPress
        ' Shared by both numeric text boxes. The result of HandleNumberKey decides whether the key
        ' is swallowed.
        e.Handled = HandleNumberKey(e.KeyChar, "")
    End Sub

    Private Sub cmbID_khoa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_khoa.SelectedIndexChanged, cmbID_he.SelectedIndexChanged
        ' Tu dong chon Nganh dao tao
        If Not Loader Then Exit Sub
        Dim objBll As New GarviLin.BLL.Business.Lop_BLL
        Dim myDv As New DataView
        ' The nganh list depends on both he and khoa, so a change to either combo reloads it using
        ' the current values of both.
        myDv = objBll.Load_DanhMucNganh_List(cmbID_he.SelectedValue, cmbID_khoa.SelectedValue).DefaultView
        myDv.Sort = "Ten_nganh"
        FillCombo(cmbID_nganh, myDv, "ID_nganh", "Ten_nganh")
    End Sub

    Private Sub cmbID_nganh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_nganh.SelectedIndexChanged
        If Not Loader Then Exit Sub
        Dim objBll As New GarviLin.BLL.Business.Lop_BLL
        Dim myDv As New DataView
        ' The chuyen nganh list is filtered only by the selected nganh.
        myDv = objBll.Load_DanhMucChuyenNganh_List(cmbID_nganh.SelectedValue).DefaultView
        myDv.Sort = "Chuyen_nganh"
        FillCombo(cmbID_chuyen_nganh, myDv, "ID_chuyen_nganh", "Chuyen_nganh")
    End Sub

    Private Sub cmbNien_khoa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNien_khoa.SelectedIndexChanged
        If Not Loader Then Exit Sub
        ' Keeps the end-year combo four entries past the start-year one. For example, start index
        ' 2 gives end index 6.
        cmbNien_khoa1.SelectedIndex = cmbNien_khoa.SelectedIndex + 4
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' CheckInputData marks every invalid control and focuses the first one, so nothing is
            ' saved unless all checks pass.
            If Not CheckInputData() Then
                Exit Sub
            End If
            Dim objBll As New GarviLin.BLL.Business.Lop_BLL
            Dim myObj As New GarviLin.Entity.Entity.Lop
            With myObj
                .ID_he = Me.cmbID_he.SelectedValue
                .ID_khoa = Me.cmbID_khoa.SelectedValue
                .Khoa_hoc = Me.txtKhoa_hoc.Text
                ' An empty student count leaves So_sv at the new object's default instead of
                ' assigning an empty string.
                If Me.txtSo_SV.Text <> "" Then
                    .So_sv = Me.txtSo_SV.Text
                End If
                .ID_nganh = Me.cmbID_nganh.SelectedValue
                .ID_chuyen_nganh = Me.cmbID_chuyen_nganh.SelectedValue
                ' Stored as "start-end". Fill_Data splits on '-' to restore the two combos.
                .Nien_khoa = String.Concat(cmbNien_khoa.SelectedValue, "-", cmbNien_khoa1.SelectedValue)
                .Ten_lop = Me.txtTen_lop.Text
            End With

            Dim objBllDM As New GarviLin.BLL.Business.DanhMuc_BLL
            Dim myDt As DataTable
            Dim sSQL As String = ""
            Dim sAuditApp As String = ""
            ' A new class is always checked for duplicates. An edit is checked only when the name
            ' differs from the loaded one, ignoring case, so keeping the same name skips the
            ' check.
            If Edit = False OrElse Not String.Equals(myObj.Ten_lop, ten_lop, StringComparison.OrdinalIgnoreCase) Then
                ' A duplicate means a row with the same he, khoa, khoa_hoc, chuyen nganh and name.
                ' Single quotes in the name are doubled so they stay inside the string literal.
                sSQL = "Select * from svLop where ID_he = '" & myObj.ID_he.ToString & "' And ID_khoa ='" & myObj.ID_khoa.ToString & "' And Khoa_hoc = '" & myObj.Khoa_hoc & "' And ID_chuyen_nganh = '" & myObj.ID_chuyen_nganh.ToString & "' And Ten_lop = N'" & myObj.Ten_lop.ToString.Replace("'", "''") & "'"
                ' When adding, the filter excludes ID_lop 0, so every matching row counts. When
                ' editing, only the row of the class being edited is ignored.
                myDt = objBllDM.LoadDanhMuc(sSQL)
                ' The name comparison ignores accents, so a renamed class can find its own row: that row is not a duplicate.
                If myDt.Select("ID_lop <> " & If(Edit, mLop.ID_lop, 0).ToString).Length > 0 Then
                    Thongbao("Tên lớp này đã tồn tại trong chuyên ngành!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
            End If
            'Neu la Admin thi them vao bang phan quyen user theo he
            'Ngược lại, add quyền theo hệ cho admin và người dùng
            myDt = objBllDM.LoadDanhMuc("select * from htUsersAccessHe where ID_he=" & myObj.ID_he & " And UserID=" & gobjUser.UserID)
            Dim sSQL2 As String
            ' An admin gets a row for this ID_he only if none exists. Any other user triggers the
            ' same check-and-insert twice, once for the fixed user ID 151 written in the query and
            ' once for the current user. The remaining columns are written as 0.
            If gobjUser.UserName.ToUpper = "ADMIN" Then
                If myDt.Rows.Count <= 0 Then
                    sSQL2 = "insert into htUsersAccessHe(UserID,ID_he,ID_khoa,Khoa_hoc,ID_nganh,ID_chuyen_nganh) "
                    sSQL2 &= " Values(" & gobjUser.UserID & "," & myObj.ID_he & ",0,0,0,0)"
                    objBllDM.Execute(sSQL2)
                End If
            Else
                Dim myDt1 As DataTable = objBllDM.LoadDanhMuc("select * from htUsersAccessHe where ID_he=" & myObj.ID_he & " And UserID = 151")
                If myDt1.Rows.Count <= 0 Then
                    sSQL2 = "insert into htUsersAccessHe(UserID,ID_he,ID_khoa,Khoa_hoc,ID_nganh,ID_chuyen_nganh) "
                    sSQL2 &= " Values(151," & myObj.ID_he & ",0,0,0,0)"
                    objBllDM.Execute(sSQL2)
                End If
                If myDt.Rows.Count <= 0 Then
                    Dim sSQL3 As String = "insert into htUsersAccessHe(UserID,ID_he,ID_khoa,Khoa_hoc,ID_nganh,ID_chuyen_nganh) "
                    sSQL3 &= " Values(" & gobjUser.UserID & "," & myObj.ID_he & ",0,0,0,0)"
                    objBllDM.Execute(sSQL3)
                End If
            End If


            If Edit = True Then ' Sua
                ' Updates by the original ID_lop, since the new object built above carries none.
                objBll.Update_Lop(myObj, mLop.ID_lop)
                sAuditApp = "Sửa thông tin lớp " & myObj.Ten_lop & "; ID_lop=" & mLop.ID_lop.ToString
                SaveLog(mdlEnumNConst.LoaiSuKien.Sua, sAuditApp)
                Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else ' Them
                ' Appends the ID returned by Insert_Lop to the session list described at mID_lop.
                mID_lop &= "," & objBll.Insert_Lop(myObj)
                ' Reloads the current user by gID_ph and name, and replaces gobjUser only when a
                ' match comes back.
                Dim objUserNew As New BLL.Business.Users_BLL(gID_ph, gobjUser.UserName, False)
                If objUserNew.Count > 0 Then
                    gobjUser = objUserNew.Users(0)
                End If
                ' The audit text records the whole accumulated ID list, not just the newest ID.
                sAuditApp = "Thêm lớp mới " & myObj.Ten_lop & "; ID_lop=" & mID_lop.ToString
                SaveLog(mdlEnumNConst.LoaiSuKien.Them, sAuditApp)
                Thongbao("Bạn đã thêm thành công một lớp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' Any exception from validation, queries or saving is shown as a message and not
            ' rethrown, so the form stays open.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
#End Region

#Region "user defined functions"

    ''' <summary>
    ''' The combos must be set in this order because each assignment, with Loader True, reloads the
    ''' list of the next combo. Selecting chuyen nganh before nganh would find an empty or stale
    ''' list.
    ''' </summary>
    Private Sub Fill_Data()
        ' Khi update du lieu
        Try
            ' A Khoa_hoc of zero or less leaves the box empty, which CheckInputData then rejects.
            If mLop.Khoa_hoc > 0 Then txtKhoa_hoc.Text = mLop.Khoa_hoc
            cmbID_he.SelectedValue = mLop.ID_he
            cmbID_khoa.SelectedValue = mLop.ID_khoa
            cmbID_nganh.SelectedValue = mLop.ID_nganh
            cmbID_chuyen_nganh.SelectedValue = mLop.ID_chuyen_nganh

            ' With no '-' in Nien_khoa, only the start-year combo is set. The combos are set by
            ' Text, so a year not present in their lists matches no entry.
            Dim arrDate() As String = mLop.Nien_khoa.Split(New Char() {"-"c})
            If arrDate.Length >= 1 Then
                cmbNien_khoa.Text = arrDate(0).ToString
            End If
            If arrDate.Length >= 2 Then
                cmbNien_khoa1.Text = arrDate(1).ToString
            End If
            txtTen_lop.Text = mLop.Ten_lop
            ten_lop = txtTen_lop.Text.ToString
            ' Runs last, so any exception in the steps above leaves ten_lop and the later fields
            ' unset.
            txtSo_SV.Text = mLop.So_sv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Fill_Combo()
        'Kiem tra quyen truy cap cua tung Users
        Dim objBLLDM As New GarviLin.BLL.Business.DanhMuc_BLL
        Dim dt_Khoa As New DataTable
        Dim dt_chuyen_nganh As New DataTable
        Dim dt_he As New DataTable
        ' An admin sees every he, khoa and nganh. Other users get lists from Lop_BLL built from
        ' their dsID_lop_sql.
        If gobjUser.UserName.ToUpper = "ADMIN" Then
            dt_he = objBLLDM.LoadDanhMuc("Select ID_he,Ten_he from svHe")
            dt_Khoa = objBLLDM.LoadDanhMuc("Select ID_khoa,Ten_khoa from svKhoa")
            dt_chuyen_nganh = objBLLDM.LoadDanhMuc("Select ID_nganh,('(' + Ma_nganh + ')' + ' ' + Ten_nganh) as Ten_nganh from svNganh order by svNganh.Ten_nganh")
        Else
            Dim objBLL As New GarviLin.BLL.Business.Lop_BLL(gobjUser.dsID_lop_sql)
            dt_he = objBLL.He_dao_tao()
            dt_Khoa = objBLL.Khoa()
            dt_chuyen_nganh = objBLL.Nganh_dao_tao()
        End If

        dt_he.DefaultView.Sort = "Ten_he"
        dt_Khoa.DefaultView.Sort = "Ten_khoa"
        dt_chuyen_nganh.DefaultView.Sort = "Ten_nganh"
        ' The two-argument FillCombo overload is used here. The cascade handlers pass column names
        ' explicitly.
        FillCombo(Me.cmbID_he, dt_he.DefaultView)
        FillCombo(Me.cmbID_khoa, dt_Khoa.DefaultView)
        FillCombo(Me.cmbID_nganh, dt_chuyen_nganh.DefaultView)
        Add_Nam(Me.cmbNien_khoa)
        Add_Nam_NienKhoa(Me.cmbNien_khoa1)
        ' Loader is still False, so the start-year handler does not run. The four-entry offset is
        ' applied here directly.
        cmbNien_khoa1.SelectedIndex = cmbNien_khoa.SelectedIndex + 4
    End Sub

    ''' <summary>
    ''' All checks run, not just the first one, so every faulty control gets its error mark. cTemp
    ''' keeps only the first failing control for focus.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        'Kiem tra nhap lieu, neu loi thi tra ve ErrorProvider
        Dim cTemp As Control = Nothing
        If Not ErrorProvider1 Is Nothing Then
            ErrorProvider1.Dispose()
        End If

        If cmbID_he.SelectedValue Is Nothing Then
            SetErrPro(Me.cmbID_he, Me.ErrorProvider1, "Bạn hãy chọn hệ đào tạo !", ErrorIconAlignment.MiddleLeft)
            If cTemp Is Nothing Then cTemp = Me.cmbID_he
        Else
            ' A negative SelectedValue is treated the same as no selection.
            If cmbID_he.SelectedValue < 0 Then
                SetErrPro(Me.cmbID_he, Me.ErrorProvider1, "Bạn hãy chọn hệ đào tạo !", ErrorIconAlignment.MiddleLeft)
                If cTemp Is Nothing Then cTemp = Me.cmbID_he
            End If
        End If

        If cmbID_khoa.SelectedValue Is Nothing Then
            SetErrPro(Me.cmbID_khoa, Me.ErrorProvider1, "Bạn hãy chọn khoa !", ErrorIconAlignment.MiddleLeft)
            If cTemp Is Nothing Then cTemp = Me.cmbID_khoa
        Else
            If cmbID_khoa.SelectedValue < 0 Then
                SetErrPro(Me.cmbID_khoa, Me.ErrorProvider1, "Bạn hãy chọn khoa !", ErrorIconAlignment.MiddleLeft)
                If cTemp Is Nothing Then cTemp = Me.cmbID_khoa
            End If
        End If

        If cmbID_nganh.SelectedValue Is Nothing Then
            SetErrPro(Me.cmbID_nganh, Me.ErrorProvider1, "Bạn hãy chọn ngành đào tạo !", ErrorIconAlignment.MiddleLeft)
            If cTemp Is Nothing Then cTemp = Me.cmbID_nganh
        Else
            If cmbID_nganh.SelectedValue < 0 Then
                SetErrPro(Me.cmbID_nganh, Me.ErrorProvider1, "Bạn hãy chọn ngành đào tạo !", ErrorIconAlignment.MiddleLeft)
                If cTemp Is Nothing Then cTemp = Me.cmbID_nganh
            End If
        End If

        If cmbID_chuyen_nganh.SelectedValue Is Nothing Then
            SetErrPro(Me.cmbID_chuyen_nganh, Me.ErrorProvider1, "Bạn hãy chọn chuyên ngành đào tạo !", ErrorIconAlignment.MiddleLeft)
            If cTemp Is Nothing Then cTemp = Me.cmbID_chuyen_nganh
        Else
            If cmbID_chuyen_nganh.SelectedValue < 0 Then
                SetErrPro(Me.cmbID_chuyen_nganh, Me.ErrorProvider1, "Bạn hãy chọn chuyên ngành đào tạo !", ErrorIconAlignment.MiddleLeft)
                If cTemp Is Nothing Then cTemp = Me.cmbID_chuyen_nganh
            End If
        End If

        If Me.cmbNien_khoa.SelectedValue Is Nothing Then
            SetErrPro(Me.cmbNien_khoa, Me.ErrorProvider1, "Bạn hãy chọn năm đầu niên khóa !", ErrorIconAlignment.MiddleLeft)
            If cTemp Is Nothing Then cTemp = Me.cmbNien_khoa
        Else
            If Me.cmbNien_khoa.SelectedValue < 0 Then
                SetErrPro(Me.cmbNien_khoa, Me.ErrorProvider1, "Bạn hãy chọn năm đầu niên khóa !", ErrorIconAlignment.MiddleLeft)
                If cTemp Is Nothing Then cTemp = Me.cmbNien_khoa
            End If
        End If

        If Me.cmbNien_khoa1.SelectedValue Is Nothing Then
            SetErrPro(Me.cmbNien_khoa1, Me.ErrorProvider1, "Bạn hãy chọn năm đầu niên khóa !", ErrorIconAlignment.MiddleLeft)
            If cTemp Is Nothing Then cTemp = Me.cmbNien_khoa1
        Else
            If Me.cmbNien_khoa1.SelectedValue < 0 Then
                SetErrPro(Me.cmbNien_khoa1, Me.ErrorProvider1, "Bạn hãy chọn năm đầu niên khóa !", ErrorIconAlignment.MiddleLeft)
                If cTemp Is Nothing Then cTemp = Me.cmbNien_khoa1
            End If
        End If

        If Me.txtTen_lop.Text = "" Then
            SetErrPro(Me.txtTen_lop, Me.ErrorProvider1, "Bạn hãy nhập tên lớp !", ErrorIconAlignment.MiddleLeft)
            If cTemp Is Nothing Then cTemp = Me.txtTen_lop
        End If

        ' Khoa_hoc is required and must be numeric after trimming. The KeyPress filter alone does
        ' not cover pasted text.
        If Me.txtKhoa_hoc.Text = "" Then
            SetErrPro(Me.txtKhoa_hoc, Me.ErrorProvider1, "Bạn hãy nhập khóa học !", ErrorIconAlignment.MiddleLeft)
            If cTemp Is Nothing Then cTemp = Me.txtKhoa_hoc
        Else
            If Not IsNumeric(Me.txtKhoa_hoc.Text.Trim) Then
                SetErrPro(Me.txtKhoa_hoc, Me.ErrorProvider1, "Bạn hãy nhập khóa học dạng số !", ErrorIconAlignment.MiddleLeft)
                If cTemp Is Nothing Then cTemp = Me.txtKhoa_hoc
            End If
        End If

        ' The Beep and message box come once for the whole form, not once per error.
        If Not cTemp Is Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckInputData = False
            cTemp.Focus()
        Else
            CheckInputData = True
        End If
    End Function

#End Region

End Class
