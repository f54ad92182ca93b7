' Lets the user edit admission quotas per major for a chosen admission year and training system,
' together with the score offsets of each major's subject combinations. Changing either search
' combo reloads the quota grid and empties a per-major cache of combination views. Selecting a
' quota row fills the combination grid from that cache, querying the database on the first visit
' only. Saving writes every modified quota row, then every modified combination row held in the
' cache, and reloads so that both grids and the cache start fresh.
Imports GarviLin.UniLibrary
Imports GarviLin.Entity.Entity
Imports GarviLin.BLL.Business
Imports System.Collections.Generic
Public Class frmChiTieuTuyenSinhEVRIMEX
    Dim mdtChiTieu As New DataTable
    Dim clsChiTieu As New ChiTieuTuyenSinh_BLL
    Dim mID_chi_tieu_tuyen_sinh As Integer = 0
    ''' <summary>
    ''' Stays False until setup finishes, so the SelectedIndexChanged and SelectionChanged handlers
    ''' do nothing while the combos and grids are being filled.
    ''' </summary>
    Dim loaded As Boolean = False
    ''' <summary>
    ''' Set only through the ShowDialog overload; opening the form another way leaves it at 0, and
    ''' that 0 is passed to the quota query.
    ''' </summary>
    Dim mDot_xet As Integer
    ''' <summary>
    ''' Keyed by the major ID as text. It holds the very views bound to the combination grid, so
    ''' edits stay in their rows until they are saved or the cache is cleared.
    ''' </summary>
    Dim mTohopCache As New Dictionary(Of String, DataView)

    Private Sub frmChiTieuTuyenSinh_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing, Nothing)
            LoadComBox()

            SetUpDataGridView(grdChiTieuTuyenSinh)
            SetUpDataGridView(grdViewTohopxet)

            ' Setting the flag only after the combos have been filled keeps their selection
            ' changes from querying early; the next line then loads the grid once with the final
            ' year and system.
            loaded = True

            cmbNam_tuyen_sinh_tim_kiem_SelectedIndexChanged(sender, e)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the round number used by every quota reload before showing the form modally, so the
    ''' Load event already sees it.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal Dot_xet As Integer)
        mDot_xet = Dot_xet
        MyBase.ShowDialog()
    End Sub

    Sub LoadComBox()
        Dim mWhere As String = ""
        Dim tb As New DanhMuc_BLL
        Dim mDatatable As New DataTable

        Add_Nam(cmbNam_tuyen_sinh_tim_kiem)
        cmbNam_tuyen_sinh_tim_kiem.SelectedValue = Date.Now().Year

        mDatatable = tb.LoadDanhMuc("Select ID_he, Ten_he from svHe")
        FillCombo(cmbID_he_tim_kiem, mDatatable)
        ' Selecting index 0 needs at least one row in svHe.
        cmbID_he_tim_kiem.SelectedIndex = 0
    End Sub

    Private Sub grdChiTieuTuyenSinh_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdChiTieuTuyenSinh.SelectionChanged
        If Not loaded Or grdChiTieuTuyenSinh.CurrentCell Is Nothing Then Exit Sub
        Dim _index As Integer = grdChiTieuTuyenSinh.CurrentCell.RowIndex
        If _index < 0 Then Exit Sub

        '-Lay du lieu to hop xet tuyen phuong thuc 01
        Dim mDV As DataView = grdChiTieuTuyenSinh.DataSource
        ' For a major with ID 7 the key is "7". The first visit loads its combinations for the
        ' selected year; later visits reuse the same view, so unsaved offset edits are still
        ' shown.
        Dim mKey As String = mDV.Item(_index).Item("ID_nganh").ToString
        If Not mTohopCache.ContainsKey(mKey) Then
            mTohopCache(mKey) = clsChiTieu.Load_TuyenSinhToHopXetTuyen_Load_List(mDV.Item(_index).Item("ID_nganh"), cmbNam_tuyen_sinh_tim_kiem.SelectedValue).DefaultView
        End If
        grdViewTohopxet.DataSource = mTohopCache(mKey)
    End Sub

    Private Sub frmTruongTHPT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Both combo values are compared as numbers and must be above 0 before anything is
            ' written.
            If cmbID_he_tim_kiem.SelectedValue > 0 And cmbNam_tuyen_sinh_tim_kiem.SelectedValue > 0 Then
                '-Lưu chỉ tiêu tuyển sinh
                Dim mDVChiTieu As DataView = grdChiTieuTuyenSinh.DataSource
                Dim i As Integer

                For i = 0 To mDVChiTieu.Count - 1
                    ' Only rows whose RowState is Modified are sent; untouched rows cause no
                    ' database call.
                    If mDVChiTieu.Item(i).Row.RowState = DataRowState.Modified Then
                        Dim _ChiTieuTuyenSinh As New ChiTieuTuyenSinh
                        ' An empty ID leaves the entity's ID at its default value.
                        If mDVChiTieu.Item(i).Item("ID_chi_tieu_tuyen_sinh").ToString <> "" Then
                            _ChiTieuTuyenSinh.ID_chi_tieu_tuyen_sinh = mDVChiTieu.Item(i).Item("ID_chi_tieu_tuyen_sinh")
                        End If

                        _ChiTieuTuyenSinh.Nam_tuyen_sinh = cmbNam_tuyen_sinh_tim_kiem.SelectedValue
                        _ChiTieuTuyenSinh.ID_he = cmbID_he_tim_kiem.SelectedValue
                        _ChiTieuTuyenSinh.ID_nganh = mDVChiTieu.Item(i).Item("ID_nganh")
                        _ChiTieuTuyenSinh.Chi_tieu_tuyen_sinh = mDVChiTieu.Item(i).Item("Chi_tieu_tuyen_sinh")
                        _ChiTieuTuyenSinh.Chi_tieu_tuyen_sinh1 = mDVChiTieu.Item(i).Item("Chi_tieu_tuyen_sinh1")
                        _ChiTieuTuyenSinh.Diem_san_xet_tuyen = mDVChiTieu.Item(i).Item("Diem_san_xet_tuyen")

                        '-Phuc vu viec update
                        If Not clsChiTieu.CheckExits_ChiTieuTuyenSinh(_ChiTieuTuyenSinh.ID_he, _ChiTieuTuyenSinh.ID_nganh, _ChiTieuTuyenSinh.Nam_tuyen_sinh) Then

                            '-Thêm mới chỉ tiêu tuyển sinh 
                            clsChiTieu.Insert_ChiTieuTuyenSinh(_ChiTieuTuyenSinh)
                        Else
                            '-Cập nhật chỉ tiêu tuyển sinh
                            clsChiTieu.Update_ChiTieuTuyenSinh(_ChiTieuTuyenSinh)
                        End If
                    End If
                Next

                '-Lưu quy đổi mã tổ hợp phương thức 01
                ' The combinations of every major viewed since the last load are kept, so offset
                ' edits made before picking another major are saved too.
                For Each mDVTOHOPXET As DataView In mTohopCache.Values
                    For j As Integer = 0 To mDVTOHOPXET.Count - 1
                        If mDVTOHOPXET.Item(j).Row.RowState = DataRowState.Modified Then
                            ' Each offset is written by its combination ID alone, so the order of
                            ' majors in the cache does not matter.
                            clsChiTieu.Update_TuyenSinhToHopXetTuyen_DiemChenh(mDVTOHOPXET.Item(j).Item("ID_to_hop_xet_tuyen"), mDVTOHOPXET.Item(j).Item("Diem_chenh_to_hop"))
                        End If
                    Next
                Next

                ' Reloading after the save resets the row states and clears the cache, so the same
                ' edits are not written a second time on the next save.
                cmbNam_tuyen_sinh_tim_kiem_SelectedIndexChanged(sender, e)
                Thongbao("Đã cập nhật thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn phải chọn năm xét, hệ đào tạo !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExportExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' Only checks that a view is bound; an empty but bound grid is still exported.
            If grdChiTieuTuyenSinh.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim exportxecel As New ExportToExcel
            exportxecel.ExportFromDataGridViewToExcel(grdChiTieuTuyenSinh, Nothing, 1, 1, "Times New Roman", 12, "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by both search combos and also called directly after load and after save.
    ''' </summary>
    Private Sub cmbNam_tuyen_sinh_tim_kiem_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNam_tuyen_sinh_tim_kiem.SelectedIndexChanged, cmbID_he_tim_kiem.SelectedIndexChanged
        Try
            If Not loaded Then Exit Sub

            Dim mDT As DataTable

            '-Chỉ tiêu tuyển sinh
            mDT = clsChiTieu.Load_ChiTieuTuyenSinh_Load_List(cmbID_he_tim_kiem.SelectedValue, cmbNam_tuyen_sinh_tim_kiem.SelectedValue, mDot_xet)
            ' The cached views belong to the previous year or system, so they are dropped; any
            ' unsaved offset edits in them are lost.
            mTohopCache.Clear()
            grdChiTieuTuyenSinh.DataSource = mDT.DefaultView

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
