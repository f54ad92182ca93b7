Imports GarviLin.MarkCore.Entity
Imports GarviLin.Machine

Namespace Global.GarviLin.MarkCore.Business
    ''' <summary>Thống kê kỷ luật sinh viên theo hành vi, hình thức xử lý hoặc cấp kỷ luật, theo nhóm lớp.</summary>
    Public Class KyLuatThongke
        Inherits ThongKeBase

        ''' <summary>
        ''' Any value other than TheoXuLy or TheoCapDo falls to the Case Else and is treated as
        ''' TheoHanhVi.
        ''' </summary>
        Public Enum LoaiThongke
            TheoHanhVi = 0
            TheoXuLy = 1
            TheoCapDo = 2
        End Enum

        ''' <summary>
        ''' These values are cast to Integer and passed as the group index, so they match TenNhom's
        ''' indices 0 to 5.
        ''' </summary>
        Public Enum NhomThongke
            Lop = 0
            KhoaHoc = 1
            Khoa = 2
            Nganh = 3
            ChuyenNganh = 4
            He = 5
        End Enum

        Private mID_he As Integer

        Public Property DMHanhVi As DataTable
        Public Property DMXuLy As DataTable
        Public Property DMCapKyLuat As DataTable

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_he As Integer)
            mID_he = ID_he
        End Sub

        Public Function ThongKeXepLoaiHocTap(ByVal Loai As LoaiThongke, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Nhom As NhomThongke) As DataView
            Dim t0 As Date = Date.Now
            ' All three catalogs are reloaded on each call whatever Loai is, so every property
            ' reflects the latest lookup. Only the chosen catalog shapes the result columns.
            DMHanhVi = UDB.SelectTable("SELECT ID_hanh_vi, Ma_hanh_vi, Hanh_vi FROM svHanhVi ORDER BY ID_hanh_vi")
            DMXuLy = UDB.SelectTable("SELECT ID_xu_ly, Ma_xu_ly, Xu_ly FROM svXuLy ORDER BY ID_xu_ly")
            DMCapKyLuat = UDB.SelectTable("SELECT ID_cap, Ma_cap, Ten_cap FROM svCapKhenThuongKyLuat ORDER BY ID_cap")
            Dim dtDM As DataTable, KhoaDM As String, CotLoai As String
            Select Case Loai
                Case LoaiThongke.TheoXuLy
                    dtDM = DMXuLy : KhoaDM = "ID_xu_ly" : CotLoai = "Q.ID_xu_ly"
                Case LoaiThongke.TheoCapDo
                    dtDM = DMCapKyLuat : KhoaDM = "ID_cap" : CotLoai = "Q.ID_cap"
                Case Else
                    dtDM = DMHanhVi : KhoaDM = "ID_hanh_vi" : CotLoai = "Q.ID_hanh_vi"
            End Select
            ' True limits counting to students in the given classes who are still studying.
            Dim dtSV As DataTable = ThongKeNhom.SinhVienCuaLop(objLop.dsID_lop, True)
            Dim args As New List(Of Object)
            ' CotLoai picks the decision's behavior, handling or level column as ID_loai. The term
            ' filter applies to the decision alias Q.
            Dim sql As String = "SELECT S.ID_sv, " & CotLoai & " AS ID_loai FROM svKyLuatSinhVien S INNER JOIN svKyLuat Q ON Q.ID_ky_luat=S.ID_ky_luat WHERE 1=1" & ThongKeNhom.DieuKienKy(Hoc_ky, Nam_hoc, args)
            ' NhomTheoSV skips rows with a null ID_loai, so such decisions add nothing.
            Dim dsLoai As Dictionary(Of Integer, List(Of Integer)) = ThongKeNhom.NhomTheoSV(UDB.SelectTable(sql, args.ToArray))
            Dim t1 As Date = Date.Now
            ' With 40 students in a group and 10 of them disciplined under one item, that item
            ' gets count 10 and percentage 25.00. Several decisions of the same item for one
            ' student count only once.
            Dim rong As New List(Of Integer)
            Dim kq As DataTable = ThongKeNhom.DungBang(dtSV, CInt(Nhom), dtDM, KhoaDM,
                Function(r As DataRow) If(dsLoai.ContainsKey(CInt(r("ID_sv"))), dsLoai(CInt(r("ID_sv"))), rong), "Tong_so_sv_XL", "Tong_pt_sv_XL", xNameChart)
            ' Database time covers the three catalogs, the student list and the discipline query.
            ' Process time covers only building the table.
            TotalSeconds_Database = (t1 - t0).TotalSeconds
            TotalSeconds_Process = (Date.Now - t1).TotalSeconds
            TotalSeconds = (Date.Now - t0).TotalSeconds
            Return kq.DefaultView
        End Function
    End Class
End Namespace
