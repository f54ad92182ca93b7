Imports GarviLin.Machine

''' <summary>
''' Picks students by code or name. The callers read Tag (1 when the user confirmed) and pID_svs,
''' the chosen ID_sv joined by commas ("12,35"): the ticked rows, or the current row when none is
''' ticked. With HoatDongXH = 1 one student is chosen and returned in objHoatDongXH. mID_lops
''' limits the search to those classes (a list of IDs or a SELECT of ID_lop); empty means the
''' user's classes.
''' </summary>
Public Class frmSearchSinhVien
    Public mID_lops As String = ""
    ''' <summary>
    ''' Written only when the user confirms; otherwise it keeps its earlier value.
    ''' </summary>
    Public pID_svs As String = ""
    ''' <summary>
    ''' Read in Load by Setup_grid, so the caller must set it before showing the form.
    ''' </summary>
    Public HoatDongXH As Integer = 0
    Public objHoatDongXH As GarviLin.Entity.Entity.HoatDongXaHoi
    Private mdtSinhVien As DataTable

    Private Sub frmSearchSinhVien_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts at 0 so closing the window by any route other than confirming reads as cancelled.
        Me.Tag = 0
        Setup_grid()
    End Sub

    Private Sub Setup_grid()
        ' Columns are built by hand and bound by name to the query's columns; ID_sv and ID_lop
        ' stay in the data but are not shown.
        grdViewSinhVien.Columns.Clear()
        Dim colChon As New DataGridViewCheckBoxColumn
        colChon.Name = "Chon" : colChon.DataPropertyName = "Chon" : colChon.HeaderText = "Chọn" : colChon.Width = 45
        colChon.Visible = (HoatDongXH <> 1)
        grdViewSinhVien.Columns.Add(colChon)
        Add_column("Ma_sv", "Mã sinh viên", 110)
        Add_column("Ho_ten", "Họ và tên", 200)
        Add_column("Ngay_sinh", "Ngày sinh", 90).DefaultCellStyle.Format = "dd/MM/yyyy"
        Add_column("Ten_lop", "Lớp", 160)
        If HoatDongXH = 1 Then grdViewSinhVien.MultiSelect = False
    End Sub

    Private Function Add_column(ByVal Name As String, ByVal HeaderText As String, ByVal Width As Integer) As DataGridViewTextBoxColumn
        Dim col As New DataGridViewTextBoxColumn
        col.Name = Name : col.DataPropertyName = Name : col.HeaderText = HeaderText : col.Width = Width
        col.ReadOnly = True
        grdViewSinhVien.Columns.Add(col)
        Return col
    End Function

    Private Sub Search()
        Dim ID_lops As String = mID_lops
        ' An empty scope falls back to the user's own class list from gobjUser.
        If ID_lops Is Nothing OrElse ID_lops.Trim = "" Then ID_lops = gobjUser.dsID_lop_sql
        ' WHERE 1 = 1 lets each optional condition below start with AND; the join yields one row
        ' per class entry, so a student can appear more than once.
        Dim sql As String = "SELECT a.ID_sv, a.Ma_sv, a.Ho_ten, a.Ngay_sinh, c.ID_lop, c.Ten_lop" _
            & " FROM svHoSoSinhVien a LEFT JOIN svDanhSach b ON a.ID_sv = b.ID_sv LEFT JOIN svLop c ON b.ID_lop = c.ID_lop" _
            & " WHERE 1 = 1"
        Dim args As New List(Of Object)
        If txtMa_sv.Text.Trim <> "" Then
            sql &= " AND a.Ma_sv LIKE @Ma_sv"
            ' args holds parameter name then value in pairs; the % on both sides makes it a
            ' contains-match, so "an" matches any code containing "an".
            args.Add("@Ma_sv") : args.Add("%" & txtMa_sv.Text.Trim & "%")
        End If
        If txtHo_ten.Text.Trim <> "" Then
            sql &= " AND a.Ho_ten LIKE @Ho_ten"
            args.Add("@Ho_ten") : args.Add("%" & txtHo_ten.Text.Trim & "%")
        End If
        ' The class scope is a list of IDs or a SELECT of ID_lop from the program itself.
        If ID_lops IsNot Nothing AndAlso ID_lops.Trim <> "" Then
            sql &= " AND b.ID_lop IN (" & ID_lops & ")"
        End If
        sql &= " ORDER BY c.Ten_lop, a.Ho_ten, a.Ma_sv"
        mdtSinhVien = UDB.SelectTable(sql, args.ToArray())
        ' The column is added once per new table; DefaultValue applies only to rows added later,
        ' so existing rows are set to False one by one.
        If Not mdtSinhVien.Columns.Contains("Chon") Then
            Dim colChon As New DataColumn("Chon", GetType(Boolean))
            colChon.DefaultValue = False
            mdtSinhVien.Columns.Add(colChon)
            For Each dr As DataRow In mdtSinhVien.Rows
                dr("Chon") = False
            Next
        End If
        grdViewSinhVien.DataSource = mdtSinhVien.DefaultView
        ' Counts result rows, which may count a student once per class entry.
        lblSo_sv.Text = "Số sinh viên: " & mdtSinhVien.Rows.Count.ToString
        If mdtSinhVien.Rows.Count = 0 Then
            Thongbao("Không tìm thấy sinh viên nào !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Search()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            ' Ends a checkbox edit still in progress, so the last tick is in Chon.
            grdViewSinhVien.EndEdit()
            ' Before any search the grid has no DataSource, so dv is Nothing and the user is asked
            ' to search first.
            Dim dv As DataView = CType(grdViewSinhVien.DataSource, DataView)
            If dv Is Nothing OrElse dv.Count = 0 Then
                Thongbao("Bạn hãy tìm và chọn sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If HoatDongXH = 1 Then
                If grdViewSinhVien.CurrentRow Is Nothing Then Exit Sub
                ' In single mode only the current row is used; Chon is hidden there.
                Dim drv As DataRowView = dv(grdViewSinhVien.CurrentRow.Index)
                objHoatDongXH = New GarviLin.Entity.Entity.HoatDongXaHoi
                objHoatDongXH.ID_sv = drv("ID_sv")
                objHoatDongXH.Ma_sv = drv("Ma_sv").ToString
                objHoatDongXH.Ho_ten = drv("Ho_ten").ToString
                objHoatDongXH.Ten_lop = drv("Ten_lop").ToString
                pID_svs = drv("ID_sv").ToString
            Else
                Dim lst As New List(Of String)
                ' Ticked IDs are collected in view order without repeats, since a student can
                ' appear in several class rows; ticks on rows with ID_sv 12, 35, 12 give "12,35".
                For i As Integer = 0 To dv.Count - 1
                    If CBool(dv(i)("Chon")) AndAlso Not lst.Contains(dv(i)("ID_sv").ToString) Then lst.Add(dv(i)("ID_sv").ToString)
                Next
                ' With nothing ticked, the current row is taken as the choice.
                If lst.Count = 0 AndAlso grdViewSinhVien.CurrentRow IsNot Nothing Then
                    lst.Add(dv(grdViewSinhVien.CurrentRow.Index)("ID_sv").ToString)
                End If
                If lst.Count = 0 Then
                    Thongbao("Bạn hãy chọn sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                pID_svs = String.Join(",", lst.ToArray())
            End If
            Me.Tag = 1
            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grdViewSinhVien_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewSinhVien.CellDoubleClick
        ' A double-click confirms only in single mode; RowIndex -1 is the header row and is
        ' ignored.
        If e.RowIndex >= 0 And HoatDongXH = 1 Then cmdOK_Click(sender, e)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Resets the result so the caller sees a cancel even after an earlier confirm on the same
        ' form.
        Me.Tag = 0
        Me.Close()
    End Sub
End Class
