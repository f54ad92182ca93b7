Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Phân lớp thí sinh trúng tuyển.</summary>
    Public Class PhanLop_BLL
        Private mField As String = ""
        Private mToan_tu As String = ""
        Private mGia_tri As Object = ""
        Private mUserID As Integer = 0
        Private mDang_ky_hoc As Boolean = False

        Public Sub New()
        End Sub

        ''' <summary>Điều kiện lọc thí sinh: trường, toán tử, giá trị; người dùng; lọc theo đăng ký học.</summary>
        Public Sub New(ByVal Field As String, ByVal Toan_tu As String, ByVal Gia_tri As Object, ByVal UserID As Integer, ByVal Dang_ky_hoc As Boolean)
            mField = If(Field, "")
            mToan_tu = If(Toan_tu, "")
            mGia_tri = Gia_tri
            mUserID = UserID
            mDang_ky_hoc = Dang_ky_hoc
        End Sub

        Public Function DanhSachSinhVienLoc() As DataView
            Throw New NotImplementedException()
        End Function

        Public Function DanhSachSV_SapXep(ByVal dv As DataView, ByVal Chon As String) As DataView
            Throw New NotImplementedException()
        End Function

        Public Function TableOperator() As DataView
            Throw New NotImplementedException()
        End Function

        Public Function TableNhapHoc() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function TableGioiTinh() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function TableHoSoTimKiem() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function TableHoSoTimKiemEn() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function TableHoSoSapXep() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function TableHoSoSapXepEn() As DataTable
            Throw New NotImplementedException()
        End Function

    End Class
End Namespace
