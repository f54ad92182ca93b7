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
        mID_khoa = UDB.InsertIdentity("INSERT INTO svKhoa (Ma_khoa, Ten_khoa) VALUES ('P6K', 'Khoa Điện P6')")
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

    ''' <summary>A new class of course Khoa_hoc with two students (A first by name); returns ID_lop, ID_sv A, ID_sv B.</summary>
    Public Function NewClass(ByVal Ten_lop As String, Optional ByVal Khoa_hoc As Integer = 2024) As Integer()
        Ensure()
        Dim ID_lop As Integer = UDB.InsertIdentity("INSERT INTO svLop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, Nien_khoa) VALUES (@T, @H, @K, @KH, @CN, '2024-2027')",
                                                   "@T", Ten_lop, "@H", mID_he, "@K", mID_khoa, "@KH", Khoa_hoc, "@CN", mID_cn)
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

    ''' <summary>The grid's row of a student (by student code).</summary>
    Public Function Row(ByVal grd As DataGridView, ByVal Ma_sv As String) As DataRowView
        For Each r As DataRowView In CType(grd.DataSource, DataView)
            If r("Ma_sv").ToString = Ma_sv Then Return r
        Next
        Return Nothing
    End Function
End Module

<Collection("UI")>
Public Class ConductTests

    ' 231: a class's marks for a criterion, typed in the grid and saved; a deducting criterion stores them negative.
    <Fact>
    Public Sub MarksEnteredForACriterionAreSaved()
        Dim c() As Integer = NewClass("P6L231")
        Dim f = CType(OpenScreen(231), frmDiemRenLuyen)
        Try
            f.cmbHoc_ky.SelectedValue = 1
            f.cmbNam_hoc.SelectedValue = 2024
            PickClass(f.trvLop, c(0))
            f.cmbID_loai_rl.SelectedValue = YT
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
End Class
