Namespace Global.GarviLin.BLL.Business
    ''' <summary>Xét danh hiệu thi đua tập thể.</summary>
    Public Class DanhHieuThiDuaTapThe_BLL
        Private mID_lops As String
        Private mID_he As Integer
        Private mXet_theo_nam As Integer
        Private mPhuong_an As String
        Private mID_dt As Integer
        Private mHoc_ky As Integer
        Private mNam_hoc As String
        Private mdtSinhVien As DataTable
        Private mDiem_RL_QD_LamTron As Integer
        Private mTBCHT_lam_tron As Integer
        Private mTBCRL_lam_tron As Integer

        Public Sub New(ByVal ID_lops As String, ByVal ID_he As Integer, ByVal Xet_theo_nam As Integer)
            mID_lops = ID_lops
            mID_he = ID_he
            mXet_theo_nam = Xet_theo_nam
        End Sub

        Public Sub New(ByVal ID_lops As String, ByVal Phuong_an As String, ByVal ID_dt As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal dtSinhVien As DataTable, ByVal ID_he As Integer, ByVal Xet_theo_nam As Integer, ByVal Diem_RL_QD_LamTron As Integer, ByVal TBCHT_lam_tron As Integer, ByVal TBCRL_lam_tron As Integer)
            mID_lops = ID_lops
            mPhuong_an = Phuong_an
            mID_dt = ID_dt
            mHoc_ky = Hoc_ky
            mNam_hoc = Nam_hoc
            mdtSinhVien = dtSinhVien
            mID_he = ID_he
            mXet_theo_nam = Xet_theo_nam
            mDiem_RL_QD_LamTron = Diem_RL_QD_LamTron
            mTBCHT_lam_tron = TBCHT_lam_tron
            mTBCRL_lam_tron = TBCRL_lam_tron
        End Sub

        Public Function DanhSach_LopDaXet_Lite(ByVal dtLop As DataTable, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Xet_theo_nam As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function DanhSach_LopChuaXet_Lite(ByVal dtLop As DataTable, ByVal dtDiem As DataTable, ByVal Thang_diem As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function CheckExist_svDanhHieuThiDuaTapThe(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_lop As Integer) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_DanhHieuThiDuaTapThe(ByVal obj As GarviLin.Entity.Entity.DanhHieuThiDuaTapThe) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Update_DanhHieuThiDuaTapThe(ByVal obj As GarviLin.Entity.Entity.DanhHieuThiDuaTapThe) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function Delete_DanhHieuThiDuaTapThe(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_lop As Integer) As Integer
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
