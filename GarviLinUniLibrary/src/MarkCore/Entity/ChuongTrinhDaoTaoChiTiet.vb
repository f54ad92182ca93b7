Namespace Global.GarviLin.MarkCore.Entity
    ''' <summary>Một học phần trong chương trình đào tạo, với số học trình (tín chỉ) của nó.</summary>
    Public Class ChuongTrinhDaoTaoChiTiet
        Inherits MonHoc
        Public Property So_hoc_trinh As Double
        Public Property Mon_ly_thuyet_thuc_hanh As Boolean
    End Class

    ''' <summary>Các học phần của chương trình đào tạo, theo thứ tự hiển thị.</summary>
    Public Class ChuongTrinhDaoTaoCollection
        Private mList As New List(Of GarviLin.MarkCore.Entity.ChuongTrinhDaoTaoChiTiet)

        Public Sub Add(ByVal obj As GarviLin.MarkCore.Entity.ChuongTrinhDaoTaoChiTiet)
            mList.Add(obj)
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Default Public ReadOnly Property ChuongTrinhDaoTaoChiTiet(ByVal index As Integer) As GarviLin.MarkCore.Entity.ChuongTrinhDaoTaoChiTiet
            Get
                Return mList(index)
            End Get
        End Property
    End Class
End Namespace
