' Runs the desk where admitted students hand in their admission paperwork. The list button loads
' one intake year into mdtNhapHoc, and the search boxes filter that table's DefaultView, which is
' bound to the student grid. Moving to a student fills the entry fields and loads the document
' list for the chosen hệ. Save writes the registration, can place the student in a class with free
' seats, stores the ticked documents, can print a receipt, and then reloads the list. Event
' handlers do nothing until Load has set loader at its end, and most actions work on the student
' grid's current row.
Imports GarviLin.Entity
Imports GarviLin.BLL

Public Class frmGoiNhapHocHoSo
    ''' <summary>
    ''' Student list for the chosen intake year. Its DefaultView is the student grid's data source,
    ''' and Fillter_HoSo rewrites the RowFilter of that same view. The list button replaces the
    ''' whole table, and so do the edit and add-student dialogs when they close.
    ''' </summary>
    Private mdtNhapHoc As DataTable
    ''' <summary>
    ''' Stays False until the last step of Load. The combo, text and grid handlers exit early while
    ''' it is False, so filling the combos during Load runs no queries or filters.
    ''' </summary>
    Private loader As Boolean = False
    Private cls As New Business.DanhMuc_BLL
    Private clsTS As New Business.ThamSoHeThong_BLL
    ''' <summary>
    ''' Server date, read once when the form object is built.
    ''' </summary>
    Private mDate As Date = cls.GetDateServer
    ''' <summary>
    ''' Unit code read at Load. KiemTraNopHocPhi and LoadGiayTo compare it with fixed codes to
    ''' choose their behaviour.
    ''' </summary>
    Private Don_vi_su_dung As String
    ''' <summary>
    ''' Set to "0" or left empty, every student gets the document list of the whole hệ. Any other
    ''' value first looks for a list tied to the course, as LoadGiayTo shows.
    ''' </summary>
    Private Goi_nhap_hoc_giay_to_theo_khoa_hoc As String
    ''' <summary>
    ''' When this is "1", each document list is narrowed to rows whose ID_phong matches the current
    ''' user's department.
    ''' </summary>
    Private Goi_nhap_hoc_giay_to_theo_phong As String

    Private Sub frmGoiNhapHocHoSo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtpNgay_nhap_hoc.Checked = True
        dtpNgay_nhap_hoc.Value = cls.GetDateServer
        Call SetUpDataGridView(grdDanhSachSinhVien)
        Call SetUpDataGridView(grdViewGiayTo)
        ' The parameters are read before loader turns True, so every handler that runs later
        ' already sees them.
        Don_vi_su_dung = clsTS.Doc_tham_so("Don_vi_su_dung")
        Goi_nhap_hoc_giay_to_theo_khoa_hoc = clsTS.Doc_tham_so("Goi_nhap_hoc_giay_to_theo_khoa_hoc")
        Goi_nhap_hoc_giay_to_theo_phong = clsTS.Doc_tham_so("Goi_nhap_hoc_giay_to_theo_phong")
        Dim clsDM As New Business.DanhMuc_BLL
        Dim dtHe As DataTable = clsDM.DanhMuc_Load("svHe", "ID_he", "Ten_he")
        FillCombo(cmbID_he_search, dtHe)
        ' The search combo and the entry combo get separate copies of the table. Two controls
        ' bound to the same table share one position in WinForms, so picking a hệ in one would
        ' move the other.
        Dim dt1 As DataTable = dtHe.Copy
        Call FillCombo(cmbID_he, dt1)
        Dim dt As DataTable
        ' The first column acts as the combo's value. cmbNganh_SelectedIndexChanged reads
        ' SelectedValue as Ma_nganh, while save reads ID_nganh from the table row at the selected
        ' index.
        dt = cls.DanhMuc_Load("Select  Ma_nganh,Ten_nganh, ID_nganh from svNganh order by Ma_nganh")
        Call FillCombo(cmbNganh, dt)
        ' Khoa_hoc is selected twice so the same column serves as both value and display, from
        ' courses of classes that have not graduated.
        dt = cls.DanhMuc_Load("Select DISTINCT  Khoa_hoc, Khoa_hoc from svLop WHERE Ra_truong=0")
        Call FillCombo(cmbKhoa_hoc, dt)
        Call Add_Nam_HienTai(cmbNam_nhap_hoc)
        dtpNgay_nhap_hoc.Checked = True
        txtNguoi_tiep_nhan.Text = gobjUser.FullName
        Call SetQuyenTruyCap(cmdSave, Nothing, Nothing, cmdT)

        ' The form opens with no hệ chosen, so CheckInputData makes the user pick one. loader is
        ' still False here, so clearing the selection reloads nothing.
        If Not cmbID_he.DataSource Is Nothing Then
            cmbID_he.SelectedIndex = -1
        End If
        cmbTrinhDo.SelectedIndex = 0
        Call TuyBienTheoDonViSuDung()
        ' Set last, after every combo has been filled, so the handlers start working only now.
        loader = True
    End Sub

    Private Sub frmGoiNhapHoc_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        ' Paints a vertical gradient from gBgColor1 to gBgColor2 over the whole form. The angle of
        ' 90 degrees runs it top to bottom, and the brush is disposed after every paint.
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim br As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
    End Sub

    ''' <summary>
    ''' Fee gate for class placement, checked only for unit "IXVIZO". An empty Da_nop_tien is
    ''' written back into the row as False, which counts as unpaid. In that case the user sees a
    ''' message and the function returns False. All other units always pass.
    ''' </summary>
    Private Function KiemTraNopHocPhi(ByVal dr As DataRow) As Boolean
        If Don_vi_su_dung = "IXVIZO" Then
            ' This write goes into the DataRow itself. When cmdSave calls this, the row is already
            ' inside BeginEdit, so the change becomes part of that pending edit.
            If dr("Da_nop_tien").ToString = "" Then dr("Da_nop_tien") = False
            If dr("Da_nop_tien").ToString = "" OrElse CBool(dr("Da_nop_tien")) Then
            Else
                Thongbao("Sinh viên này chưa đóng học phí nhập học nên chưa thể phân lớp được, yêu cầu sinh viên phải nộp tiền trước khi phân lớp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            End If
        End If
        Return True

    End Function

    ''' <summary>
    ''' Builds one RowFilter from every search control and applies it to mdtNhapHoc.DefaultView. The
    ''' grid is bound to that view, so the grid and the count label change together.
    ''' </summary>
    Private Sub Fillter_HoSo()
        If loader AndAlso Not mdtNhapHoc Is Nothing Then
            ' Unchecking this runs chkAll1_CheckedChanged. If the box was checked, every document
            ' in the current document list gets unticked.
            chkAll1.Checked = False
            Dim dv As New DataView
            dv = mdtNhapHoc.DefaultView
            ' An empty table keeps whatever filter and sort the view had before.
            If dv.Table.Rows.Count <= 0 Then
                Exit Sub
            End If
            Dim Filter As String

            ' "1=1" is always true, so each condition below can simply be added with " and ".
            Filter = "1=1"
            If txtSo_BD.Text <> "" Then
                Filter += " and SBD='" & txtSo_BD.Text & "' "
            End If
            If txtKhoi_thi.Text <> "" Then
                Filter += " and Khoi_thi ='" & txtKhoi_thi.Text & "' "
            End If
            If txtNganh_thi.Text <> "" Then
                Filter += " and Nganh_tuyen_sinh = '" & txtNganh_thi.Text & "' "
            End If


            If txtHo_ten.Text <> "" Then
                ' Both the name and the receiver are matched as "contains", because of the % on
                ' both sides of the LIKE pattern.
                Filter += " and Ho_ten like '%" & txtHo_ten.Text & "%' "
            End If
            ' When optAll is chosen, neither Dang_ky_hoc condition is added, so registered and
            ' unregistered students both show.
            If optCo.Checked = True Then
                Filter += " and Dang_ky_hoc=True"
            End If
            If optChua.Checked Then
                Filter += " and Dang_ky_hoc=false"
            End If
            If txtNguoi_nhan.Text <> "" Then
                Filter += " and UserName_tiep_nhan like '%" & txtNguoi_nhan.Text & "%' "
            End If
            ' Compares the shown name of the hệ with the text column He_nhap_hoc, not with an ID.
            If cmbID_he_search.Text <> "" Then
                Filter += " and He_nhap_hoc='" & cmbID_he_search.Text & "'"
            End If
            If cmbTrinhDo_search.Text <> "" Then
                Filter += " and Xep_loai_tot_nghiep='" & cmbTrinhDo_search.Text & "'"
            End If
            If dtpNhap_hoc_tu_ngay.Checked = True Then
                ' The date is put into the filter string through the current culture's date
                ' format.
                Filter += " And Ngay_nhap_hoc >= '" & dtpNhap_hoc_tu_ngay.Value.Date & "'"
            End If
            If dtpNhap_hoc_den_ngay.Checked = True Then
                ' Ngay_nhap_hoc keeps the time of the call, so the day after is the bound.
                Filter += " And Ngay_nhap_hoc < '" & dtpNhap_hoc_den_ngay.Value.Date.AddDays(1) & "'"
            End If
            ' Shows only students with at least one class placement, as counted in Da_phan_lop.
            If chkDaPhanLop.Checked Then
                Filter += " AND Da_phan_lop>0"
            End If

            dv.RowFilter = Filter
            ' Sorts by given name, then family part, then SBD, which matches the usual Vietnamese
            ' name order.
            dv.Sort = "Ten,Ho,SBD"
            grdDanhSachSinhVien.DataSource = dv
            lblSoSV.Text = dv.Count
        Else
            ' Reached when the list has not been loaded yet, because mdtNhapHoc is Nothing. The
            ' handlers below already return early while loader is False.
            Thongbao("Bạn bấm liệt kê danh sách để lấy dữ liệu trước !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    ''' <summary>
    ''' Saves intake for the current student in a fixed order. It validates first, can then place
    ''' the student in a class, then writes the registration, then syncs the document records, can
    ''' print, and finally commits the grid row and reloads. The first error stops the remaining
    ''' steps and its message is shown.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim ID_lop As Integer
        Try
            If Not CheckInputData() Then
                Exit Sub
            End If
            ' Placement needs both a course and a chuyên ngành, because TimLop uses them to narrow
            ' the classes.
            If chkPhanLop.Checked And (cmbKhoa_hoc.SelectedIndex < 0 Or cmbChuyenNganh.SelectedIndex < 0) Then
                Thongbao("Bạn phải chọn đến chuyên ngành và khóa học lớp để phân lớp", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim dv As DataView = grdDanhSachSinhVien.DataSource
            ' The grid row index doubles as an index into dv, since the grid shows the view in its
            ' own order.
            Dim row As Integer = grdDanhSachSinhVien.CurrentRow.Index
            Dim ID_sv As Integer
            Dim clsDS As New Business.DanhSach_BLL
            Dim objDS As New Entity.DanhSach
            Dim Bo_phan_tiep_nhan As String
            Dim dvGiayTo As DataView
            Dim objSv As New Entity.GoiNhapHoc
            Dim clsGoiNhapHoc As New Business.GoiNhapHoc_BLL

            If dv.Count <= 0 Then Exit Sub

            ' Commits the checkbox edit still open in the document grid, so the loop below reads
            ' its latest Chon values.
            Call grdViewGiayTo.EndEdit()
            If chkPhanLop.Checked Then
                ' TimLop returns 0 when no matching class has a free seat. The user can then stop,
                ' or go on and record only the paperwork.
                ID_lop = TimLop()
                If ID_lop = 0 Then
                    If Thongbao("Không tìm được lớp còn chỗ trống để phân lớp, bạn có tiếp tục thu giấy tờ không?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                Else
                    ' Shows the class that was found. Its Text is later written into the row's
                    ' Ten_lop.
                    cmbID_lop.SelectedValue = ID_lop

                End If
            End If
            ''Lay thong tin tu dataview
            ID_sv = dv(row).Item("ID_sv")
            objSv.ID_sv = ID_sv
            objSv.Dang_ky_hoc = 1
            objSv.SBD = dv(row).Item("SBD").ToString
            objSv.Ho_ten = dv(row).Item("Ho_ten").ToString
            If dv(row).Item("Ngay_sinh").ToString <> "" Then
                objSv.Ngay_sinh = dv(row).Item("Ngay_sinh")
            End If
            objSv.Tong_diem = dv(row).Item("Tong_diem")
            objSv.Khoi_thi = dv(row).Item("Khoi_thi").ToString

            ' A hệ picked in the combo beats the value stored on the row. The row value is used
            ' only when it is numeric.
            If cmbID_he.SelectedValue > 0 Then
                objSv.ID_he_nhap_hoc = cmbID_he.SelectedValue
            Else
                If dv(row).Item("ID_he_nhap_hoc").ToString <> "" AndAlso IsNumeric(dv(row).Item("ID_he_nhap_hoc").ToString) Then
                    objSv.ID_he_nhap_hoc = dv(row).Item("ID_he_nhap_hoc")
                End If
            End If
            ' SelectedValue holds Ma_nganh here, so ID_nganh is read from the data table at the
            ' selected index instead.
            If cmbNganh.SelectedIndex >= 0 Then
                Dim dtNganhID As DataTable = cmbNganh.DataSource
                If cmbNganh.Items.Count > 0 Then
                    objSv.ID_nganh_nhap_hoc = dtNganhID.Rows(cmbNganh.SelectedIndex)("ID_nganh")
                End If
            Else
                ' Nganh_tuyen_sinh gets its value again from cmbNganh.Text further down, so that
                ' text is what gets saved.
                If Not dv(row).Item("Nganh_tuyen_sinh").ToString = "" AndAlso IsNumeric(dv(row).Item("Nganh_tuyen_sinh").ToString) Then
                    objSv.Nganh_tuyen_sinh = dv(row).Item("Nganh_tuyen_sinh")
                End If
            End If
            If cmbChuyenNganh.SelectedValue > 0 Then
                objSv.ID_chuyen_nganh_nhap_hoc = cmbChuyenNganh.SelectedValue
            Else
                If Not dv(row).Item("ID_chuyen_nganh_nhap_hoc").ToString = "" AndAlso IsNumeric(dv(row).Item("ID_chuyen_nganh_nhap_hoc").ToString) Then
                    objSv.ID_chuyen_nganh_nhap_hoc = dv(row).Item("ID_chuyen_nganh_nhap_hoc")
                End If
            End If

            objSv.UserID_tiep_nhan = gobjUser.UserID
            objSv.UserName_tiep_nhan = txtNguoi_tiep_nhan.Text
            ' Saves the picker's value with its time of day. The date-range filter has to allow
            ' for that time.
            objSv.Ngay_nhap_hoc = dtpNgay_nhap_hoc.Value
            objSv.He_nhap_hoc = cmbID_he.Text
            objSv.Nganh_tuyen_sinh = cmbNganh.Text
            objSv.Chuyen_nganh_dang_ky = cmbChuyenNganh.Text
            objSv.Xep_loai_tot_nghiep = cmbTrinhDo.Text
            objSv.Ghi_chu_hoso = txtGhi_chu.Text
            Bo_phan_tiep_nhan = dv(row)("UserName_tiep_nhan").ToString

            ' The row's writes wait in an edit until EndEdit below, so a search filter on a
            ' written column (Xếp loại, Hệ, Ngành) keeps the row at this index until then.
            dv(row).BeginEdit()
            If chkPhanLop.Checked Then
                ' KiemTraNopHocPhi returning False ends the save with nothing written. When no
                ' class was found (ID_lop 0), the placement part is skipped and only the paperwork
                ' is recorded.
                If KiemTraNopHocPhi(dv(row).Row) Then
                    If ID_lop > 0 Then
                        ' A student who already has any class placement is refused. The save stops
                        ' before the registration or the documents are written.
                        If Not clsDS.Check_DanhSach(ID_sv) Then
                            'Insert vao bang phan lop
                            objDS.ID_lop = ID_lop
                            objDS.ID_sv = ID_sv
                            ' The placement row is inserted before the registration update, so a
                            ' later failure can leave a placement without a registration.
                            clsDS.Insert_DanhSach(objDS)
                            dv(row)("Ten_lop") = cmbID_lop.Text
                            dv(row)("Nganh_tuyen_sinh") = cmbNganh.Text
                        Else
                            Thongbao("Sinh viên đã được phân lớp rồi, không thể phân vào lớp học này nữa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            Exit Sub
                        End If
                    End If
                Else
                    Exit Sub
                End If
            End If


            ' Writes the registration, then copies the same values into the grid row so it matches
            ' without waiting for a reload.
            clsGoiNhapHoc.UpdateDangKyHoc(objSv)
            dv(row)("Ngay_nhap_hoc") = objSv.Ngay_nhap_hoc
            dv(row)("UserName_tiep_nhan") = objSv.UserName_tiep_nhan
            dv(row)("Ngay_nhap_hoc") = objSv.Ngay_nhap_hoc
            dv(row)("He_nhap_hoc") = objSv.He_nhap_hoc
            dv(row)("Nganh_tuyen_sinh") = objSv.Nganh_tuyen_sinh
            dv(row)("Xep_loai_tot_nghiep") = objSv.Xep_loai_tot_nghiep
            If ID_lop > 0 Then dv(row)("Ten_lop") = cmbID_lop.Text
            Dim objHoSoNop As New Entity.HoSoNop
            Dim clsHoSoNop As New Business.HoSoNop_BLL
            dvGiayTo = New DataView
            dvGiayTo = grdViewGiayTo.DataSource
            ' Syncs the stored documents with the checkboxes. Each ticked document is inserted or
            ' updated, and each unticked one is deleted. Only rows that pass the document list's
            ' department filter are touched. Records for other departments' documents stay as they
            ' were.
            If dvGiayTo.Count > 0 Then
                For i As Integer = 0 To dvGiayTo.Count - 1
                    If dvGiayTo(i).Item("Chon") Then
                        objHoSoNop.ID_sv = ID_sv
                        objHoSoNop.ID_giay_to = dvGiayTo(i).Item("ID_giay_to")
                        objHoSoNop.Ghi_chu_nop = dvGiayTo(i).Item("Ghi_chu_nop").ToString
                        If Not clsHoSoNop.CheckExist_svHoSoNop(ID_sv, dvGiayTo(i).Item("ID_giay_to")) Then
                            clsHoSoNop.Insert_HoSoNop(objHoSoNop)
                        Else
                            clsHoSoNop.Update_HoSoNop(objHoSoNop)
                        End If
                    Else
                        clsHoSoNop.Delete_HoSoNop(ID_sv, dvGiayTo(i).Item("ID_giay_to"))
                    End If
                Next
            End If
            ' Prints while the grid row is still current, because the receipt reads the current
            ' row and its document list.
            If chkIn_phieu.Checked Then
                Call cmdPrintPhieu_Click(sender, e)
            End If
            dv(row)("Dang_ky_hoc") = 1
            ' Commits the pending row edit. Load_data then replaces the whole list from the
            ' database, current filter included.
            dv(row).EndEdit()
            Call Load_data()
            Thongbao("Thu giấy tờ thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdT.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Prints the intake receipt for the current student. It needs three tables: the student's row,
    ''' the submitted documents paired with the missing ones, and the missing ones alone. Nothing is
    ''' printed when no document is ticked.
    ''' </summary>
    Private Sub cmdPrintPhieu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPhieu.Click
        Try
            Dim dvds As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)
            Dim i As Integer = grdDanhSachSinhVien.CurrentRow.Index
            Dim Rf As String = ""

            Dim dt1 As New DataTable
            dt1.Columns.Add("Ten_giay_to")
            dt1.Columns.Add("Ghi_chu")
            Dim dt2 As DataTable = dt1.Copy
            Dim Lop_BLL As New GarviLin.BLL.Business.Lop_BLL
            Dim dtStudent As DataTable = Lop_BLL.GetInFoSv(CInt(dvds(i)("ID_sv").ToString))

            Dim row As DataRow
            Dim dvGiaytoDaNop As DataView = grdViewGiayTo.DataSource
            ' The department filter is saved and cleared, so the submitted and missing lists cover
            ' every document of the hệ. It is put back after both lists are built.
            Rf = dvGiaytoDaNop.RowFilter
            dvGiaytoDaNop.RowFilter = ""
            ' A copy of the full document table, used only to count documents by group (Nhom)
            ' without disturbing the grid's view.
            Dim dtBatBuoc As DataTable = dvGiaytoDaNop.Table.Copy
            Dim nhom As Integer = 0
            Dim rowGT As DataRow
            If dvGiaytoDaNop.Count > 0 Then
                ' Each ticked document becomes one row of the submitted list, keeping its note.
                For j As Integer = 0 To dvGiaytoDaNop.Count - 1
                    If dvGiaytoDaNop(j).Item("Chon") Then
                        row = dt1.NewRow
                        row("Ten_giay_to") = dvGiaytoDaNop(j).Item("Ten_giay_to")
                        row("Ghi_chu") = dvGiaytoDaNop(j).Item("Ghi_chu_nop")
                        dt1.Rows.Add(row)
                    End If
                Next


                ' A document counts as missing only when it is mandatory (Bat_buoc "Y") and
                ' unticked. Documents in the same Nhom are alternatives for each other.
                For j As Integer = 0 To dvGiaytoDaNop.Count - 1
                    nhom = dvGiaytoDaNop(j).Item("Nhom")
                    'kiem tra cac giay to cung nhom neu co thi kiem tra xem da nop cai nao chua, de bao thieu
                    dtBatBuoc.DefaultView.RowFilter = "Nhom=" & nhom
                    If dvGiaytoDaNop(j).Item("Bat_buoc").ToString.ToUpper = "Y" And dvGiaytoDaNop(j).Item("Chon") = False Then
                        ' In a group with two or more documents, a missing document is listed only
                        ' if no document of that group is ticked. With several unticked mandatory
                        ' ones and none ticked, each is listed under its own name.
                        If dtBatBuoc.DefaultView.Count > 1 Then
                            dtBatBuoc.DefaultView.RowFilter = "Nhom=" & nhom & " And Chon=1"
                            If dtBatBuoc.DefaultView.Count = 0 Then
                                rowGT = dt2.NewRow
                                rowGT("Ten_giay_to") = dvGiaytoDaNop(j).Item("Ten_giay_to")
                                rowGT("Ghi_chu") = dvGiaytoDaNop(j).Item("Ghi_chu_nop")

                                dt2.Rows.Add(rowGT)

                            End If
                            'GIAY TO DAC BIET CUA NU
                        ElseIf nhom = 0 And dvds(grdDanhSachSinhVien.CurrentRow.Index)("ID_gioi_tinh") = 0 Then
                            ' For a single-document group 0, a student with ID_gioi_tinh 0 gets
                            ' the document listed as missing, and ID_gioi_tinh 1 gets nothing. Any
                            ' other value falls through to the general case below.
                            rowGT = dt2.NewRow
                            rowGT("Ten_giay_to") = dvGiaytoDaNop(j).Item("Ten_giay_to")
                            rowGT("Ghi_chu") = dvGiaytoDaNop(j).Item("Ghi_chu_nop")

                            dt2.Rows.Add(rowGT)
                        ElseIf nhom = 0 And dvds(grdDanhSachSinhVien.CurrentRow.Index)("ID_gioi_tinh") = 1 Then
                            'GIAY TO DAC BIET CUA NAM
                        Else
                            ' Any other mandatory, unticked, single-document group is listed as
                            ' missing.
                            rowGT = dt2.NewRow
                            rowGT("Ten_giay_to") = dvGiaytoDaNop(j).Item("Ten_giay_to")
                            rowGT("Ghi_chu") = dvGiaytoDaNop(j).Item("Ghi_chu_nop")

                            dt2.Rows.Add(rowGT)
                        End If
                    End If
                Next

            End If

            dvGiaytoDaNop.RowFilter = Rf
            ' Missing names are laid into the rows of the submitted list, row n beside row n, so
            ' one table feeds both columns. Missing names past the last submitted row get rows of
            ' their own, unless nothing was submitted.
            dt1.Columns.Add("Ten_giay_to_thieu")
            ' n walks the missing list next to the submitted rows. Example: with 3 submitted and 5
            ' missing, rows 0 to 2 get missing items 0 to 2, n ends at 2, and items 3 and 4 are
            ' added as new rows. With 3 submitted and 1 missing, only row 0 gets a missing name.
            Dim n As Integer = -1
            For i1 As Integer = 0 To dt1.Rows.Count - 1
                n = n + 1
                If n <= dt2.Rows.Count - 1 Then
                    dt1.Rows(i1)("Ten_giay_to_thieu") = dt2.Rows(n).Item("Ten_giay_to")
                End If
            Next
            If dt1.Rows.Count > 0 Then
                ' Starts just after the last missing item already paired. The first two columns of
                ' these added rows stay empty.
                For n = n + 1 To dt2.Rows.Count - 1
                    dt1.Rows.Add(Nothing, Nothing, dt2.Rows(n).Item("Ten_giay_to"))
                Next
            End If

            ' When nothing was ticked, the submitted list is empty, so the receipt is not printed
            ' even when documents are missing.
            If dt1.Rows.Count = 0 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            Dim dvTam As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)
            ' An empty copy of the student table's schema, holding only the current row, becomes
            ' the main data of the report.
            Dim dtTam As DataTable = dvTam.Table.Clone
            Dim row1 As DataRow
            row1 = dtTam.NewRow
            row1.ItemArray = dvTam(grdDanhSachSinhVien.CurrentRow.Index).Row.ItemArray
            dtTam.Rows.Add(row1)
            Dim frm As New frmReportView
            Dim dt3 As New DataTable
            Dim copy As Integer = 1
            ' The copy count comes from txtCopy when it is numeric. Empty or non-numeric text
            ' keeps 1.
            If IsNumeric(txtCopy.Text) Then
                copy = CInt(txtCopy.Text)
            ElseIf txtCopy.Text = "" Then
                copy = 1
            End If
            dt3 = dt1.Copy
            ' Keeps only rows that have a missing name. Rows where that column was never filled
            ' drop out as well as empty ones.
            dt3.DefaultView.RowFilter = "Ten_giay_to_thieu<>''"
            frm.ShowDialog("PhieuGoiNhapHoc", dtTam, "PhieuGoiNhapHocSub1", dt1, "PhieuGoiNhapHocSub2", dt3.DefaultView, "rptSub1", "rptSub2", "", "", "", "", chkIn_phieu.Checked, copy)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a flat print table from the rows now in the view. Registration becomes a "V" mark,
    ''' dates lose their time, and the Ho column is copied into Ho_dem.
    ''' </summary>
    Private Sub cmdPrintDs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintDanSachMau1.Click
        Try
            Dim dv As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)
            If dv.Count = 0 Then Exit Sub

            Me.Cursor = Cursors.WaitCursor
            ' This sort is set on the grid's own view, so the grid also reorders by SBD until the
            ' next filter runs.
            dv.Sort = "SBD"
            Dim dt As New DataTable
            dt.Columns.Add("SBD")
            dt.Columns.Add("Ma_sv")
            dt.Columns.Add("Ho_ten")
            dt.Columns.Add("Ho_dem")
            dt.Columns.Add("Ten")
            dt.Columns.Add("Ngay_sinh", GetType(System.DateTime))
            dt.Columns.Add("Tong_diem")
            dt.Columns.Add("Ngay_nhap_hoc", GetType(System.DateTime))
            dt.Columns.Add("Dang_ky_hoc")
            dt.Columns.Add("UserName_tiep_nhan")
            dt.Columns.Add("So_tien")
            dt.Columns.Add("Nganh_tuyen_sinh")
            dt.Columns.Add("Ten_lop")
            Dim row As DataRow
            For i As Integer = 0 To dv.Count - 1
                row = dt.NewRow
                If dv(i).Item("Dang_ky_hoc") = True Then
                    row("Dang_ky_hoc") = "V"
                Else
                    row("Dang_ky_hoc") = ""
                End If
                row("SBD") = dv(i).Item("SBD").ToString
                row("Ma_sv") = dv(i).Item("Ma_sv").ToString
                row("Ho_ten") = dv(i).Item("Ho_ten").ToString
                row("Ho_dem") = dv(i).Item("Ho").ToString
                row("Ten") = dv(i).Item("Ten").ToString

                If dv(i).Item("Ngay_sinh").ToString <> "" Then
                    row("Ngay_sinh") = CDate(dv(i)("Ngay_sinh")).Date
                End If
                row("Tong_diem") = dv(i).Item("Tong_diem")
                If dv(i).Item("Ngay_nhap_hoc").ToString <> "" Then
                    row("Ngay_nhap_hoc") = CDate(dv(i)("Ngay_nhap_hoc")).Date
                End If
                row("UserName_tiep_nhan") = dv(i).Item("UserName_tiep_nhan").ToString
                row("So_tien") = dv(i).Item("So_tien")
                row("Nganh_tuyen_sinh") = dv(i).Item("Nganh_tuyen_sinh").ToString
                row("Ten_lop") = dv(i).Item("Ten_lop").ToString

                dt.Rows.Add(row)
            Next

            Dim frmTmp As New frmReportView
            Dim name As String = "DANH SÁCH SINH VIÊN NHẬP HỌC"
            frmTmp.ShowDialog("PhieuGoiNhapHocDanhSach", dt, name, " ", "", "", False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the filtered view straight to the report. Like the other list print, it re-sorts the
    ''' grid by SBD.
    ''' </summary>
    Private Sub cmdPrintDanSachMau2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintDanSachMau2.Click
        Try
            Dim dv As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)
            If dv.Count = 0 Then Exit Sub

            Me.Cursor = Cursors.WaitCursor
            dv.Sort = "SBD"
            Dim frmTmp As New frmReportView
            Dim name As String = "DANH SÁCH SINH VIÊN NHẬP HỌC"
            frmTmp.ShowDialog("PhieuGoiNhapHocDanhSachMau2", dv, name, " ", "", "", False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Cancels the current student's registration. It resets the registration fields, deletes all
    ''' of the student's document records and class placements, writes a log entry, and reloads the
    ''' list.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDel.Click
        Dim dv As New DataView
        dv = CType(grdDanhSachSinhVien.DataSource, DataView)
        If dv Is Nothing OrElse dv.Count <= 0 Then
            Exit Sub
        End If

        If (Thongbao("Bạn có muốn xóa đăng ký của sinh viên" & dv(grdDanhSachSinhVien.CurrentRow.Index)("Ho_ten").ToString & " không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No) Then Exit Sub
        Dim ID_sv As Integer = dv(grdDanhSachSinhVien.CurrentRow.Index).Item("ID_sv")
        Dim Username_tiep_nhan As String = dv(grdDanhSachSinhVien.CurrentRow.Index).Item("UserName_tiep_nhan")
        ' Only the person who received the student may cancel, matched against the user's full
        ' name in any letter case. A row with no receiver can be cancelled by anyone.
        If Username_tiep_nhan <> "" AndAlso Username_tiep_nhan.ToUpper <> gobjUser.FullName.ToUpper Then
            Thongbao("Bạn không thể xóa do " & Username_tiep_nhan & " đã tiếp nhận sinh viên này !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        Dim clsGoiNhapHoc As New Business.GoiNhapHoc_BLL
        Dim clsHoSoNop As New Business.HoSoNop_BLL
        Dim objSv As New Entity.GoiNhapHoc
        objSv.ID_sv = ID_sv
        objSv.Dang_ky_hoc = 0
        objSv.UserID_tiep_nhan = 0
        objSv.UserName_tiep_nhan = ""
        objSv.He_nhap_hoc = dv(grdDanhSachSinhVien.CurrentRow.Index).Item("He_nhap_hoc")
        clsGoiNhapHoc.UpdateDangKyHoc(objSv)
        ' Called with only the student ID, which removes every stored document of that student,
        ' whatever its department.
        clsHoSoNop.Delete_HoSoNop(ID_sv)
        dv(grdDanhSachSinhVien.CurrentRow.Index).Item("UserName_tiep_nhan") = ""
        Dim s As String = "Hủy đăng ký hồ sơ có SBD = " + dv(grdDanhSachSinhVien.CurrentRow.Index)("SBD").ToString + "Họ tên: " + dv(grdDanhSachSinhVien.CurrentRow.Index)("Ho_ten")
        ''Xoa sinh vie khoi lop
        Dim cls As New Business.DanhMuc_BLL
        Dim sql As String
        ' Removes every class placement of the student, not only the one made at intake.
        sql = "DELETE svDanhSach where ID_sv = " & ID_sv.ToString
        cls.Execute(sql)
        SaveLog(LoaiSuKien.Xoa, "Xóa sinh viên khỏi lớp, bao gồm những sinh viên sau: " & s)
        Call Load_data()

    End Sub

    ''' <summary>
    ''' Re-runs the filter on every keystroke in the search boxes and on every change of the two
    ''' search combos.
    ''' </summary>
    Private Sub txtHo_ten_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSo_BD.TextChanged, txtNganh_thi.TextChanged, txtKhoi_thi.TextChanged, txtHo_ten.TextChanged, txtNguoi_nhan.TextChanged, cmbTrinhDo_search.SelectedIndexChanged, cmbID_he_search.SelectedIndexChanged
        Try
            If Not loader Then Exit Sub
            Fillter_HoSo()
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Both the radio that turns on and the one that turns off raise CheckedChanged, so switching
    ''' options runs the filter twice.
    ''' </summary>
    Private Sub optAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCo.CheckedChanged, optChua.CheckedChanged, optAll.CheckedChanged
        Try
            If Not loader Then Exit Sub
            Call Fillter_HoSo()
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            Dim dv As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)
            If dv Is Nothing OrElse dv.Count <= 0 Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim exp As New GarviLin.UniLibrary.ExportToExcel
            ' Exports the grid control itself, so what gets exported is what the grid shows.
            exp.ExportFromDataGridViewToExcel(grdDanhSachSinhVien, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Try
            Dim clsTuyenSinh As New Business.GoiNhapHoc_BLL
            ' The year comes from the combo's text. Non-numeric text makes CInt throw, and the
            ' message box below shows the error.
            mdtNhapHoc = clsTuyenSinh.Load_DanhSachSinhVien_GoiNhapHoc_List(CInt(cmbNam_nhap_hoc.Text))
            grdDanhSachSinhVien.DataSource = mdtNhapHoc.DefaultView
            lblSoSV.Text = mdtNhapHoc.DefaultView.Count
            ' Applies the current search filter to the new data. The count label set just above is
            ' then overwritten with the filtered count.
            Fillter_HoSo()
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the profile editor for the current student. Afterwards the list is reloaded through
    ''' DanhSachSv instead of the year query, and no search filter is applied again.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Dim frm As New frmHoSoSinhVien
        Dim dv As New DataView
        dv = CType(grdDanhSachSinhVien.DataSource, DataView)
        If dv Is Nothing OrElse dv.Count = 0 Then Exit Sub
        Dim arr As New ArrayList
        arr.Add(dv(grdDanhSachSinhVien.CurrentRow.Index)("ID_sv"))
        frm.marrID_sv = arr

        frm.ShowDialog()
        Dim clsGoiNhapHoc As New Business.GoiNhapHoc_BLL
        mdtNhapHoc = clsGoiNhapHoc.DanhSachSv()
        grdDanhSachSinhVien.DataSource = mdtNhapHoc.DefaultView
        lblSoSV.Text = mdtNhapHoc.DefaultView.Count
    End Sub

    ''' <summary>
    ''' After adding a student, the list is reloaded through DanhSachSv, with no filter applied
    ''' again.
    ''' </summary>
    Private Sub cmdThemSinhVien_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdThemSinhVien.Click
        Dim frm As New frmThemSinhVienDangKyTuyenSinh
        frm.ShowDialog()
        Dim clsGoiNhapHoc As New Business.GoiNhapHoc_BLL
        mdtNhapHoc = clsGoiNhapHoc.DanhSachSv
        grdDanhSachSinhVien.DataSource = mdtNhapHoc.DefaultView
        lblSoSV.Text = mdtNhapHoc.DefaultView.Count
    End Sub

    ''' <summary>
    ''' Builds a per-student summary for one hệ. Each document gets a column: "X" means submitted
    ''' and "Thiếu" means a mandatory document is missing. Only the students visible in the grid are
    ''' included.
    ''' </summary>
    Private Sub cmdTH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintTongHop.Click
        Try
            If cmbID_he_search.SelectedValue Is Nothing Then
                Thongbao("Bạn phải chọn hệ để tổng hợp nộp giấy tờ theo hệ !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                cmbID_he_search.Focus()
                Exit Sub
            End If
            If cmbID_he_search.Text = "" Then
                Thongbao("Bạn phải chọn hệ để tổng hợp nộp giấy tờ theo hệ !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                cmbID_he_search.Focus()
                Exit Sub
            End If

            Dim dv As DataView = grdDanhSachSinhVien.DataSource
            ' Copies the full table, then deletes every row whose ID_sv is not in the filtered
            ' view. Walking backwards keeps the indices valid while rows are deleted, and
            ' AcceptChanges then drops the deleted rows.
            Dim dt As DataTable = grdDanhSachSinhVien.DataSource.Table.Copy
            Dim ok As Boolean
            For j As Integer = dt.Rows.Count - 1 To 0 Step -1
                ok = False
                For i As Integer = 0 To dv.Count - 1
                    If dt.Rows(j)("ID_sv") = dv(i)("ID_sv") Then
                        ok = True
                    End If
                Next
                If Not ok Then
                    dt.Rows(j).Delete()
                End If
            Next
            dt.AcceptChanges()

            Dim cls As New Business.DanhMuc_BLL
            Dim strSql As String
            ' The document types of the chosen hệ, in STT order. Each one adds a column named GT_
            ' followed by its ID_giay_to.
            strSql = "Select * from svLoaiGiayTo where ID_he=" & cmbID_he_search.SelectedValue & " Order by STT"
            Dim dt1 As DataTable = cls.DanhMuc_Load(strSql)
            Dim dtTam As DataTable = dt1.Copy

            For i As Integer = 0 To dt1.Rows.Count - 1
                If Not dt.Columns.Contains("GT_" & dt1.Rows(i).Item("ID_giay_to").ToString) Then
                    dt.Columns.Add("GT_" & dt1.Rows(i).Item("ID_giay_to").ToString)
                End If
            Next

            Dim dtHoSoNop As DataTable
            strSql = "select * from svHoSoNop"
            ' All submitted records are loaded once and then filtered by student in the loop,
            ' instead of one query per student.
            dtHoSoNop = cls.DanhMuc_Load(strSql)

            For row As Integer = 0 To dt.Rows.Count - 1

                dtHoSoNop.DefaultView.RowFilter = "ID_sv=" & dt.Rows(row)("ID_sv")
                If dtHoSoNop.DefaultView.Count > 0 Then
                    For i As Integer = 0 To dtHoSoNop.DefaultView.Count - 1
                        If dt.Columns.Contains("GT_" & dtHoSoNop.DefaultView(i)("ID_giay_to").ToString) Then
                            ' Only documents that belong to this hệ have a column. Submitted
                            ' records of other documents are ignored.
                            dt.Rows(row)("GT_" & dtHoSoNop.DefaultView(i)("ID_giay_to").ToString) = "X"
                        End If
                    Next
                End If
                For i As Integer = 0 To dt1.Rows.Count - 1
                    ' Example: documents 5 and 6 are both mandatory in group 2, and the student
                    ' submitted only 6. GT_6 is "X", so GT_5 stays blank. Had neither been
                    ' submitted, both would show "Thiếu". Only "X" counts as submitted, so an
                    ' earlier "Thiếu" in the same group never satisfies the check.
                    If dt1.Rows(i)("Bat_buoc") = True Then
                        Dim check As Boolean = False
                        dtTam.DefaultView.RowFilter = "Nhom=" & dt1.Rows(i)("Nhom")
                        If dtTam.DefaultView.Count >= 2 Then
                            For j As Integer = 0 To dtTam.DefaultView.Count - 1
                                If dt.Rows(row)("GT_" & dtTam.DefaultView(j)("ID_giay_to").ToString).ToString.ToUpper = "X" Then
                                    check = True
                                End If
                            Next
                            If check = False Then
                                dt.Rows(row)("GT_" & dt1.Rows(i)("ID_giay_to").ToString) = "Thiếu"
                            End If
                        Else
                            If dt.Rows(row)("GT_" & dt1.Rows(i)("ID_giay_to").ToString).ToString.ToUpper <> "X" Then
                                dt.Rows(row)("GT_" & dt1.Rows(i)("ID_giay_to").ToString) = "Thiếu"
                            End If
                        End If

                    End If
                Next
            Next

            Dim pkind As Drawing.Printing.PaperKind = System.Drawing.Printing.PaperKind.A4
            Dim landscape As C1.C1Report.OrientationEnum = C1.C1Report.OrientationEnum.Landscape
            Dim _c1Report As C1.C1Report.C1Report = New C1.C1Report.C1Report
            Dim tieu_de As String
            Dim ky_bao_cao As String
            tieu_de = "TỔNG HỢP SINH VIÊN NỘP HỒ SƠ HỆ " & cmbID_he_search.Text.ToString.ToUpper
            ' The report year comes from the intake-date picker, not from the year combo.
            ky_bao_cao = "NĂM HỌC " & dtpNgay_nhap_hoc.Value.Year
            Dim frm As New frmReportView
            ' Builds the report layout from the summary view and the list of document types. The
            ' view is then also handed to the viewer form.
            TaoBaoCao_ThongKe_NopGiayTo_NEW(_c1Report, "TongHopNopGiayTo", dt.DefaultView, dt1, tieu_de, ky_bao_cao, "", "", True)
            frm.mReportName = "TongHopNopGiayTo"
            frm.mdtData = dt.DefaultView
            frm.ShowDialog(_c1Report)

        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grdViewGiayTo_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewGiayTo.CellContentClick
        Try
            ' A click in the checkbox column makes documents of one Nhom exclusive. Every document
            ' of the clicked row's group is unticked, and then the clicked one is ticked, so a
            ' second click on a ticked box leaves it ticked.
            If grdViewGiayTo.CurrentCell.ColumnIndex = 0 Then
                Dim dv As DataView = grdViewGiayTo.DataSource
                Dim i As Integer = 0
                i = grdViewGiayTo.CurrentRow.Index
                Dim nhom As Integer = dv(i)("Nhom")
                For j As Integer = 0 To dv.Count - 1
                    If dv(j)("Nhom") = nhom Then
                        dv(j)("Chon") = False
                    End If
                Next
                dv(i)("Chon") = True
                grdViewGiayTo.DataSource = dv
                txtHo_ten.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' On a new hệ, the document list is reloaded and the course combo is narrowed to non-graduated
    ''' classes of that hệ. cmbKhoa_hoc_SelectedIndexChanged also handles this event, so the
    ''' document list is reloaded twice.
    ''' </summary>
    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged
        If Not loader Then Exit Sub
        Dim dvGiaytoDaNop As DataView
        ' An empty course is passed as 0. LoadGiayTo then uses the hệ-wide list, or falls back to
        ' it.
        dvGiaytoDaNop = LoadGiayTo(cmbID_he.SelectedValue, IIf(cmbKhoa_hoc.Text.ToString = "", 0, cmbKhoa_hoc.Text))
        If Goi_nhap_hoc_giay_to_theo_phong = "1" Then
            dvGiaytoDaNop.RowFilter = "ID_phong=" & gobjUser.ID_phong.ToString
        End If

        grdViewGiayTo.DataSource = dvGiaytoDaNop
        Dim dt As DataTable = cls.DanhMuc_Load("Select DISTINCT  Khoa_hoc, Khoa_hoc from svLop WHERE Ra_truong=0 AND ID_he=" & cmbID_he.SelectedValue.ToString)
        Call FillCombo(cmbKhoa_hoc, dt)
    End Sub

    Private Sub cmbNganh_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNganh.SelectedIndexChanged
        Try
            If Not loader Then Exit Sub
            If cmbNganh.SelectedIndex < 0 Then Exit Sub
            ' Reads the chuyên ngành of the major whose Ma_nganh is the selected value. The N
            ' prefix marks the literal as Unicode for SQL Server.
            Dim str As String = "SELECT ID_chuyen_nganh, Chuyen_nganh As Chuyen_nganh from svChuyenNganh where ID_nganh in (Select ID_nganh from svNganh where Ma_nganh = N'" & cmbNganh.SelectedValue.ToString & "')"
            Dim cls As New Business.DanhMuc_BLL
            Dim dt As DataTable = cls.LoadDanhMuc(str)
            Call FillCombo(cmbChuyenNganh, dt)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shared by four combos. It rebuilds the class list from whichever of hệ, chuyên ngành and
    ''' course are chosen, and then reloads the document list. Errors are swallowed without a
    ''' message.
    ''' </summary>
    Private Sub cmbKhoa_hoc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbKhoa_hoc.SelectedIndexChanged, cmbChuyenNganh.SelectedIndexChanged, cmbID_he.SelectedIndexChanged, cmbNganh.SelectedIndexChanged
        Dim str As String
        Try

            If loader Then
                str = "SELECT ID_lop, Ten_lop from SVLop where 1 = 1"
                If cmbID_he.SelectedIndex >= 0 Then str = str & " And ID_he = '" & cmbID_he.SelectedValue.ToString & "'"
                If cmbChuyenNganh.SelectedIndex >= 0 Then str = str & " And ID_chuyen_nganh = '" & cmbChuyenNganh.SelectedValue.ToString & "'"
                If cmbKhoa_hoc.SelectedIndex >= 0 Then str = str & " And Khoa_hoc = '" & cmbKhoa_hoc.SelectedValue.ToString & "'"
                Dim cls As New Business.DanhMuc_BLL
                Dim dt As DataTable = cls.LoadDanhMuc(str)
                Call FillCombo(cmbID_lop, dt)
                If Not loader Then Exit Sub
                Dim dvGiaytoDaNop As DataView
                dvGiaytoDaNop = LoadGiayTo(cmbID_he.SelectedValue, IIf(cmbKhoa_hoc.Text.ToString = "", 0, cmbKhoa_hoc.Text))
                If Goi_nhap_hoc_giay_to_theo_phong = "1" Then
                    dvGiaytoDaNop.RowFilter = "ID_phong=" & gobjUser.ID_phong.ToString
                End If

                grdViewGiayTo.DataSource = dvGiaytoDaNop
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub chkDaPhanLop_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDaPhanLop.CheckedChanged
        If Not loader Then Exit Sub
        ' Reloads from the database. The refresh then re-applies the filter, and the filter reads
        ' this checkbox.
        Call cmdRefresh_Click(sender, e)
    End Sub

    Private Sub chkAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll1.CheckedChanged
        Try
            Dim dv As New DataView
            dv = CType(grdViewGiayTo.DataSource, DataView)
            If dv Is Nothing Then Exit Sub
            ' Ends the grid's pending cell edit first, or Mono's grid would write its old value back over the row.
            grdViewGiayTo.EndEdit()
            For i As Integer = 0 To dv.Count - 1
                ' Sets every document currently visible in the list, so documents hidden by the
                ' department filter keep their state.
                dv(i)("Chon") = chkAll1.Checked
            Next
            grdViewGiayTo.DataSource = dv
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the entry fields for the selected student. Someone not yet received gets today's
    ''' server date and the admission values. Someone already received gets the saved date, hệ,
    ''' level and major; with no saved date the date is left unchecked, so the save asks for one.
    ''' Then the document list is reloaded.
    ''' </summary>
    Private Sub grdDanhSachSinhVien_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDanhSachSinhVien.CurrentCellChanged
        ' Setting cmbID_he.Text or cmbNganh.Text to an item's text changes the selection. That
        ' runs those combos' handlers, which reload lists before the document list below is
        ' loaded.
        Try
            If Not loader Then Exit Sub
            Dim dv As New DataView
            dv = CType(grdDanhSachSinhVien.DataSource, DataView)
            If dv.Count = 0 Then Exit Sub
            txtNguoi_tiep_nhan.Text = gobjUser.FullName
            ' A student counts as not yet received when UserName_tiep_nhan is empty.
            If Not grdDanhSachSinhVien.CurrentRow Is Nothing AndAlso dv(grdDanhSachSinhVien.CurrentRow.Index).Item("UserName_tiep_nhan").ToString = "" Then
                dtpNgay_nhap_hoc.Checked = True
                ' Takes the date from the server, not from the local clock.
                dtpNgay_nhap_hoc.Value = cls.GetDateServer
                cmbID_he.Text = dv(grdDanhSachSinhVien.CurrentRow.Index).Item("He_nhap_hoc").ToString
                cmbNganh.Text = dv(grdDanhSachSinhVien.CurrentRow.Index).Item("Nganh_tuyen_sinh").ToString
                If dv(grdDanhSachSinhVien.CurrentRow.Index).Item("Chuyen_nganh_dang_ky").ToString <> "" Then
                    cmbChuyenNganh.Text = dv(grdDanhSachSinhVien.CurrentRow.Index).Item("Chuyen_nganh_dang_ky").ToString
                End If
            Else
                dtpNgay_nhap_hoc.Checked = True
                If Not grdDanhSachSinhVien.CurrentRow Is Nothing Then
                    If IsDBNull(dv(grdDanhSachSinhVien.CurrentRow.Index).Item("Ngay_nhap_hoc")) Then
                        dtpNgay_nhap_hoc.Checked = False
                    Else
                        dtpNgay_nhap_hoc.Value = dv(grdDanhSachSinhVien.CurrentRow.Index).Item("Ngay_nhap_hoc")
                    End If
                    cmbID_he.Text = dv(grdDanhSachSinhVien.CurrentRow.Index).Item("He_nhap_hoc").ToString
                    cmbTrinhDo.Text = dv(grdDanhSachSinhVien.CurrentRow.Index).Item("Xep_loai_tot_nghiep").ToString
                    cmbNganh.Text = dv(grdDanhSachSinhVien.CurrentRow.Index).Item("Nganh_tuyen_sinh").ToString
                    If dv(grdDanhSachSinhVien.CurrentRow.Index).Item("Chuyen_nganh_dang_ky").ToString <> "" Then
                        cmbChuyenNganh.Text = dv(grdDanhSachSinhVien.CurrentRow.Index).Item("Chuyen_nganh_dang_ky").ToString
                    End If
                End If
            End If
            ' An emptied Text leaves Mono's combo on the last student's ngành, and a click on that
            ' same item puts no text back in the box. The selection is let go with the text.
            If cmbNganh.Text = "" Then cmbNganh.SelectedIndex = -1

            ' The document list loads only when a hệ was matched. Otherwise the grid is cleared,
            ' and the save then fails validation on the hệ.
            If cmbID_he.Text <> "" Then
                Dim dvGiaytoDaNop As DataView = LoadGiayTo(cmbID_he.SelectedValue, IIf(cmbKhoa_hoc.Text.ToString = "", 0, cmbKhoa_hoc.Text))
                If Goi_nhap_hoc_giay_to_theo_phong = "1" Then
                    dvGiaytoDaNop.RowFilter = "ID_phong=" & gobjUser.ID_phong.ToString
                End If

                grdViewGiayTo.DataSource = dvGiaytoDaNop
            Else
                grdViewGiayTo.DataSource = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reads the global gDon_vi_su_dung, not the field loaded at Load. Unit "IXVIZO" shows the paid
    ''' flag instead of the amount, which fits KiemTraNopHocPhi.
    ''' </summary>
    Private Sub TuyBienTheoDonViSuDung()
        Select Case gDon_vi_su_dung
            Case "IXVIZO"
                grdDanhSachSinhVien.Columns("So_tien").Visible = False
                grdDanhSachSinhVien.Columns("Da_nop_tien").Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Returns the ID of the first matching class that still has a free seat, and 0 when none does.
    ''' Each class's current count comes from svDanhSach, and a class with an empty So_sv counts as
    ''' having no seats.
    ''' </summary>
    Private Function TimLop() As Integer
        Dim cls As New Business.DanhMuc_BLL
        Dim tam As String = ""
        Dim strSql As String = "Select * from svLop where 1=1"
        If cmbID_he.SelectedValue > 0 Then
            strSql += " And ID_he=" & cmbID_he.SelectedValue
        End If
        ' A non-zero chuyên ngành ID converts to True. An unset value converts to False.
        If cmbChuyenNganh.SelectedValue Then
            strSql += " And ID_chuyen_nganh=" & cmbChuyenNganh.SelectedValue
        End If
        If cmbKhoa_hoc.Text <> "" Then
            strSql += " And Khoa_hoc='" & cmbKhoa_hoc.Text.Replace("'", "''") & "'"
        End If
        Dim dt As DataTable
        ' When a class is already chosen, the search is limited to that class, so it is returned
        ' only if it has room.
        If cmbID_lop.SelectedValue > 0 Then
            strSql += " And ID_lop=" & cmbID_lop.SelectedValue
        End If

        dt = cls.DanhMuc_Load(strSql)
        If dt.Rows.Count > 0 Then
            For i As Integer = 0 To dt.Rows.Count - 1
1:
                ' The jump back here together with the increments walks the classes in order.
                ' Example: class A has So_sv 40 and 40 students, and class B has So_sv 35 and 30
                ' students. A is full, i becomes 1, B has 30 < 35, and B's ID is returned. Once
                ' past the last row, i is pushed beyond the loop's end.
                tam = "Select Count(ID_sv) as Tong_sv from svDanhSach where ID_lop = '" & dt.Rows(i)("ID_lop").ToString & "'"
                Dim dtTam As DataTable = cls.LoadDanhMuc(tam)
                If dtTam.Rows(0)("Tong_sv") < IIf(dt.Rows(i)("So_sv").ToString = "", 0, dt.Rows(i)("So_sv")) Then
                    Return dt.Rows(i)("ID_lop")
                Else
                    i = i + 1
                    If i <= dt.Rows.Count - 1 Then
                        GoTo 1
                    Else
                        i = i + 1
                    End If
                End If
            Next
        End If
        Return 0
    End Function

    Private Sub Load_data()
        Try
            Dim sender As New Object
            Dim e As New System.EventArgs
            ' The refresh handler is called directly with no sender, so a reload runs the same
            ' year query and filter as the button.
            Call cmdRefresh_Click(Nothing, Nothing)
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the document list for the grid's current student, shaped by the student's ID and
    ''' ID_gioi_tinh. Errors are passed on to the caller.
    ''' </summary>
    Private Function LoadGiayTo(ByVal ID_he As Integer, ByVal Khoa_hoc As Integer) As DataView
        Try
            Dim dv As New DataView
            dv = grdDanhSachSinhVien.DataSource
            If dv.Count <= 0 Then Return dv
            Dim id As Integer
            Dim i As Integer
            i = grdDanhSachSinhVien.CurrentRow.Index
            id = dv(i).Row("ID_sv")
            Dim clsGiayTo As Business.LoaiGiayTo_BLL
            Dim dvGiayTo As DataView

            ' Unit "JALROBEX", or the course parameter set to "0" or left empty, uses the hệ-wide
            ' list. Otherwise the course-specific list is tried first, and the hệ-wide list is
            ' used when it has no rows.
            If Don_vi_su_dung = "JALROBEX" Or Goi_nhap_hoc_giay_to_theo_khoa_hoc = "0" Or Goi_nhap_hoc_giay_to_theo_khoa_hoc = "" Then
                clsGiayTo = New Business.LoaiGiayTo_BLL(ID_he)
                dvGiayTo = clsGiayTo.LoadGiayTo(id, dv(i).Row("ID_gioi_tinh"), ID_he).DefaultView
            Else
                clsGiayTo = New Business.LoaiGiayTo_BLL(ID_he, Khoa_hoc)
                dvGiayTo = clsGiayTo.LoadGiayTo(id, dv(i).Row("ID_gioi_tinh"), ID_he).DefaultView
                ''Neu khong tim thay mau quy dinh giay to theo Khoas hoc thi tim Quy dinh giay to chung cua he
                If dvGiayTo.Count = 0 Then
                    clsGiayTo = New Business.LoaiGiayTo_BLL(ID_he)
                    dvGiayTo = clsGiayTo.LoadGiayTo(id, dv(i).Row("ID_gioi_tinh"), ID_he).DefaultView
                End If
            End If

            ' When no list is defined even for the hệ, the user is told so, and the empty view is
            ' still returned.
            If dvGiayTo.Count = 0 Then Thongbao(cmbID_he.Text & " chưa quy định giấy tờ nhập học, bạn hãy vào danh mục quy định giấy tờ của hệ để cập nhật !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' The list is sorted by STT, the same order used by the summary report.
            dvGiayTo.Sort = "STT"
            Return dvGiayTo
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''<summary>
    ''Ham thuc hien kiem tra du lieu truoc khi luu
    ''</summary>
    Private Function CheckInputData() As Boolean
        ' khai bao bien
        Dim ctl As Control = Nothing

        ' tao thong bao loi
        If Not ErrorProvider1 Is Nothing Then
            ' Errors from an earlier attempt are dropped before checking again.
            Call ErrorProvider1.Dispose()
        End If
        ' Every check runs, so all bad fields get marked at once. ctl keeps only the first failing
        ' control, and the final Focus call returns to it.
        If Not dtpNgay_nhap_hoc.Checked Then
            Call SetErrPro(dtpNgay_nhap_hoc, ErrorProvider1, "Bạn hãy chọn ngày nhập học !", ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then ctl = dtpNgay_nhap_hoc
            Call dtpNgay_nhap_hoc.Focus()
        End If
        If cmbID_he.SelectedValue Is Nothing Then
            Call SetErrPro(cmbID_he, ErrorProvider1, "Bạn phải chọn hệ nhập học !", ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then ctl = cmbID_he
            Call cmbID_he.Focus()
        ElseIf (cmbID_he.Text = "" Or cmbID_he.SelectedValue <= 0) Then
            Call SetErrPro(cmbID_he, ErrorProvider1, "Bạn phải chọn hệ nhập học !", ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then ctl = cmbID_he
            Call cmbID_he.Focus()
        End If

        If cmbNganh.SelectedValue Is Nothing Then
            Call SetErrPro(cmbNganh, ErrorProvider1, "Bạn phải chọn ngành đào tạo !", ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then ctl = cmbNganh
            Call cmbNganh.Focus()
        ElseIf cmbNganh.Text = "" Then
            Call SetErrPro(cmbNganh, ErrorProvider1, "Bạn phải chọn ngành đào tạo !", ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then ctl = cmbNganh
            Call cmbNganh.Focus()
        End If

        ' A level (Xếp loại) must be chosen. Save stores it as Xep_loai_tot_nghiep.
        If cmbTrinhDo.Text = "" Then
            Call SetErrPro(cmbTrinhDo, ErrorProvider1, "Bạn phải chọn hệ nhập học !", ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then ctl = cmbTrinhDo
            Call cmbTrinhDo.Focus()
        End If


        ' kiem tra neu co bat ky loi nao xay ra 
        If Not ctl Is Nothing Then
            ' Any marked field stops the save. The beep and message come first, and then the focus
            ' goes to the first bad field.
            Call Beep()
            Call Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ctl.Focus()
            Return False
        End If

        Return True
    End Function

End Class
