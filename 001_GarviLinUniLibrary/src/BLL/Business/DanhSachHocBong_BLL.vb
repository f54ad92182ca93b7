Namespace Global.GarviLin.BLL.Business
    ''' <summary>Xét và lưu danh sách học bổng.</summary>
    Public Class DanhSachHocBong_BLL
        Private mID_lops As String
        Private mID_he As Integer
        Private mDiemRenLuyenQuyDoi As New GarviLin.Entity.Entity.DiemRenLuyenQuyDoi
        Private mXepLoaiHocTap As Object
        Private mXepLoaiHocTap10 As Object

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_lops As String, ByVal ID_he As Integer)
            mID_lops = ID_lops
            mID_he = ID_he
        End Sub

        ''' <summary>Quy đổi điểm rèn luyện sang thang điểm 10 và 4.</summary>
        Public ReadOnly Property dsDiemRenLuyenQuyDoi() As GarviLin.Entity.Entity.DiemRenLuyenQuyDoi
            Get
                Return mDiemRenLuyenQuyDoi
            End Get
        End Property

        ''' <summary>Xếp loại học tập thang 4 (GarviLin.Entity.Entity.XepLoaiHocTap).</summary>
        Public ReadOnly Property dsXepLoaiHocTap() As Object
            Get
                Return mXepLoaiHocTap
            End Get
        End Property

        ''' <summary>Xếp loại học tập thang 10 (GarviLin.Entity.Entity.Xeploaihoctap_thangdiem10).</summary>
        Public ReadOnly Property dsXepLoaiHocTap10() As Object
            Get
                Return mXepLoaiHocTap10
            End Get
        End Property

        Public Function Load_DanhSachSV_DaXet_HocBong(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Phuong_an As Integer, ByVal objLop As Object) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function DanhSachSV_XetHocBong_Lite(ByVal dtDiem As DataTable, ByVal dtKyLuat As DataTable, ByVal dtRenLuyen As DataTable, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal prgBar As ToolStripProgressBar, ByVal Muc_HB_XS As Double, ByVal Muc_HB_Gioi As Double, ByVal Muc_HB_Kha As Double, ByVal dsXepLoaiHocTap As Object, ByVal dsXepLoaiHocTap10 As Object, ByVal Diem_kiem_tra_dat As Double, ByVal Diem_hoc_phan_dat As Double, ByVal Diem_thi_dat As Double, ByVal Thang_diem As Integer, ByVal Diem_RL_QD_LamTron As Integer, ByVal TBCMR As Integer, ByVal TBCHT_lam_tron As Integer, ByVal Diem_RL_lam_tron As Integer, ByVal So_tin_chi As Double) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function DanhSachSV_Chua_XetHocBong(ByVal dtSinhVien As DataTable, ByVal dtDaXet As DataTable, ByVal dtTroCap As DataTable, ByVal Uu_tien_diem_hoc_tap As Integer, ByVal Thang_diem As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function XetHocBong_Lite(ByVal dtXetHocBong As DataTable, ByVal So_xuat_hb As Integer, ByVal Ty_le As Double, ByVal So_tien As Double, ByVal Hon As Boolean, ByVal Kem As Boolean, ByVal Uu_tien_diem_hoc_tap As Integer, ByVal Thang_diem As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function Insert_DanhSachHocBong(ByVal obj As GarviLin.Entity.Entity.DanhSachHocBong) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_DanhSachHocBong(ByVal ID_lops As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Phuong_an_xet As String) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_DanhSachHocBong_SinhVien(ByVal ID_phan_bo As Integer, ByVal ID_sv As Integer, ByVal Phuong_an_xet As String) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Load_DanhMucXepLoaiHb(ByVal ID_he As Integer) As DataTable
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
