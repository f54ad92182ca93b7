Namespace Global.GarviLin.BLL.Business
    ''' <summary>Các trường hiển thị của kết quả tìm kiếm (TimKiemNangCao_BLL.FieldShow).</summary>
    Public Class TimKiemNangCaoTruongHienThiList
        ''' <summary>
        ''' Holds the display fields in the order they were added; TimKiemNangCao_BLL.AddFieldShow
        ''' clears this list and refills it in STT order.
        ''' </summary>
        Private ReadOnly mList As New List(Of Global.GarviLin.Entity.Entity.TimKiemNangCaoTruongHienThi)

        Public ReadOnly Property Count() As Integer
            Get
                Return mList.Count
            End Get
        End Property

        ''' <summary>
        ''' The index is zero-based, from 0 to Count - 1, and is passed straight to the underlying
        ''' List, which throws for an index outside that range.
        ''' </summary>
        Public ReadOnly Property FieldShow(ByVal index As Integer) As Global.GarviLin.Entity.Entity.TimKiemNangCaoTruongHienThi
            Get
                Return mList(index)
            End Get
        End Property

        Public Sub Add(ByVal obj As Global.GarviLin.Entity.Entity.TimKiemNangCaoTruongHienThi)
            mList.Add(obj)
        End Sub

        Public Sub Clear()
            mList.Clear()
        End Sub
    End Class
End Namespace
