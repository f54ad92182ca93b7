' Lets a user enter a score and a reason (the Diem and Ly_do columns) for the students of the
' classes picked in a class tree, for a chosen semester and academic year, and save them. Picking
' classes, or changing the semester, year or sort order, reloads the rows through
' DiemThuongRenLuyen_BLL, rebuilds the grid columns, binds the view and then runs KhoaDuLieu to
' mark locked rows. The shared loader flag is set last in Load, so these handlers do not query
' while the form is still being filled. Saving walks the bound view, deletes, updates or inserts
' each modified row, accepts the changes and writes one log entry.
Imports GarviLin.BLL
Imports System.Windows.Forms.Control
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity

Public Class frmDiemThuongRenLuyen
    ''' <summary>
    ''' Gate for the combo, tree and sort handlers. It stays False until Load has filled the combos
    ''' and set up the grid, so the SelectedIndexChanged events raised while the combos are filled
    ''' do not trigger queries.
    ''' </summary>
    Dim loader As Boolean = False
    ''' <summary>
    ''' Class ids taken from the tree's ID_lop_list and passed to every BLL load. It starts as "0"
    ''' until a tree node is selected.
    ''' </summary>
    Dim mID_lops As String = "0"
    Private dsID_dt As String = "0"
#Region "Events"
    ''' <summary>
    ''' The order matters: the combos and tree are filled and the grid columns built before loader
    ''' is set True, so no handler reloads data against half-initialised controls.
    ''' </summary>
    Private Sub frmDiemThuongRenLuyen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Fill_combo()
        trvLop.Load_TreeView()
        SetUpDataGridView(grdDanhSachSinhVien)
        FormatDataView()
        SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
        loader = True
    End Sub
    Private Sub frmDiemThuongRenLuyen_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Vertical gradient (90 degrees) from gBgColor1 to gBgColor2 over the whole form. The
        ' brush is disposed after each paint because a new one is made every time.
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim LinGrBrush As System.Drawing.Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90)

        e.Graphics.FillRectangle(LinGrBrush, 0, 0, Me.Width, Me.Height)
        LinGrBrush.Dispose()
    End Sub
#End Region

    Private Sub Fill_combo()
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
    End Sub
    ''' <summary>
    ''' Returns False when either combo has a negative SelectedValue. Each bad combo gets an error
    ''' icon, and focus goes to the first bad one, checking the semester before the year.
    ''' </summary>
    Private Function CheckInputData() As Boolean

        Dim ctrlFocus As System.Windows.Forms.Control = Nothing

        ' Disposing the provider clears the icons left by an earlier failed check before the
        ' combos are tested again.
        If Not ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()

        If cmbHoc_ky.SelectedValue < 0 Then
            SetErrPro(cmbHoc_ky, ErrorProvider1, "Bạn hãy chọn học kỳ !", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = cmbHoc_ky
        End If
        If cmbNam_hoc.SelectedValue < 0 Then
            SetErrPro(cmbNam_hoc, ErrorProvider1, "Bạn hãy chọn năm học !", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = cmbNam_hoc
        End If


        If Not ctrlFocus Is Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckInputData = False
            ctrlFocus.Focus()
        Else
            CheckInputData = True
        End If
    End Function
    ''' <summary>
    ''' Clears and rebuilds every column, so it can run before or after DataSource is set: each
    ''' column binds by its DataPropertyName to the field of that name in the view. Only Diem and
    ''' Ly_do are left editable.
    ''' </summary>
    Private Sub FormatDataView()
        Try
            ScrollToFirstColumn(grdDanhSachSinhVien)
            grdDanhSachSinhVien.Columns.Clear()

            Dim imgLock As New DataGridViewTextBoxColumn
            With imgLock
                .Name = "imgLock"
                .DataPropertyName = "imgLock"
                .HeaderText = "TT"
                .Width = 30
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(imgLock)

            ' Hidden column holding the lock flag that KhoaDuLieu reads. It must exist under the
            ' name "Locked" for that lookup to work.
            Dim chkLock As New DataGridViewTextBoxColumn
            With chkLock
                .Name = "Locked"
                .DataPropertyName = "Locked"
                .HeaderText = "Locked"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .Visible = False
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(chkLock)

            Dim Ma_sv As New DataGridViewTextBoxColumn
            With Ma_sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(Ma_sv)

            Dim Ho_ten As New DataGridViewTextBoxColumn
            With Ho_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 200
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(Ho_ten)

            Dim Ngay_sinh As New DataGridViewTextBoxColumn
            With Ngay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 90
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDanhSachSinhVien.Columns.Add(Ngay_sinh)

            Dim Diem As New DataGridViewTextBoxColumn
            With Diem
                .Name = "Diem"
                .DataPropertyName = "Diem"
                .HeaderText = "Điểm TRL"
                .Width = 120
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            grdDanhSachSinhVien.Columns.Add(Diem)

            Dim Ly_do As New DataGridViewTextBoxColumn
            With Ly_do
                .Name = "Ly_do"
                .DataPropertyName = "Ly_do"
                .HeaderText = "Lý do"
                .Width = 200
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            grdDanhSachSinhVien.Columns.Add(Ly_do)
        Catch ex As Exception
            Thongbao(ex.Message(), MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try


    End Sub
    ''' <summary>
    ''' Sets Lock_diem True if any bound row has Locked = 1. Those rows get a read-only Diem cell
    ''' and image 0 in imgLock, while rows with another non-empty value get image 1. Rows whose
    ''' Locked value is empty (DBNull prints as "") keep the plain text cell. Every caller passes a
    ''' fresh local and ignores the flag it gets back.
    ''' </summary>
    Private Sub KhoaDuLieu(ByRef Lock_diem As Boolean)
        Try
            Dim i As Integer

            ' Reset first because the flag comes in ByRef, so a True from the caller cannot
            ' survive a grid with no locked rows.
            Lock_diem = False

            If grdDanhSachSinhVien.Rows.Count > 0 Then
                For i = 0 To grdDanhSachSinhVien.RowCount - 1
                    If grdDanhSachSinhVien.Rows(i).Cells("Locked").Value.ToString <> "" Then
                        If grdDanhSachSinhVien.Rows(i).Cells("Locked").Value = 1 Then
                            If Lock_diem = False Then Lock_diem = True
                            grdDanhSachSinhVien.Rows(i).Cells("Diem").ReadOnly = True
                            Dim imgLine As New DataGridViewImageCell
                            imgLine.Value = ImageList.Images(0)
                            imgLine.ImageLayout = DataGridViewImageCellLayout.Normal
                            grdDanhSachSinhVien.Rows(i).Cells("imgLock") = imgLine
                        Else
                            Dim imgLine As New DataGridViewImageCell
                            imgLine.Value = ImageList.Images(1)
                            imgLine.ImageLayout = DataGridViewImageCellLayout.Normal
                            grdDanhSachSinhVien.Rows(i).Cells("imgLock") = imgLine

                        End If
                        ' Mono's grid puts a cell set by name in before the cell there rather than in its place: that cell is taken out, so each column keeps its own cell.
                        If grdDanhSachSinhVien.Rows(i).Cells.Count > grdDanhSachSinhVien.ColumnCount Then grdDanhSachSinhVien.Rows(i).Cells.RemoveAt(grdDanhSachSinhVien.Columns("imgLock").Index + 1)
                    End If
                Next
            End If
        Catch vEx As Exception
            Thongbao(vEx.Message(), MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub grdDanhSachSinhVien_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grdDanhSachSinhVien.CellEndEdit
        Try
            ' Runs after an edit in the Diem column is committed, including the EndEdit call in
            ' cmdSave_Click, so bad text is replaced before the save reads the view. It uses
            ' CurrentRow rather than e.RowIndex.
            If e.ColumnIndex = grdDanhSachSinhVien.Columns("Diem").Index Then
                ' A cleared cell (DBNull) is allowed through; on save it deletes the student's
                ' record. Only non-numeric text is rejected and replaced with 0.
                ' Mono's grid commits a cell left empty as "" where .NET's gives DBNull: as on .NET, it is no bonus.
                If grdDanhSachSinhVien.Rows(grdDanhSachSinhVien.CurrentRow.Index).Cells("Diem").Value.ToString = "" Then grdDanhSachSinhVien.Rows(grdDanhSachSinhVien.CurrentRow.Index).Cells("Diem").Value = DBNull.Value
                ' Example: "abc" shows the message and becomes 0, while "8.5" and a cleared cell
                ' pass unchanged.
                If Not IsDBNull(grdDanhSachSinhVien.Rows(grdDanhSachSinhVien.CurrentRow.Index).Cells("Diem").Value) And Not IsNumeric(grdDanhSachSinhVien.Rows(grdDanhSachSinhVien.CurrentRow.Index).Cells("Diem").Value) Then
                    Thongbao("Bạn phải nhập điểm rèn luyện là chữ số !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    grdDanhSachSinhVien.Rows(grdDanhSachSinhVien.CurrentRow.Index).Cells("Diem").Value = 0
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Loads the table for the selected classes, semester and year, then hands its DefaultView to a
    ''' second Load_DiemThuongRenLuyen overload together with the semester's SelectedValue and the
    ''' year text. The view that overload returns is what gets bound. CInt of the semester text
    ''' throws if that text is not numeric.
    ''' </summary>
    Private Function Row_filter() As DataView
        Try
            Dim oDiemThuongRenLuyen As New DiemThuongRenLuyen_BLL(mID_lops, CInt(cmbHoc_ky.Text.Trim), cmbNam_hoc.Text.Trim)
            Dim odtTable As DataTable
            Dim oDataView As DataView

            odtTable = oDiemThuongRenLuyen.Load_DiemThuongRenLuyen()
            oDataView = odtTable.DefaultView
            oDataView = oDiemThuongRenLuyen.Load_DiemThuongRenLuyen(oDataView, CInt(cmbHoc_ky.SelectedValue), cmbNam_hoc.Text)

            grdDanhSachSinhVien.Enabled = True
            Return oDataView
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' FormatDataView runs before binding and KhoaDuLieu after it, because KhoaDuLieu reads the
    ''' Locked values of the bound rows. Nothing happens while the tree has no class list.
    ''' </summary>
    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_

        If Not trvLop.ID_lop_list Is Nothing Then
            mID_lops = trvLop.ID_lop_list
            Dim odtData As DataView = Load_DiemTRL()
            FormatDataView()
            grdDanhSachSinhVien.DataSource = odtData
            Dim bKhoaDuLieu As Boolean = False
            KhoaDuLieu(bKhoaDuLieu)
        End If
    End Sub
    ''' <summary>
    ''' Returns Nothing while loader is False, because the function result is then never assigned.
    ''' Unlike Row_filter, it binds the table's DefaultView without the second filtering call.
    ''' </summary>
    Private Function Load_DiemTRL() As DataView
        Try
            If loader Then
                Dim odtData As New DataView
                Dim oDiem As New DiemThuongRenLuyen_BLL(mID_lops, CInt(cmbHoc_ky.Text), cmbNam_hoc.Text)
                odtData = oDiem.Load_DiemThuongRenLuyen().DefaultView
                Load_DiemTRL = odtData
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#Region "Command func"

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' EndEdit commits the open cell, and EndCurrentEdit below pushes the pending row edit
            ' into its DataRowView. Without both, the last typed value would not make the row's
            ' RowState Modified, and the loop would skip it.
            grdDanhSachSinhVien.EndEdit()
            Dim oDataView As New DataView

            oDataView = grdDanhSachSinhVien.DataSource
            If oDataView Is Nothing Then
                Thongbao(" Không có dữ liệu để lưu ! ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            grdDanhSachSinhVien.BindingContext(oDataView).EndCurrentEdit()
            Dim hoc_ky As Integer = CInt(cmbHoc_ky.SelectedValue)
            Dim nam_hoc As String = cmbNam_hoc.Text.Trim

            ' Validated after the edits are committed, so a failed check leaves the typed values
            ' in the grid for the next try.
            If CheckInputData() = False Then Exit Sub

            Dim oDiem As New DiemThuongRenLuyen_BLL
            Dim noi_dung_log As String = "Nhập điểm thưởng rèn luyện học kỳ " & cmbHoc_ky.Text & " năm học " & cmbNam_hoc.Text & " gồm những sinh viên sau: "
            ' Only rows whose RowState is Modified are sent. A DBNull score deletes the student's
            ' record for this semester and year. Any other score updates the record if one exists,
            ' or inserts one otherwise. Only the Ma_sv of updated or inserted rows is added to the
            ' log text, not those of deleted rows.
            For i As Integer = 0 To oDataView.Count - 1
                If oDataView(i).Row.RowState = DataRowState.Modified Then
                    If IsDBNull(oDataView(i)("Diem")) Then
                        oDiem.Delete_DiemThuongRenLuyen(CInt(oDataView(i)("ID_sv")), hoc_ky, nam_hoc)
                    End If
                    If Not IsDBNull(oDataView(i)("Diem")) Then
                        Dim oDiemTR As New DiemThuongRenLuyen
                        oDiemTR.Hoc_ky = hoc_ky
                        oDiemTR.Nam_hoc = nam_hoc
                        oDiemTR.ID_sv = CInt(oDataView(i)("ID_sv"))
                        oDiemTR.Diem = CDbl(oDataView(i)("Diem"))
                        oDiemTR.Ly_do = oDataView(i)("Ly_do").ToString

                        If oDiem.CheckExist_svDiemThuongRenLuyen(oDiemTR.ID_sv, hoc_ky, nam_hoc) Then
                            oDiem.Update_DiemThuongRenLuyen(oDiemTR)
                        Else
                            oDiem.Insert_DiemThuongRenLuyen(oDiemTR)
                        End If
                        noi_dung_log &= oDataView(i)("Ma_sv").ToString & "; "
                    End If

                End If
            Next
            ' Marks every row Unchanged, so saving again without new edits sends nothing to the
            ' BLL.
            oDataView.Table.AcceptChanges()

            SaveLog(LoaiSuKien.Them, noi_dung_log)
            Thongbao("Đã cập nhập điểm thưởng rèn luyện ", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Load_DiemThuongRenLuyen()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Builds a BLL with semester 0 and an empty year and loads its view into a local that is never
    ''' bound to the grid. It then re-runs KhoaDuLieu over the rows the grid already shows.
    ''' </summary>
    Private Sub Load_DiemThuongRenLuyen()
        Try
            Dim oData As New DataView
            Dim oDiem As New DiemThuongRenLuyen_BLL(mID_lops, 0, "")
            oData = oDiem.Load_DiemThuongRenLuyen().DefaultView
            Dim bKhoaDuLieu As Boolean = False
            KhoaDuLieu(bKhoaDuLieu)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Handles both the semester and the year combo. Here the view is bound before FormatDataView
    ''' rebuilds the columns, which still works because the columns bind by DataPropertyName.
    ''' </summary>
    Private Sub cmbHoc_ky_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        If Not loader Then Exit Sub
        Dim oDataView As DataView = Row_filter()
        grdDanhSachSinhVien.DataSource = oDataView
        FormatDataView()
        Dim bKhoaDuLieu As Boolean = False
        KhoaDuLieu(bKhoaDuLieu)
    End Sub

#End Region


    Private Sub cmdThoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThoat.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reloads the rows and sorts them by Ma_sv (index 0) or by the Hoten_order field of the loaded
    ''' table (index 1). Any other index leaves the view unsorted. If Load_DiemTRL returns Nothing,
    ''' the grid is bound to Nothing.
    ''' </summary>
    Private Sub cmbOrder_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbOrder.SelectedIndexChanged
        If Not loader Then Exit Sub
        mID_lops = trvLop.ID_lop_list
        Dim odtData As DataView = Load_DiemTRL()
        If Not odtData Is Nothing Then
            Select Case cmbOrder.SelectedIndex
                Case 0 'Order by mssv
                    odtData.Sort = "Ma_sv"
                Case 1 'Order by họ tên
                    odtData.Sort = "Hoten_order"
            End Select
        End If
        grdDanhSachSinhVien.DataSource = odtData

        FormatDataView()
        Dim bKhoaDuLieu As Boolean = False
        KhoaDuLieu(bKhoaDuLieu)
    End Sub
End Class
