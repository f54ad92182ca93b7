Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Tìm kiếm sinh viên theo các trường do người dùng chọn.</summary>
    Public Class TimKiemNangCao_BLL
        Private mFieldShow As New TimKiemNangCaoTruongHienThiList

        ''' <summary>Hiển thị tên trường bằng tiếng Anh.</summary>
        Public Property gLang_tran As Boolean = False

        ''' <summary>Các trường hiển thị của lần AddFieldShow gần nhất.</summary>
        Public ReadOnly Property FieldShow() As TimKiemNangCaoTruongHienThiList
            Get
                Return mFieldShow
            End Get
        End Property

        Public Function getFieldGroup(ByVal FieldGroup_List As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function getFieldSeach(ByVal FieldGroup_List As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function getFieldSeach_Group(ByVal FieldGroup As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function getFieldSearchID(ByVal FieldID As String, ByVal TableName As String, ByVal FieldGroup As Integer) As Integer
            Throw New NotImplementedException()
        End Function

        Public Function getOperator(ByVal Kieu_truong As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Sub AddFieldSearch(ByVal ID_field As Integer, ByVal Toan_tu As String, ByVal Ket_noi As String, ByVal Gia_tri As Object, ByVal Gia_tri_hien_thi As String)
            Throw New NotImplementedException()
        End Sub

        Public Sub AddFieldShow(ByVal FieldGroup As Integer, ByVal UserID As Integer, ByVal ID_phan_he As Integer, ByVal Truong_he_thong As Boolean, ByVal UserID_hien_thi As Integer)
            Throw New NotImplementedException()
        End Sub

        Public Function KetQuaTimKiem(ByVal Kieu As Integer, ByVal dsID_lop As String, ByVal Ban_ghi_co_du_lieu As Boolean) As DataView
            Throw New NotImplementedException()
        End Function

        Public Function DanhSachSinhVienTimKiem(ByVal dsID_lop As String) As DataView
            Throw New NotImplementedException()
        End Function

        Public Function DanhSachSinhVienThoiHocTimKiem(ByVal dsID_lop As String) As DataView
            Throw New NotImplementedException()
        End Function

    End Class
End Namespace
