' A Windows Forms dialog that builds a grid of students and saves one DangVienSinhVien record per
' student, using the object type and the optional admission date entered on the form. In edit
' mode, Load fills the grid from DangVienSinhVien_BLL for mID_lops, optionally narrowed to one
' student. In add mode the grid starts empty and cmdAdd fills it from the frmSearchSinhVien
' dialog. cmdDelete removes rows, and cmdSave, once CheckInputData passes, writes the same values
' for every row still in the view. The grid's DataSource DataView is the shared state that each
' handler reads and then assigns back.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Imports GarviLin.UniLibrary
Imports GarviLin.Entity
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Public Class frmDangVienSinhVienAdd


    ''' <summary>
    ''' Zero means no single student was given, so Load shows every row returned for the class list.
    ''' </summary>
    Private mID_sv As Integer = 0
    ''' <summary>
    ''' Chooses between the Update path and the Insert path in cmdSave, and whether Load prefills
    ''' the grid.
    ''' </summary>
    Private mEdit As Boolean = False
    Private mLy_do As String = ""
    Private mID_lops As String

    Public Sub New()
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' The fields are set before InitializeComponent, and the Load handler reads them later.
    ''' </summary>
    Public Sub New(ByVal ID_lops As String, Optional ByVal ID_sv As Integer = 0, Optional ByVal Edit As Boolean = False)


        mEdit = Edit
        mID_lops = ID_lops
        mID_sv = ID_sv
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmDangVienSinhVienAdd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpDataGridView(grdDanhSachSinhVien)
        If mEdit = True Then
            Dim vDataView As New DataView
            Dim vBLL As New DangVienSinhVien_BLL(mID_lops)
            vDataView = vBLL.DanhSachDangVienSinhVien().DefaultView
            ' For example, mID_sv = 15 gives the filter "ID_sv = 15", which leaves only that
            ' student's rows visible.
            If mID_sv > 0 Then
                vDataView.RowFilter = "ID_sv = " & mID_sv.ToString
            End If

            grdDanhSachSinhVien.DataSource = vDataView
        End If
        SetQuyenTruyCap(cmdSave, cmdAdd, Nothing, cmdDelete)

    End Sub
    ''' <summary>
    ''' Paints the whole form with a vertical gradient, since 90 degrees runs from gBgColor1 at the
    ''' top to gBgColor2 at the bottom. The brush is disposed after each paint.
    ''' </summary>
    Private Sub frmKyLuat_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim ARect As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim ABrush As Brush
        ABrush = New LinearGradientBrush(ARect, mdlCommon.gBgColor1, _
        mdlCommon.gBgColor2, 90.0!)
        e.Graphics.FillRectangle(ABrush, 0, 0, Me.Width, Me.Height)
        ABrush.Dispose()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            Dim vDataView As New DataView
            vDataView = CType(grdDanhSachSinhVien.DataSource, DataView)
            Dim vTable As New DataTable
            Dim vfrm As New frmSearchSinhVien
            vfrm.mID_lops = mID_lops
            vfrm.ShowDialog()
            ' A Tag of 1 means the search dialog closed with a selection, so any other value
            ' leaves the grid unchanged.
            If vfrm.Tag = 1 Then
                Dim strID_sv As String = vfrm.pID_svs
                ' pID_svs is a comma-separated list, so "3,7" becomes {"3","7"} before it is
                ' passed to Danh_sach_sinh_vien.
                Dim ArrID_sv() As String = strID_sv.Split(CType(",", Char))
                Dim vBLL As New DanhSachSinhVien_BLL(mID_lops, False)
                vTable = vBLL.Danh_sach_sinh_vien(ArrID_sv)
                ' With an empty grid, the fetched table's own view becomes the data source and
                ' needs no copying.
                If vDataView Is Nothing Then
                    vDataView = vTable.DefaultView
                Else
                    Dim vID_sv_old As Integer = 0
                    'Fill in the table
                    vTable.DefaultView.Sort = "ID_sv"
                    For i As Integer = 0 To vTable.DefaultView.Count - 1
                        If vID_sv_old <> vTable.DefaultView.Item(i)("ID_sv") Then
                            Dim vRow As DataRow = vDataView.Table.NewRow
                            vRow("Chon") = vTable.DefaultView.Item(i)("Chon")
                            vRow("ID_SV") = vTable.DefaultView.Item(i)("ID_SV")
                            vRow("Ma_sv") = vTable.DefaultView.Item(i)("Ma_sv")
                            vRow("Ho_ten") = vTable.DefaultView.Item(i)("Ho_ten")
                            ' An empty birth date or class ID is left unset on the new row instead
                            ' of being copied.
                            If vTable.DefaultView.Item(i)("Ngay_sinh").ToString <> "" Then vRow("Ngay_sinh") = vTable.DefaultView.Item(i)("Ngay_sinh")
                            vRow("Ten_lop") = vTable.DefaultView.Item(i)("Ten_lop")
                            If vTable.DefaultView.Item(i)("ID_lop").ToString <> "" Then vRow("ID_lop") = vTable.DefaultView.Item(i)("ID_lop")
                            vDataView.Table.Rows.Add(vRow)
                            vID_sv_old = vTable.DefaultView.Item(i)("ID_sv")
                        End If


                    Next
                End If
            End If
            vfrm.Dispose()
            grdDanhSachSinhVien.DataSource = vDataView
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            Dim vDataView As DataView
            vDataView = CType(grdDanhSachSinhVien.DataSource, DataView)
            If vDataView Is Nothing Then Exit Sub
            If grdDanhSachSinhVien.CurrentRow Is Nothing Then Exit Sub
            ' The grid row index is used directly as the DataView index, so it depends on the grid
            ' showing rows in the view's order.
            Dim vIndex As Integer = grdDanhSachSinhVien.CurrentRow.Index
            ' Delete marks the row deleted, which drops it from the view, so cmdSave's loop no
            ' longer reaches it.
            vDataView.Item(vIndex).Delete()

            grdDanhSachSinhVien.DataSource = vDataView
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If CheckInputData() = False Then Exit Sub
            Dim vBLL As New DangVienSinhVien_BLL
            Dim vDangVienSinhVien As New DangVienSinhVien
            Dim vDataView As DataView
            vDataView = CType(grdDanhSachSinhVien.DataSource, DataView)
            If vDataView Is Nothing Then Exit Sub
            vDangVienSinhVien.Doi_tuong_dang = cmbLoai_doi_tuong.Text
            ' When the date picker is unchecked, the admission date is saved as Nothing.
            If dtmNgay_ket_nap.Checked = True Then
                vDangVienSinhVien.Ngay_ket_nap_dang = dtmNgay_ket_nap.Value
            Else
                vDangVienSinhVien.Ngay_ket_nap_dang = Nothing
            End If
            ' One entity instance is reused for every row, and only ID_sv changes on the insert
            ' path.
            If mEdit = True Then
                For i As Integer = 0 To vDataView.Count - 1
                    vBLL.Update_DangVienSinhVien(vDangVienSinhVien, vDataView.Item(i)("ID_sv"))
                Next
            Else
                For i As Integer = 0 To vDataView.Count - 1
                    ' Students who already have a record are skipped, so saving again does not
                    ' insert them twice.
                    If vBLL.CheckExit_DangVienSinhVien(vDataView.Item(i)("ID_sv")) = False Then
                        vDangVienSinhVien.ID_sv = vDataView.Item(i)("ID_sv")
                        vBLL.Insert_DangVienSinhVien(vDangVienSinhVien)
                    End If
                Next
            End If
            Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Me.Close()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when no control was flagged. Otherwise it beeps, shows a message and focuses
    ''' the first flagged control before returning False.
    ''' </summary>
    Private Function CheckInputData() As Boolean

        Dim ctrlFocus As Control = Nothing
        ' Disposing the previous ErrorProvider clears any error icons left from an earlier check.
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()
        ' A SelectedIndex below zero means no list item was chosen, even if text was typed into
        ' the combo box.
        If cmbLoai_doi_tuong.SelectedIndex < 0 Then
            SetErrPro(cmbLoai_doi_tuong, ErrorProvider1, "Bạn hãy loại đối tượng !", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = cmbLoai_doi_tuong
        End If

        If ctrlFocus IsNot Nothing Then

        Else
            Return True
        End If
        Beep()

        Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        CheckInputData = False
        ctrlFocus.Focus()
    End Function

End Class
