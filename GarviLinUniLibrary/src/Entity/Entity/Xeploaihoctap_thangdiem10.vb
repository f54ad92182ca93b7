Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Bảng xếp loại học tập thang điểm 10: mỗi dòng một mức xếp loại và khoảng điểm.</summary>
    Public Class Xeploaihoctap_thangdiem10
        Inherits DataTable

        Public Sub New()
            MyBase.New("Xeploaihoctap_thangdiem10")
        End Sub
    End Class
End Namespace
