Namespace Global.GarviLin.Catalogue
    ''' <summary>
    ''' The catalogue screens' own copies of the program's globals. frmMain.Show_form sets them
    ''' before it builds a catalogue screen, so a screen reads the current user and function here.
    ''' </summary>
    Public Module mdlCommon
        ''' <summary>The signed-in user: Quyen.Tim_idx(gFunctionID) gives its rights (Them, Sua, Xoa).</summary>
        Public gobjUser As GarviLin.Entity.Entity.Users = Nothing
        Public gFunctionID As Integer = 0
        Public gLang_tran As Boolean = False
        Public gDon_vi_su_dung As String = ""
    End Module
End Namespace
