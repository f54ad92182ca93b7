Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Tổng hợp giấy tờ đã nộp của sinh viên.</summary>
    Public Class GiayToNhanTongHop
        Private mdvGiayToYeuCau As DataView

        ''' <summary>Các giấy tờ yêu cầu của lần liệt kê gần nhất.</summary>
        Public ReadOnly Property dvGiayToYeuCau() As DataView
            Get
                Return mdvGiayToYeuCau
            End Get
        End Property

        Public Function Load_DanhSachSinhVien_GiayToNop_TongHop(ByVal Nam_tuyen_sinh As Object, ByVal ID_he As Object, ByVal ID_nganh As Object, ByVal objLop As Global.GarviLin.Entity.Entity.Lop) As DataView
            Throw New NotImplementedException()
        End Function

    End Class
End Namespace
