Namespace Global.GarviLin.MarkCore.Business
    ''' <summary>Thống kê xếp loại rèn luyện theo lớp (bảng, biểu đồ, báo cáo).</summary>
    Public Class DiemRenLuyenThongKe
        Private mID_he As Integer
        Private mXepLoaiRenLuyen As New XepLoaiRenLuyenDanhSach
        Private mxNameChart As New List(Of String)
        Private mdtXepLoaiRenLuyen As New DataTable

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_he As Integer)
            mID_he = ID_he
        End Sub

        ''' <summary>Các mức xếp loại rèn luyện dùng trong thống kê.</summary>
        Public ReadOnly Property XepLoaiRenLuyen() As XepLoaiRenLuyenDanhSach
            Get
                Return mXepLoaiRenLuyen
            End Get
        End Property

        ''' <summary>Tên các lớp (trục X của biểu đồ).</summary>
        Public ReadOnly Property xNameChart() As List(Of String)
            Get
                Return mxNameChart
            End Get
        End Property

        Public ReadOnly Property dtXepLoaiRenLuyen() As DataTable
            Get
                Return mdtXepLoaiRenLuyen
            End Get
        End Property

        Public Property TotalSeconds As Double
        Public Property TotalSeconds_Database As Double
        Public Property TotalSeconds_Process As Double

        Public Function ThongKeXepLoaiRenLuyen(ByVal Loai_thong_ke As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Object, ByVal Nhom_theo As Integer) As DataView
            Throw New NotImplementedException()
        End Function

        ''' <summary>Danh sách các mức xếp loại rèn luyện.</summary>
        Public Class XepLoaiRenLuyenDanhSach
            Private mList As New List(Of XepLoaiRenLuyenMuc)

            Public ReadOnly Property Count() As Integer
                Get
                    Return mList.Count
                End Get
            End Property

            Public ReadOnly Property XepLoaiRenLuyenChiTiet(ByVal index As Integer) As XepLoaiRenLuyenMuc
                Get
                    Return mList(index)
                End Get
            End Property

            Public Sub Add(ByVal item As XepLoaiRenLuyenMuc)
                mList.Add(item)
            End Sub

            Public Sub Clear()
                mList.Clear()
            End Sub
        End Class

        ''' <summary>Một mức xếp loại rèn luyện (Xuất sắc, Tốt, ...).</summary>
        Public Class XepLoaiRenLuyenMuc
            Public Property ID_xep_loai As Integer
            Public Property Xep_loai As String
            Public Property Tu_diem As Double
            Public Property Den_diem As Double
        End Class
    End Class
End Namespace
