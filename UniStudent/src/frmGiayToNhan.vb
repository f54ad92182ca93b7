' Lists the students of a class group chosen in the tree and shows, for the current student, the
' ID_giay_to types already recorded in svHoSoNop and the ones still outstanding. Ticking students
' and outstanding types, then using btnAdd1, inserts the missing pairs, and btnReMove1 deletes one
' recorded type from every ticked student; both then reload the two side lists. The student grid,
' the name filter, the tick-all toggle and the summary report all work on dtSV through its
' DefaultView, so the filter narrows each of them. Qc is rebuilt on each tree selection and
' decides whether the outstanding types are looked up by ID_he alone or also by Khoa_hoc. The
' print buttons build class summaries and a per-student slip and show them through frmReportView.
Imports C1.C1Report
Imports System.Drawing.Printing
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports GarviLin.UniLibrary
Imports C1.Win.C1FlexGrid
Imports GarviLin.Entity.Entity_fee
Public Class frmGiayToNhan
    ''' <summary>
    ''' Student table of the last accepted tree selection; stays Nothing until a node with a class
    ''' list and a positive ID_chuyen_nganh is chosen.
    ''' </summary>
    Dim dtSV As DataTable
    ''' <summary>
    ''' Copy of ID_lop_list from the last accepted selection, used to build the HoSoNop_BLL
    ''' instances for the class-wide reports.
    ''' </summary>
    Dim dsID_lop As String
    ''' <summary>
    ''' Set only at the very end of Load, so CurrentCellChanged events raised while the form is
    ''' being set up do not query the side lists.
    ''' </summary>
    Dim Loader As Boolean = False
    Dim cls As New GarviLin.BLL.Business.DanhMuc_BLL
    ''' <summary>
    ''' Field initializers run in declaration order, so cls above already exists when this server
    ''' date is read at form creation.
    ''' </summary>
    Dim mDate As Date = cls.GetDateServer
    ''' <summary>
    ''' Replaced on each tree selection with one built from ID_he; until then it is a default
    ''' instance.
    ''' </summary>
    Private Qc As New QuyCheDaoTao
    Private Sub frmGiayToNhan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.trvLop.Load_TreeView()
        Call UniStudent.mdlCommon.SetUpDataGridView(grdDanhSachSinhVien)
        Call UniStudent.mdlCommon.SetUpDataGridView(grdGiayToNop)
        Call UniStudent.mdlCommon.SetUpDataGridView(grdGiayToConThieu)
        '
        Call SetQuyenTruyCap(Me.btnAdd1, Nothing, Nothing, Me.btnReMove1)
        Call ThietLapHienThiBaoCao(Me.cmdPrint, Nothing)
        ' Enabled last, so every grid and control above is set up before cell changes start
        ' reloading the side lists.
        Loader = True
    End Sub
    Private Sub frmGiayToNhan_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' A new vertical (90 degree) gradient brush is built for the whole form size on every
        ' paint and disposed right after filling.
        Dim brs As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(brs, 0, 0, Me.Width, Me.Height)
        brs.Dispose()
    End Sub
    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_
        ' Nodes without a class list or with ID_chuyen_nganh of zero are ignored, and the previous
        ' student list stays bound.
        If trvLop.ID_lop_list IsNot Nothing AndAlso trvLop.ID_chuyen_nganh > 0 Then
            dsID_lop = trvLop.ID_lop_list
            'Lấy tất cả sinh viên của lớp đó
            Dim objsinhvien As New DanhSachSinhVien_BLL(dsID_lop, False)
            '
            Qc = New QuyCheDaoTao(trvLop.ID_he)
            '
            Dim dtLoaiGiayTo As New DataTable
            ' Zero looks the types up by ID_he alone; any other value adds Khoa_hoc.
            If Qc.Thu_giay_to_nhap_hoc_theo_khoa = 0 Then
                Dim objGiayTo As New LoaiGiayTo_BLL(trvLop.ID_he)
                dtLoaiGiayTo = objGiayTo.Loai_GiayTo(trvLop.ID_he)
            Else
                Dim objGiayTo_ As New LoaiGiayTo_BLL(trvLop.ID_he, trvLop.Khoa_hoc)
                dtLoaiGiayTo = objGiayTo_.Loai_GiayTo(trvLop.ID_he, trvLop.Khoa_hoc)
            End If
            '
            dtSV = objsinhvien.Danh_sach_sinh_vien()

            ' The view lets the Chon tick boxes be edited but allows no row to be added or deleted
            ' through the grid.
            dtSV.DefaultView.AllowDelete = False
            dtSV.DefaultView.AllowEdit = True
            dtSV.DefaultView.AllowNew = False
            '

            grdDanhSachSinhVien.DataSource = dtSV.DefaultView
            ' Counts every row of the table, including rows the name filter hides.
            lblSo_sv.Text = dtSV.Rows.Count
        End If

    End Sub
    ''' <summary>
    ''' Builds the list of recorded types for all students in dtSV and shows RpGiayToDaNop with the
    ''' tree's title; an empty list returns before any report or cursor change.
    ''' </summary>
    Private Sub PrintNop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim cls As New HoSoNop_BLL(dsID_lop)
            Dim dtDSSV As DataTable = cls.Load_DSSV_HoSoNop(dtSV)
            If dtDSSV.Rows.Count = 0 Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim tieuDe As String = ""
            tieuDe = Me.trvLop.Tieu_de
            Dim rpt As New frmReportView
            rpt.ShowDialog("RpGiayToDaNop", dtDSSV, "", tieuDe, "", "", False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Call Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Same deletion as btnReMove1_Click, but it writes no log entry and shows its success message
    ''' before the lists are reloaded.
    ''' </summary>
    Private Sub cmdDelte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            '
            If Thongbao("Bạn có muốn hủy giấy tờ không !", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Return
            ' Commits a pending tick in the Chon column so the loop below sees it.
            Me.grdDanhSachSinhVien.EndEdit()
            Dim dv As DataView = grdDanhSachSinhVien.DataSource
            If dv.Count <= 0 Then Exit Sub
            Dim dvGiayTo As DataView = grdGiayToNop.DataSource
            '
            If dvGiayTo.Count <= 0 Then Exit Sub
            '
            Dim ID_sv As Integer = 0
            Dim ID_giay_to As Integer = 0
            ' Only one type is taken, the current row of grdGiayToNop, and it is deleted for every
            ' ticked student, not just the one the list was loaded for.
            ID_giay_to = dvGiayTo.Item(grdGiayToNop.CurrentRow.Index).Row("ID_giay_to")
            '
            For i As Integer = 0 To dv.Count - 1
                If dv.Item(i).Row("Chon") Then
                    ID_sv = dv.Item(i).Row("ID_sv")
                    Dim cls As New HoSoNop_BLL()
                    cls.Delete_HoSoNop(ID_sv, ID_giay_to)
                End If
            Next
            Thongbao("Bạn đã hủy thành công !")
            '
            grdGiayToConThieu.DataSource = LoadGiayToThieu()
            grdGiayToNop.DataSource = LoadHoSoNop()
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Sets Chon on every row of the view, so rows hidden by the name filter keep their tick state.
    ''' </summary>
    Private Sub optAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll.CheckedChanged
        Try
            Dim dv As New DataView
            dv = grdDanhSachSinhVien.DataSource
            If dv.Count <= 0 Then Exit Sub
            ' Ends the grid's pending cell edit first, or Mono's grid would write its old value back over the row.
            grdDanhSachSinhVien.EndEdit()
            For i As Integer = 0 To dv.Count - 1
                dv.Item(i).Item("Chon") = optAll.Checked
            Next
            ' Reassigning the same view makes the grid show the new tick values.
            grdDanhSachSinhVien.DataSource = dv
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the full type list sorted by ID_giay_to.
    ''' </summary>
    Private Function LoadGiayToNop() As DataView
        Dim cls As New LoaiGiayTo_BLL
        Dim dv As New DataView
        dv = cls.DanhSach_GiayTo.DefaultView
        dv.Sort = "ID_giay_to"
        Return dv
    End Function
    ''' <summary>
    ''' Every move of the current cell reloads both side lists for the student on the current row.
    ''' </summary>
    Private Sub grdDanhSachSinhVien_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDanhSachSinhVien.CurrentCellChanged
        Try
            If Loader = True Then
                grdGiayToConThieu.DataSource = LoadGiayToThieu()
                grdGiayToNop.DataSource = LoadHoSoNop()
            Else
                Exit Sub
            End If
        Catch ex As Exception
            ' With no current row (a rebind, a new column or the name filter lets it go) no
            ' student was asked for, so the lists stay as they are.
            If grdDanhSachSinhVien.CurrentRow Is Nothing Then Exit Sub
            ' Both side grids are cleared so they do not keep showing the previous student's types
            ' next to an error.
            grdGiayToConThieu.DataSource = Nothing
            grdGiayToNop.DataSource = Nothing
            Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the ID_sv of the grid's current row, using the row index as an index into the bound
    ''' view, which matches because the grid shows that same view in order.
    ''' </summary>
    Private Function LoadHoSoNop() As DataView
        Try
            Dim dv As New DataView
            dv = grdDanhSachSinhVien.DataSource
            ' An empty student view is returned as it is, with no BLL call.
            If dv.Count <= 0 Then Return dv
            '
            Dim vtSV As Integer = Me.grdDanhSachSinhVien.CurrentRow.Index
            '
            Dim ID_sv As Integer = dv.Item(vtSV).Row("ID_sv")
            Dim cls As New HoSoNop_BLL(trvLop.ID_lop_list)
            Dim dt As DataView = cls.Load_HoSoNop(ID_sv).DefaultView
            dt.Sort = "ID_giay_to"
            Return dt
        Catch ex As Exception
            ' Failures, including a missing current row, go to the caller's handler.
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Reads the current student's ID_sv the same way as LoadHoSoNop and asks for the types that
    ''' student still lacks.
    ''' </summary>
    Private Function LoadGiayToThieu() As DataView
        Try
            Dim dv As New DataView
            dv = grdDanhSachSinhVien.DataSource
            If dv.Count <= 0 Then Return dv
            '
            Dim vtSV As Integer = Me.grdDanhSachSinhVien.CurrentRow.Index
            '
            Dim ID_sv As Integer = dv.Item(vtSV).Row("ID_sv")
            Dim cls As New LoaiGiayTo_BLL
            ' Here only the value 1 adds Khoa_hoc; every other value looks types up by ID_he
            ' alone.
            If Qc.Thu_giay_to_nhap_hoc_theo_khoa = 1 Then
                cls = New LoaiGiayTo_BLL(trvLop.ID_he, trvLop.Khoa_hoc)
            Else
                cls = New LoaiGiayTo_BLL(trvLop.ID_he)
            End If
            Dim dt As DataView = cls.Load_LoaiGiayTo_ConThieu(ID_sv).DefaultView
            dt.Sort = "ID_giay_to"
            Return dt
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Builds a cross table for the class: one GT_&lt;ID_giay_to&gt; column per type of the he in
    ''' STT order, "V" where svHoSoNop has that student and type, and "T" where a required type is
    ''' not satisfied.
    ''' </summary>
    Private Sub PrintTH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintTH.Click
        Try
            ' This is dtSV itself, so the GT_ columns stay on it after the report closes and are
            ' reused on the next print, with their marks cleared first.
            Dim dv As DataTable = grdDanhSachSinhVien.DataSource.Table
            '
            Dim cls As New DanhMuc_BLL

            Dim sqlLoaiGiayTo As String = "Select * from svLoaiGiayTo where ID_he=" & trvLop.ID_he & " Order by STT"
            Dim dt As DataTable = cls.DanhMuc_Load(sqlLoaiGiayTo)


            ' The copy's DefaultView is filtered per Nhom below without changing dt, which the
            ' loops and the report builder read.
            Dim dt_giayTo As DataTable = dt.Copy
            For i As Integer = 0 To dt.Rows.Count - 1
                ' New columns are untyped text; columns left from an earlier print have every row
                ' reset to DBNull, so old V and T marks do not carry over.
                If dv.Columns.Contains("GT_" & dt.Rows(i).Item("ID_giay_to").ToString) = False Then
                    dv.Columns.Add("GT_" & dt.Rows(i).Item("ID_giay_to").ToString)
                Else
                    For Each row As DataRow In dv.Rows
                        row.Item("GT_" & dt.Rows(i).Item("ID_giay_to").ToString) = DBNull.Value
                    Next
                End If
            Next

            ' The whole svHoSoNop table is loaded once and then filtered per student in memory.
            Dim sqlDSSV As String = "select * from svHoSoNop"
            Dim dtHoSoNop As DataTable = cls.DanhMuc_Load(sqlDSSV)
            For r As Integer = 0 To dv.Rows.Count - 1


                dtHoSoNop.DefaultView.RowFilter = "ID_sv=" & dv.Rows(r).Item("ID_sv")
                If dtHoSoNop.DefaultView.Count > 0 Then
                    For j As Integer = 0 To dtHoSoNop.DefaultView.Count - 1
                        ' Records whose type has no GT_ column, such as types of another he, are
                        ' skipped.
                        If dv.Columns.Contains("GT_" & dtHoSoNop.DefaultView(j).Item("ID_giay_to").ToString) = True Then
                            dv.Rows(r).Item("GT_" & dtHoSoNop.DefaultView(j).Item("ID_giay_to").ToString) = "V"

                        End If
                    Next

                End If


                '
                For i As Integer = 0 To dt.Rows.Count - 1
                    ' Example: types 5 and 6 share Nhom 2 and 5 is required; a student with V on 6
                    ' gets no mark on GT_5, while a student with neither gets "T" on GT_5.
                    If dt.Rows(i).Item("Bat_buoc") = True Then
                        Dim flag As Boolean = False
                        dt_giayTo.DefaultView.RowFilter = "Nhom=" & dt.Rows(i).Item("Nhom")
                        ' With two or more types in the group, a V on any member satisfies it;
                        ' with one, only the type's own V counts.
                        If dt_giayTo.DefaultView.Count >= 2 Then
                            For a As Integer = 0 To dt_giayTo.DefaultView.Count - 1

                                If dv.Rows(r).Item("GT_" & dt_giayTo.DefaultView(a).Item("ID_giay_to").ToString).ToString.ToUpper = "V" Then
                                    flag = True
                                End If

                            Next
                            If flag = False Then
                                dv.Rows(r).Item("GT_" & dt.Rows(i).Item("ID_giay_to").ToString) = "T"

                            End If

                        Else
                            If dv.Rows(r).Item("GT_" & dt.Rows(i).Item("ID_giay_to").ToString).ToString.ToUpper <> "V" Then
                                dv.Rows(r).Item("GT_" & dt.Rows(i).Item("ID_giay_to").ToString) = "T"
                            End If

                        End If

                    End If

                Next
            Next
            'Tạo report 

            Dim paperKind As PaperKind = PaperKind.A3
            Dim orientation As OrientationEnum = OrientationEnum.Landscape
            Dim str As String = "TỔNG HỢP SINH VIÊN NỘP HỒ SƠ " & trvLop.Tieu_de.ToUpper

            ' The report layout is built from the type list dt, so it has the same types as the
            ' GT_ columns filled above.
            TaoBaoCao_ThongKe_NopGiayTo(Me.C1Report1, paperKind, orientation, str, "", "", "", dt, True)


            ' The recordset is set after the layout is built, and is the filtered view of the
            ' table the marks were written to.
            Me.C1Report1.DataSource.Recordset = dv.DefaultView
            Dim rptView As New frmReportView
            rptView.mReportName = "TaoBaoCao_ThongKe_NopGiayTo"
            rptView.ShowDialog(Me.C1Report1)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Prints a slip for the current student: one column lists types ticked and recorded, the other
    ''' lists required types not yet handed in, paired row by row.
    ''' </summary>
    Private Sub cmdNop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNop.Click
        Try
            Dim dvsv As DataView = grdDanhSachSinhVien.DataSource

            Dim datatableNop As New DataTable

            datatableNop.Columns.Add("Ten_giay_to")
            datatableNop.Columns.Add("Ghi_chu")
            Dim datatableThieu As DataTable = datatableNop.Copy


            Dim dtHoSoYeuCau As DataTable
            Dim cls As New DanhMuc_BLL
            Dim sql As String = "Select * from svHosoyeucau where ID_he = " & trvLop.ID_he.ToString & " And Khoa_hoc = " & trvLop.Khoa_hoc.ToString
            dtHoSoYeuCau = cls.LoadDanhMuc(sql)
            Dim objLoai_giaytoBLL As New LoaiGiayTo_BLL

            ' Rows in svHosoyeucau for this he and Khoa_hoc make the type lookup include Khoa_hoc;
            ' otherwise it uses ID_he alone.
            If dtHoSoYeuCau.Rows.Count > 0 Then
                objLoai_giaytoBLL = New LoaiGiayTo_BLL(trvLop.ID_he, trvLop.Khoa_hoc)
            Else
                objLoai_giaytoBLL = New LoaiGiayTo_BLL(trvLop.ID_he)
            End If

            '
            Dim Gioitinh As Integer = 0
            ' Gioitinh is 1 only when Gioi_tinh reads "NỮ" in any case, and 0 otherwise;
            ' LoadGiayTo receives it with the student's ID_sv.
            If dvsv.Item(grdDanhSachSinhVien.CurrentRow.Index).Item("Gioi_tinh").ToString.ToUpper = "NỮ" Then
                Gioitinh = 1

            End If
            'Lay danh sách giấy tờ cần nộp theo giới tính của sinh viên

            Dim dv1 As DataView = objLoai_giaytoBLL.LoadGiayTo(dvsv.Item(grdDanhSachSinhVien.CurrentRow.Index).Item("ID_sv"), Gioitinh, trvLop.ID_he).DefaultView

            ' dv1 is the loaded table's own DefaultView, so filtering by Nhom is done on a copy to
            ' leave the rows the loops walk unchanged.
            Dim dt As DataTable = dv1.Table.Copy

            If dv1.Count > 0 Then
                Dim nhom As Integer = 0
                '...........kiểm tra các loại giấy tờ đã chọn nộp 
                For i As Integer = 0 To dv1.Count - 1
                    ' A type goes into the handed-in column only when both Chon and Da_nop are
                    ' true, with Ghi_chu_nop as its note.
                    If dv1(i).Item("Chon") And dv1(i).Item("Da_nop") Then
                        Dim r As DataRow = datatableNop.NewRow()
                        r.Item("Ten_giay_to") = dv1.Item(i).Item("Ten_giay_to")

                        r.Item("Ghi_chu") = dv1.Item(i).Item("Ghi_chu_nop")

                        datatableNop.Rows.Add(r)
                    End If
                Next

                'Xử lý danh mục giấy tờ cần thiếu
                For i As Integer = 0 To dv1.Count - 1
                    nhom = CType(dv1(i).Item("Nhom"), Integer)
                    dt.DefaultView.RowFilter = "Nhom=" & nhom
                    '
                    If dv1(i).Item("Bat_buoc").ToString.ToUpper = "Y" And dv1(i).Item("Da_nop") = False Then

                        ' In a group of several types, each unsubmitted required member is listed
                        ' only when no type of the group has Chon=1.
                        If dt.DefaultView.Count > 1 Then
                            '
                            dt.DefaultView.RowFilter = "Nhom=" & nhom & " And Chon=1" 'Lấy giấy tờ Đại diện cho nhóm đã chọn hay chưa
                            If dt.DefaultView.Count = 0 Then 'Nếu chưa chọn
                                Dim r As DataRow = datatableThieu.NewRow()
                                r.Item("Ten_giay_to") = dv1.Item(i).Item("Ten_giay_to")
                                r.Item("Ghi_chu") = dv1.Item(i).Item("Ghi_chu_nop")
                                datatableThieu.Rows.Add(r)  'Thêm vào giấy tờ cần nộp
                            End If
                        Else
                            'Đối với giấy tờ chung nam nữ (giashinh, bienlai tốt nghiệp)
                            If nhom = 0 And dvsv.Item(grdDanhSachSinhVien.CurrentRow.Index).Item("Gioi_tinh").ToString.ToUpper = "NAM" Then
                                Dim r As DataRow = datatableThieu.NewRow()
                                r.Item("Ten_giay_to") = dv1.Item(i).Item("Ten_giay_to")
                                r.Item("Ghi_chu") = dv1.Item(i).Item("Ghi_chu_nop")
                                datatableThieu.Rows.Add(r)  'Thêm vào giấy tờ cần nộp

                            ElseIf nhom = 0 And dvsv.Item(grdDanhSachSinhVien.CurrentRow.Index).Item("Gioi_tinh").ToString.ToUpper = "NỮ" Then
                                Continue For
                            Else
                                Dim r As DataRow = datatableThieu.NewRow()
                                r.Item("Ten_giay_to") = dv1.Item(i).Item("Ten_giay_to")
                                r.Item("Ghi_chu") = dv1.Item(i).Item("Ghi_chu_nop")
                                datatableThieu.Rows.Add(r)  'Thêm vào giấy tờ cần nộp
                            End If

                        End If
                    End If

                Next
            End If
            ' Added after datatableThieu was copied at the top, so only datatableNop has this
            ' column.
            datatableNop.Columns.Add("Ten_giay_to_thieu")
            Dim j As Integer = -1
            ' The copy only holds the row count before padding. Example: 2 handed-in and 4 missing
            ' rows add 2 blank rows, giving 4 rows whose last two carry only a missing name.
            Dim dtFake As DataTable = datatableNop.Copy
            If dtFake.Rows.Count < datatableThieu.Rows.Count Then
                For k As Integer = dtFake.Rows.Count To datatableThieu.Rows.Count - 1
                    Dim r As DataRow = datatableNop.NewRow()
                    datatableNop.Rows.Add(r)
                Next
            End If
            For i As Integer = 0 To datatableNop.Rows.Count - 1
                j += 1
                If j <= datatableThieu.Rows.Count - 1 Then
                    datatableNop.Rows(i).Item("Ten_giay_to_thieu") = datatableThieu.Rows(j).Item("Ten_giay_to")
                End If

            Next
            '
            If datatableNop.Rows.Count = 0 Then
                Return
            End If
            '
            Me.Cursor = Cursors.WaitCursor
            '
            Dim dtError As New DataTable
            dtError.Columns.Add("Ho_ten")
            dtError.Columns.Add("Ma_sv")
            dtError.Columns.Add("Chuyen_nganh")
            dtError.Columns.Add("Ngay_sinh", GetType(Date))
            dtError.Columns.Add("SBD")
            dtError.Columns.Add("Ngay_nhap_hoc", GetType(Date))
            dtError.Columns.Add("UserName_tiep_nhan")
            dtError.Columns.Add("Khoi_thi")
            dtError.Columns.Add("Nganh_tuyen_sinh")
            dtError.Columns.Add("Noi_ky")
            dtError.Columns.Add("Ghi_chu")
            Dim dr As DataRow
            dr = dtError.NewRow
            dr.Item("Ho_ten") = dvsv(grdDanhSachSinhVien.CurrentRow.Index).Item("Ho_ten").ToString
            dr.Item("Chuyen_nganh") = dvsv(grdDanhSachSinhVien.CurrentRow.Index).Item("Chuyen_nganh").ToString
            dr.Item("Ma_sv") = dvsv(grdDanhSachSinhVien.CurrentRow.Index).Item("Ma_sv").ToString
            If dvsv(grdDanhSachSinhVien.CurrentRow.Index).Item("Ngay_sinh").ToString <> "" Then dr.Item("Ngay_sinh") = CType(dvsv(grdDanhSachSinhVien.CurrentRow.Index).Item("Ngay_sinh"), Date).Date
            dr.Item("SBD") = dvsv(grdDanhSachSinhVien.CurrentRow.Index).Item("SBD").ToString
            dtError.Rows.Add(dr)
            Dim report As New frmReportView
            Dim dtTS As New DataTable
            ' The paired list feeds the first sub-report; the second gets an empty table.
            report.ShowDialog("PhieuNopHoSo", dtError, "PhieuGoiNhapHocSub1", datatableNop, "PhieuGoiNhapHocSub2", dtTS, "rptSub1", "rptSub2", "", "", "", "", False, 1)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Call Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Prints the types each student in dtSV still lacks, with the type list chosen by the same
    ''' svHosoyeucau rule as cmdNop_Click.
    ''' </summary>
    Private Sub cmdPrint_gt_tra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_gt_tra.Click
        Try
            Dim cls As New HoSoNop_BLL(dsID_lop)
            Dim cls1 As New DanhMuc_BLL

            Dim dtHoSoYeuCau As DataTable
            Dim sql As String = "Select * from svHosoyeucau where ID_he = " & trvLop.ID_he.ToString & " And Khoa_hoc = " & trvLop.Khoa_hoc.ToString
            dtHoSoYeuCau = cls1.LoadDanhMuc(sql)
            Dim objLoai_giaytoBLL As New LoaiGiayTo_BLL

            If dtHoSoYeuCau.Rows.Count > 0 Then
                objLoai_giaytoBLL = New LoaiGiayTo_BLL(trvLop.ID_he, trvLop.Khoa_hoc)
            Else
                objLoai_giaytoBLL = New LoaiGiayTo_BLL(trvLop.ID_he)
            End If

            '
            Dim dt As DataTable = objLoai_giaytoBLL.Loai_GiayTo
            Dim dtDSSV As DataTable = cls.Load_DSSV_HoSoThieu(dtSV, dt)
            '
            Me.Cursor = Cursors.WaitCursor
            '
            Dim tieuDe As String = ""
            tieuDe = Me.trvLop.Tieu_de
            Dim rpt As New frmReportView
            rpt.ShowDialog("RpGiayToThieu", dtDSSV, "", tieuDe, "", "", False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Call Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Inserts every ticked outstanding type for every ticked student; the outstanding list belongs
    ''' to the current student only, so other ticked students may already have a type.
    ''' </summary>
    Private Sub btnAdd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd1.Click
        Try
            Me.grdDanhSachSinhVien.EndEdit()
            '
            Dim hoso As New GarviLin.Entity.Entity.HoSoNop
            '
            Dim cls As New HoSoNop_BLL()
            Dim dv As New DataView()
            dv = grdDanhSachSinhVien.DataSource
            '
            Dim dvgiayTo As New DataView()
            dvgiayTo = grdGiayToConThieu.DataSource
            '
            Dim solanNop As Integer = 0
            If dv.Count <= 0 Then Exit Sub
            '
            Dim strNoiDung As String = "Thêm giấy tờ gồm những sinh viên sau: "
            '
            For i As Integer = 0 To dv.Count - 1
                If dv(i).Item("Chon") Then
                    solanNop = solanNop + 1
                    '
                    Dim ID_sv As Integer = dv(i).Item("ID_sv")
                    hoso.ID_sv = ID_sv
                    strNoiDung = strNoiDung & dv(i).Item("Ma_sv").ToString & "; "
                    '
                    For j As Integer = 0 To dvgiayTo.Count - 1
                        If dvgiayTo(j).Item("Chon") Then
                            '
                            Dim checkExist As Boolean = cls.CheckExist_svHoSoNop(ID_sv, dvgiayTo(j).Item("ID_giay_to").ToString)
                            If checkExist = False Then
                                hoso.ID_giay_to = dvgiayTo(j).Item("ID_giay_to").ToString
                                cls.Insert_HoSoNop(hoso)
                            End If
                        End If
                    Next
                End If
            Next
            ' The log entry is written even when no student was ticked; solanNop counts ticked
            ' students, not inserts.
            Call SaveLog(LoaiSuKien.Them, strNoiDung)
            If solanNop > 0 Then
                Thongbao("Bạn đã nộp thành công !")
            Else
                Thongbao("Bạn chưa chọn sinh viên nào !")
            End If

            grdGiayToConThieu.DataSource = LoadGiayToThieu()
            grdGiayToNop.DataSource = LoadHoSoNop()
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Handling DataError, even with an empty body, keeps the grid from showing its default error
    ''' dialog for bad cell values.
    ''' </summary>
    Private Sub grdGiayToConThieu_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdGiayToConThieu.DataError

    End Sub
    ''' <summary>
    ''' Deletes the current type of grdGiayToNop for every ticked student, logs the affected Ma_sv
    ''' values, then reloads both lists.
    ''' </summary>
    Private Sub btnReMove1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReMove1.Click
        Try
            '
            If Thongbao("Bạn có muốn hủy giấy tờ không !", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Return
            ' Commits a pending tick so the loop sees the latest Chon values.
            Me.grdDanhSachSinhVien.EndEdit()
            Dim dv As DataView = grdDanhSachSinhVien.DataSource
            If dv.Count <= 0 Then Exit Sub
            Dim dvGiayTo As DataView = grdGiayToNop.DataSource
            '
            If dvGiayTo.Count <= 0 Then Exit Sub
            '
            Dim ID_sv As Integer = 0
            Dim ID_giay_to As Integer = 0
            '
            Dim strNoiDung As String = "Xóa giấy tờ gồm những sinh viên sau: "
            '
            ID_giay_to = dvGiayTo.Item(grdGiayToNop.CurrentRow.Index).Item("ID_giay_to")
            '
            For i As Integer = 0 To dv.Count - 1
                If dv.Item(i).Item("Chon") Then
                    ID_sv = dv.Item(i).Item("ID_sv")
                    Dim cls As New HoSoNop_BLL()
                    cls.Delete_HoSoNop(ID_sv, ID_giay_to)
                    '
                    strNoiDung = strNoiDung & dv.Item(i).Item("Ma_sv").ToString & "; "
                    '
                End If
            Next
            Call SaveLog(LoaiSuKien.Xoa, strNoiDung)
            '
            grdGiayToConThieu.DataSource = LoadGiayToThieu()
            grdGiayToNop.DataSource = LoadHoSoNop()
            Thongbao("Bạn đã hủy thành công !")
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub txtHo_ten_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHo_ten.TextChanged
        Try
            Dim dv As DataView = Me.grdDanhSachSinhVien.DataSource
            '
            Dim strFilter As String = "1=1"
            If txtHo_ten.Text <> "" Then
                ' Single quotes are doubled for the RowFilter literal and % on both sides gives a
                ' substring match, e.g. O'Hara gives Ho_ten like '%O''Hara%'.
                strFilter = strFilter & " and Ho_ten like '%" & txtHo_ten.Text.Replace("'", "''") & "%' "
            End If
            ' This is dtSV.DefaultView, so the filter also decides which rows optAll changes and
            ' which rows the summary report prints.
            ' Mono's grid keeps the cell of a row the filter hides, and takes the focus: the box being typed in gets it back.
            Me.grdDanhSachSinhVien.CurrentCell = Nothing
            dv.RowFilter = strFilter
            '
            Me.grdDanhSachSinhVien.DataSource = dv
            txtHo_ten.Focus()
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the type catalogue modally; the lists on this form are not reloaded when it closes.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDanhMuc.Click
        Dim fmdm As New GarviLin.Catalogue.frmDMLoaiGiayTo
        fmdm.ShowDialog()
    End Sub
End Class
