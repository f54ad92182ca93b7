Namespace Global.GarviLin.MarkCore.Entity
    ''' <summary>Học phần (môn học).</summary>
    Public Class MonHoc
        Public Property ID_mon As Integer
        ''' <summary>
        ''' Ky_hieu and Ten_mon start as empty strings, so a new object never holds Nothing here.
        ''' </summary>
        Public Property Ky_hieu As String = ""
        Public Property Ten_mon As String = ""
    End Class
End Namespace
