Namespace Global.GarviLin.MarkCore.Entity
    ''' <summary>Một thành phần điểm (kiểm tra, chuyên cần, thi...), Checked khi được hiển thị.</summary>
    Public Class ThanhPhanDiemChiTiet
        Public Property ID_thanh_phan As Integer
        Public Property Ky_hieu As String = ""
        Public Property Ten_thanh_phan As String = ""
        Public Property Checked As Boolean
    End Class

    ''' <summary>Các thành phần điểm dùng trong bảng tổng hợp.</summary>
    Public Class ThanhPhanDiemCollection
        Private mList As New List(Of ThanhPhanDiemChiTiet)

        Public Sub Add(ByVal obj As ThanhPhanDiemChiTiet)
            mList.Add(obj)
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Default Public ReadOnly Property ThanhPhanDiem(ByVal index As Integer) As ThanhPhanDiemChiTiet
            Get
                Return mList(index)
            End Get
        End Property
    End Class
End Namespace
