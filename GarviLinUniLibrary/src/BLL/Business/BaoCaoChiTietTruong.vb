Namespace Global.GarviLin.BLL.Business
    ''' <summary>
    ''' Một cột của báo cáo dựng bằng BaoCao: tên trường dữ liệu (FieldID), tiêu đề cột (FieldName),
    ''' độ rộng FieldSize tính bằng cm, chiều cao tiêu đề FieldHeight tính bằng twip.
    ''' </summary>
    Public Class BaoCaoChiTietTruong
        Public Property STT As Integer
        Public Property FieldID As String = ""
        Public Property FieldName As String = ""
        ''' <summary>1: chữ.</summary>
        Public Property FieldType As Integer = 1
        ''' <summary>Căn lề (giá trị của C1.C1Report.AlignHorzEnum hoặc FieldAlignEnum).</summary>
        Public Property FieldAlign As Integer
        ''' <summary>Độ rộng cột, cm.</summary>
        Public Property FieldSize As Double
        ''' <summary>Chiều cao ô tiêu đề, twip.</summary>
        Public Property FieldHeight As Double
        ''' <summary>Vị trí trái (twip) của ô nhóm tiêu đề; với cột thường do BaoCao tự tính.</summary>
        Public Property FieldLeft As Double
        ''' <summary>Khoảng cách (twip) từ đầu phần tiêu đề trang tới ô tiêu đề cột.</summary>
        Public Property FieldTop As Double
        Public Property FieldObject As Integer = 1
        ''' <summary>Cột cố định (True) hay cột chia phần còn lại của trang.</summary>
        Public Property ColFix As Boolean = True
        ''' <summary>Có kẻ đường phía trên ô hay không.</summary>
        Public Property LineTop As Boolean = True
    End Class

    ''' <summary>Danh sách cột (hoặc ô nhóm tiêu đề) của một BaoCao.</summary>
    Public Class BaoCaoChiTietTruongCollection
        Private mList As New List(Of GarviLin.BLL.Business.BaoCaoChiTietTruong)

        Public Sub Add(ByVal obj As GarviLin.BLL.Business.BaoCaoChiTietTruong)
            mList.Add(obj)
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Default Public ReadOnly Property BaoCaoChiTietTruong(ByVal index As Integer) As GarviLin.BLL.Business.BaoCaoChiTietTruong
            Get
                Return mList(index)
            End Get
        End Property

        Public Sub Clear()
            mList.Clear()
        End Sub
    End Class
End Namespace
