''' <summary>
''' Declares the startup form class, which has no members of its own.
''' </summary>
Public Class frmStartupMDI 

End Class
