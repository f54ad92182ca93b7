Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Bảng xếp loại học tập (thang điểm 4): mỗi dòng một mức xếp loại và khoảng điểm.</summary>
    Public Class XepLoaiHocTap
        Inherits DataTable

        Public Sub New()
            MyBase.New("XepLoaiHocTap")
        End Sub
    End Class
End Namespace
