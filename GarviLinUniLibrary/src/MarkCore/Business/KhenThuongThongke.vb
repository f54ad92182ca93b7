Imports GarviLin.MarkCore.Entity
Imports GarviLin.Machine

Namespace Global.GarviLin.MarkCore.Business
    ''' <summary>Thống kê khen thưởng sinh viên theo loại hoặc cấp khen thưởng, theo nhóm lớp.</summary>
    Public Class KhenThuongThongke
        Inherits ThongKeBase

        Private mID_he As Integer

        ''' <summary>
        ''' These catalogs are reloaded on every call. Item column pair i of the result belongs to
        ''' row i-1 of whichever catalog was chosen, in ID order.
        ''' </summary>
        Public Property DMLoaiKhenThuong As DataTable
        Public Property DMCapKhenThuong As DataTable

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_he As Integer)
            mID_he = ID_he
        End Sub

        ''' <summary>Loai: 0 theo loại khen thưởng, 1 theo cấp; Nhom: chỉ số của ô chọn nhóm.</summary>
        Public Function ThongKeXepLoaiHocTap(ByVal Loai As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Nhom As Integer) As DataView
            Dim t0 As Date = Date.Now
            DMLoaiKhenThuong = UDB.SelectTable("SELECT ID_loai_kt, Ma_loai_kt, Loai_khen_thuong FROM svLoaiKhenThuong ORDER BY ID_loai_kt")
            DMCapKhenThuong = UDB.SelectTable("SELECT ID_cap, Ma_cap, Ten_cap FROM svCapKhenThuongKyLuat ORDER BY ID_cap")
            Dim dtDM As DataTable, KhoaDM As String, CotLoai As String
            ' Loai 1 groups by award level. Any other value, including negatives, groups by award
            ' type.
            If Loai = 1 Then
                dtDM = DMCapKhenThuong : KhoaDM = "ID_cap" : CotLoai = "Q.ID_cap"
            Else
                dtDM = DMLoaiKhenThuong : KhoaDM = "ID_loai_kt" : CotLoai = "Q.ID_loai_kt"
            End If
            ' Only students who are still studying are counted, so an award held by a student who
            ' has left adds nothing.
            Dim dtSV As DataTable = ThongKeNhom.SinhVienCuaLop(objLop.dsID_lop, True)
            Dim args As New List(Of Object)
            ' WHERE 1=1 lets DieuKienKy append its AND clauses and its name/value pairs. If Hoc_ky
            ' is zero or less and Nam_hoc is blank, awards from every term are counted.
            Dim sql As String = "SELECT S.ID_sv, " & CotLoai & " AS ID_loai FROM svKhenThuongSinhVien S INNER JOIN svKhenThuong Q ON Q.ID_khen_thuong=S.ID_khen_thuong WHERE 1=1" & ThongKeNhom.DieuKienKy(Hoc_ky, Nam_hoc, args)
            Dim dsLoai As Dictionary(Of Integer, List(Of Integer)) = ThongKeNhom.NhomTheoSV(UDB.SelectTable(sql, args.ToArray))
            Dim t1 As Date = Date.Now
            ' Students with no award row get this shared empty list, so they add to Tong_so_sv but
            ' to no item column. A student holding types 3, 3 and 5 counts once under 3 and once
            ' under 5.
            Dim rong As New List(Of Integer)
            Dim kq As DataTable = ThongKeNhom.DungBang(dtSV, Nhom, dtDM, KhoaDM,
                Function(r As DataRow) If(dsLoai.ContainsKey(CInt(r("ID_sv"))), dsLoai(CInt(r("ID_sv"))), rong), "Tong_so_sv_XL", "Tong_pt_sv_XL", xNameChart)
            TotalSeconds_Database = (t1 - t0).TotalSeconds
            TotalSeconds_Process = (Date.Now - t1).TotalSeconds
            TotalSeconds = (Date.Now - t0).TotalSeconds
            Return kq.DefaultView
        End Function
    End Class
End Namespace
