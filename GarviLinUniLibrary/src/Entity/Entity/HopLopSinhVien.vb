Namespace Global.GarviLin.Entity.Entity
    ''' <summary>Buổi họp lớp sinh viên.</summary>
    Public Class HopLopSinhVien
        ''' <summary>
        ''' Strings here start as Nothing and Integers at 0, so a caller must test for Nothing
        ''' before trimming or comparing them.
        ''' </summary>
        Public Property ID_lop As Integer
        Public Property ID_gv As Integer
        Public Property Hoc_ky As Integer
        Public Property Nam_hoc As String
        Public Property Ngay_hop_lop As Date
        Public Property Thu As Integer
        Public Property Ca_hoc As String
        Public Property Phong_hoc As String
        Public Property Noi_dung As String
        Public Property Ghi_chu As String
        Public Property So_sv_lop As Integer
        ''' <summary>
        ''' So_sv_tham_gia is a separate field, and nothing in this class ties it to So_sv_lop.
        ''' </summary>
        Public Property So_sv_tham_gia As Integer
        ''' <summary>
        ''' CreateDate and ModifyDate read as Date.MinValue until they are set.
        ''' </summary>
        Public Property CreateDate As Date
        Public Property CreateUserName As String
        Public Property ModifyDate As Date
        Public Property ModifyUserName As String
    End Class
End Namespace
