Imports GarviLin.Entity.Entity

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Tổ hợp xét tuyển của các ngành tuyển sinh theo năm.</summary>
    Public Class TuyenSinhToHopXetTuyen_BLL

        Public Sub New()
        End Sub

        Public Function Load_TuyenSinhToHopXetTuyen_List(ByVal Nam_tuyen_sinh As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function CheckExist_TuyenSinhToHopXetTuyen(ByVal ID_nganh_tuyen_sinh As Integer, ByVal Nam_tuyen_sinh As Integer, ByVal Ma_to_hop As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function CheckExist_ToHopXetTuyen_TuyenSinh(ByVal ID_to_hop_xet_tuyen As Integer) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function CheckExist_ToHopXetTuyen_SaoChep(ByVal Nam_tuyen_sinh As Integer) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Insert_TuyenSinhToHopXetTuyen(ByVal ToHop As TuyenSinhToHopXetTuyen) As Integer
            Throw New NotImplementedException()
        End Function

        Public Sub Update_TuyenSinhToHopXetTuyen(ByVal ToHop As TuyenSinhToHopXetTuyen, ByVal ID_to_hop_xet_tuyen As Integer)
            Throw New NotImplementedException()
        End Sub

        Public Sub Update_ToHopXetTuyen_DiemXetTuyen(ByVal ID_to_hop_xet_tuyen As Integer, ByVal Diem_xet_tuyen_THPT As Double, ByVal Diem_xet_tuyen_HB As Double)
            Throw New NotImplementedException()
        End Sub

        Public Sub Delete_TuyenSinhToHopXetTuyen(ByVal ID_to_hop_xet_tuyen As Integer)
            Throw New NotImplementedException()
        End Sub
    End Class
End Namespace
