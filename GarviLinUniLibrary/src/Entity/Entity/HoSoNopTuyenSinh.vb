Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Giấy tờ một hồ sơ tuyển sinh đã nộp.</summary>
    Public Class HoSoNopTuyenSinh
        Public Property ID_ho_so As Integer
        Public Property ID_giay_to As Integer
        Public Property Ghi_chu_nop As String = ""
    End Class
End Namespace
