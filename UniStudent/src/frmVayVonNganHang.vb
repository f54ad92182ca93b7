' Records a loan entry (amount, date and a bank picked from a combo) for a list of students in a
' chosen term and year, or edits one existing entry. The constructor stores the class ids, entry
' id, term, year and edit flag, and Load reads them to pick new-entry or edit mode. In new-entry
' mode, cmdAdd fills the grid from a student search dialog and cmdDelete removes grid rows.
' cmdSave checks input through CheckInputData, then writes one record per grid row, skipping
' students already recorded for that term and year. In edit mode the grid holds the rows loaded
' for mID_vay_von, and saving updates that entry instead.
Imports GarviLin.Entity.Entity
Imports GarviLin.BLL.Business

Public Class frmVayVonNganHang

#Region " Khai bao bien "
    ''' <summary>
    ''' Id of the entry being edited; it is used only when mEdit is True.
    ''' </summary>
    Private mID_vay_von As Integer = 0
    ''' <summary>
    ''' Passed to VayVonNganHang_BLL when loading in edit mode; it stays Nothing with the
    ''' parameterless constructor.
    ''' </summary>
    Private mID_lops As String
    Private mHoc_ky As Integer = 0
    Private mNam_hoc As String = ""
    ''' <summary>
    ''' Chooses between editing one entry and inserting entries for many students; it stays False
    ''' with the parameterless constructor.
    ''' </summary>
    Private mEdit As Boolean = False
#End Region

#Region " Khai bao ham dung "
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' The fields are set before InitializeComponent. Load reads them later, so they must hold
    ''' their values before the form is shown.
    ''' </summary>
    Public Sub New(ByVal ID_lops As String, Optional ByVal ID_vay_von As Integer = 0, Optional ByVal Hoc_ky As Integer = 0, Optional ByVal Nam_hoc As String = "", Optional ByVal Edit As Boolean = False)
        MyBase.New()
        mEdit = Edit
        mID_lops = ID_lops
        mID_vay_von = ID_vay_von
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#End Region

#Region " Khai bao su kien cua form "
    Private Sub frmVayVonNganHang_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Fill_combo()

        SetUpDataGridView(grdDanhSachSinhVien)
        ' The combos must already be filled by Fill_combo before SelectedValue is set below, or
        ' the selection would find no matching item.
        If mEdit Then
            ' Add and delete are disabled so the grid keeps exactly the rows of the entry being
            ' edited. Save reads the student from row 0 only.
            cmdAdd.Enabled = False
            cmdDelete.Enabled = False
            Dim DV As New DataView
            Dim objVayVonBll As New VayVonNganHang_BLL(mID_lops, mHoc_ky, mNam_hoc)
            DV = objVayVonBll.Load_SinhVienVayVon(mID_vay_von).DefaultView
            cmbHoc_ky.SelectedValue = mHoc_ky
            cmbNam_hoc.Text = mNam_hoc
            txtSoTien.Text = DV(0)("So_tien")
            dtmNgayVay.Checked = True
            dtmNgayVay.Value = DV(0)("Ngay_vay")
            cmbNganHang.SelectedValue = DV(0)("ID_ngan_hang")
            grdDanhSachSinhVien.DataSource = DV
        End If
        ' This runs after the edit-mode button states are set.
        SetQuyenTruyCap(cmdSave, cmdAdd, Nothing, cmdDelete)
    End Sub
    Private Sub frmVayVonNganHang_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Tạo ra bề mặt vẽ
        Dim LGBrush As Drawing2D.LinearGradientBrush
        Dim Rec As New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 gives a vertical blend, from gBgColor1 at the top to gBgColor2 at the
        ' bottom.
        LGBrush = New Drawing2D.LinearGradientBrush(Rec, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(LGBrush, 0, 0, Me.Width, Me.Height)
        LGBrush.Dispose()
    End Sub

#End Region

#Region " Cac thu tuc lien quan "
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            Dim DV As DataView
            DV = grdDanhSachSinhVien.DataSource
            If DV Is Nothing Then Exit Sub
            If grdDanhSachSinhVien.CurrentRow Is Nothing Then Exit Sub
            ' The grid row index is used directly as the DataView index, which assumes the grid
            ' shows rows in the view's order.
            Dim i As Integer = grdDanhSachSinhVien.CurrentRow.Index
            DV(i).Delete()
            grdDanhSachSinhVien.DataSource = DV
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim DV As New DataView
        DV = grdDanhSachSinhVien.DataSource

        Dim DT As New DataTable

        Dim S As New frmSearchSinhVien
        S.ShowDialog()
        If S.Tag = 1 Then
            ' pID_svs is a comma-separated id list. For example, "5,9" becomes two ids, and each
            ' becomes one grid row.
            Dim arrStrID() As String = S.pID_svs.Split(",")
            Dim bl As New DanhSachSinhVien_BLL(gobjUser.dsID_lop_sql, False)
            DT = bl.Danh_sach_sinh_vien(arrStrID)
            ' On the first add there is no source yet, so the fetched table's view is used
            ' directly.
            If DV Is Nothing Then
                DV = DT.DefaultView
            Else
                For i As Integer = 0 To DT.Rows.Count - 1
                    Dim row As DataRow = DV.Table.NewRow
                    ' Copying through ItemArray assumes the fetched table has the same column
                    ' layout as the grid's table. Ids already in the grid are not filtered out
                    ' here.
                    row.ItemArray = DT.Rows(i).ItemArray
                    DV.Table.Rows.Add(row)
                Next
            End If

        End If
        ' This runs even when the dialog was cancelled, which simply rebinds the current view.
        grdDanhSachSinhVien.DataSource = DV
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If CheckInputData() = False Then Exit Sub
            Dim bl As New VayVonNganHang_BLL
            Dim VVNH As New VayVonNganHang
            Dim DV As DataView
            DV = grdDanhSachSinhVien.DataSource
            If DV Is Nothing Then Exit Sub
            VVNH.Hoc_ky = cmbHoc_ky.SelectedValue
            VVNH.Nam_hoc = cmbNam_hoc.Text
            VVNH.Ngay_vay = dtmNgayVay.Value
            ' The bank id is set only for a positive selection. Otherwise the entity keeps its
            ' default.
            If cmbNganHang.SelectedValue > 0 Then VVNH.ID_Ngan_hang = cmbNganHang.SelectedValue
            ' IsNumeric in CheckInputData has already passed. CInt rounds a fraction, so "12.5"
            ' becomes 12. A value above the Integer range throws and is shown by the Catch.
            VVNH.So_tien = CInt(txtSoTien.Text)
            If mEdit Then
                VVNH.ID_sv = DV(0)("ID_sv")
                bl.Update_SinhVienVayVonNganHang(VVNH, mID_vay_von)
            Else
                ' One entity object is reused, and only ID_sv changes on each pass, so all rows
                ' share the same term, year, date, bank and amount.
                For i As Integer = 0 To DV.Count - 1
                    VVNH.ID_sv = DV(i)("ID_sv")
                    ' A student who already has an entry for this term and year is skipped without
                    ' a message.
                    If bl.CheckExist_SinhVienVayVonNganHang(DV(i)("ID_sv"), VVNH.Hoc_ky, VVNH.Nam_hoc) = False Then
                        bl.Insert_SinhVienVayVonNganHang(VVNH)
                    End If
                Next
            End If
            Thongbao("Đã cập nhật thông tin vay vốn ngân hàng thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    Private Function CheckInputData() As Boolean

        ' Holds the first control that fails a check, so focus goes to the earliest error while
        ' every failing control still gets its marker.
        Dim objErrControl As Control = Nothing

        If Not ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()


        If cmbHoc_ky.SelectedValue < 0 Then
            SetErrPro(cmbHoc_ky, ErrorProvider1, "Bạn hãy chọn học kỳ !", ErrorIconAlignment.MiddleLeft)
            If objErrControl Is Nothing Then objErrControl = cmbHoc_ky
        End If
        If cmbNam_hoc.SelectedValue < 0 Then
            SetErrPro(cmbNam_hoc, ErrorProvider1, "Bạn hãy chọn năm học !", ErrorIconAlignment.MiddleLeft)
            If objErrControl Is Nothing Then objErrControl = cmbNam_hoc
        End If
        If txtSoTien.Text = "" Then
            SetErrPro(txtSoTien, ErrorProvider1, "Bạn hãy nhập số tiền vay !", ErrorIconAlignment.MiddleLeft)
            If objErrControl Is Nothing Then objErrControl = txtSoTien
        End If
        ' An empty box fails both this check and the one above, and the second message set on
        ' txtSoTien replaces the first.
        If Not IsNumeric(txtSoTien.Text) Then
            SetErrPro(txtSoTien, ErrorProvider1, "Số tiền phải là số !", ErrorIconAlignment.MiddleLeft)
            If objErrControl Is Nothing Then objErrControl = txtSoTien
        End If
        If dtmNgayVay.Checked = False Then
            SetErrPro(dtmNgayVay, ErrorProvider1, "Bạn hãy nhập ngày vay vốn !", ErrorIconAlignment.MiddleLeft)
            If objErrControl Is Nothing Then objErrControl = dtmNgayVay
        End If

        If objErrControl Is Nothing Then
            CheckInputData = True
        Else
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckInputData = False
            objErrControl.Focus()
        End If

    End Function

#End Region

    Private Sub Fill_combo()
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
        Dim bl As New DanhMuc_BLL
        ' The bank list is loaded from the svNganHang table, with ID_ngan_hang as the value and
        ' Ten_ngan_hang as the displayed text.
        Dim DV As DataView = bl.DanhMuc_Load("svNganHang", "ID_ngan_hang", "Ten_ngan_hang").DefaultView
        FillCombo(cmbNganHang, DV)
    End Sub
End Class
