Namespace Global.GarviLin.Entity.Entity
    ''' <summary>A user of the program with the rights and the class access of the subsystem it was loaded for.</summary>
    Public Class Users
        Public Property UserID As Integer
        Public Property UserName As String = ""
        Public Property PassWord As String = ""
        Public Property FullName As String = ""
        Public Property Email As String = ""
        Public Property Active As Integer
        Public Property Supervisor As Boolean
        Public Property ID_dv As String = ""
        Public Property ID_khoa As Integer
        Public Property ID_Bomon As Integer
        Public Property ID_phong As Integer
        Public Property Phong_ban As String = ""
        Public Property Quyen As New QuyenCollection
        Public Property HeAccess As New UsersAccessHeCollection

        ''' <summary>The classes the user may see, as a SELECT of ID_lop.</summary>
        Public ReadOnly Property dsID_lop_sql As String
            Get
                If HeAccess.Count = 0 Then Return "SELECT ID_lop FROM svLop WHERE 1=0"
                Dim s As String = "SELECT ID_lop FROM svLop WHERE (" & HeAccess.dsID_lop_access(0) & ")"
                For i As Integer = 1 To HeAccess.Count - 1
                    s &= " OR (" & HeAccess.dsID_lop_access(i) & ")"
                Next
                Return s
            End Get
        End Property
    End Class

    ''' <summary>One right: a function (ID_quyen) in its group, with what the user may do in it.</summary>
    Public Class Quyen
        Public Property ID_quyen As Integer
        Public Property Ten_quyen As String = ""
        Public Property ID_nhom_quyen As Integer
        Public Property Them As Integer
        Public Property Sua As Integer
        Public Property Xoa As Integer
    End Class

    Public Class QuyenCollection
        Private ReadOnly mList As New List(Of Quyen)

        Public Sub Add(ByVal objQuyen As Quyen)
            mList.Add(objQuyen)
        End Sub

        Public ReadOnly Property Quyen(ByVal Index As Integer) As Quyen
            Get
                Return mList(Index)
            End Get
        End Property

        Public Function Count() As Integer
            Return mList.Count
        End Function

        ''' <summary>The number of rights in one group of functions.</summary>
        Public Function Count(ByVal ID_nhom_quyen As Integer) As Integer
            Return mList.FindAll(Function(q) q.ID_nhom_quyen = ID_nhom_quyen).Count
        End Function

        ''' <summary>The index of the right for a function, -1 when the user lacks it.</summary>
        Public Function Tim_idx(ByVal ID_quyen As Integer) As Integer
            Return mList.FindIndex(Function(q) q.ID_quyen = ID_quyen)
        End Function
    End Class

    ''' <summary>One row of htUsersAccessHe: a training system (and faculty, course, branch) the user may see; 0 is all.</summary>
    Public Class UsersAccessHe
        Public Property ID_he As Integer
        Public Property ID_khoa As Integer
        Public Property Khoa_hoc As Integer
        Public Property ID_nganh As Integer
        Public Property ID_chuyen_nganh As Integer
    End Class

    Public Class UsersAccessHeCollection
        Private ReadOnly mList As New List(Of UsersAccessHe)

        Public Sub Add(ByVal objAccess As UsersAccessHe)
            mList.Add(objAccess)
        End Sub

        Public Function Count() As Integer
            Return mList.Count
        End Function

        ''' <summary>The condition on svLop that row Index of the access list allows.</summary>
        Public Function dsID_lop_access(ByVal Index As Integer) As String
            Dim a As UsersAccessHe = mList(Index)
            Dim s As String = If(a.ID_he > 0, "ID_he=" & a.ID_he, "1=1")
            If a.ID_khoa > 0 Then s &= " AND ID_khoa=" & a.ID_khoa
            If a.Khoa_hoc > 0 Then s &= " AND Khoa_hoc=" & a.Khoa_hoc
            If a.ID_chuyen_nganh > 0 Then s &= " AND ID_chuyen_nganh=" & a.ID_chuyen_nganh
            Return s
        End Function
    End Class

    Public Class SuKienNguoiDung
        Public Property ID_phan_he As Integer
        Public Property Su_kien As Integer
        Public Property UserName As String = ""
        Public Property Thoi_diem As DateTime
        Public Property May_tram As String = ""
        Public Property Noi_dung As String = ""
        Public Property Chuc_nang As String = ""
    End Class
End Namespace
