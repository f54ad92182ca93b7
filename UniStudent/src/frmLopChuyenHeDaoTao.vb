''' <summary>
''' Dialog that moves the classes of one intake year from an old training system to a new one in a
''' single call. The caller opens it through the ShowDialog overload, which stores the year and the
''' old system ID before Load fills both system combos and preselects those values. Save validates
''' the input, asks for confirmation, calls Lop_BLL.ChuyenHeDaoTao and, when it returns 1, writes a
''' log entry, sets Tag to 1 and closes. Any other result is reported as no class moved, and
''' exceptions are shown as a message.
''' </summary>
Public Class frmLopChuyenHeDaoTao

#Region " Khai bao bien "

    Private Loader As Boolean = False
    ''' <summary>
    ''' Year and old system ID kept by the ShowDialog overload until Load copies them into the
    ''' controls.
    ''' </summary>
    Private mKhoa_hoc As Integer
    Private mID_he_cu As Integer

#End Region

#Region " Cac thu tuc "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Use this overload rather than the inherited ShowDialog, because the fields must be set
    ''' before Load runs; otherwise Load shows year 0 and selects system 0.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal Khoa_hoc As Integer, ByVal ID_he_cu As Integer)

        mKhoa_hoc = Khoa_hoc
        mID_he_cu = ID_he_cu
        MyBase.ShowDialog()

    End Sub

    Private Sub frmLop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The combos need their data sources before SelectedValue is set below, or there is no
        ' item for the preset ID to match.
        Fill_Combo()

        txtKhoa_hoc.Text = mKhoa_hoc
        cmbID_he_cu.SelectedValue = mID_he_cu

        Call SetQuyenTruyCap(Me.cmdSave, Nothing, Nothing, Nothing, Nothing)
        Loader = True

    End Sub

    Private Sub frmLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        ' An angle of 90 makes the gradient run from gBgColor1 at the top to gBgColor2 at the
        ' bottom of the whole form.
        Using br As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
            e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        End Using

    End Sub

    Private Sub txtKhoa_hoc_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKhoa_hoc.KeyPress

        ' The keystroke is dropped whenever HandleNumberKey returns True.
        e.Handled = HandleNumberKey(e.KeyChar, "")

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try

            If Not CheckInputData() Then Exit Sub

            Dim objLop As New GarviLin.BLL.Business.Lop_BLL
            Dim StrSQL As String = ""
            Dim result As Integer = 0

            If Thongbao("Chắc chắn bạn muốn Chuyển hệ đào tạo từ " & cmbID_he_cu.Text & " sang hệ đào tạo mới " & cmbID_he_moi.Text & " của khóa học " & txtKhoa_hoc.Text & " không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then

                ' Only a result of exactly 1 counts as success; 0 or any other value takes the "no
                ' class moved" branch.
                result = objLop.ChuyenHeDaoTao(cmbID_he_cu.SelectedValue, txtKhoa_hoc.Text, cmbID_he_moi.SelectedValue)

                If result = 1 Then
                    StrSQL = "Chuyển hệ đào tạo từ " & cmbID_he_cu.Text & " sang hệ đào tạo mới " & cmbID_he_moi.Text & " của khóa học " & txtKhoa_hoc.Text

                    Call SaveLog(LoaiSuKien.Sua, StrSQL)

                    Thongbao("Bạn đã chuyển hệ đào tạo thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    ' Tag is set to 1 only on this success path, so the caller can tell whether a
                    ' transfer took place.
                    Me.Tag = 1
                    Me.Close()
                Else
                    Thongbao("Không có lớp nào được chuyển hệ đào tạo từ " & cmbID_he_cu.Text & " sang hệ đào tạo mới " & cmbID_he_moi.Text & " của khóa học " & txtKhoa_hoc.Text, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If

            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub

    Private Sub Fill_Combo()

        Dim objDanhMuc As New GarviLin.BLL.Business.DanhMuc_BLL
        Dim tblhecu As New DataTable
        Dim tblhemoi As New DataTable

        ' The same query is loaded into two separate tables so each combo is bound to its own
        ' view; sharing one view would make a selection in one combo move the other.
        tblhecu = objDanhMuc.LoadDanhMuc("Select ID_he,Ten_he from svHe ORDER BY Ten_he")
        tblhemoi = objDanhMuc.LoadDanhMuc("Select ID_he,Ten_he from svHe ORDER BY Ten_he")

        FillCombo(cmbID_he_cu, tblhecu.DefaultView)
        FillCombo(cmbID_he_moi, tblhemoi.DefaultView)

    End Sub

    ''' <summary>
    ''' Checks every field before reporting, so all invalid boxes get an error icon at once, while
    ''' objControl keeps only the first failing control for focus.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim objControl As Control = Nothing

        If ErrorProvider1 IsNot Nothing Then
            ErrorProvider1.Dispose()
        End If

        If cmbID_he_cu.SelectedValue Is Nothing Then
            SetErrPro(Me.cmbID_he_cu, Me.ErrorProvider1, "Bạn hãy chọn hệ đào tạo !", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = cmbID_he_cu
        ElseIf cmbID_he_cu.SelectedValue < 0 Then
            SetErrPro(Me.cmbID_he_cu, Me.ErrorProvider1, "Bạn hãy chọn hệ đào tạo !", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = cmbID_he_cu
        End If

        If cmbID_he_moi.SelectedValue Is Nothing Then
            SetErrPro(Me.cmbID_he_moi, Me.ErrorProvider1, "Bạn hãy chọn hệ đào tạo mới !", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = cmbID_he_moi
        ElseIf cmbID_he_moi.SelectedValue < 0 Then
            SetErrPro(Me.cmbID_he_moi, Me.ErrorProvider1, "Bạn hãy chọn hệ đào tạo mới !", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = cmbID_he_moi
        End If

        ' A transfer to the same system is rejected; for example, old ID 3 and new ID 3 put the
        ' error on the new-system combo.
        If cmbID_he_moi.SelectedValue = cmbID_he_cu.SelectedValue Then
            SetErrPro(Me.cmbID_he_moi, Me.ErrorProvider1, "Bạn hãy chọn hệ đào tạo mới khác với hệ đào tạo cũ !", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = cmbID_he_moi
        End If

        If txtKhoa_hoc.Text = "" Then
            SetErrPro(Me.txtKhoa_hoc, Me.ErrorProvider1, "Bạn hãy nhập khóa học !", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = txtKhoa_hoc
        ElseIf Not IsNumeric(txtKhoa_hoc.Text.Trim) Then
            SetErrPro(Me.txtKhoa_hoc, Me.ErrorProvider1, "Bạn hãy nhập khóa học dạng số !", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = txtKhoa_hoc
        End If

        If objControl Is Nothing Then Return True

        Beep()
        Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        ' Assigning to the function name sets the False result returned once focus has moved to
        ' the first bad control.
        CheckInputData = False
        objControl.Focus()
    End Function

#End Region

End Class
