Imports GarviLin.Machine
Imports UniStudent
Imports Xunit

''' <summary>
''' Conduct marks (group 3): criteria and grades of the catalogues, one class of two students per test
''' in a training system of its own, marks entered through the screens.
''' </summary>
Public Module ConductData
    Private mID_he, mID_khoa, mID_cn As Integer
    Public YT, KL, VP As Integer

    ''' <summary>The training system, faculty, major, criteria (VP deducts) and grades, made once.</summary>
    Public Sub Ensure()
        If mID_he > 0 Then Exit Sub
        Db.Connect()
        mID_he = UDB.InsertIdentity("INSERT INTO svHe (Ma_he, Ten_he) VALUES ('P6CD', 'Cao đẳng P6')")
        mID_khoa = UDB.InsertIdentity("INSERT INTO svKhoa (Ma_khoa, Ten_khoa) VALUES ('P6K', 'Khoa Kế toán - Tài chính - Ngân hàng')")
        Dim ID_nganh As Integer = UDB.InsertIdentity("INSERT INTO svNganh (Ma_nganh, Ten_nganh, ID_khoa) VALUES ('P6N', 'Điện', @K)", "@K", mID_khoa)
        mID_cn = UDB.InsertIdentity("INSERT INTO svChuyenNganh (Ma_chuyen_nganh, Chuyen_nganh, ID_nganh) VALUES ('P6CN', 'Điện công nghiệp', @N)", "@N", ID_nganh)
        YT = UDB.InsertIdentity("INSERT INTO svLoaiRenLuyen (Ky_hieu, Ten_loai, Diem_toi_da) VALUES ('YT', 'Ý thức học tập', 60)")
        KL = UDB.InsertIdentity("INSERT INTO svLoaiRenLuyen (Ky_hieu, Ten_loai, Diem_toi_da) VALUES ('KL', 'Chấp hành nội quy', 40)")
        VP = UDB.InsertIdentity("INSERT INTO svLoaiRenLuyen (Ky_hieu, Ten_loai, Diem_toi_da, Diem_tru) VALUES ('VP', 'Vi phạm', 20, 1)")
        If CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svXepLoaiRenLuyen")) = 0 Then
            For Each x In {({"XS", "Xuất sắc", 90, 100}), ({"T", "Tốt", 80, 89}), ({"K", "Khá", 65, 79}), ({"TB", "Trung bình", 50, 64}), ({"Y", "Yếu", 0, 49})}
                UDB.ExecuteSQL("INSERT INTO svXepLoaiRenLuyen (Ma_xep_loai, Xep_loai, Tu_diem, Den_diem) VALUES (@M, @X, @T, @D)", "@M", x(0), "@X", x(1), "@T", x(2), "@D", x(3))
            Next
        End If
    End Sub

    ''' <summary>A new class of course Khoa_hoc with two students (A first by name); returns ID_lop, ID_sv A, ID_sv B.
    ''' Ten_dai: the class has a 96-character name (its students' codes still start with Ten_lop).</summary>
    Public Function NewClass(ByVal Ten_lop As String, Optional ByVal Khoa_hoc As Integer = 2024, Optional ByVal Ten_dai As Boolean = False) As Integer()
        Ensure()
        Dim ID_lop As Integer = UDB.InsertIdentity("INSERT INTO svLop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, Nien_khoa) VALUES (@T, @H, @K, @KH, @CN, '2024-2027')",
                                                   "@T", If(Ten_dai, "CĐ24 Kế toán doanh nghiệp chất lượng cao 01 liên kết Trường Đại học Kinh tế - Đại học Huế (lớp 2)", Ten_lop), "@H", mID_he, "@K", mID_khoa, "@KH", Khoa_hoc, "@CN", mID_cn)
        Dim ids As New List(Of Integer) From {ID_lop}
        For Each sv In {({"A", "Nguyễn Văn An"}), ({"B", "Trần Thị Bình"})}
            Dim ID_sv As Integer = UDB.InsertIdentity("INSERT INTO svHoSoSinhVien (Ma_sv, Ho_ten, Ngay_sinh, ID_gioi_tinh) VALUES (@M, @T, @N, 0)",
                                                      "@M", Ten_lop & sv(0), "@T", sv(1), "@N", New Date(2006, 3, 1))
            UDB.ExecuteSQL("INSERT INTO svDanhSach (ID_sv, ID_lop, Active) VALUES (@S, @L, 1)", "@S", ID_sv, "@L", ID_lop)
            ids.Add(ID_sv)
        Next
        Return ids.ToArray
    End Function

    Public Sub Mark(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_loai_rl As Integer, ByVal Diem As Double)
        UDB.ExecuteSQL("INSERT INTO svDiemRenLuyen (ID_sv, Hoc_ky, Nam_hoc, ID_loai_rl, Diem) VALUES (@S, @H, @N, @L, @D)",
                       "@S", ID_sv, "@H", Hoc_ky, "@N", Nam_hoc, "@L", ID_loai_rl, "@D", Diem)
    End Sub

    Public Function Diem(ByVal ID_sv As Integer, ByVal ID_loai_rl As Integer) As Object
        Return UDB.ExecuteScalar("SELECT Diem FROM svDiemRenLuyen WHERE ID_sv = @S AND ID_loai_rl = @L", "@S", ID_sv, "@L", ID_loai_rl)
    End Function

    ''' <summary>Picks the class's node in a screen's class tree, as a click on it does.</summary>
    Public Sub PickClass(ByVal trv As TreeViewLop, ByVal ID_lop As Integer)
        trv.Load_TreeView()
        trv.trvLop.SelectedNode = FindNode(trv.trvLop.Nodes, ID_lop)
        Application.DoEvents()
    End Sub

    Private Function FindNode(ByVal nodes As TreeNodeCollection, ByVal ID_lop As Integer) As TreeNode
        For Each n As TreeNode In nodes
            Dim s() As String = CStr(n.Tag).Split("#"c)
            If s.Length >= 6 AndAlso s(4) = ID_lop.ToString Then Return n
            Dim c As TreeNode = FindNode(n.Nodes, ID_lop)
            If c IsNot Nothing Then Return c
        Next
        Return Nothing
    End Function

    ''' <summary>Chooses the class in a screen's system / faculty / course / class selector.</summary>
    Public Sub PickClass(ByVal sel As HeKhoaKhoaLop, ByVal ID_lop As Integer)
        sel.Load_HeKhoaKhoa()
        sel.cmbID_he.SelectedValue = mID_he
        sel.cmbID_khoa.SelectedValue = mID_khoa
        sel.cmbID_chuyen_nganh.SelectedValue = mID_cn
        sel.cmbID_lop.SelectedValue = ID_lop
        Application.DoEvents()
    End Sub

    ''' <summary>The row of a student (by student code) in the table the grid shows.</summary>
    Public Function Row(ByVal grd As DataGridView, ByVal Ma_sv As String) As DataRow
        Return CType(grd.DataSource, DataView).Table.Select("Ma_sv = '" & Ma_sv & "'")(0)
    End Function

    Public Sub Bonus(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Diem As Double)
        UDB.ExecuteSQL("INSERT INTO svDiemThuongRenLuyen (ID_sv, Hoc_ky, Nam_hoc, Diem, Ly_do) VALUES (@S, @H, @N, @D, 'Thưởng')",
                       "@S", ID_sv, "@H", Hoc_ky, "@N", Nam_hoc, "@D", Diem)
    End Sub

    ''' <summary>Types Text into a grid cell as a user does (edit, type, leave the cell).</summary>
    Public Sub TypeInto(ByVal grd As DataGridView, ByVal Ma_sv As String, ByVal Column As String, ByVal Text As String)
        For Each r As DataGridViewRow In grd.Rows
            If r.Cells("Ma_sv").Value.ToString = Ma_sv Then grd.CurrentCell = r.Cells(Column)
        Next
        grd.BeginEdit(True)
        ' A read-only cell takes no typing.
        If grd.EditingControl Is Nothing Then Exit Sub
        grd.EditingControl.Text = Text
        grd.NotifyCurrentCellDirty(True)
        grd.EndEdit()
        Application.DoEvents()
    End Sub
End Module

<Collection("UI")>
Public Class ConductTests

    Private Shared Function Open231(ByVal ID_lop As Integer, ByVal ID_loai_rl As Integer) As frmDiemRenLuyen
        Dim f = CType(OpenScreen(231), frmDiemRenLuyen)
        f.cmbHoc_ky.SelectedValue = 1
        f.cmbNam_hoc.SelectedValue = 2024
        PickClass(f.trvLop, ID_lop)
        f.cmbID_loai_rl.SelectedValue = ID_loai_rl
        Return f
    End Function

    ' 231: a class's marks for a criterion, typed in the grid and saved; a deducting criterion stores them negative.
    <Fact>
    Public Sub MarksEnteredForACriterionAreSaved()
        Dim c() As Integer = NewClass("P6L231")
        Dim f = Open231(c(0), YT)
        Try
            Assert.Equal("60", f.lblDiem.Text)
            Row(f.grdDanhSachSinhVien, "P6L231A")("Diem") = 55
            Row(f.grdDanhSachSinhVien, "P6L231B")("Diem") = 48
            Using m As New Messages()
                f.cmdSave.PerformClick()
                Assert.Contains("Đã cập nhập điểm rèn luyện ", m.Texts)
            End Using
            f.cmbID_loai_rl.SelectedValue = VP
            Row(f.grdDanhSachSinhVien, "P6L231B")("Diem") = 5
            Using m As New Messages()
                f.cmdSave.PerformClick()
            End Using
        Finally
            f.Close()
        End Try
        Assert.Equal(55.0, CDbl(Diem(c(1), YT)))
        Assert.Equal(48.0, CDbl(Diem(c(2), YT)))
        Assert.Equal(-5.0, CDbl(Diem(c(2), VP)))
        Assert.Null(Diem(c(1), VP))
    End Sub

    ' 231: on a study criterion a stored mark left as it is saves and stays.
    <Fact>
    Public Sub StoredMarksOfAStudyCriterionAreKeptOnSave()
        Dim c() As Integer = NewClass("P6L231H")
        Dim HT As Integer = UDB.InsertIdentity("INSERT INTO svLoaiRenLuyen (Ky_hieu, Ten_loai, Diem_toi_da, Hoc_tap) VALUES ('HT', 'Kết quả học tập', 10, 1)")
        Try
            Mark(c(1), 1, "2024-2025", HT, 7)
            Dim f = Open231(c(0), HT)
            Try
                Using m As New Messages()
                    f.cmdSave.PerformClick()
                    Assert.Contains("Đã cập nhập điểm rèn luyện ", m.Texts)
                End Using
            Finally
                f.Close()
            End Try
            Assert.Equal(7.0, CDbl(Diem(c(1), HT)))
        Finally
            UDB.ExecuteSQL("DELETE FROM svDiemRenLuyen WHERE ID_loai_rl = @L", "@L", HT)
            UDB.ExecuteSQL("DELETE FROM svLoaiRenLuyen WHERE ID_loai_rl = @L", "@L", HT)
        End Try
    End Sub

    ' 231: a mark typed as text or above the criterion's maximum is refused, and nothing is saved until Esc gives the mistyped one up.
    <Fact>
    Public Sub MarksThatAreNotNumbersOrAboveTheMaximumAreRefused()
        Dim c() As Integer = NewClass("P6L231E")
        Using m As New Messages()
            Dim f = Open231(c(0), KL)
            Try
                TypeInto(f.grdDanhSachSinhVien, "P6L231EA", "Diem", "45")
                Assert.Equal("Bạn phải nhập điểm rèn luyện nhỏ hơn 40 !", m.Last)
                TypeInto(f.grdDanhSachSinhVien, "P6L231EB", "Diem", "abc")
                Assert.Equal("Bạn phải nhập điểm rèn luyện là chữ số !", m.Last)
                m.Texts.Clear()
                f.cmdSave.PerformClick()
                Assert.DoesNotContain("Đã cập nhập điểm rèn luyện ", m.Texts)
                ' Esc gives the mistyped mark up: Lưu saves again, EB with the 0 put in its place.
                Dim esc As Message = Message.Create(f.grdDanhSachSinhVien.EditingControl.Handle, &H100, New IntPtr(Keys.Escape), IntPtr.Zero)
                f.grdDanhSachSinhVien.EditingControl.PreProcessMessage(esc)
                f.cmdSave.PerformClick()
                Assert.Contains("Đã cập nhập điểm rèn luyện ", m.Texts)
            Finally
                f.grdDanhSachSinhVien.CancelEdit()
                f.Close()
                Application.DoEvents()
            End Try
        End Using
        Assert.Equal(0.0, CDbl(Diem(c(2), KL)))
    End Sub

    ' 231: locking keeps the class's marks from being deleted; unlocked, they are deleted.
    <Fact>
    Public Sub LockedMarksAreKeptWhenTheClassIsDeleted()
        Dim c() As Integer = NewClass("P6L231K")
        Mark(c(1), 1, "2024-2025", YT, 50)
        Mark(c(2), 1, "2024-2025", YT, 45)
        Dim f = Open231(c(0), YT)
        Try
            Using m As New Messages() With {.Answer = MsgBoxResult.Yes}
                f.cmdKhoa_diem.PerformClick()
                Assert.Equal("Đã khoá điểm thành công !", m.Last)
                Assert.Equal(2, CInt(UDB.ExecuteScalar("SELECT SUM(Locked) FROM svDiemRenLuyen WHERE ID_sv IN (@A, @B)", "@A", c(1), "@B", c(2))))
                f.cmdDelete.PerformClick()
                Assert.Equal("Không có dữ liệu sinh viên nào được xóa !", m.Last)
                Assert.Equal(50.0, CDbl(Diem(c(1), YT)))
                f.cmdMoKhoa.PerformClick()
                f.cmdDelete.PerformClick()
                Assert.Equal("Đã xoá điểm thành công", m.Last)
            End Using
        Finally
            f.Close()
        End Try
        Assert.Null(Diem(c(1), YT))
        Assert.Null(Diem(c(2), YT))
    End Sub

    ' 231: a locked mark is not typed over, and Lưu keeps it.
    <Fact>
    Public Sub LockedMarksCannotBeTypedOver()
        Dim c() As Integer = NewClass("P6L231R")
        Mark(c(1), 1, "2024-2025", YT, 8)
        Dim f = Open231(c(0), YT)
        Try
            Using m As New Messages() With {.Answer = MsgBoxResult.Yes}
                ' B's mark is mistyped, then emptied: no mark for B, and the lock below is drawn.
                TypeInto(f.grdDanhSachSinhVien, "P6L231RB", "Diem", "abc")
                TypeInto(f.grdDanhSachSinhVien, "P6L231RB", "Diem", "")
                f.cmdKhoa_diem.PerformClick()
                TypeInto(f.grdDanhSachSinhVien, "P6L231RA", "Diem", "9")
                f.cmdSave.PerformClick()
            End Using
        Finally
            f.Close()
        End Try
        Assert.Equal(8.0, CDbl(Diem(c(1), YT)))
        Assert.Null(Diem(c(2), YT))
    End Sub

    ' 231: marks imported from an Excel sheet (code, mark, note columns); a mark above the maximum and an unknown code are skipped.
    <Fact>
    Public Sub MarksAreImportedFromExcel()
        Dim c() As Integer = NewClass("P6L231X")
        Mark(c(2), 1, "2024-2025", YT, 30)
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "p6-diem-ren-luyen.xlsx")
        Using p As New OfficeOpenXml.ExcelPackage()
            Dim ws = p.Workbook.Worksheets.Add("Diem")
            ws.Cells(1, 1).Value = "Mã SV" : ws.Cells(1, 2).Value = "Điểm" : ws.Cells(1, 3).Value = "Ghi chú"
            ws.Cells(2, 1).Value = "P6L231XA" : ws.Cells(2, 2).Value = 52 : ws.Cells(2, 3).Value = "Tích cực"
            ws.Cells(3, 1).Value = "P6L231XB" : ws.Cells(3, 2).Value = 58
            ws.Cells(4, 1).Value = "P6KHONGCO" : ws.Cells(4, 2).Value = 40
            p.SaveAs(New IO.FileInfo(file))
        End Using
        Dim f = Open231(c(0), YT)
        Dim texts As New List(Of String)
        Dim failure As Exception = Nothing
        Dim t As New Timer With {.Interval = 50}
        Dim done As Boolean = False
        AddHandler t.Tick, Sub()
                               Dim x = Application.OpenForms.OfType(Of frmDiemRenLuyen_Excel)().FirstOrDefault()
                               If done OrElse x Is Nothing OrElse Not x.Visible Then Exit Sub
                               done = True
                               Try
                                   Using m As New Messages()
                                       ' What the open button does once the file is picked.
                                       x.GetType().GetField("xlsFileName", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(x, file)
                                       mdlCommon.FillCombo(x.cmbChonFile, New GarviLin.UniLibrary.ExportToExcel().GetSheetNameTable(file).DefaultView, "SheetName", "SheetName1")
                                       x.cmbChonFile.SelectedIndex = 0
                                       x.cmdSave.PerformClick()
                                       texts.Add(m.Last)
                                       x.cmbCot_ma.SelectedIndex = 0
                                       x.cmbCot_diem.SelectedIndex = 1
                                       x.cmbCot_ghichu.SelectedIndex = 2
                                       x.cmdSave.PerformClick()
                                       texts.Add(m.Last)
                                   End Using
                               Catch ex As Exception
                                   failure = ex
                               Finally
                                   x.Close()
                               End Try
                           End Sub
        t.Start()
        Try
            f.cmdImportExcel.PerformClick()
        Finally
            t.Dispose()
            f.Close()
        End Try
        Assert.Null(failure)
        Assert.Equal({"Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", "Đã cập nhập điểm rèn luyện "}, texts)
        Assert.Equal(52.0, CDbl(Diem(c(1), YT)))
        Assert.Equal("Tích cực", UDB.ExecuteScalar("SELECT Ghi_chu FROM svDiemRenLuyen WHERE ID_sv = @S", "@S", c(1)).ToString)
        Assert.Equal(58.0, CDbl(Diem(c(2), YT)))
    End Sub

    ' 231: the class's marks for the criterion are printed, the heading with the long class name whole, and the mark in the criterion's column.
    <Fact>
    Public Sub ClassMarksArePrinted()
        Dim c() As Integer = NewClass("P6L231P", Ten_dai:=True)
        Mark(c(1), 1, "2024-2025", YT, 50)
        Dim f = Open231(c(0), YT)
        Try
            Assert.Equal("50", Ban_in(AddressOf f.cmdInDiemRenLuyen.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "Tieu_de2") & Diem_in(x, c(1))))
        Finally
            f.Close()
        End Try
    End Sub

    ' The mark a print shows in the criterion's column on a student's row.
    Private Shared Function Diem_in(ByVal x As frmReportView, ByVal ID_sv As Integer) As String
        Dim rp = CType(x.C1Prev.Document, C1.C1Report.C1Report.ReportDocument).Report
        Return C1.C1Report.C1Report.TextOf(rp.Fields("1" & YT), CType(rp.DataSource.Recordset, DataView).Cast(Of DataRowView).First(Function(r) CInt(r("ID_sv")) = ID_sv), Nothing, 1, 1)
    End Function

    Private Shared Function OpenSummary(Of T As Form)(ByVal FunctionID As Integer, ByVal ID_lop As Integer) As T
        Dim f = CType(OpenScreen(FunctionID), T)
        PickClass(CType(f.Controls.Find("HeKhoaKhoaLop1", True)(0), HeKhoaKhoaLop), ID_lop)
        Return f
    End Function

    ' 232: the term's results: each criterion, the bonus, the total (at most 100), the grade and the discipline.
    <Fact>
    Public Sub TermResultsAreTotalledAndGraded()
        Dim c() As Integer = NewClass("P6L232")
        Mark(c(1), 1, "2024-2025", YT, 55) : Mark(c(1), 1, "2024-2025", KL, 35) : Mark(c(1), 1, "2024-2025", VP, -5)
        Mark(c(2), 1, "2024-2025", YT, 40) : Mark(c(2), 1, "2024-2025", KL, 26)
        Mark(c(1), 2, "2024-2025", YT, 10)
        Bonus(c(2), 1, "2024-2025", 50)
        Dim f = OpenSummary(Of frmDiemRenLuyenKy)(232, c(0))
        Try
            f.cmbHoc_ky.SelectedIndex = 0
            f.cmbNam_hoc.SelectedValue = 2024
            f.chkHienThiTieuChi.Checked = True
            Using m As New Messages()
                f.cmdTongHop.PerformClick()
                Assert.Empty(m.Texts)
            End Using
            Dim a = Row(f.grdDanhSachSinhVien, "P6L232A"), b = Row(f.grdDanhSachSinhVien, "P6L232B")
            Assert.Equal(55.0, CDbl(a("T" & YT)))
            Assert.Equal(85.0, CDbl(a("Tong_diem_rl")))
            Assert.Equal("Tốt", a("Xep_loai"))
            Assert.Equal(50.0, CDbl(b("Diem_thuong_RL")))
            Assert.Equal(100.0, CDbl(b("Tong_diem_rl")))
            Assert.Equal("Xuất sắc", b("Xep_loai"))
            Assert.Equal("2", f.lblSo_sv.Text)
            Assert.True(f.grdDanhSachSinhVien.Columns.Contains("T" & VP))
        Finally
            f.Close()
        End Try
    End Sub

    ' 232: the term's results are printed (a long name and grade whole), and its statistics screen opens on the same term.
    <Fact>
    Public Sub TermResultsArePrintedAndTheStatisticsOpen()
        Dim c() As Integer = NewClass("P6L232P", Ten_dai:=True)
        Mark(c(1), 2, "2024-2025", YT, 55)
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Ho_ten = 'Nguyễn Thị Thanh Hương' WHERE ID_sv = @S", "@S", c(1))
        Dim f = OpenSummary(Of frmDiemRenLuyenKy)(232, c(0))
        Try
            f.cmbHoc_ky.SelectedIndex = 1
            f.cmbNam_hoc.SelectedValue = 2024
            Using m As New Messages()
                f.cmdTongHop.PerformClick()
                Assert.Empty(m.Texts)
            End Using
            ' The four-word name and "Trung bình" print whole on their row, the heading with the long faculty and class whole.
            Assert.Equal("", Ban_in(AddressOf f.cmdPrintDiemRenLuyenA4Ngang.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "d_Ho_ten", "d_Ten_lop", "d_Xep_loai", "Tieu_de2")))
            Assert.Equal("", Ban_in(AddressOf f.cmdPrintDiemRenLuyenA4Doc.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "Tieu_de2")))
            Using m As New Messages()
                f.cmdPhanLoai.PerformClick()
                Assert.Empty(m.Texts)
            End Using
            Dim s = UniStudent.My.MyProject.Forms.frmMain.MdiChildren.OfType(Of frmThongKeXepLoaiRenLuyen)().Single()
            Assert.Equal(1, s.cmbHoc_ky.SelectedIndex)
            Assert.Equal("2024-2025", s.cmbNam_hoc.Text)
            s.Close()
        Finally
            f.Close()
        End Try
    End Sub

    ' 232: totalling with no term chosen asks for it.
    <Fact>
    Public Sub TermResultsNeedATerm()
        Dim c() As Integer = NewClass("P6L232E")
        Dim f = OpenSummary(Of frmDiemRenLuyenKy)(232, c(0))
        Try
            f.cmbHoc_ky.SelectedIndex = -1
            Using m As New Messages()
                f.cmdTongHop.PerformClick()
                Assert.Equal("Bạn phải chọn học kỳ, năm học để tổng hợp !", m.Last)
            End Using
        Finally
            f.Close()
        End Try
    End Sub

    ' 233: the year's result is the average of its terms, graded; the summary prints with the grade counts,
    ' whole in its field of the print (with a third student, Yếu, it takes more than one line); her four-word name and
    ' the second's "Trung bình" print whole on their rows.
    <Fact>
    Public Sub YearResultsAverageTheTerms()
        Dim c() As Integer = NewClass("P6L233")
        Mark(c(1), 1, "2024-2025", YT, 80) : Mark(c(1), 2, "2024-2025", YT, 91)
        Mark(c(2), 1, "2024-2025", YT, 60)
        Dim c3 As Integer = UDB.InsertIdentity("INSERT INTO svHoSoSinhVien (Ma_sv, Ho_ten) VALUES ('P6L233C', 'Nguyễn Thị Thanh Hương')")
        UDB.ExecuteSQL("INSERT INTO svDanhSach (ID_sv, ID_lop, Active) VALUES (@S, @L, 1)", "@S", c3, "@L", c(0))
        Mark(c3, 1, "2024-2025", YT, 40)
        Dim f = OpenSummary(Of frmDiemRenLuyenNam)(233, c(0))
        Try
            f.cmbNam_hoc.SelectedValue = 2024
            Using m As New Messages()
                f.cmdTongHop.PerformClick()
                Dim a = Row(f.grdDanhSachSinhVien, "P6L233A"), b = Row(f.grdDanhSachSinhVien, "P6L233B")
                Assert.Equal(80.0, CDbl(a("Tong_diem_ky1")))
                Assert.Equal(91.0, CDbl(a("Tong_diem_ky2")))
                Assert.Equal(86.0, CDbl(a("Tong_diem_rl")))
                Assert.Equal("Tốt", a("Xep_loai"))
                Assert.Equal(60.0, CDbl(b("Tong_diem_rl")))
                Assert.Empty(m.Texts)
            End Using
            ' The part of the summary on the lines that the field's box holds whole at its font.
            Assert.Equal("Tổng số: 3. Xuất sắc: 0 (0%); Tốt: 1 (33,33%); Khá: 0 (0%); Trung bình: 1 (33,33%); Yếu: 1 (33,33%)",
                         Ban_in(AddressOf f.cmdBangDiemRenLuyen.PerformClick, "",
                                Function(x)
                                    Dim o = x.C1Report1.Fields("PhanLoaiKetQuaRenLuyen"), n As Integer
                                    Dim s As String = CType(x.C1Report1.DataSource.Recordset, DataTable).Rows(0)(o.Text).ToString
                                    Using bmp As New Bitmap(1, 1)
                                        bmp.SetResolution(100, 100)
                                        Using g As Graphics = Graphics.FromImage(bmp), fnt As New Font(o.Font.Name, o.Font.Size)
                                            g.PageUnit = GraphicsUnit.Pixel
                                            g.MeasureString(s, fnt, New SizeF(CSng(o.Width / 14.4), CSng(o.Height / 14.4)), New StringFormat(StringFormatFlags.LineLimit), n, 0)
                                        End Using
                                    End Using
                                    Return s.Substring(0, n) & SearchStatsTests.Cat(x, "d_Ho_ten", "d_Ten_lop", "d_Xep_loai")
                                End Function))
            ' The grades' table of Bảng phân loại, with Kém last, taller than its box: each row whole with its borders, the line under "Kém" too.
            Dim kem = UDB.InsertIdentity("INSERT INTO svXepLoaiRenLuyen (Ma_xep_loai, Xep_loai, Tu_diem, Den_diem) VALUES ('P6KE', 'Kém', -1, -1)")
            Try
                Assert.Equal("", Ban_in(AddressOf f.cmdBangPhanLoaiRL_HT.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "d_Xep_loai", "d_So_luong", "d_Ty_le")))
            Finally
                UDB.ExecuteSQL("DELETE FROM svXepLoaiRenLuyen WHERE ID_xep_loai = @X", "@X", kem)
            End Try
        Finally
            f.Close()
        End Try
    End Sub

    ' 233: with the study marks shown too, the year's conduct result is still in its columns.
    <Fact>
    Public Sub YearResultsWithStudyMarksKeepTheConductResult()
        Dim c() As Integer = NewClass("P6L233H")
        Mark(c(1), 1, "2024-2025", YT, 80) : Mark(c(1), 2, "2024-2025", YT, 91)
        Dim f = OpenSummary(Of frmDiemRenLuyenNam)(233, c(0))
        Try
            f.cmbNam_hoc.SelectedValue = 2024
            f.chkHienThi.Checked = True
            Using m As New Messages()
                f.cmdTongHop.PerformClick()
                Assert.Empty(m.Texts)
            End Using
            Dim a = Row(f.grdDanhSachSinhVien, "P6L233HA")
            Assert.Equal(86.0, CDbl(a("Tong_diem_rl")))
            Assert.Equal("Tốt", a("Xep_loai"))
        Finally
            f.Close()
        End Try
    End Sub

    ' 234: the course's result is the average of the years; one column per year; a student's sheet prints.
    <Fact>
    Public Sub CourseResultsAverageTheYears()
        Dim c() As Integer = NewClass("P6L234")
        Mark(c(1), 1, "2024-2025", YT, 80) : Mark(c(1), 2, "2024-2025", YT, 90) : Mark(c(1), 1, "2025-2026", YT, 70)
        Mark(c(2), 1, "2025-2026", YT, 50)
        Dim f = OpenSummary(Of frmDiemRenLuyenToanKhoa)(234, c(0))
        Try
            Using m As New Messages("frmReportView")
                f.cmdTongHop.PerformClick()
                Dim a = Row(f.grdDanhSachSinhVien, "P6L234A"), b = Row(f.grdDanhSachSinhVien, "P6L234B")
                Assert.Equal(85.0, CDbl(a("Tong_diem_nam1")))
                Assert.Equal(70.0, CDbl(a("Tong_diem_nam2")))
                Assert.Equal(78.0, CDbl(a("Tong_diem_rl")))
                Assert.Equal("Khá", a("Xep_loai"))
                Assert.Equal(50.0, CDbl(b("Tong_diem_nam1")))
                Assert.True(f.grdDanhSachSinhVien.Columns.Contains("N2"), String.Join("|", m.Texts))
                f.chkAll.Checked = True
                f.cmdPrintNhieuSinhVien.PerformClick()
                Assert.Equal("Đã in bảng điểm 2 sinh viên thành công !", m.Last)
            End Using
        Finally
            f.Close()
        End Try
    End Sub

    ' 234: the course summary prints each year's column headed by its school year, a long name and grade whole; the
    ' student's sheet heads it with the long name and class whole, the lines below moved down.
    <Fact>
    Public Sub CourseSummaryHeadsTheYearsWithTheirSchoolYears()
        Dim c() As Integer = NewClass("P6L234P", Ten_dai:=True)
        Mark(c(1), 1, "2024-2025", YT, 60) : Mark(c(1), 1, "2025-2026", YT, 50)
        UDB.ExecuteSQL("UPDATE svHoSoSinhVien SET Ho_ten = 'Công Tằng Tôn Nữ Thị Phương Thảo' WHERE ID_sv = @S", "@S", c(1))
        Dim f = OpenSummary(Of frmDiemRenLuyenToanKhoa)(234, c(0))
        Try
            Using m As New Messages()
                f.cmdTongHop.PerformClick()
                Assert.Empty(m.Texts)
            End Using
            ' The four-word name and "Trung bình" print whole on their row.
            Assert.Equal("", Ban_in(AddressOf f.cmdBangDiemRenLuyen.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "d_Ho_ten", "d_Ten_lop", "d_Xep_loai")))
            Assert.Equal("2025-2026", f.C1Report1.Fields("3Tong_diem_nam2").Text)
            ' The grades' summary: the heading with the long faculty and class whole.
            Assert.Equal("", Ban_in(AddressOf f.cmdBangPhanLoaiRL_HT.PerformClick, "", Function(x) SearchStatsTests.Cat(x, "Tieu_de2")))
            f.grdDanhSachSinhVien.CurrentCell = f.grdDanhSachSinhVien.Rows.Cast(Of DataGridViewRow).First(Function(r) r.DataBoundItem("ID_sv") = c(1)).Cells("Ma_sv")
            ' The class wraps on the right; on the left "Khoa" still follows "Ngày sinh" with no blank line between.
            Assert.Equal("", Ban_in(AddressOf f.cmdPrintTungSinhVien.PerformClick, "",
                                    Function(x)
                                        Dim rp = CType(x.C1Prev.Document, C1.C1Report.C1Report.ReportDocument).Report
                                        Dim p = rp.BuildPages(rp.PrintableArea())(0)
                                        Dim o = Function(n As String) p.First(Function(i) i.Field.Name = n).Rect
                                        Return SearchStatsTests.Cat(x, "sv0a", "sv1a", "sv1b", "sv2a", "sv2b") & If(o("sv2a").Top > o("sv1a").Bottom + 0.5, "sv2a moved down", "")
                                    End Function))
        Finally
            f.Close()
        End Try
    End Sub

    ' 234: a box just ticked, still in the grid's editor, prints that student's sheet.
    <Fact>
    Public Sub TheStudentJustTickedGetsASheet()
        Dim c() As Integer = NewClass("P6L234T")
        Mark(c(1), 1, "2024-2025", YT, 80)
        Dim f = OpenSummary(Of frmDiemRenLuyenToanKhoa)(234, c(0))
        Try
            Using m As New Messages("frmReportView")
                f.cmdTongHop.PerformClick()
                Bam_o_chon(f.grdDanhSachSinhVien, 0, f.grdDanhSachSinhVien.Columns("Chon").Index, True)
                f.cmdPrintNhieuSinhVien.PerformClick()
                Assert.Equal("Đã in bảng điểm 1 sinh viên thành công !", m.Last)
            End Using
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>235 opened on term 1 of 2024-2025 and the class.</summary>
    Private Function OpenBonus(ByVal ID_lop As Integer) As frmDiemThuongRenLuyen
        Dim f = CType(OpenScreen(235), frmDiemThuongRenLuyen)
        f.cmbHoc_ky.SelectedValue = 1
        f.cmbNam_hoc.SelectedValue = 2024
        PickClass(f.trvLop, ID_lop)
        Return f
    End Function

    ' 235: bonus points typed for the term are saved, cleared ones deleted, and a stored 1,5 shown so and kept.
    <Fact>
    Public Sub BonusPointsAreSaved()
        Dim c() As Integer = NewClass("P6L235")
        Dim CC As Integer = UDB.InsertIdentity("INSERT INTO svHoSoSinhVien (Ma_sv, Ho_ten, Ngay_sinh, ID_gioi_tinh) VALUES ('P6L235C', 'Lê Văn Cường', '2006-03-01', 0)")
        UDB.ExecuteSQL("INSERT INTO svDanhSach (ID_sv, ID_lop, Active) VALUES (@S, @L, 1)", "@S", CC, "@L", c(0))
        Bonus(c(2), 1, "2024-2025", 4)
        Bonus(CC, 1, "2024-2025", 1.5)
        Dim f = OpenBonus(c(0))
        Try
            Row(f.grdDanhSachSinhVien, "P6L235A")("Diem") = 6
            Row(f.grdDanhSachSinhVien, "P6L235A")("Ly_do") = "Hiến máu"
            Assert.Equal("1,5", Row(f.grdDanhSachSinhVien, "P6L235C")("Diem").ToString)
            Row(f.grdDanhSachSinhVien, "P6L235C")("Ly_do") = "Hiến máu"
            Using m As New Messages()
                ' B's stored bonus emptied in its cell, the cell left, as a user clears it.
                TypeInto(f.grdDanhSachSinhVien, "P6L235B", "Diem", "")
                f.grdDanhSachSinhVien.CurrentCell = f.grdDanhSachSinhVien.Rows(0).Cells("Ho_ten")
                f.cmdSave.PerformClick()
                Assert.Equal({"Đã cập nhập điểm thưởng rèn luyện "}, m.Texts)
            End Using
        Finally
            f.Close()
        End Try
        Dim d = UDB.SelectTable("SELECT ID_sv, Diem, Ly_do FROM svDiemThuongRenLuyen WHERE ID_sv IN (@A, @B)", "@A", c(1), "@B", c(2))
        Assert.Equal(1, d.Rows.Count)
        Assert.Equal(6.0, CDbl(d.Rows(0)("Diem")))
        Assert.Equal("Hiến máu", d.Rows(0)("Ly_do"))
        Assert.Equal(1.5, CDbl(UDB.ExecuteScalar("SELECT Diem FROM svDiemThuongRenLuyen WHERE ID_sv = @S", "@S", CC)))
    End Sub

    ' 235: a bonus typed and saved at once, the cell not left, is saved.
    <Fact>
    Public Sub BonusPointsSavedWithoutLeavingTheRowAreSaved()
        Dim c() As Integer = NewClass("P6L235S")
        Dim f = OpenBonus(c(0))
        Try
            Using m As New Messages()
                TypeInto(f.grdDanhSachSinhVien, "P6L235SA", "Diem", "3")
                f.cmdSave.PerformClick()
                Assert.Equal({"Đã cập nhập điểm thưởng rèn luyện "}, m.Texts)
            End Using
        Finally
            f.Close()
        End Try
        Assert.Equal(3.0, CDbl(UDB.ExecuteScalar("SELECT Diem FROM svDiemThuongRenLuyen WHERE ID_sv = @S", "@S", c(1))))
    End Sub

    ' 235: a bonus typed as text is refused and set back to 0.
    <Fact>
    Public Sub BonusPointsMustBeNumbers()
        Dim c() As Integer = NewClass("P6L235E")
        Dim f = OpenBonus(c(0))
        Try
            Using m As New Messages()
                TypeInto(f.grdDanhSachSinhVien, "P6L235EA", "Diem", "năm")
                Assert.Equal("Bạn phải nhập điểm rèn luyện là chữ số !", m.Last)
                Assert.Equal("0", Row(f.grdDanhSachSinhVien, "P6L235EA")("Diem").ToString)
            End Using
        Finally
            f.Close()
        End Try
    End Sub

    ' 235: Lưu as often as the user likes, the lock marks staying in their own column.
    <Fact>
    Public Sub BonusPointsSavedThreeTimes()
        Dim c() As Integer = NewClass("P6L235K")
        Bonus(c(1), 1, "2024-2025", 4)
        Bonus(c(2), 1, "2024-2025", 5)
        UDB.ExecuteSQL("UPDATE svDiemThuongRenLuyen SET Locked = 1 WHERE ID_sv = @S", "@S", c(1))
        Dim f = OpenBonus(c(0))
        Try
            Using m As New Messages()
                For k As Integer = 1 To 3
                    f.cmdSave.PerformClick()
                Next
                Assert.Equal(3, m.Texts.Count)
            End Using
            For Each r As DataGridViewRow In f.grdDanhSachSinhVien.Rows
                Assert.StartsWith("P6L235K", r.Cells("Ma_sv").FormattedValue.ToString)
                Assert.IsType(Of Bitmap)(r.Cells("imgLock").FormattedValue)
            Next
        Finally
            f.Close()
        End Try
    End Sub
End Class
