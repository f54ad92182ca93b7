Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Quyết định thôi học/chuyển lớp và từng sinh viên của quyết định.</summary>
    Public Class DanhSachXetLenLop
        ''' <summary>
        ''' The decision fields, ID_qd through Nam_hoc, sit in the same flat object as the
        ''' per-student fields, so each student entry repeats its decision's values.
        ''' </summary>
        Public Property ID_qd As Integer
        Public Property So_qd As String = ""
        Public Property Ngay_qd As Date
        Public Property Loai_qd As Integer
        Public Property Hoc_ky As Integer
        Public Property Nam_hoc As String = ""
        Public Property ID_sv As Integer
        ''' <summary>
        ''' ID_lop_cu and ID_lop_moi default to 0 when unset.
        ''' </summary>
        Public Property ID_lop_cu As Integer
        Public Property ID_lop_moi As Integer
        Public Property Ly_do As String = ""
        Public Property UserName As String = ""
    End Class
End Namespace
